''' <summary>
''' Drives LoginForm1 through the registry, the usuarios table and a folder where each sent mail
''' appears as a file. The constructor runs before every test and resets user 'prueba' to password
''' 'clave'. Dispose releases the form afterwards. Modal prompts are answered by Responder, which
''' must be queued before the handler that opens them; private link handlers are run through Pulsar.
''' </summary>
Public Class LoginTests
    Implements IDisposable

    Private ReadOnly login As New LoginForm1
    ''' <summary>
    ''' Counting files here before and after an action shows whether a mail went out.
    ''' </summary>
    Private Const Correo As String = "/var/tmp/dorvadex/correo"

    Sub New()
        ' replace into undoes a password changed by an earlier test.
        Sql("replace into usuarios values ('prueba', 'clave', 'prueba@liga.example')")
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        login.Dispose()
    End Sub

    Sub Mostrar(usuario As String, password As String)
        ' Show runs Load first, so the text set afterwards overrides whatever Load put in the
        ' boxes.
        login.Show()
        login.UsernameTextBox.Text = usuario
        login.PasswordTextBox.Text = password
    End Sub

    <Fact>
    Sub Inicio_registra_el_conector_y_rellena_el_ultimo_usuario()
        ' With False, a missing key raises no error; the test then checks that Load writes the key
        ' again.
        My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\MySQL AB", False)
        My.Computer.Registry.SetValue(BELTAZO, "username", "prueba")
        My.Computer.Registry.SetValue(BELTAZO, "password", "clave")

        ' The connector's dotted version is read in any language, as on an English Windows.
        Dim idioma = Globalization.CultureInfo.CurrentCulture
        ' The culture changes only around Show and is restored in Finally, even if Show throws.
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            login.Show()
        Finally
            Globalization.CultureInfo.CurrentCulture = idioma
        End Try

        Assert.NotNull(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MySQL AB\MySQL Connector/Net", "Version", Nothing))
        Assert.Equal("prueba", login.UsernameTextBox.Text)
        Assert.Equal("clave", login.PasswordTextBox.Text)
    End Sub

    <Fact>
    Sub Aceptar_comprueba_usuario_y_password()
        Mostrar("prueba", "")
        login.OK.PerformClick()
        Assert.Equal("rellena todos los campos", login.Label1.Text)

        Mostrar("prueba", "otra")
        login.OK.PerformClick()
        Assert.Equal("usuario incorrecto", login.Label1.Text)
        ' A wrong password must not start Timer2.
        Assert.False(login.Timer2.Enabled)

        My.Computer.Registry.SetValue(BELTAZO, "password", "")
        Mostrar("prueba", "clave")
        login.OK.PerformClick()
        ' Timer2 is stopped right after the login so its tick cannot act during the rest of the
        ' test.
        login.Timer2.Enabled = False
        Assert.Equal("login correcto", login.Label1.Text)
        ' After a successful login the password is stored as bytes, and a new form still shows it
        ' as 'clave'.
        Assert.IsType(Of Byte())(My.Computer.Registry.GetValue(BELTAZO, "password", ""))
        Using otro As New LoginForm1
            otro.Show()
            Assert.Equal("clave", otro.PasswordTextBox.Text)
        End Using
    End Sub

    <Fact>
    Sub Cancelar_cierra_el_login()
        login.Show()
        login.Cancel.PerformClick()
        Assert.True(login.IsDisposed)
    End Sub

    <Fact>
    Sub Recuperar_envia_la_password_al_email_del_usuario()
        Mostrar("", "")
        Pulsar(login, "LinkLabel1_LinkClicked")
        Assert.Equal("introduce el nombre de usuario", login.Label1.Text)

        Dim antes = IO.Directory.GetFiles(Correo).Length
        Mostrar("prueba", "")
        ' A wrong email is answered, so no new mail file may appear.
        Responder("otro@liga.example")
        Pulsar(login, "LinkLabel1_LinkClicked")
        Assert.Equal("datos incorrectos", login.Label1.Text)
        Assert.Equal(antes, IO.Directory.GetFiles(Correo).Length)

        ' A mail that can't be sent is not reported as sent.
        Sql("replace into usuarios values ('sincorreo', 'clave', 'sincorreo.liga.example')")
        Mostrar("sincorreo", "")
        ' Answers go to the prompts in the order they open; the final empty one only clicks a
        ' button.
        Responder("sincorreo.liga.example", "prueba@liga.example", "")
        Pulsar(login, "LinkLabel1_LinkClicked")
        Assert.Equal("no se ha podido enviar el email", login.Label1.Text)

        Mostrar("prueba", "")
        Pulsar(login, "LinkLabel1_LinkClicked")
        ' Exactly one file is added by the successful send.
        Assert.Equal(antes + 1, IO.Directory.GetFiles(Correo).Length)
        Dim mensaje = IO.File.ReadAllText(IO.Directory.GetFiles(Correo).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last())
        Assert.Contains("To: prueba@liga.example", mensaje)
        ' The body is matched as the Base64 of its UTF-8 bytes, the form it has inside the file.
        Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Su contraseña es: clave")), mensaje)
    End Sub

    <Fact>
    Sub Cambiar_password_pide_la_actual_y_la_nueva_dos_veces()
        Mostrar("prueba", "otra")
        Pulsar(login, "LinkLabel2_LinkClicked")
        ' A wrong current password is rejected before any prompt opens.
        Assert.Equal("usuario incorrecto", login.Label1.Text)

        Mostrar("prueba", "clave")
        Responder("nueva", "distinta")
        Pulsar(login, "LinkLabel2_LinkClicked")
        Assert.Equal("la contraseña no coincide", login.Label1.Text)

        ' Both entries match, and the empty answer dismisses the confirmation.
        Responder("nueva", "nueva", "")
        Pulsar(login, "LinkLabel2_LinkClicked")
        Mostrar("prueba", "clave")
        login.OK.PerformClick()
        ' The old password must now fail and the new one succeed.
        Assert.Equal("usuario incorrecto", login.Label1.Text)
        Mostrar("prueba", "nueva")
        login.OK.PerformClick()
        login.Timer2.Enabled = False
        Assert.Equal("login correcto", login.Label1.Text)
    End Sub
End Class

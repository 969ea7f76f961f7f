Imports MySql.Data.MySqlClient

Public Class LoginForm1

    ''' <summary>
    ''' The connection, command and reader are shared by every handler below; each handler that
    ''' queries opens the connection itself and closes it again before returning normally.
    ''' </summary>
    Private bbdd As New MySqlConnection("server=db.example;user id=track;password=YOUR_DB_PASSWORD;database=rfactor_control")
    Private sql As New MySqlCommand
    ''' <summary>
    ''' Holds the reader from the latest query; while it is open, the shared connection cannot run
    ''' another command.
    ''' </summary>
    Private rst As MySqlDataReader

    ''' <summary>
    ''' Checks that both fields are filled, then verifies the credentials with a parameterized
    ''' query; any matching row counts as a successful login.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        ' Or evaluates both sides, and either empty field stops the login before the database is
        ' opened.
        If UsernameTextBox.Text = "" Or PasswordTextBox.Text = "" Then
            mostrar_info("rellena todos los campos")
            UsernameTextBox.Focus()
            Exit Sub
        End If


        bbdd.Open()
        sql.Connection = bbdd
        sql.CommandText = "Select * from usuarios where usuario=@usuario and password=@password"
        sql.Parameters.Clear()
        sql.Parameters.AddWithValue("@usuario", UsernameTextBox.Text)
        sql.Parameters.AddWithValue("@password", PasswordTextBox.Text)
        rst = sql.ExecuteReader

        ' HasRows only tests whether a match exists; no row is read.
        If Not rst.HasRows Then
            mostrar_info("usuario incorrecto")
            rst.Close()
            bbdd.Close()
            Exit Sub
        Else
            ' The wait cursor stays until Timer2 ticks, which restores it.
            Cursor = Cursors.WaitCursor
            Label1.ForeColor = Color.Green
            Label1.Text = "login correcto"
            Label1.Visible = True

            ' The username is stored as plain text, while the password is stored as a byte array
            ' encrypted with DPAPI in CurrentUser scope, so only the same Windows account can
            ' decrypt it in LoginForm1_Load.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\BELTAZO", "username", UsernameTextBox.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\BELTAZO", "password", Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(PasswordTextBox.Text), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser))

            rst.Close()
            bbdd.Close()

            ' Opening the next form is handed to Timer2, so the green message is shown first.
            Timer2.Enabled = True

        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks for the connector's Version value in both the Wow6432Node and the native registry
    ''' paths, and installs only when neither exists.
    ''' </summary>
    Private Sub Comprobar_mysql_instalado()

        Dim Comprobador_Instalar_MySQL As New Process

        ' And (not AndAlso) evaluates both lookups; the branch runs only when both return Nothing.
        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\MySQL AB\MySQL Connector/Net", "Version", Nothing) Is Nothing And My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MySQL AB\MySQL Connector/Net", "Version", Nothing) Is Nothing Then
            ' instalar mysql connector

            Try
                ' The runas verb asks for elevation and takes effect only with UseShellExecute set
                ' to True; /passive shows progress without prompts, and /norestart suppresses a
                ' reboot.
                Comprobador_Instalar_MySQL.StartInfo.FileName = "msiexec"
                Comprobador_Instalar_MySQL.StartInfo.Arguments = "/i mysql-connector.msi /passive /norestart"
                Comprobador_Instalar_MySQL.StartInfo.UseShellExecute = True
                Comprobador_Instalar_MySQL.StartInfo.Verb = "runas"
                Comprobador_Instalar_MySQL.Start()
                ' Blocks until the installer exits, so the registry re-check below sees the
                ' result.
                Comprobador_Instalar_MySQL.WaitForExit()

            Catch ex As Exception
                ' If the process cannot start, the exception text is shown and execution falls
                ' through to the re-check.
                MsgBox(ex.ToString)
            End Try

            ' Compruebo si la instalacion ha tenido lugar, de no ser así muestro mensaje y cierro la aplicación
            If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\MySQL AB\MySQL Connector/Net", "Version", Nothing) Is Nothing And My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\MySQL AB\MySQL Connector/Net", "Version", Nothing) Is Nothing Then
                ' End terminates the whole application when the connector is still not registered.
                MsgBox("Ha ocurrido un error en la instalación:" & vbNewLine & vbNewLine & "- No ha sido posible instalar el conector MySQL", MsgBoxStyle.Critical)
                End
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts as a one-shot: it hides the message shown by mostrar_info and then disables itself.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Label1.Visible = False
        Timer1.Enabled = False
    End Sub

  
    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before the saved credentials are loaded, so the connector check or install finishes
        ' first.
        Comprobar_mysql_instalado()

        UsernameTextBox.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "username", "")
        ' OK_Click saves the password as a byte array; the "" default for a missing value is not a
        ' byte array and is used as is.
        Dim password = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "password", "")
        ' Uses the same Nothing entropy and CurrentUser scope as the Protect call in OK_Click.
        If TypeOf password Is Byte() Then password = System.Text.Encoding.UTF8.GetString(Security.Cryptography.ProtectedData.Unprotect(password, Nothing, Security.Cryptography.DataProtectionScope.CurrentUser))
        PasswordTextBox.Text = password
    End Sub

    ''' <summary>
    ''' Password recovery: requires a username, asks for an email, and sends the stored password
    ''' only when both match a row in usuarios.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        '************************************************
        '*
        '*       recuperar contraseña
        '*
        '************************************************

        If UsernameTextBox.Text = "" Then
            mostrar_info("introduce el nombre de usuario")
            UsernameTextBox.Focus()
            Exit Sub
        End If

        Dim email As String
        email = InputBox("Introduce tu email")

        ' InputBox returns "" on cancel, so cancelling stops before the connection is opened.
        If email = "" Then Exit Sub

        bbdd.Open()
        sql.Connection = bbdd
        sql.CommandText = "Select * from usuarios where usuario=@usuario and email=@email"
        sql.Parameters.Clear()
        sql.Parameters.AddWithValue("@usuario", UsernameTextBox.Text)
        sql.Parameters.AddWithValue("@email", email)
        rst = sql.ExecuteReader

        If Not rst.HasRows Then
            mostrar_info("datos incorrectos")
        Else
            ' Read moves to the first matching row; this is required before a column can be read.
            rst.Read()

            '***************
            '* control de errores
            '***************


            Dim password_login As String = rst("password")
            Dim cliente_SMTP As New System.Net.Mail.SmtpClient
            Dim mensaje_email As New System.Net.Mail.MailMessage

            ' From here, any error in the SMTP setup or in Send is recorded in Err instead of
            ' being raised, and execution continues.
            On Error Resume Next

            cliente_SMTP.UseDefaultCredentials = False
            cliente_SMTP.Credentials = New Net.NetworkCredential("info@mail.example", "YOUR_SMTP_PASSWORD")
            cliente_SMTP.EnableSsl = True
            ' Port 587 with EnableSsl means the session is upgraded to TLS after connecting.
            cliente_SMTP.Port = 587
            cliente_SMTP.Host = "SSL0.OVH.NET"

            mensaje_email.From = New System.Net.Mail.MailAddress("info@mail.example")
            mensaje_email.To.Add(email)
            mensaje_email.Subject = "Recuperación de contraseña"
            mensaje_email.IsBodyHtml = False
            mensaje_email.Body = "Su contraseña es: " & password_login

            cliente_SMTP.Send(mensaje_email)

            mensaje_email.Dispose()
            ' Err.Number stays non-zero if any statement since On Error Resume Next failed, so
            ' this check covers the whole send sequence.
            If Err.Number = 0 Then
                MsgBox("Se ha enviado la contraseña a su dirección de correo", MsgBoxStyle.Information, "Control MelneRen")
            Else
                mostrar_info("no se ha podido enviar el email")
            End If
            ' Restores normal error handling before cleanup.
            On Error GoTo 0

        End If

        ' Reached from both branches, so the reader and connection are closed whether or not a
        ' match was found.
        rst.Close()
        bbdd.Close()

    End Sub

    ''' <summary>
    ''' Password change: re-checks the current username and password from the text boxes, then asks
    ''' twice for the new password before updating.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        '************************************************
        '*
        '*       cambiar contraseña
        '*
        '************************************************

        If UsernameTextBox.Text = "" Then
            mostrar_info("introduce el nombre de usuario")
            UsernameTextBox.Focus()
            Exit Sub
        End If

        bbdd.Open()
        sql.Connection = bbdd
        sql.CommandText = "Select * from usuarios where usuario=@usuario and password=@password"
        sql.Parameters.Clear()
        sql.Parameters.AddWithValue("@usuario", UsernameTextBox.Text)
        sql.Parameters.AddWithValue("@password", PasswordTextBox.Text)
        rst = sql.ExecuteReader

        If Not rst.HasRows Then
            mostrar_info("usuario incorrecto")
        Else

            Dim password1 As String
            Dim password2 As String

            password1 = InputBox("Introduce tu nueva contraseña")

            ' An empty answer, including a cancelled prompt, leaves the password unchanged and
            ' falls through to the cleanup.
            If password1 = "" Then

            Else
                password2 = InputBox("Repite tu nueva contraseña")

                If password2 = "" Then

                Else
                    If password2 <> password1 Then
                        mostrar_info("la contraseña no coincide")
                    Else
                        ' The reader is released first, because the shared connection cannot
                        ' execute the update while a reader is open on it.
                        rst.Dispose()
                        ' Filters by username only; the current password was already verified by
                        ' the select above.
                        sql.CommandText = "update usuarios set password = @nueva where usuario=@usuario"
                        sql.Parameters.Clear()
                        sql.Parameters.AddWithValue("@nueva", password1)
                        sql.Parameters.AddWithValue("@usuario", UsernameTextBox.Text)
                        sql.ExecuteNonQuery()
                        MsgBox("la contraseña se ha cambiado satisfactoriamente", , "Control MelneRen")
                        PasswordTextBox.Focus()
                    End If
                End If
            End If
        End If

        rst.Close()
        bbdd.Close()

    End Sub

    ''' <summary>
    ''' Shows a red message and starts Timer1, which hides it after one interval.
    ''' </summary>
    Private Sub mostrar_info(ByVal mensaje As String)
        Label1.ForeColor = Color.Red
        Label1.Text = mensaje
        Label1.Visible = True
        Timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Fires once after a successful login: it disables itself, restores the cursor, and shows
    ''' Form1 without closing this form.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Timer2.Enabled = False
        Cursor = Cursors.Default
        Form1.Show()

    End Sub
End Class

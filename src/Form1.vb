''' <summary>
''' Shows the signed-in profile's race day and the chosen mod, then checks whether an update is
''' needed. On load, the profile name and Id come from the current user's registry. Buscar_Mod then
''' picks the mod folder from the Mods rows for that Id, and the race day comes from Dia_Carrera.
''' Three update markers are downloaded and compared with the version of ams.exe in the mod folder
''' and with the registry counters; any mismatch opens Form_update_datos. Form1_Load and Buscar_Mod
''' share one connection, command and reader, and each opens and closes the connection around a
''' single query.
''' </summary>
Public Class Form1
    Dim bbdd As New MySqlConnection("server=db.example;user id=track;password=<password>;database=rfactor_control")
    Dim sql As New MySqlCommand
    Dim rst As MySqlDataReader

    Public Perfil As String
    Public Id As Integer
    Public RutaMod As String
    Public VersionAMS As String
    Public ActualizacionAMS As String
    Public ActualizacionDatos As Integer
    Public ActualizacionCircuitos As Integer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoginForm1.Hide()
        NotifyIcon1.Visible = True
        Perfil = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "username", "")
        ' Id must be read before Buscar_Mod, whose query filters on it.
        Id = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "Id", 0)
        ' This runs before the version check because RutaMod locates ams.exe there.
        Buscar_Mod()

        bbdd.Open()
        sql.Connection = bbdd
        sql.CommandText = "select Dia from Dia_Carrera where Perfil = @Perfil"
        sql.Parameters.Clear()
        sql.Parameters.AddWithValue("@Perfil", Perfil)
        rst = sql.ExecuteReader
        ' Only the first row is used; with no row, a red placeholder is shown.
        If rst.Read Then
            Label3.Text = rst("Dia")
            Label3.ForeColor = Color.Black
        Else
            Label3.Text = "sin elegir dia"
            Label3.ForeColor = Color.Red
        End If
        rst.Close()
        bbdd.Close()

        PictureBox1.Load("http://www.updates.example/control.rfactor.GP_Circuito.jpg")

        Dim cliente As New System.Net.WebClient
        ActualizacionAMS = cliente.DownloadString("http://www.updates.example/control.rfactor.ActualizacionAMS")
        ' The downloaded text is converted to Integer on assignment, so it must be a whole number
        ' or the load throws.
        ActualizacionDatos = cliente.DownloadString("http://www.updates.example/control.rfactor.ActualizacionDatos")
        ActualizacionCircuitos = cliente.DownloadString("http://www.updates.example/control.rfactor.ActualizacionCircuitos")
        cliente.Dispose()
        ' The file version is compared as a string with the downloaded AMS marker.
        VersionAMS = FileVersionInfo.GetVersionInfo(RutaMod & "\ams.exe").FileVersion

        ' The update form opens when the AMS version differs, the stored data counter is below the
        ' server's, or the circuit counter differs at all. For example, a stored counter of 1
        ' against a server value of 2 opens it.
        If VersionAMS <> ActualizacionAMS Or My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "ActualizacionDatos", 0) < ActualizacionDatos Or My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "ActualizacionCircuitos", 0) <> ActualizacionCircuitos Then
            Form_update_datos.Show()
        End If
    End Sub

    Private Sub Buscar_Mod()
        Dim NombreMod As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "Mod", "")
        Dim Nombre As String = ""
        ' Clearing RutaMod makes the first row the default choice.
        RutaMod = ""

        bbdd.Open()
        sql.Connection = bbdd
        sql.CommandText = "select * from Mods where Id = @Id"
        sql.Parameters.Clear()
        sql.Parameters.AddWithValue("@Id", Id)
        rst = sql.ExecuteReader
        Do While rst.Read
            ' Later rows replace the choice only when their name equals the saved one. With rows
            ' 'A' and 'B' and a saved "B", B wins; with a saved "", A stays.
            If RutaMod = "" Or rst("Nombre") = NombreMod Then
                Nombre = rst("Nombre")
                RutaMod = rst("Ruta")
            End If
        Loop
        rst.Close()
        bbdd.Close()

        ' With no row for this Id, Form2 opens modally and the search repeats until a row exists.
        If RutaMod = "" Then
            Form2.ShowDialog()
            Buscar_Mod()
        Else
            ' Saving the name keeps the same mod on the next load; an unmatched saved name is
            ' replaced by the first row's.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\BELTAZO", "Mod", Nombre)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form2.ShowDialog()
        Buscar_Mod()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Form_Dia_Carrera.ShowDialog()
        ' Disposing lets the next access to the default instance build a fresh form.
        Form_Dia_Carrera.Dispose()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Form_Imagen.PictureBox1.Image = PictureBox1.Image
        Form_Imagen.ShowDialog()
    End Sub

    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the process at once, so the tray icon is hidden first to avoid leaving it
        ' behind.
        NotifyIcon1.Visible = False
        End
    End Sub
End Class

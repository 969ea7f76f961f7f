''' <summary>
''' Downloads one update archive each time the form opens, shows its progress, unpacks it into the
''' mod folder with unrar and then either closes, reopens Form1 or restarts the application. Load
''' chooses one of three downloads. If Form1.VersionAMS equals Form1.ActualizacionAMS, it fetches
''' the next data package when the stored data counter is behind, or else the circuit package when
''' the stored circuit counter differs. Otherwise it fetches the AMS package. Each download starts
''' its own timer, which compares the size of update.rar on disk with the total size Load read
''' first. Load and the timers share Tamaño_Total and the two counters.
''' </summary>
Public Class Form_update_datos

    ''' <summary>
    ''' Tamaño_Total is built once in Load as the total size text, including the closing
    ''' parenthesis, and each tick appends it to the label.
    ''' </summary>
    Dim direccion, Tamaño_Total, NombreGP As String
    Dim contadorDatos, contadorCircuitos As Integer
    ''' <summary>
    ''' Tamaño first holds the total byte count, then the ticks reuse it for the rounded amount
    ''' downloaded so far.
    ''' </summary>
    Private Tamaño As Double
    Dim Proceso As New Process

    Private Sub Form_update_datos_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Form1.VersionAMS = Form1.ActualizacionAMS Then

            ' A missing registry value reads as 0, so an install with no record starts from data
            ' package 1.
            contadorDatos = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "ActualizacionDatos", 0)
            contadorCircuitos = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "ActualizacionCircuitos", 0)

            ' Data packages are applied one per run, in order, and the stored value is the last
            ' one applied. For example, stored 2 and ActualizacionDatos 5 downloads package 3 and
            ' the title shows "(3/5)".
            If contadorDatos < Form1.ActualizacionDatos Then

                contadorDatos += 1
                Me.Text = Me.Text & " MOD (" & contadorDatos & "/" & Form1.ActualizacionDatos & ")"
                direccion = "http://www.updates.example/archivos/ams/datos.update" & contadorDatos & ".rar"

                Dim webClient As New System.Net.WebClient
                ' The stream is opened and closed only to get the response headers. Content-Length
                ' becomes the progress bar Maximum, which the tick compares against.
                webClient.OpenRead(direccion).Close()
                Tamaño = CDbl(webClient.ResponseHeaders("Content-Length"))
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = Tamaño
                ' 3,500,000 bytes is over 1,048,576, so it shows as 3.34 MB. 500,000 bytes shows
                ' as 488.28 KB.
                If Tamaño > (1024 * 1024) Then
                    Tamaño_Total = Math.Round(Tamaño / (1024 * 1024), 2) & " MB)"
                    Label1.Text = "Descargando (0,0 MB / " & Tamaño_Total
                Else
                    Tamaño_Total = Math.Round(Tamaño / 1024, 2) & " KB)"
                    Label1.Text = "Descargando (0,0 KB / " & Tamaño_Total
                End If
                Timer1.Enabled = True
                webClient.CancelAsync()
                ' All three branches write to update.rar in the working folder, and that is the
                ' file the ticks measure and then delete.
                webClient.DownloadFileAsync(New Uri(direccion), "update.rar")
                webClient.Dispose()

            ElseIf contadorCircuitos <> Form1.ActualizacionCircuitos Then

                ' There is a single circuit package, so any difference sets the counter straight
                ' to the target instead of stepping it by one.
                contadorCircuitos = Form1.ActualizacionCircuitos
                Dim cliente As New System.Net.WebClient
                On Error Resume Next
                ' Errors are ignored while fetching the title. If NombreGP stays empty, a generic
                ' title is used.
                NombreGP = cliente.DownloadString("http://www.updates.example/control.rfactor.GP_Circuito")
                cliente.Dispose()
                On Error GoTo 0
                If NombreGP <> "" Then
                    Me.Text = NombreGP
                Else
                    Me.Text = "Descargando Circuito"
                End If

                direccion = "http://www.updates.example/archivos/ams/circuitos.update.rar"
                cliente.OpenRead(direccion).Close()
                ProgressBar1.Value = 0
                Tamaño = CDbl(cliente.ResponseHeaders("Content-Length"))
                ProgressBar1.Maximum = Tamaño
                If Tamaño > (1024 * 1024) Then
                    Tamaño_Total = Math.Round(Tamaño / (1024 * 1024), 2) & " MB)"
                    Label1.Text = "Descargando (0,0 MB / " & Tamaño_Total
                Else
                    Tamaño_Total = Math.Round(Tamaño / 1024, 2) & " KB)"
                    Label1.Text = "Descargando (0,0 KB / " & Tamaño_Total
                End If
                Timer2.Enabled = True
                cliente.CancelAsync()
                cliente.DownloadFileAsync(New Uri(direccion), "update.rar")
                cliente.Dispose()

            End If

            Exit Sub
        End If

        ' This branch is reached only when the two AMS values differ, and its sizes are always
        ' shown in MB.
        Me.Text = Me.Text & " Automobilista " & Form1.ActualizacionAMS
        direccion = "http://www.updates.example/archivos/ams/datos.updateAMS.rar"
        Dim clientAMS As New System.Net.WebClient

        clientAMS.OpenRead(direccion).Close()
        Tamaño = CDbl(clientAMS.ResponseHeaders("Content-Length"))
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = Tamaño
        Tamaño_Total = Math.Round(Tamaño / (1024 * 1024), 2) & " MB)"
        Label1.Text = "Descargando (0,0 MB / " & Tamaño_Total
        Timer3.Enabled = True
        clientAMS.CancelAsync()
        clientAMS.DownloadFileAsync(New Uri(direccion), "update.rar")
        clientAMS.Dispose()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Progress is the file length on disk, and completion needs exact equality with
        ' Content-Length.
        ProgressBar1.Value = FileLen("update.rar")
        Tamaño = ProgressBar1.Value
        If Tamaño > (1024 * 1024) Then
            Tamaño = Math.Round(Tamaño / (1024 * 1024), 2)
            Label1.Text = "Descargando (" & Tamaño & " MB / " & Tamaño_Total
        Else
            Tamaño = Math.Round(Tamaño / 1024, 2)
            Label1.Text = "Descargando (" & Tamaño & " KB / " & Tamaño_Total
        End If

        If ProgressBar1.Value = ProgressBar1.Maximum Then
            Timer1.Enabled = False

            ' The x -y arguments extract with folder paths and answer yes to overwrites into the
            ' quoted Form1.RutaMod. The runas verb asks for elevation and needs UseShellExecute.
            ' WaitForExit makes the delete happen only after extraction ends.
            Proceso.StartInfo.FileName = "unrar.exe"
            Proceso.StartInfo.Arguments = "x -y update.rar " & Chr(34) & Form1.RutaMod & Chr(34)
            Proceso.StartInfo.UseShellExecute = True
            Proceso.StartInfo.Verb = "runas"
            Proceso.Start()
            Proceso.WaitForExit()

            Kill("update.rar")

            ' The counter is saved only after extraction, so an interrupted run downloads the same
            ' package again next time.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\BELTAZO", "ActualizacionDatos", contadorDatos)
            ' If more updates remain, Form1 is disposed and then shown; showing the disposed
            ' default instance creates a new Form1.
            If contadorDatos < Form1.ActualizacionDatos Or contadorCircuitos <> Form1.ActualizacionCircuitos Then
                Form1.NotifyIcon1.Visible = False
                Me.Dispose()
                Form1.Dispose()
                Form1.Show()
            Else
                Me.Dispose()
            End If

        End If

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ProgressBar1.Value = FileLen("update.rar")
        Tamaño = ProgressBar1.Value
        If Tamaño > (1024 * 1024) Then
            Tamaño = Math.Round(Tamaño / (1024 * 1024), 2)
            Label1.Text = "Descargando (" & Tamaño & " MB / " & Tamaño_Total
        Else
            Tamaño = Math.Round(Tamaño / 1024, 2)
            Label1.Text = "Descargando (" & Tamaño & " KB / " & Tamaño_Total
        End If

        If ProgressBar1.Value = ProgressBar1.Maximum Then
            Timer2.Enabled = False

            Proceso.StartInfo.FileName = "unrar.exe"
            Proceso.StartInfo.Arguments = "x -y update.rar " & Chr(34) & Form1.RutaMod & Chr(34)
            Proceso.StartInfo.UseShellExecute = True
            Proceso.StartInfo.Verb = "runas"
            Proceso.Start()
            Proceso.WaitForExit()

            Kill("update.rar")

            ' Timer2 saves the circuit counter that Load already set to the target.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\BELTAZO", "ActualizacionCircuitos", contadorCircuitos)
            If contadorDatos < Form1.ActualizacionDatos Or contadorCircuitos <> Form1.ActualizacionCircuitos Then
                Form1.NotifyIcon1.Visible = False
                Me.Dispose()
                Form1.Dispose()
                Form1.Show()
            Else
                Me.Dispose()
            End If

        End If

    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick

        ProgressBar1.Value = FileLen("update.rar")
        Tamaño = ProgressBar1.Value
        ' Timer3 always reports in MB, matching the total text built in Load's AMS branch.
        Tamaño = Math.Round(Tamaño / (1024 * 1024), 2)
        Label1.Text = "Descargando (" & Tamaño & " MB / " & Tamaño_Total

        If ProgressBar1.Value = ProgressBar1.Maximum Then
            Timer3.Enabled = False

            Proceso.StartInfo.FileName = "unrar.exe"
            Proceso.StartInfo.Arguments = "x -y update.rar " & Chr(34) & Form1.RutaMod & Chr(34)
            Proceso.StartInfo.UseShellExecute = True
            Proceso.StartInfo.Verb = "runas"
            Proceso.Start()
            Proceso.WaitForExit()

            Kill("update.rar")
            Form1.NotifyIcon1.Visible = False
            ' After the AMS package, the whole application restarts, and End then stops this
            ' instance.
            Application.Restart()
            End

        End If

    End Sub

End Class

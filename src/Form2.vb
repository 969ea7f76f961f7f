' Lets a user keep a list of game mod folders in the MySQL table Mods, keyed by Form1.Id, and
' shows them in two list boxes that stay index-aligned, one for names and one for paths. Load
' opens the connection and gives it to the shared command, and every later handler reuses that
' command. Adding a mod takes a name and port from Form3, then a folder from a folder browser. The
' folder must contain ams.exe before the row is inserted. Deleting a mod removes its row and
' clears the stored registry "Mod" value if it named that mod.
Imports MySql.Data.MySqlClient

Public Class Form2
    Dim bbdd As New MySqlConnection("server=db.example;user id=track;password=<password>;database=rfactor_control")
    ''' <summary>
    ''' Its Connection is set only in Form2_Load, so the other handlers depend on Load having run
    ''' first.
    ''' </summary>
    Dim sql As New MySqlCommand
    ''' <summary>
    ''' It must be closed before the shared command runs again on the same connection.
    ''' </summary>
    Dim rst As MySqlDataReader

    Dim NombreMod As String
    Dim RutaMod As String
    Dim PuertoMod As Integer

    ''' <summary>
    ''' Button2 is enabled only while at least one mod is listed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        bbdd.Close()
        Me.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim a As Integer

        Form3.ShowDialog()
        NombreMod = Form3.MOD_Nombre
        PuertoMod = Form3.MOD_Puerto

        ' Form3 resets MOD_Nombre to "" on load, and VB treats "" = Nothing as True, so a
        ' cancelled Form3 adds nothing.
        If NombreMod = Nothing Then
        Else
            For a = 0 To List_Mods.Items.Count - 1
                If NombreMod = List_Mods.Items.Item(a) Then
                    MsgBox("El Mod ya existe")
                    Exit Sub
                End If
            Next

            ' The path is cleared first so that a cancelled browser gives an empty path and the
            ' add stops.
            FolderBrowserDialog1.SelectedPath = Nothing
            FolderBrowserDialog1.ShowDialog()
            RutaMod = FolderBrowserDialog1.SelectedPath

            If RutaMod = Nothing Then
            Else

                On Error GoTo 10
                ' FileLen raises an error when ams.exe is missing, which jumps to label 10; this
                ' is what rejects a folder without the game executable. A database error jumps
                ' there too, and the mod is then not listed.
                If FileLen(RutaMod & "\ams.exe") > 0 Then
                    ' The first mod for this user gets max(Id) + 1, or 1 when the table is empty
                    ' and max returns NULL, read as "". The Id is saved under the BELTAZO key.
                    If Form1.Id = Nothing Then
                        sql.CommandText = "Select max(Id) from Mods"

                        rst = sql.ExecuteReader
                        rst.Read()
                        If rst.Item("max(Id)").ToString = "" Then
                            Form1.Id = 1
                        Else
                            Form1.Id = rst.Item("max(Id)") + 1
                        End If
                        rst.Close()

                        My.Computer.Registry.CurrentUser.CreateSubKey("Software\BELTAZO")
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\BELTAZO", "Id", Form1.Id)
                    End If

                    ' The port is stored as text, for example 34297 becomes "34297".
                    sql.CommandText = "insert into Mods values (@Id, @Nombre, @Ruta, @Puerto)"
                    sql.Parameters.Clear()
                    sql.Parameters.AddWithValue("@Id", Form1.Id)
                    sql.Parameters.AddWithValue("@Nombre", NombreMod)
                    sql.Parameters.AddWithValue("@Ruta", RutaMod)
                    sql.Parameters.AddWithValue("@Puerto", CStr(PuertoMod))
                    sql.ExecuteNonQuery()

                    ' Both lists get the new entry at the same index, which keeps names and paths
                    ' aligned for the sync handlers.
                    List_Mods.Items.Add(NombreMod)
                    List_Rutas.Items.Add(RutaMod)
                    Button2.Enabled = True
                    List_Mods.SelectedIndex = -1
                    List_Rutas.SelectedIndex = -1
                Else
                    MsgBox("La ruta no es válida", vbExclamation)
                End If
                On Error GoTo 0
                Exit Sub

10:
                ' A missing ams.exe gives an IO exception from FileLen; any other error shows its
                ' own description.
                If TypeOf Err.GetException Is IO.IOException Then
                    MsgBox("La ruta no es válida", vbExclamation)
                Else
                    rst.Close()
                    MsgBox(Err.Description, vbExclamation)
                End If
                ' This restores normal error raising for whatever runs after this point.
                On Error GoTo 0
            End If
        End If
    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        List_Mods.Items.Clear()
        List_Rutas.Items.Clear()

        bbdd.Open()

        sql.Connection = bbdd
        sql.CommandText = "select * from Mods where Id=" & Form1.Id

        rst = sql.ExecuteReader
        Do While rst.Read
            List_Mods.Items.Add(rst.Item("Nombre"))
            List_Rutas.Items.Add(rst.Item("Ruta"))
        Loop
        rst.Close()

        ' If the user has no mods, Button2 stays disabled until one is added.
        If List_Mods.Items.Count = 0 Then
            Button2.Enabled = False
        End If
    End Sub

    Private Sub List_Mods_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_Mods.SelectedIndexChanged
        ' With nothing selected, SelectedItem is Nothing and Nothing <> "" is False, so Button4 is
        ' disabled.
        If List_Mods.SelectedItem <> "" Then
            List_Rutas.SelectedIndex = List_Mods.SelectedIndex
            Button4.Enabled = True
        Else
            Button4.Enabled = False
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MsgBox("¿Desea eliminar el mod: " & List_Mods.SelectedItem & "?", vbQuestion + vbYesNo) = vbYes Then
            ' If the remembered mod is the one being deleted, the value is blanked so it no longer
            ' names a removed mod.
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\BELTAZO", "Mod", "") = List_Mods.SelectedItem Then
                My.Computer.Registry.CurrentUser.CreateSubKey("Software\BELTAZO")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\BELTAZO", "Mod", "")
            End If

            ' Every row matching this user's Id and the selected name is deleted.
            sql.CommandText = "delete from Mods where Id=" & Form1.Id & " and Nombre = @Nombre"
            sql.Parameters.Clear()
            sql.Parameters.AddWithValue("@Nombre", List_Mods.SelectedItem)
            sql.ExecuteNonQuery()
            List_Mods.Items.Remove(List_Mods.SelectedItem)
            ' The path is removed by index, relying on List_Rutas having been synced to the mod's
            ' selection.
            List_Rutas.Items.RemoveAt(List_Rutas.SelectedIndex)

            If List_Mods.Items.Count = 0 Then
                Button2.Enabled = False
            End If
        End If
    End Sub

    Private Sub List_Rutas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_Rutas.SelectedIndexChanged
        List_Mods.SelectedIndex = List_Rutas.SelectedIndex
    End Sub

    ''' <summary>
    ''' The whole application ends here. The tray icon is hidden first so it does not stay in the
    ''' notification area.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        bbdd.Close()
        Form1.NotifyIcon1.Visible = False
        End
    End Sub
End Class

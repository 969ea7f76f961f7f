''' <summary>
''' Tests the main windows against the real database, the registry key and two temporary mod
''' folders. Before every test, the constructor builds an ams.exe with a known file version and adds
''' two Mods rows under Id 9001 plus the user's race day. It also sets the registry counters to
''' values that match the update server. Dispose drops the Form1 default instance, so each test's
''' Show runs Load again.
''' </summary>
Public Class VentanasTests
    Implements IDisposable

    Private ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "dorvadex-juego")
    Private ReadOnly Otra As String = IO.Path.Combine(IO.Path.GetTempPath(), "dorvadex-otro")

    ' A mod folder up to date with the update server, two mods under Id 9001 and the user's race day.
    Sub New()
        ' Recreating the folder removes any GameData left by the update test.
        If IO.Directory.Exists(Carpeta) Then IO.Directory.Delete(Carpeta, True)
        IO.Directory.CreateDirectory(Carpeta)
        IO.File.WriteAllText(IO.Path.Combine(Carpeta, "ams.txt"), "ams")
        Dim al = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("al", "-nologo -out:ams.exe -fileversion:1.5.0.0 -embed:ams.txt") With {.WorkingDirectory = Carpeta, .UseShellExecute = False})
        al.WaitForExit()
        IO.Directory.CreateDirectory(Otra)
        IO.File.Copy(IO.Path.Combine(Carpeta, "ams.exe"), IO.Path.Combine(Otra, "ams.exe"), True)
        ' Id 9002 is left with no rows, for the Form2 test.
        Sql("delete from Mods where Id in (9001, 9002)")
        Sql("insert into Mods values (9001, 'Formula 1 - 2018', '" & Carpeta & "', '34597'), (9001, 'Otro', '" & Otra & "', '1')")
        Sql("replace into Dia_Carrera values ('prueba', 'Domingo')")
        My.Computer.Registry.SetValue(BELTAZO, "username", "prueba")
        My.Computer.Registry.SetValue(BELTAZO, "Id", 9001)
        ' An empty saved name makes Form1 pick the first row, 'Formula 1 - 2018'.
        My.Computer.Registry.SetValue(BELTAZO, "Mod", "")
        ' At these counters Form1 opens no update form; the update test lowers the data counter.
        My.Computer.Registry.SetValue(BELTAZO, "ActualizacionDatos", 2)
        My.Computer.Registry.SetValue(BELTAZO, "ActualizacionCircuitos", 1)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Formularios.Form1 = Nothing
    End Sub

    <Fact>
    Sub Form1_toma_el_mod_guardado_o_el_primero_y_el_dia_de_carrera()
        Formularios.Form1.Show()
        Assert.Equal(Carpeta, Formularios.Form1.RutaMod)
        Assert.Equal("Formula 1 - 2018", My.Computer.Registry.GetValue(BELTAZO, "Mod", ""))
        Assert.Equal("Domingo", Formularios.Form1.Label3.Text)
        Assert.Equal(Color.Black, Formularios.Form1.Label3.ForeColor)
        Assert.Empty(Application.OpenForms.OfType(Of Form_update_datos))

        ' A fresh instance reloads with "Otro" saved and no race day.
        Formularios.Form1 = Nothing
        My.Computer.Registry.SetValue(BELTAZO, "Mod", "Otro")
        Sql("delete from Dia_Carrera where Perfil = 'prueba'")
        Formularios.Form1.Show()
        Assert.Equal(Otra, Formularios.Form1.RutaMod)
        Assert.Equal("sin elegir dia", Formularios.Form1.Label3.Text)
        Assert.Equal(Color.Red, Formularios.Form1.Label3.ForeColor)
    End Sub

    <Fact>
    Sub Form2_lista_los_mods_de_esta_maquina()
        ' Form2 lists the rows for Form1.Id.
        Formularios.Form1.Id = 9001
        Formularios.Form2.Show()
        Assert.Equal({"Formula 1 - 2018", "Otro"}, Formularios.Form2.List_Mods.Items.Cast(Of String))
        Assert.Equal({Carpeta, Otra}, Formularios.Form2.List_Rutas.Items.Cast(Of String))
        Formularios.Form2.Dispose()

        ' The database drops the connection before a mod is added: it is not listed as saved.
        Formularios.Form1.Id = 9002
        Formularios.Form2.Show()
        ' Killing the server thread of Form2's private connection makes its next query fail.
        Sql("kill " & CType(Formularios.Form2.GetType.GetField("bbdd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Formularios.Form2), MySqlConnection).ServerThread)
        Responder("Formula 1 - 2018", Carpeta, "")
        Pulsar(Formularios.Form2, "Button3_Click")
        ' After the failed insert, the list stays empty and Button2 stays off.
        Assert.Empty(Formularios.Form2.List_Mods.Items)
        Assert.False(Formularios.Form2.Button2.Enabled)
        Formularios.Form2.Dispose()
    End Sub

    Sub Votar(dia As RadioButton)
        dia.Checked = True
        Formularios.Form_Dia_Carrera.B_Aceptar.PerformClick()
    End Sub

    <Fact>
    Sub Dia_de_carrera_inserta_cambia_y_borra_el_voto()
        ' Three known votes fix the bar counts.
        Sql("delete from Dia_Carrera")
        Sql("insert into Dia_Carrera values ('a', 'Domingo'), ('b', 'Domingo'), ('c', 'Indiferente')")
        Formularios.Form1.Perfil = "prueba"

        Formularios.Form_Dia_Carrera.Show()
        ' The maximum is the 3 votes in total: Domingo has 2, Lunes 0 and Indiferente 1.
        Assert.Equal({3, 2, 0, 1}, {Formularios.Form_Dia_Carrera.Bar_Dom.Maximum, Formularios.Form_Dia_Carrera.Bar_Dom.Value, Formularios.Form_Dia_Carrera.Bar_Lun.Value, Formularios.Form_Dia_Carrera.Bar_Ind.Value})
        Votar(Formularios.Form_Dia_Carrera.Dia2)
        ' Accepting writes the chosen day straight into Form1's label.
        Assert.Equal("Lunes", Formularios.Form1.Label3.Text)

        ' On reopening, the saved vote is checked and counted.
        Formularios.Form_Dia_Carrera.Show()
        Assert.True(Formularios.Form_Dia_Carrera.Dia2.Checked)
        Assert.Equal(1, Formularios.Form_Dia_Carrera.Bar_Lun.Value)
        Votar(Formularios.Form_Dia_Carrera.Dia1)
        Assert.Equal("Domingo", Formularios.Form1.Label3.Text)
        Assert.Equal(Color.Black, Formularios.Form1.Label3.ForeColor)

        Formularios.Form_Dia_Carrera.Show()
        ' The user's vote raises Domingo from 2 to 3.
        Assert.Equal(3, Formularios.Form_Dia_Carrera.Bar_Dom.Value)
        ' NO deletes the user's row, so 3 rows remain, none of them for 'prueba'.
        Votar(Formularios.Form_Dia_Carrera.NO)
        Assert.Equal("sin elegir dia", Formularios.Form1.Label3.Text)
        Assert.Equal(Color.Red, Formularios.Form1.Label3.ForeColor)
        Assert.Equal(3L, Sql("select count(*) from Dia_Carrera"))
        Assert.Equal(0L, Sql("select count(*) from Dia_Carrera where Perfil = 'prueba'"))
    End Sub

    <Fact>
    Sub Form_Imagen_reduce_a_1000_de_ancho_sin_deformar()
        Formularios.Form_Imagen.PictureBox1.Image = New Bitmap(2000, 1200)
        Formularios.Form_Imagen.Show()
        ' Fitting 2000 by 1200 to a width of 1000 keeps the 5:3 ratio, which gives a height of
        ' 600.
        Assert.Equal(New Size(1000, 600), Formularios.Form_Imagen.PictureBox1.Size)
        Formularios.Form_Imagen.Close()
    End Sub

    <Fact>
    Sub Actualizacion_de_datos_desde_Form1()
        ' A counter below the server's makes Form1 open the update form.
        My.Computer.Registry.SetValue(BELTAZO, "ActualizacionDatos", 1)
        ' The update archive is looked for relative to this folder, so the final assert checks the
        ' temp folder.
        Environment.CurrentDirectory = IO.Path.GetTempPath()

        Formularios.Form1.Show()
        Assert.NotEmpty(Application.OpenForms.OfType(Of Form_update_datos))
        ' Waits up to 20 seconds for the update form to close.
        Esperar(Function() Not Application.OpenForms.OfType(Of Form_update_datos).Any())

        ' After the update, the data sits in the mod's GameData, the counter is 2 and the archive
        ' is gone.
        Assert.True(IO.File.Exists(IO.Path.Combine(Carpeta, "GameData", "datos2.txt")))
        Assert.Equal(2, My.Computer.Registry.GetValue(BELTAZO, "ActualizacionDatos", 0))
        Assert.False(IO.File.Exists("update.rar"))
    End Sub
End Class

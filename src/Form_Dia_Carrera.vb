' Lets the current profile choose a race day and shows how all stored choices are split between
' the days. Load opens one MySQL connection, which the command shares across handlers. It reads
' the profile's row to preselect a radio button and set Vacio, then counts the votes for each day
' into three progress bars. Each button's CheckedChanged stores its day in Dia. Accept writes Dia
' back to the table, updates Form1.Label3 and closes the form.
Imports MySql.Data.MySqlClient

Public Class Form_Dia_Carrera
    Dim bbdd As New MySqlConnection("server=db-server.example;user id=<db-user>;password=<db-password>;database=rfactor_control")
    Dim sql As New MySqlCommand
    Dim rst As MySqlDataReader
    ''' <summary>
    ''' True when Load finds no row for the profile; Accept then inserts instead of updating.
    ''' </summary>
    Dim Vacio As Boolean
    ''' <summary>
    ''' Set only by the CheckedChanged handlers, including those fired when Load checks a button, so
    ''' it holds the stored day even if the user changes nothing.
    ''' </summary>
    Dim Dia As String
    Dim Votos_Lun As Integer
    Dim Votos_Dom As Integer
    Dim Votos_Ind As Integer
    Dim Votos_Tot As Integer
    Private Sub B_Aceptar_Click(sender As Object, e As EventArgs) Handles B_Aceptar.Click
        ' The command still holds @Perfil from Load, so parameters are cleared first. @Dia is
        ' added even for the delete, which ignores it.
        sql.Parameters.Clear()
        sql.Parameters.AddWithValue("@Perfil", Form1.Perfil)
        sql.Parameters.AddWithValue("@Dia", Dia)
        ' Choosing NO deletes the row instead of storing a value, and the label shows the text in
        ' red.
        If (NO.Checked = True) Then
            sql.CommandText = "Delete from Dia_Carrera where Perfil = @Perfil"
            sql.ExecuteNonQuery()
            Form1.Label3.Text = Dia
            Form1.Label3.ForeColor = Color.Red
        Else
            If Vacio = True Then
                sql.CommandText = "insert into Dia_Carrera (Perfil, Dia) values(@Perfil, @Dia)"
            Else
                sql.CommandText = "update Dia_Carrera set Dia = @Dia where Perfil = @Perfil"
            End If
            sql.ExecuteNonQuery()
            Form1.Label3.Text = Dia
            Form1.Label3.ForeColor = Color.Black
        End If

        ' The connection opened in Load stays open until this point, or until the form is disposed.
        bbdd.Close()
        Me.Close()

    End Sub

    Private Sub Form_Dia_Carrera_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bbdd.Open()
        sql.Connection = bbdd
        sql.CommandText = "select * from Dia_Carrera where Perfil = @Perfil"
        sql.Parameters.Clear()
        sql.Parameters.AddWithValue("@Perfil", Form1.Perfil)
        rst = sql.ExecuteReader
        ' If more than one row matches, the last one read decides which button is checked.
        Vacio = True
        While rst.Read
            Vacio = False
            ' A value outside these four checks no button.
            Select Case rst.Item("Dia")
                Case "Indiferente"
                    Dia0.Checked = True
                Case "Domingo"
                    Dia1.Checked = True
                Case "Lunes"
                    Dia2.Checked = True
                Case "sin elegir dia"
                    NO.Checked = True
            End Select
        End While
        rst.Close()
        'Sacando los votos para las pasadas de carrera
        'Domingo
        sql.CommandText = "select count(Dia) as Total from Dia_Carrera where Dia = 'Domingo'"
        rst = sql.ExecuteReader
        rst.Read()
        Votos_Dom = rst.Item("Total")
        rst.Close()
        'Lunes
        sql.CommandText = "select count(Dia) as Total from Dia_Carrera where Dia = 'Lunes'"
        rst = sql.ExecuteReader
        rst.Read()
        Votos_Lun = rst.Item("Total")
        rst.Close()
        'Indiferente
        sql.CommandText = "select count(Dia) as Total from Dia_Carrera where Dia = 'Indiferente'"
        rst = sql.ExecuteReader
        rst.Read()
        Votos_Ind = rst.Item("Total")
        rst.Close()
        'Votos Totales
        Votos_Tot = Votos_Dom + Votos_Lun + Votos_Ind
        'Dimensiono el Progressbar
        ' Maximum is set before Value because Value must stay within Minimum and Maximum.
        Bar_Dom.Maximum = Votos_Tot
        Bar_Lun.Maximum = Votos_Tot
        Bar_Ind.Maximum = Votos_Tot
        Bar_Dom.Value = Votos_Dom
        Bar_Lun.Value = Votos_Lun
        Bar_Ind.Value = Votos_Ind

    End Sub

    Private Sub Dia0_CheckedChanged(sender As Object, e As EventArgs) Handles Dia0.CheckedChanged

        Dia = "Indiferente"

    End Sub

    Private Sub Dia1_CheckedChanged(sender As Object, e As EventArgs) Handles Dia1.CheckedChanged

        Dia = "Domingo"

    End Sub

    Private Sub Dia2_CheckedChanged(sender As Object, e As EventArgs) Handles Dia2.CheckedChanged

        Dia = "Lunes"

    End Sub

    Private Sub NO_CheckedChanged(sender As Object, e As EventArgs) Handles NO.CheckedChanged

        Dia = "sin elegir dia"

    End Sub

    Private Sub Form_Dia_Carrera_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Redrawn on every repaint, so the line is not lost when the form is covered.
        e.Graphics.DrawLine(Pens.Black, 35, 130, 160, 130)

    End Sub

    ''' <summary>
    ''' Closes the connection when the form is closed without Accept.
    ''' </summary>
    Private Sub Form_Dia_Carrera_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        bbdd.Close()
    End Sub
End Class

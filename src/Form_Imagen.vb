''' <summary>
''' Shows an image no wider than 1000 pixels and closes when the image or the button is clicked.
''' </summary>
Public Class Form_Imagen
    Dim Alto As Integer
    Private Sub Form_Imagen_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Releases the form's resources once it has closed.
        MyBase.Dispose()

    End Sub

    Private Sub Form_Imagen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A 2000 by 1500 box becomes 1000 by 750; narrower boxes keep their size.
        If PictureBox1.Width > 1000 Then
            ' Keeps the aspect ratio.
            Alto = (PictureBox1.Height * 1000) / PictureBox1.Width
            ' Needed so the image fills the smaller box.
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox1.Width = 1000
            ' The "/" division gives a Double, rounded to the nearest Integer when stored in Alto.
            PictureBox1.Height = Alto
            ' Recentres the form after the box is resized.
            Me.CenterToScreen()
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
End Class

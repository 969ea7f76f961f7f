''' <summary>
''' Picks a mod name from ListBox1 and its port from the same row of ListBox2, closing as soon as a
''' row is chosen. Load resets the choice to "" and 0, so closing with Button1 reports no mod to
''' Form2.
''' </summary>
Public Class Form3
    Public MOD_Nombre As String
    Public MOD_Puerto As Integer

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex = -1 Then
        Else
            MOD_Nombre = ListBox1.SelectedItem
            MOD_Puerto = ListBox2.Items(ListBox1.SelectedIndex)
            Me.Close()
        End If
    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.SelectedIndex = -1
        MOD_Nombre = ""
        MOD_Puerto = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class

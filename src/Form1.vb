''' <summary>
''' Calls TileControl1.Populate each time UltraButton1 is clicked, doing nothing else.
''' </summary>
Public Class Form1
    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles UltraButton1.Click
        TileControl1.Populate()
    End Sub
End Class

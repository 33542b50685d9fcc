''' <summary>
''' Shows a design image full size; the caller sets PictureBox1. A double-click closes it.
''' </summary>
Public Class FormRst3VisualizaDesenho

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        Me.Close()
    End Sub

End Class

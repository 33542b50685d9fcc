''' <summary>
''' Closes this form whenever its picture control is double-clicked.
''' </summary>
Public Class FormVisualizaDesenho

    Private Sub picture_DoubleClick(sender As Object, e As EventArgs) Handles picture.DoubleClick

        Me.Close()

    End Sub
End Class

''' <summary>
''' Piece sheet of a design: customer, design, customer reference, description, size, the design
''' image, notes and the barcodes of the design and of its ERP reference; with no size given it
''' shows APROVAÇÃO instead of the design barcode. The caller fills it, then shows it. Once shown
''' it prints itself on the default printer and closes.
''' </summary>
Public Class FormRst9FormPecas

    Private Sub FormRst9FormPecas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
        ' Drawn in full before PrintForm captures the form's image.
        Me.Refresh()
        Try
            PrintForm1.Print()
        Catch ex As Exception
            ' A printing failure only shows its message; the form still closes.
            MsgBox(ex.Message)
        End Try
        Me.Close()
    End Sub

End Class

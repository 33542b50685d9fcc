Imports System.Drawing.Printing

''' <summary>
''' Ink-bucket label, filled by Obj_RstImpressao.ImprimeEtiquetaTintas: ink article, batch,
''' weight, validity, warehouse and the design and layer the ink was made for.
''' Once shown it prints itself on the label printer (Class_RstGlobais.Impressora) and closes.
''' </summary>
Public Class FormRst9Etiqueta2

    Private Sub FormRst9Etiqueta2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PrintForm1.PrinterSettings.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
        PrintForm1.PrinterSettings.PrinterName = Class_RstGlobais.Impressora
    End Sub

    Private Sub FormRst9Etiqueta2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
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

''' <summary>
''' Prints this form as a label and then closes it: loading sets the barcode licence, zero margins
''' and the global printer, showing prints the drawn form, and painting fills in the company name.
''' </summary>
Public Class FormRst9EtiquetaTELTELIN_Packs
    Private Sub FormRst9EtiquetaTELTELIN_Packs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Licenca do codigo de barras
        Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional.LicenseOwner = "YOUR_LICENSE_OWNER"
        Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional.LicenseKey = "YOUR_LICENSE_KEY"
        PrintForm2.PrinterSettings.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PrintForm2.PrinterSettings.PrinterName = BETRACEDLL.Class_RstGlobais.Impressora
        Me.Focus()
    End Sub

    Private Sub FormRst9EtiquetaTELTELIN_Packs_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Brings the form forward and redraws it so its contents are on screen before printing.
        Me.BringToFront()
        Me.Refresh()
        Try
            PrintForm2.Print()
        Catch ex As Exception
            ' A print failure is only shown to the user; the form still closes.
            MsgBox(ex.Message)
        End Try
        Me.Refresh()
        Me.Close()
    End Sub

    Private Sub FormRst9EtiquetaTELTELIN_Packs_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' This runs on every repaint, so the label shows the current global value.
        Label5.Text = BETRACEDLL.Class_RstGlobais.NomeEmpresa
    End Sub

End Class

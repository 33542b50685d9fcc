' Prints this label form as soon as it appears, then closes it. Load sets the barcode licence and
' points PrintForm2 at the Impressora printer with zero margins. Shown repaints, prints and
' closes.
Imports System.Drawing.Printing
Imports BETRACEDLL.Class_RstGlobais

Public Class FormRst9EtiquetaTELTELIN

    Private Sub FormRst9EtiquetaTELTELIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional.LicenseOwner = "YOUR-LICENSE-OWNER"
        Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional.LicenseKey = "YOUR-LICENSE-KEY"

        PrintForm2.PrinterSettings.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
        PrintForm2.PrinterSettings.PrinterName = Impressora
        Me.Focus()

    End Sub

    Private Sub FormRst9EtiquetaTELTELIN_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.BringToFront()
        ' Refresh redraws the form right away, which runs Paint, so Label5 already shows
        ' NomeEmpresa when PrintForm2 captures the form.
        Me.Refresh()
        Try
            PrintForm2.Print()
        Catch ex As Exception
            ' A print failure is only shown to the user, and the form still closes.
            MsgBox(ex.Message)
        End Try
        Me.Refresh()
        Me.Close()
    End Sub

    Private Sub FormRst9EtiquetaTELTELIN_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Label5.Text = NomeEmpresa
    End Sub

End Class

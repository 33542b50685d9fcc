' Prints the label form once when it opens: Load sets zero margins and the global printer, Paint
' fills in the company name, and Shown prints the form, then closes it.
Imports System.Drawing.Printing
Imports Neodynamic.WinControls.BarcodeProfessional
Public Class FormEtiqueta1

    Private Sub FormEtiqueta1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BarcodeProfessional.LicenseOwner = "YOUR-LICENSE-OWNER"
        BarcodeProfessional.LicenseKey = "YOUR-LICENSE-KEY"

        'Define as Margens a zero.
        PrintForm1.PrinterSettings.DefaultPageSettings.Margins _
                        = New Printing.Margins(0, 0, 0, 0)

        'Define a impressora predefinda.
        PrintForm1.PrinterSettings.PrinterName = BETRACEDLL.Class_RstGlobais.Impressora


        Me.Focus()
    End Sub

    Private Sub FormEtiqueta1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        LabelRstNomeLicença.Text = BETRACEDLL.Class_RstGlobais.NomeEmpresa
    End Sub

    Private Sub FormEtiqueta1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
        ' Forces a repaint, so the Paint handler has set the company name before the form is
        ' printed.
        Me.Refresh()
        Try
            PrintForm1.Print()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
        ' Runs whether printing succeeded or failed, so the form never stays open.
        Me.Close()
    End Sub

End Class

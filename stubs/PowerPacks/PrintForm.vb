' Stands in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm, with which the label forms print themselves:
' the form's client area is drawn to an image and printed through a PrintDocument to the printer in
' PrinterSettings, at the page's margins. Pages for the stand-in label printer (SpoolPrintController) go to it.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Private _printerSettings As New PrinterSettings

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Form
        Public Property DocumentName As String = "document"
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrintFileName As String

        ' A form without its saved settings (Nothing) prints with the default ones.
        Public Property PrinterSettings As PrinterSettings
            Get
                Return _printerSettings
            End Get
            Set(value As PrinterSettings)
                _printerSettings = If(value, New PrinterSettings)
            End Set
        End Property

        ' Prints the form's client area, as it is drawn now, on one page.
        Public Sub Print()
            Dim image As New Bitmap(Form.ClientSize.Width, Form.ClientSize.Height)
            image.SetResolution(96, 96)
            Using g = Graphics.FromImage(image)
                Painter.Draw(Form, g)
            End Using
            Using document As New PrintDocument
                document.DocumentName = DocumentName
                document.PrinterSettings = _printerSettings
                document.DefaultPageSettings.Margins = _printerSettings.DefaultPageSettings.Margins
                If SpoolPrintController.IsSpoolPrinter(_printerSettings.PrinterName) Then
                    ' The stand-in label printer's paper is the label: one page the size of the image.
                    document.DefaultPageSettings.PaperSize = New PaperSize("Label", CInt(Math.Ceiling(image.Width * 100 / 96)), CInt(Math.Ceiling(image.Height * 100 / 96)))
                    document.PrintController = New SpoolPrintController
                Else
                    document.PrintController = New StandardPrintController
                End If
                AddHandler document.PrintPage,
                    Sub(sender, e)
                        ' Page units are hundredths of an inch; the image is 96 dpi.
                        e.Graphics.DrawImage(image, e.MarginBounds.Left, e.MarginBounds.Top, image.Width * 100.0! / 96, image.Height * 100.0! / 96)
                        e.HasMorePages = False
                    End Sub
                document.Print()
            End Using
            image.Dispose()
        End Sub

    End Class

    ' Paints a control and its children, back to front, into a Graphics at the control's client origin
    ' (Control.DrawToBitmap under Mono paints neither the children nor at the right place).
    Friend Class Painter
        Inherits Control

        Private Shared ReadOnly Instance As New Painter

        Public Shared Sub Draw(c As Control, g As Graphics)
            Dim e As New PaintEventArgs(g, New Rectangle(Point.Empty, c.ClientSize))
            Instance.InvokePaintBackground(c, e)
            If TypeOf c Is Label Then
                Rotulo(DirectCast(c, Label), g)
            Else
                Instance.InvokePaint(c, e)
            End If
            For i = c.Controls.Count - 1 To 0 Step -1
                Dim child = c.Controls(i)
                If Not child.Visible Then Continue For
                Dim state = g.Save()
                g.TranslateTransform(child.Left, child.Top)
                g.IntersectClip(New Rectangle(Point.Empty, child.Size))
                Draw(child, g)
                g.Restore(state)
            Next
        End Sub

        ' A label's border and text, aligned as the label says and cut at its edges. Mono's own Label leaves
        ' out a line of text taller than the label, which a label sized for its font often is here, where
        ' the form's fonts are replaced by others of taller lines.
        Private Shared Sub Rotulo(l As Label, g As Graphics)
            If l.BorderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(g, l.ClientRectangle, l.ForeColor, ButtonBorderStyle.Solid)
            Dim a = l.TextAlign
            Using brush As New SolidBrush(l.ForeColor), format As New StringFormat
                format.Alignment = If((a And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0, StringAlignment.Center,
                                   If((a And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0, StringAlignment.Far, StringAlignment.Near))
                format.LineAlignment = If((a And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0, StringAlignment.Center,
                                       If((a And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0, StringAlignment.Far, StringAlignment.Near))
                g.DrawString(l.Text, l.Font, brush, New RectangleF(l.Padding.Left, l.Padding.Top, l.ClientSize.Width - l.Padding.Horizontal, l.ClientSize.Height - l.Padding.Vertical), format)
            End Using
        End Sub

    End Class

End Namespace

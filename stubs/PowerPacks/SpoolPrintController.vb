' Stands in for the label printer: the printer named BeTrace-Etiquetas (the label printer setting's value).
' Each page printed to it is saved as a PNG file in the folder named by the environment variable
' LABEL_SPOOL_DIR (by default a LabelSpool folder in the temporary folder), one file per page, named by the
' time it was printed, a running number, the document name and the page number.
' Mono accepts as PrinterSettings.PrinterName only the name of a printer that CUPS knows, so the machine needs
' a CUPS queue of that name (a raw queue: nothing is ever sent to it, the pages stop here).
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO

Friend Class SpoolPrintController
    Inherits PrintController

    Public Const PrinterName As String = "BeTrace-Etiquetas"

    Private _page As Bitmap
    Private _graphics As Graphics
    Private _pageNumber As Integer
    Private Shared _printed As Integer

    Public Shared Function IsSpoolPrinter(name As String) As Boolean
        Return String.Equals(name, PrinterName, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Shared Function Folder() As String
        Dim dir = Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")
        If String.IsNullOrEmpty(dir) Then dir = Path.Combine(Path.GetTempPath(), "LabelSpool")
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public Overrides Sub OnStartPrint(document As PrintDocument, e As PrintEventArgs)
        _pageNumber = 0
    End Sub

    ' A white 96 dpi page the size of the paper; the page is drawn in hundredths of an inch, as on a printer.
    Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
        _pageNumber += 1
        _page = New Bitmap(Math.Max(1, CInt(Math.Ceiling(e.PageBounds.Width * 0.96))), Math.Max(1, CInt(Math.Ceiling(e.PageBounds.Height * 0.96))))
        _page.SetResolution(96, 96)
        _graphics = Graphics.FromImage(_page)
        _graphics.Clear(Color.White)
        _graphics.ScaleTransform(0.96!, 0.96!)
        Return _graphics
    End Function

    Public Overrides Sub OnEndPage(document As PrintDocument, e As PrintPageEventArgs)
        _graphics.Dispose()
        Dim name = String.Format("{0:yyyyMMdd-HHmmss-fff}-{1:0000}_{2}_p{3}.png", DateTime.Now, Threading.Interlocked.Increment(_printed), Safe(document.DocumentName), _pageNumber)
        _page.Save(Path.Combine(Folder(), name), Imaging.ImageFormat.Png)
        _page.Dispose()
    End Sub

    Private Shared Function Safe(name As String) As String
        If String.IsNullOrEmpty(name) Then Return "document"
        For Each c In Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Return name
    End Function

End Class

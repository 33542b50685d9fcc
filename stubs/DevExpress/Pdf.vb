' Stand-in for the vendor's PDF parts: DevExpress.XtraPdfViewer (viewer control and its toolbar
' items) and DevExpress.Pdf (document processor). No PDF rendering here: the viewer names the
' loaded file and opens it in the system's viewer; page bitmaps are blank pages with the name.
Imports System.Text.RegularExpressions
Imports DevExpress.XtraBars

Namespace DevExpress.XtraPdfViewer

    Public Enum PdfZoomMode
        Custom = 0
        ActualSize = 1
        PageLevel = 2
        FitToWidth = 3
        FitToVisible = 4
    End Enum

    ''' <summary>Shows which PDF is loaded, with a link that opens it in the system's viewer.</summary>
    Public Class PdfViewer
        Inherits Panel

        Private _path As String
        Private ReadOnly _link As LinkLabel
        Public Property DetachStreamAfterLoadComplete As Boolean
        Public Property MenuManager As Object
        ''' <summary>
        ''' The viewer never reads ZoomMode, ZoomFactor, CurrentPageNumber or
        ''' NavigationPaneVisibility, and LoadDocument only resets CurrentPageNumber to 1. Unlike
        ''' the DevExpress viewer, setting them changes nothing on screen.
        ''' </summary>
        Public Property ZoomMode As PdfZoomMode = PdfZoomMode.FitToWidth
        Public Property ZoomFactor As Single = 100
        Public Property CurrentPageNumber As Integer = 1
        Public Property NavigationPaneVisibility As Integer
        Public Event DocumentChanged As EventHandler

        Public Sub New()
            BackColor = Color.FromArgb(96, 96, 96)
            _link = New LinkLabel() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .LinkColor = Color.White, .ForeColor = Color.White}
            Controls.Add(_link)
            AddHandler _link.LinkClicked, Sub(s, e) OpenExternally()
        End Sub

        Public Sub LoadDocument(ByVal path As String)
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("File not found.", path)
            _path = path
            _link.Text = IO.Path.GetFileName(path)
            CurrentPageNumber = 1
            RaiseEvent DocumentChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' DevExpress reads the stream itself, but this copies the stream from its current position
        ''' into a new temporary .pdf file and loads that path. DocumentFilePath then names the
        ''' temporary file, and DetachStreamAfterLoadComplete has no effect here.
        ''' </summary>
        Public Sub LoadDocument(ByVal stream As IO.Stream)
            Dim tmp = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pdf")
            Using fs = IO.File.Create(tmp) : stream.CopyTo(fs) : End Using
            LoadDocument(tmp)
        End Sub

        ''' <summary>The loaded file; Nothing closes the document.</summary>
        Public Property DocumentFilePath As String
            Get
                Return _path
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then CloseDocument() Else LoadDocument(value)
            End Set
        End Property

        Public Sub CloseDocument()
            _path = Nothing
            _link.Text = ""
            RaiseEvent DocumentChanged(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property IsDocumentOpened As Boolean
            Get
                Return _path IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                If _path Is Nothing Then Return 0
                Return DevExpress.Pdf.PdfDocumentProcessor.CountPages(_path)
            End Get
        End Property

        Public Sub OpenExternally()
            If _path Is Nothing Then Return
            Try
                Process.Start(New ProcessStartInfo(_path) With {.UseShellExecute = True})
            Catch ex As Exception
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' Print does not print here: like the link, it opens the file with the shell. DevExpress's
        ''' Print sends the document to a printer.
        ''' </summary>
        Public Sub Print()
            OpenExternally()
        End Sub

        Public Sub SaveDocument(ByVal path As String)
            If _path IsNot Nothing Then IO.File.Copy(_path, path, True)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraPdfViewer.Bars

    Public Class PdfBarController
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property BarItems As New List(Of BarItem)
        Public Property Control As DevExpress.XtraPdfViewer.PdfViewer
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        ''' <summary>Binds the viewer commands of the items to the viewer.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each i In BarItems
                Dim cmd = TryCast(i, PdfCommandBarItem)
                If cmd IsNot Nothing Then cmd.Viewer = Control
            Next
        End Sub
    End Class

    Public Class PdfCommandBar
        Inherits Bar
        Public Property Control As DevExpress.XtraPdfViewer.PdfViewer
    End Class

    ''' <summary>A toolbar button acting on the viewer it is bound to.</summary>
    Public Class PdfCommandBarItem
        Inherits BarButtonItem
        Friend Viewer As DevExpress.XtraPdfViewer.PdfViewer
        Protected Overrides Sub OnClick(ByVal link As BarItemLink)
            MyBase.OnClick(link)
            If Viewer IsNot Nothing Then Execute(Viewer)
        End Sub
        ''' <summary>
        ''' Execute does nothing by default, so the find, next and previous page, zoom, page-number
        ''' and zoom-mode items, which do not override it, do nothing when clicked. Their DevExpress
        ''' counterparts act on the viewer.
        ''' </summary>
        Protected Overridable Sub Execute(ByVal v As DevExpress.XtraPdfViewer.PdfViewer)
        End Sub
    End Class

    Public Class PdfFileOpenBarItem
        Inherits PdfCommandBarItem
        Public Sub New()
            Caption = "Open"
        End Sub
        Protected Overrides Sub Execute(ByVal v As DevExpress.XtraPdfViewer.PdfViewer)
            Using d As New OpenFileDialog() With {.Filter = "PDF (*.pdf)|*.pdf"}
                If d.ShowDialog() = DialogResult.OK Then v.LoadDocument(d.FileName)
            End Using
        End Sub
    End Class

    Public Class PdfFileSaveAsBarItem
        Inherits PdfCommandBarItem
        Public Sub New()
            Caption = "Save As"
        End Sub
        Protected Overrides Sub Execute(ByVal v As DevExpress.XtraPdfViewer.PdfViewer)
            If v.DocumentFilePath Is Nothing Then Return
            Using d As New SaveFileDialog() With {.Filter = "PDF (*.pdf)|*.pdf", .FileName = IO.Path.GetFileName(v.DocumentFilePath)}
                If d.ShowDialog() = DialogResult.OK Then v.SaveDocument(d.FileName)
            End Using
        End Sub
    End Class

    Public Class PdfFilePrintBarItem
        Inherits PdfCommandBarItem
        Public Sub New()
            Caption = "Print"
        End Sub
        Protected Overrides Sub Execute(ByVal v As DevExpress.XtraPdfViewer.PdfViewer)
            v.Print()
        End Sub
    End Class

    Public Class PdfFindTextBarItem
        Inherits PdfCommandBarItem
    End Class

    Public Class PdfNextPageBarItem
        Inherits PdfCommandBarItem
    End Class

    Public Class PdfPreviousPageBarItem
        Inherits PdfCommandBarItem
    End Class

    Public Class PdfZoomInBarItem
        Inherits PdfCommandBarItem
    End Class

    Public Class PdfZoomOutBarItem
        Inherits PdfCommandBarItem
    End Class

    Public Class PdfSetPageNumberBarItem
        Inherits BarEditItem
    End Class

    Public Class PdfExactZoomListBarSubItem
        Inherits BarSubItem
    End Class

    Public Class PdfZoomCheckItem
        Inherits PdfCommandBarItem
    End Class

    Public Class PdfZoom10CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom25CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom50CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom75CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom100CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom125CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom150CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom200CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom400CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfZoom500CheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfSetActualSizeZoomModeCheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfSetPageLevelZoomModeCheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfSetFitWidthZoomModeCheckItem
        Inherits PdfZoomCheckItem
    End Class

    Public Class PdfSetFitVisibleZoomModeCheckItem
        Inherits PdfZoomCheckItem
    End Class

End Namespace

Namespace DevExpress.Pdf

    ''' <summary>Loads a PDF file; page bitmaps are blank pages naming the file and page (no rasteriser here).</summary>
    Public Class PdfDocumentProcessor
        Implements IDisposable

        Private _path As String
        Private _pages As Integer

        Public Sub LoadDocument(ByVal path As String)
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("File not found.", path)
            Using fs = IO.File.OpenRead(path)
                Dim head(4) As Byte
                fs.Read(head, 0, 5)
                If Text.Encoding.ASCII.GetString(head) <> "%PDF-" Then Throw New InvalidOperationException("Not a PDF document: " & path)
            End Using
            _path = path
            _pages = CountPages(path)
        End Sub

        ''' <summary>
        ''' DevExpress parses the document, but here the page count is the number of "/Type /Page"
        ''' entries in the raw file text read as Latin-1. The result is at least 1, and it is 1 when
        ''' the file cannot be read.
        ''' </summary>
        Friend Shared Function CountPages(ByVal path As String) As Integer
            Try
                Dim raw = System.Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(path))
                Return Math.Max(1, Regex.Matches(raw, "/Type\s*/Page(?!s)").Count)
            Catch ex As Exception
                Return 1
            End Try
        End Function

        Public ReadOnly Property PageCount As Integer
            Get
                Return _pages
            End Get
        End Property

        ''' <summary>A page image (pages count from 1) whose longer edge is largestEdgeLength pixels.</summary>
        Public Function CreateBitmap(ByVal pageNumber As Integer, ByVal largestEdgeLength As Integer) As Bitmap
            If _path Is Nothing Then Throw New InvalidOperationException("No document is loaded.")
            If pageNumber < 1 OrElse pageNumber > _pages Then Throw New ArgumentOutOfRangeException(NameOf(pageNumber))
            Dim h = Math.Max(1, largestEdgeLength), w = Math.Max(1, CInt(largestEdgeLength * 210 / 297))
            Dim bm As New Bitmap(w, h)
            Using g = Graphics.FromImage(bm), f As New Font("Arial", Math.Max(8, h \ 40))
                g.Clear(Color.White)
                g.DrawRectangle(Pens.Gray, 0, 0, w - 1, h - 1)
                TextRenderer.DrawText(g, IO.Path.GetFileName(_path) & vbCrLf & pageNumber & " / " & _pages, f, New Rectangle(0, 0, w, h), Color.Black,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            End Using
            Return bm
        End Function

        Public Sub CloseDocument()
            _path = Nothing : _pages = 0
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseDocument()
        End Sub
    End Class

End Namespace

' Stands in for the barcode control BarcodeProfessional (namespace Neodynamic.WinControls.BarcodeProfessional)
' that the label forms carry and that the production sheet saves as a PNG. The bars are encoded by ZXing.Net;
' sizes are in inches, as the designers set them.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports ZXing
Imports ZXing.Common

Namespace Neodynamic.WinControls.BarcodeProfessional

    Public Enum Symbology
        Code128 = 0
        ' GS1-128: Code 128 with FNC1 first; application identifiers written in parentheses, e.g. "(00)" & SSCC.
        GS1_128 = 85
    End Enum

    Public Enum TiffCompression
        None = 0
        [Default] = 1
    End Enum

    ' Space around the bars, in inches.
    Public Class Margin
        Public Property Left As Double
        Public Property Top As Double
        Public Property Right As Double
        Public Property Bottom As Double

        Public Sub New(left As Double, top As Double, right As Double, bottom As Double)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Class

    Public Class BarcodeProfessional
        Inherits Control

        Public Shared Property LicenseOwner As String
        Public Shared Property LicenseKey As String

        Private _code As String = ""
        Private _symbology As Symbology = Symbology.Code128

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Property Code As String
            Get
                Return _code
            End Get
            Set(value As String)
                _code = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property Symbology As Symbology
            Get
                Return _symbology
            End Get
            Set(value As Symbology)
                _symbology = value
                Invalidate()
            End Set
        End Property

        Public Property BarHeight As Double = 1.0
        Public Property BarWidth As Double = 1 / 96
        Public Property QuietZoneWidth As Double = 0.1
        Public Property BarcodePadding As New Margin(0, 0, 0, 0)
        Public Property DisplayCode As Boolean = True
        Public Property TextFont As New Font("Arial", 8.0!)
        Public Property TextForeColor As Color = Color.Black

        ' Set by the designers; Code 128 always has its check character and shows no start/stop characters.
        Public Property AddChecksum As Boolean = True
        Public Property DisplayStartStopChar As Boolean
        Public Property BarRatio As Double
        Public Property BarWidthAdjustment As Double
        Public Property BorderWidth As Double
        Public Property BorderStyle As Border3DStyle = Border3DStyle.Adjust
        Public Property GuardBarHeight As Double
        Public Property Pdf417AspectRatio As Double
        Public Property PlanetHeightShortBar As Double
        Public Property PlanetHeightTallBar As Double
        Public Property PostnetHeightShortBar As Double
        Public Property PostnetHeightTallBar As Double
        Public Property IsbnSupplementCode As String
        Public Property TiffCompression As TiffCompression = TiffCompression.Default

        ' The modules (True = bar) of the current code, without quiet zone; Nothing when there is nothing to encode.
        Private Function Modules() As Boolean()
            If _code = "" Then Return Nothing
            Dim hints As New Dictionary(Of EncodeHintType, Object) From {{EncodeHintType.MARGIN, 0}}
            Dim content As String = _code
            If _symbology = Symbology.GS1_128 Then
                content = content.Replace("(", "").Replace(")", "")
                hints(EncodeHintType.GS1_FORMAT) = True
            End If
            Dim matrix As BitMatrix = New MultiFormatWriter().encode(content, BarcodeFormat.CODE_128, 0, 1, hints)
            Dim bars(matrix.Width - 1) As Boolean
            For x = 0 To matrix.Width - 1
                bars(x) = matrix(x, 0)
            Next
            Return bars
        End Function

        Private Function NaturalSize(bars As Boolean(), dpi As Single, g As Graphics) As Size
            Dim w = CInt((BarcodePadding.Left + BarcodePadding.Right + 2 * QuietZoneWidth) * dpi) + If(bars Is Nothing, 0, bars.Length * Math.Max(1, CInt(BarWidth * dpi)))
            Dim h = CInt((BarcodePadding.Top + BarcodePadding.Bottom + BarHeight) * dpi)
            If DisplayCode Then h += CInt(Math.Ceiling(g.MeasureString(_code, TextFont).Height))
            Return New Size(Math.Max(w, 1), Math.Max(h, 1))
        End Function

        ' Draws the bars (and the code under them when DisplayCode) into the area given.
        Private Sub Render(g As Graphics, area As Rectangle, dpi As Single)
            g.FillRectangle(New SolidBrush(BackColor), area)
            Dim bars = Modules()
            If bars Is Nothing Then Return
            Dim x0 = area.Left + CSng((BarcodePadding.Left + QuietZoneWidth) * dpi)
            Dim x1 = area.Right - CSng((BarcodePadding.Right + QuietZoneWidth) * dpi)
            Dim y0 = area.Top + CSng(BarcodePadding.Top * dpi)
            Dim textHeight = If(DisplayCode, g.MeasureString(_code, TextFont).Height, 0)
            Dim barsHeight = Math.Min(CSng(BarHeight * dpi), area.Bottom - CSng(BarcodePadding.Bottom * dpi) - textHeight - y0)
            ' One module is BarWidth wide, narrowed when the bars would not fit the area.
            Dim moduleWidth As Single = Math.Max(1, CInt(BarWidth * dpi))
            If moduleWidth * bars.Length > x1 - x0 Then moduleWidth = Math.Max(0.5!, (x1 - x0) / bars.Length)
            Using brush As New SolidBrush(ForeColor)
                For i = 0 To bars.Length - 1
                    If bars(i) Then g.FillRectangle(brush, x0 + i * moduleWidth, y0, moduleWidth, barsHeight)
                Next
            End Using
            If DisplayCode Then
                Using brush As New SolidBrush(TextForeColor), format As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(_code, TextFont, brush, New RectangleF(x0, y0 + barsHeight, moduleWidth * bars.Length, textHeight), format)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Try
                Render(e.Graphics, ClientRectangle, e.Graphics.DpiX)
            Catch ex As ArgumentException
                ' A code the symbology cannot encode shows why instead of bars.
                e.Graphics.DrawString(ex.Message, Font, Brushes.Red, ClientRectangle)
            End Try
        End Sub

        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Using g = CreateGraphics()
                Return NaturalSize(Modules(), g.DpiX, g)
            End Using
        End Function

        ' Writes the barcode at its natural size (96 dpi) to a file in the format given.
        Public Sub Save(fileName As String, format As ImageFormat)
            Using probe As New Bitmap(1, 1), pg = Graphics.FromImage(probe)
                Dim size = NaturalSize(Modules(), 96, pg)
                Using image As New Bitmap(size.Width, size.Height)
                    image.SetResolution(96, 96)
                    Using g = Graphics.FromImage(image)
                        Render(g, New Rectangle(Point.Empty, size), 96)
                    End Using
                    image.Save(fileName, format)
                End Using
            End Using
        End Sub

    End Class

End Namespace

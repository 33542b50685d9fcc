' Stand-in for the vendor's grid export and printing: writes the shown rows and columns of a
' view to xlsx (ClosedXML), pdf (PDFsharp) or csv, and prints them with System.Drawing.Printing.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Export

    Friend NotInheritable Class GridExporter

        ''' <summary>Visible columns in display order.</summary>
        Private Shared Function ShownColumns(ByVal view As ColumnView) As List(Of GridColumn)
            Return view.Columns.Cast(Of GridColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        ''' <summary>
        ''' Only visible columns and data rows are written, under bold captions; unlike the
        ''' DevExpress grid's own xlsx export, this stub writes no group rows, summary rows or cell
        ''' appearance.
        ''' </summary>
        Public Shared Sub ToXlsx(ByVal view As ColumnView, ByVal filePath As String)
            If view Is Nothing Then Return
            Dim cols = ShownColumns(view)
            Using wb As New ClosedXML.Excel.XLWorkbook()
                Dim ws = wb.Worksheets.Add("Sheet1")
                For c = 0 To cols.Count - 1
                    ws.Cell(1, c + 1).Value = cols(c).GetCaption()
                    ws.Cell(1, c + 1).Style.Font.Bold = True
                Next
                For h = 0 To view.DataRowCount - 1
                    For c = 0 To cols.Count - 1
                        Dim cell = ws.Cell(h + 2, c + 1)
                        Dim v = view.GetRowCellValue(h, cols(c).FieldName)
                        If v Is Nothing OrElse IsDBNull(v) Then Continue For
                        If cols(c).LookupText(v) IsNot Nothing Then
                            cell.Value = cols(c).LookupText(v)
                        ElseIf TypeOf v Is DateTime Then
                            cell.Value = CDate(v)
                            If Not String.IsNullOrEmpty(cols(c).DisplayFormat.FormatString) AndAlso Not cols(c).DisplayFormat.FormatString.Contains("{") Then cell.Style.DateFormat.Format = cols(c).DisplayFormat.FormatString Else cell.Style.DateFormat.Format = "dd/MM/yyyy HH:mm"
                        ElseIf TypeOf v Is Boolean Then
                            cell.Value = CBool(v)
                        ElseIf TypeOf v Is Byte() OrElse TypeOf v Is Image Then
                            Continue For
                        ElseIf IsNumeric(v) AndAlso Not TypeOf v Is String Then
                            cell.Value = Convert.ToDouble(v)
                        Else
                            cell.Value = view.GetRowCellDisplayText(h, cols(c))
                        End If
                    Next
                Next
                ws.Columns().AdjustToContents()
                ' Written through a stream: ClosedXML refuses a file name whose extension is not an
                ' xlsx one, and the workbook goes to the name the caller gave (such as ".xls").
                Using fs = IO.File.Create(filePath)
                    wb.SaveAs(fs)
                End Using
            End Using
        End Sub

        Public Shared Sub ToCsv(ByVal view As ColumnView, ByVal filePath As String)
            If view Is Nothing Then Return
            Dim cols = ShownColumns(view)
            Dim sep = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
            Dim q = Function(s As String) If(s.Contains(sep) OrElse s.Contains("""") OrElse s.Contains(vbLf), """" & s.Replace("""", """""") & """", s)
            Using w As New IO.StreamWriter(filePath, False, Text.Encoding.UTF8)
                w.WriteLine(String.Join(sep, cols.Select(Function(c) q(c.GetCaption()))))
                For h = 0 To view.DataRowCount - 1
                    Dim row = h
                    w.WriteLine(String.Join(sep, cols.Select(Function(c) q(view.GetRowCellDisplayText(row, c)))))
                Next
            End Using
        End Sub

        ''' <summary>A table on A4 landscape pages, columns sized to their texts.</summary>
        Public Shared Sub ToPdf(ByVal view As ColumnView, ByVal filePath As String)
            ' Page size, orientation and font are fixed here (A4 landscape, Arial 8), and
            ' over-long texts are cut with an ellipsis, whereas the DevExpress grid's PDF export
            ' renders the grid as it is printed, with its appearance, group rows and summaries.
            If view Is Nothing Then Return
            SystemFontResolver.Install()
            Dim cols = ShownColumns(view)
            Dim rows = Table(view, cols)
            Dim doc As New PdfSharp.Pdf.PdfDocument()
            Dim font As New PdfSharp.Drawing.XFont("Arial", 8)
            Dim bold As New PdfSharp.Drawing.XFont("Arial", 8, PdfSharp.Drawing.XFontStyleEx.Bold)
            Const margin As Double = 30, lineH As Double = 14
            Dim page As PdfSharp.Pdf.PdfPage = Nothing
            Dim gfx As PdfSharp.Drawing.XGraphics = Nothing
            Dim widths(cols.Count - 1) As Double
            Dim y As Double = 0
            Dim newPage = Sub()
                              If gfx IsNot Nothing Then gfx.Dispose()
                              page = doc.AddPage()
                              page.Size = PdfSharp.PageSize.A4
                              page.Orientation = PdfSharp.PageOrientation.Landscape
                              gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                              y = margin
                              Dim x = margin
                              For c = 0 To cols.Count - 1
                                  gfx.DrawString(Fit(gfx, rows(0)(c), bold, widths(c)), bold, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x, y, widths(c), lineH), PdfSharp.Drawing.XStringFormats.CenterLeft)
                                  x += widths(c)
                              Next
                              y += lineH
                              gfx.DrawLine(PdfSharp.Drawing.XPens.Black, margin, y, page.Width.Point - margin, y)
                          End Sub
            ' widths: proportional to the longest text, within the printable width
            Using measurePage As New PdfSharp.Pdf.PdfDocument()
                Dim mp = measurePage.AddPage()
                Using mg = PdfSharp.Drawing.XGraphics.FromPdfPage(mp)
                    For c = 0 To cols.Count - 1
                        Dim w As Double = 20
                        For Each r In rows.Take(500)
                            w = Math.Max(w, mg.MeasureString(r(c), bold).Width + 8)
                        Next
                        widths(c) = w
                    Next
                End Using
            End Using
            Dim avail = PdfSharp.Drawing.XUnit.FromMillimeter(297).Point - 2 * margin
            Dim total = widths.Sum()
            If total > avail Then
                For c = 0 To widths.Length - 1 : widths(c) = widths(c) * avail / total : Next
            End If
            newPage()
            For i = 1 To rows.Count - 1
                If y + lineH > page.Height.Point - margin Then newPage()
                Dim x = margin
                For c = 0 To cols.Count - 1
                    gfx.DrawString(Fit(gfx, rows(i)(c), font, widths(c)), font, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x, y, widths(c), lineH), PdfSharp.Drawing.XStringFormats.CenterLeft)
                    x += widths(c)
                Next
                y += lineH
            Next
            gfx.Dispose()
            doc.Save(filePath)
        End Sub

        Private Shared Function Fit(ByVal g As PdfSharp.Drawing.XGraphics, ByVal s As String, ByVal f As PdfSharp.Drawing.XFont, ByVal width As Double) As String
            If g.MeasureString(s, f).Width <= width - 4 Then Return s
            Do While s.Length > 1 AndAlso g.MeasureString(s & "…", f).Width > width - 4
                s = s.Substring(0, s.Length - 1)
            Loop
            Return s & "…"
        End Function

        ''' <summary>Header row, then the display texts of every row.</summary>
        Private Shared Function Table(ByVal view As ColumnView, ByVal cols As List(Of GridColumn)) As List(Of String())
            Dim rows As New List(Of String())
            rows.Add(cols.Select(Function(c) c.GetCaption()).ToArray())
            For h = 0 To view.DataRowCount - 1
                Dim row = h
                rows.Add(cols.Select(Function(c) If(view.GetRowCellDisplayText(row, c), "")).ToArray())
            Next
            Return rows
        End Function

        ''' <summary>Prints the rows (with a preview dialog first when asked).</summary>
        Public Shared Sub Print(ByVal view As ColumnView, ByVal preview As Boolean)
            If view Is Nothing Then Return
            Dim cols = ShownColumns(view)
            Dim rows = Table(view, cols)
            Dim index = 0
            Using pd As New Drawing.Printing.PrintDocument()
                pd.DefaultPageSettings.Landscape = True
                AddHandler pd.BeginPrint, Sub(s, e) index = 0
                AddHandler pd.PrintPage, Sub(s, e)
                                             Using f As New Font("Arial", 8), b As New Font("Arial", 8, FontStyle.Bold)
                                                 Dim area = e.MarginBounds
                                                 ' Every column gets an equal share of the margin
                                                 ' width here, whereas DevExpress printing sizes the
                                                 ' columns from the grid's own column widths.
                                                 Dim colW = area.Width / Math.Max(1, cols.Count)
                                                 Dim y As Single = area.Top
                                                 For c = 0 To cols.Count - 1
                                                     e.Graphics.DrawString(rows(0)(c), b, Brushes.Black, New RectangleF(area.Left + c * colW, y, colW, b.Height))
                                                 Next
                                                 y += b.Height + 4
                                                 If index = 0 Then index = 1
                                                 Do While index < rows.Count AndAlso y + f.Height <= area.Bottom
                                                     For c = 0 To cols.Count - 1
                                                         e.Graphics.DrawString(rows(index)(c), f, Brushes.Black, New RectangleF(area.Left + c * colW, y, colW, f.Height))
                                                     Next
                                                     y += f.Height + 2
                                                     index += 1
                                                 Loop
                                                 e.HasMorePages = index < rows.Count
                                             End Using
                                         End Sub
                ' The preview here is the Windows Forms PrintPreviewDialog, not the DevExpress
                ' preview form that the grid's ShowPrintPreview opens.
                If preview Then
                    Using dlg As New PrintPreviewDialog() With {.Document = pd}
                        dlg.ShowDialog()
                    End Using
                Else
                    pd.Print()
                End If
            End Using
        End Sub
    End Class

    ''' <summary>Finds TrueType files in the system's font folders for PDFsharp: a file named after
    ''' the family (bold/italic variants by name), else a sans-serif face that is there.</summary>
    Friend Class SystemFontResolver
        Implements PdfSharp.Fonts.IFontResolver

        Private Shared _installed As Boolean
        Private ReadOnly _files As New List(Of String)

        Public Shared Sub Install()
            If _installed Then Return
            _installed = True
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New SystemFontResolver()
        End Sub

        Private Sub New()
            Dim dirs As New List(Of String) From {Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                dirs.Add("/usr/share/fonts") : dirs.Add("/usr/local/share/fonts")
                dirs.Add(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts"))
            End If
            For Each d In dirs
                If String.IsNullOrEmpty(d) OrElse Not IO.Directory.Exists(d) Then Continue For
                Try
                    _files.AddRange(IO.Directory.GetFiles(d, "*.ttf", IO.SearchOption.AllDirectories))
                Catch ex As Exception
                End Try
            Next
        End Sub

        Private Function Find(ByVal family As String, ByVal bold As Boolean, ByVal italic As Boolean) As String
            Dim key = family.Replace(" ", "").ToLowerInvariant()
            Dim candidates = _files.Where(Function(f) IO.Path.GetFileNameWithoutExtension(f).Replace(" ", "").ToLowerInvariant().StartsWith(key)).ToList()
            Dim styled = Function(f As String) As Integer
                             Dim n = IO.Path.GetFileNameWithoutExtension(f).ToLowerInvariant().Substring(key.Length).Replace("-", "")
                             Dim b = n.Contains("bold") OrElse n = "bd" OrElse n = "bi", i = n.Contains("italic") OrElse n.Contains("oblique") OrElse n = "i" OrElse n = "bi"
                             Dim other = n.Contains("light") OrElse n.Contains("condensed") OrElse n.Contains("mono") OrElse n.Contains("extra")
                             Return If(b = bold, 0, 2) + If(i = italic, 0, 1) + If(other, 4, 0) + n.Length \ 20
                         End Function
            Return candidates.OrderBy(styled).FirstOrDefault()
        End Function

        Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            Dim file = Find(familyName, isBold, isItalic)
            If file Is Nothing Then
                For Each fallback In {"Arial", "LiberationSans", "DejaVuSans", "FreeSans", "Verdana", "Tahoma"}
                    file = Find(fallback, isBold, isItalic)
                    If file IsNot Nothing Then Exit For
                Next
            End If
            If file Is Nothing Then file = _files.FirstOrDefault()
            If file Is Nothing Then Return Nothing
            Return New PdfSharp.Fonts.FontResolverInfo(file)
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            Return IO.File.ReadAllBytes(faceName)
        End Function
    End Class

End Namespace

' Stand-in for the vendor's DevExpress.XtraGrid.Views.Tile namespace: a view that draws one
' tile per data row (texts and images of the template elements bound to columns) on a
' scrolling WinForms panel, for the touch screens.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Tile

    Public Enum TileViewLayoutMode
        [Default] = 0
        List = 1
        Kanban = 2
        Table = 3
    End Enum

    Public Class TileViewOptionsTiles
        Public Property ItemSize As New Size(248, 120)
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public Property RowCount As Integer
        Public Property ColumnCount As Integer
        Public Property Padding As New Padding(12)
        Public Property ItemPadding As New Padding(8)
        Public Property GroupTextPadding As Padding
        Public Property IndentBetweenItems As Integer = 8
        Public Property IndentBetweenGroups As Integer = 16
        Public Property HorizontalContentAlignment As HorzAlignment
        Public Property VerticalContentAlignment As VertAlignment
        Public Property ItemBorderVisibility As DevExpress.XtraEditors.TileItemBorderVisibility
        ''' <summary>
        ''' The stub ignores LayoutMode and places tiles only by Orientation, RowCount and
        ''' ColumnCount, whereas DevExpress TileView switches to list, kanban or table layouts by
        ''' this setting.
        ''' </summary>
        Public Property LayoutMode As TileViewLayoutMode
        Public Property AllowPressAnimation As Boolean = True
        Public Property AllowItemHover As Boolean = True
        Public Property ShowGroupText As Boolean = True
        Public Property HighlightFocusedTileStyle As Integer
    End Class

    Public Class TileViewAppearances
        Public ReadOnly Property ItemNormal As New AppearanceObject()
        Public ReadOnly Property ItemFocused As New AppearanceObject()
        Public ReadOnly Property ItemHovered As New AppearanceObject()
        Public ReadOnly Property ItemPressed As New AppearanceObject()
        Public ReadOnly Property ItemSelected As New AppearanceObject()
        Public ReadOnly Property ItemDisabled As New AppearanceObject()
        Public ReadOnly Property GroupText As New AppearanceObject()
        Public ReadOnly Property EmptySpace As New AppearanceObject()
        Public ReadOnly Property ViewCaption As New AppearanceObject()
    End Class

    Public Class TileViewColumns
        Private ReadOnly _v As TileView
        Private _checked As GridColumn
        Friend Sub New(ByVal v As TileView)
            _v = v
        End Sub
        Public Property CheckedColumn As GridColumn
            Get
                Return _checked
            End Get
            Set(value As GridColumn)
                _checked = value : _v.Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' Nothing in this stub reads GroupColumn, so tiles are never grouped, unlike DevExpress
        ''' TileView, which groups tiles by this column's values.
        ''' </summary>
        Public Property GroupColumn As GridColumn
        ''' <summary>
        ''' Never read in this stub, unlike DevExpress TileView, which takes each tile's background
        ''' image from this column.
        ''' </summary>
        Public Property BackgroundImageColumn As GridColumn
        ''' <summary>
        ''' Never read in this stub, so a tile is disabled only when an ItemCustomize handler clears
        ''' Item.Enabled; DevExpress TileView also takes each tile's enabled state from this column.
        ''' </summary>
        Public Property EnabledColumn As GridColumn
        Public Property MediumTileColumn As GridColumn
        Public Property LargeTileColumn As GridColumn
    End Class

    Public Class TileViewContextButtonOptions
        Public Property ItemCursor As Cursor
        Public Property AnimationType As Integer
    End Class

    Public Class TileViewOptionsBehavior
        Public Property [ReadOnly] As Boolean
        Public Property Editable As Boolean = True
        Public Property AllowSmoothScrolling As Boolean = True
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class TileItemElementImageOptions
        Public Property Image As Image
        Public Property ImageAlignment As DevExpress.XtraEditors.TileItemContentAlignment
        Public Property ImageScaleMode As DevExpress.XtraEditors.TileItemImageScaleMode
        Public Property ImageSize As Size
        Public Property SvgImage As Object
    End Class

    Public Class TileItemElementAppearances
        Public ReadOnly Property Normal As New AppearanceObject()
        Public ReadOnly Property Hovered As New AppearanceObject()
        Public ReadOnly Property Pressed As New AppearanceObject()
        Public ReadOnly Property Selected As New AppearanceObject()
    End Class

    ''' <summary>An element of the tile template: a text or image, fixed or from a column.</summary>
    Public Class TileViewItemElement
        Public Property Column As GridColumn
        Public Property Text As String = ""
        Public Property TextVisible As Boolean = True
        Public Property TextAlignment As DevExpress.XtraEditors.TileItemContentAlignment
        Public Property TextLocation As Point
        Public Property ImageAlignment As DevExpress.XtraEditors.TileItemContentAlignment
        Public Property ImageScaleMode As DevExpress.XtraEditors.TileItemImageScaleMode
        Public ReadOnly Property ImageOptions As New TileItemElementImageOptions()
        Public ReadOnly Property Appearance As New TileItemElementAppearances()
        Public Property AnchorAlignment As AnchorAlignment
        Public Property AnchorElement As TileViewItemElement
        Public Property AnchorOffset As Point
        Public Property RowIndex As Integer = -1
        Public Property ColumnIndex As Integer = -1
        Public Property Name As String = ""
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property
    End Class

    Public Class TileViewElementCollection
        Inherits System.Collections.ObjectModel.Collection(Of TileViewItemElement)
        Private ReadOnly _v As TileView
        Friend Sub New(ByVal v As TileView)
            _v = v
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TileViewItemElement)
            MyBase.InsertItem(index, item)
            _v.Invalidate()
        End Sub
        Public Sub AddRange(ByVal items() As TileViewItemElement)
            For Each i In items : Add(i) : Next
        End Sub
    End Class

    ''' <summary>A tile as ItemClick and ItemCustomize see it.</summary>
    Public Class TileViewItem
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property AppearanceItem As New DevExpress.XtraEditors.TileItemAppearances()
        Public Property Enabled As Boolean = True
        Public Property Checked As Boolean
        Public ReadOnly Property Elements As List(Of TileViewItemElement)
        Public Property Visible As Boolean = True
        Public Sub New(ByVal rowHandle As Integer, ByVal elements As IEnumerable(Of TileViewItemElement))
            Me.RowHandle = rowHandle
            Me.Elements = elements.ToList()
        End Sub
    End Class

    Public Class TileViewItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As TileViewItem
        Public Sub New(ByVal item As TileViewItem)
            Me.Item = item
        End Sub
    End Class

    Public Class TileViewItemCustomizeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As TileViewItem
        Public ReadOnly Property RowHandle As Integer
        Public Sub New(ByVal item As TileViewItem)
            Me.Item = item : RowHandle = item.RowHandle
        End Sub
    End Class

    Friend Class TilePanel
        Inherits Panel
        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            BackColor = Color.White
            SetStyle(ControlStyles.Selectable, True)
            TabStop = True
        End Sub
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down : Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
    End Class

    ''' <summary>Rows shown as tiles; tiles flow in rows (or in OptionsTiles.RowCount rows, horizontally).</summary>
    Public Class TileView
        Inherits ColumnView

        Private ReadOnly _panel As TilePanel
        Private _pressed As Integer = GridControl.InvalidRowHandle
        Private _hover As Integer = GridControl.InvalidRowHandle

        Public ReadOnly Property OptionsTiles As New TileViewOptionsTiles()
        Public ReadOnly Property OptionsBehavior As New TileViewOptionsBehavior()
        Public ReadOnly Property Appearance As New TileViewAppearances()
        Public ReadOnly Property ColumnSet As TileViewColumns
        Public ReadOnly Property ContextButtonOptions As New TileViewContextButtonOptions()
        Public ReadOnly Property TileTemplate As TileViewElementCollection
        Public ReadOnly Property TileRows As New List(Of DevExpress.XtraEditors.TableLayout.TableRowDefinition)
        Public ReadOnly Property TileColumns As New List(Of DevExpress.XtraEditors.TableLayout.TableColumnDefinition)
        Public ReadOnly Property TileSpans As New List(Of DevExpress.XtraEditors.TableLayout.TableSpan)
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles

        Public Event ItemClick As EventHandler(Of TileViewItemClickEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of TileViewItemClickEventArgs)
        Public Event ItemCustomize As EventHandler(Of TileViewItemCustomizeEventArgs)

        Public Sub New()
            ColumnSet = New TileViewColumns(Me)
            TileTemplate = New TileViewElementCollection(Me)
            _panel = New TilePanel()
            HookControl(_panel)
            AddHandler _panel.Paint, AddressOf Panel_Paint
            AddHandler _panel.MouseDown, AddressOf Panel_MouseDown
            AddHandler _panel.MouseUp, AddressOf Panel_MouseUp
            AddHandler _panel.MouseMove, AddressOf Panel_MouseMove
            AddHandler _panel.MouseLeave, Sub(s, e) SetHover(GridControl.InvalidRowHandle)
            AddHandler _panel.MouseDoubleClick, AddressOf Panel_MouseDoubleClick
            AddHandler _panel.Resize, Sub(s, e) UpdateScroll()
            AddHandler _panel.KeyDown, AddressOf Panel_KeyDown
        End Sub

        Public Overrides ReadOnly Property ViewControl As Control
            Get
                Return _panel
            End Get
        End Property

        Protected Overrides Sub BindControl()
            UpdateScroll()
        End Sub

        Public Overrides Sub LayoutChanged()
            UpdateScroll()
        End Sub

        Protected Overrides Sub OnDataListChanged(ByVal e As ListChangedEventArgs)
            UpdateScroll()
        End Sub

        Public Overrides Sub RefreshData()
            MyBase.RefreshData()
            UpdateScroll()
        End Sub

        ''' <summary>Rows with a true value (True or non-zero) in ColumnSet.CheckedColumn.</summary>
        Public Function GetCheckedRows() As Integer()
            Dim result As New List(Of Integer)
            If ColumnSet.CheckedColumn Is Nothing Then Return result.ToArray()
            For h = 0 To DataRowCount - 1
                If IsChecked(h) Then result.Add(h)
            Next
            Return result.ToArray()
        End Function

        Private Function IsChecked(ByVal h As Integer) As Boolean
            If ColumnSet.CheckedColumn Is Nothing Then Return False
            Dim v = GetRowCellValue(h, ColumnSet.CheckedColumn.FieldName)
            If v Is Nothing OrElse IsDBNull(v) Then Return False
            Try
                Return CBool(v)
            Catch ex As Exception
                Return False
            End Try
        End Function

        ' ---- geometry ----

        Private ReadOnly Property Horizontal As Boolean
            Get
                Return OptionsTiles.Orientation = Orientation.Horizontal AndAlso OptionsTiles.RowCount > 0
            End Get
        End Property

        Private Function PerLine() As Integer
            Dim size = OptionsTiles.ItemSize, gap = OptionsTiles.IndentBetweenItems, pad = OptionsTiles.Padding
            If Horizontal Then Return OptionsTiles.RowCount
            If OptionsTiles.ColumnCount > 0 Then Return OptionsTiles.ColumnCount
            Return Math.Max(1, (_panel.ClientSize.Width - pad.Horizontal + gap) \ Math.Max(1, size.Width + gap))
        End Function

        ''' <summary>Bounds of a tile in scrolled panel coordinates.</summary>
        Private Function TileBounds(ByVal index As Integer) As Rectangle
            Dim size = OptionsTiles.ItemSize, gap = OptionsTiles.IndentBetweenItems, pad = OptionsTiles.Padding
            Dim n = PerLine()
            Dim line = index \ n, pos = index Mod n
            Dim x, y As Integer
            If Horizontal Then
                x = pad.Left + line * (size.Width + gap) : y = pad.Top + pos * (size.Height + gap)
            Else
                x = pad.Left + pos * (size.Width + gap) : y = pad.Top + line * (size.Height + gap)
            End If
            Return New Rectangle(x + _panel.AutoScrollPosition.X, y + _panel.AutoScrollPosition.Y, size.Width, size.Height)
        End Function

        Private Sub UpdateScroll()
            Dim n = DataRowCount
            If n = 0 Then
                _panel.AutoScrollMinSize = Size.Empty
            Else
                Dim last = TileBounds(n - 1)
                Dim right = last.Right - _panel.AutoScrollPosition.X + OptionsTiles.Padding.Right
                Dim bottom = last.Bottom - _panel.AutoScrollPosition.Y + OptionsTiles.Padding.Bottom
                If Horizontal Then
                    _panel.AutoScrollMinSize = New Size(right, 0)
                Else
                    _panel.AutoScrollMinSize = New Size(0, bottom)
                End If
            End If
            _panel.Invalidate()
        End Sub

        Private Function HitRow(ByVal p As Point) As Integer
            For h = 0 To DataRowCount - 1
                If TileBounds(h).Contains(p) Then Return h
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Protected Overrides Sub ShowFocusedRow()
            If IsValidRowHandle(_focused) AndAlso _focused >= 0 Then
                Dim r = TileBounds(_focused)
                If Not _panel.ClientRectangle.Contains(r) AndAlso _panel.ClientSize.Width > 0 Then
                    Dim pos = New Point(-_panel.AutoScrollPosition.X, -_panel.AutoScrollPosition.Y)
                    If Horizontal Then pos.X = Math.Max(0, r.Left - _panel.AutoScrollPosition.X - OptionsTiles.Padding.Left) Else pos.Y = Math.Max(0, r.Top - _panel.AutoScrollPosition.Y - OptionsTiles.Padding.Top)
                    _panel.AutoScrollPosition = pos
                End If
            End If
            _panel.Invalidate()
        End Sub

        Public Overrides Sub RefreshRow(ByVal rowHandle As Integer)
            _panel.Invalidate()
        End Sub

        ' ---- painting ----

        Private Function MakeItem(ByVal h As Integer) As TileViewItem
            Dim item As New TileViewItem(h, TileTemplate) With {.Checked = IsChecked(h)}
            RaiseEvent ItemCustomize(Me, New TileViewItemCustomizeEventArgs(item))
            Return item
        End Function

        Private Shared Function Pick(ByVal ParamArray apps() As AppearanceObject) As AppearanceObject
            Dim result As New AppearanceObject()
            For i = apps.Length - 1 To 0 Step -1
                Dim a = apps(i)
                If a Is Nothing Then Continue For
                If a.Options.UseBackColor OrElse Not a.BackColor.IsEmpty Then result.BackColor = a.BackColor
                If Not a.BackColor2.IsEmpty Then result.BackColor2 = a.BackColor2 : result.GradientMode = a.GradientMode
                If a.Options.UseForeColor OrElse Not a.ForeColor.IsEmpty Then result.ForeColor = a.ForeColor
                If a.Options.UseBorderColor OrElse Not a.BorderColor.IsEmpty Then result.BorderColor = a.BorderColor
                If a.Options.UseFont Then result.Font = a.Font
                If a.FontStyleDelta <> FontStyle.Regular Then result.FontStyleDelta = a.FontStyleDelta
            Next
            Return result
        End Function

        Private Sub Panel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            For h = 0 To DataRowCount - 1
                Dim r = TileBounds(h)
                If Not r.IntersectsWith(e.ClipRectangle) Then Continue For
                Dim item = MakeItem(h)
                Dim state As AppearanceObject
                If h = _pressed Then
                    state = Pick(item.AppearanceItem.Pressed, Appearance.ItemPressed, item.AppearanceItem.Normal, Appearance.ItemNormal)
                ElseIf h = _focused Then
                    state = Pick(item.AppearanceItem.Focused, Appearance.ItemFocused, item.AppearanceItem.Normal, Appearance.ItemNormal)
                ElseIf h = _hover Then
                    state = Pick(item.AppearanceItem.Normal, Appearance.ItemHovered, Appearance.ItemNormal)
                Else
                    state = Pick(item.AppearanceItem.Normal, Appearance.ItemNormal)
                End If
                Dim back = If(state.BackColor.IsEmpty, Color.FromArgb(0, 114, 198), state.BackColor)
                Dim fore = If(state.ForeColor.IsEmpty, If(back.GetBrightness() > 0.6, Color.Black, Color.White), state.ForeColor)
                If Not item.Enabled Then back = ControlPaint.Light(back) : fore = SystemColors.GrayText
                If Not state.BackColor2.IsEmpty Then
                    Using b As New Drawing2D.LinearGradientBrush(r, back, state.BackColor2, state.GradientMode)
                        g.FillRectangle(b, r)
                    End Using
                Else
                    Using b As New SolidBrush(back) : g.FillRectangle(b, r) : End Using
                End If
                If h = _focused AndAlso state.BorderColor.IsEmpty Then
                    Using p As New Pen(Color.FromArgb(255, 200, 0), 3) : g.DrawRectangle(p, r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3) : End Using
                ElseIf Not state.BorderColor.IsEmpty Then
                    Using p As New Pen(state.BorderColor, 2) : g.DrawRectangle(p, r.X + 1, r.Y + 1, r.Width - 2, r.Height - 2) : End Using
                End If
                DrawElements(g, r, h, state, fore)
                If ColumnSet.CheckedColumn IsNot Nothing AndAlso item.Checked Then
                    Dim box As New Rectangle(r.Right - 26, r.Top + 6, 20, 20)
                    Using b As New SolidBrush(Color.White) : g.FillRectangle(b, box) : End Using
                    ControlPaint.DrawCheckBox(g, box, ButtonState.Checked Or ButtonState.Flat)
                End If
            Next
            If DataRowCount = 0 Then
                Dim a As New CustomDrawEventArgs(g, _panel.ClientRectangle, Appearance.EmptySpace)
                OnCustomDrawEmpty(a)
            End If
        End Sub

        Protected Overridable Sub OnCustomDrawEmpty(ByVal e As CustomDrawEventArgs)
        End Sub

        Private Sub DrawElements(ByVal g As Graphics, ByVal tile As Rectangle, ByVal h As Integer, ByVal state As AppearanceObject, ByVal fore As Color)
            Dim inner = New Rectangle(tile.Left + OptionsTiles.ItemPadding.Left, tile.Top + OptionsTiles.ItemPadding.Top,
                                      Math.Max(1, tile.Width - OptionsTiles.ItemPadding.Horizontal), Math.Max(1, tile.Height - OptionsTiles.ItemPadding.Vertical))
            Dim els = TileTemplate.ToList()
            If els.Count = 0 Then
                ' no template: the first shown columns, one line each
                Dim shown = Columns.Cast(Of GridColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).Take(3)
                els = shown.Select(Function(c) New TileViewItemElement() With {.Column = c}).ToList()
                If els.Count = 0 Then Return
            End If
            Dim useGrid = els.Any(Function(el) el.RowIndex >= 0 OrElse el.ColumnIndex >= 0) OrElse TileRows.Count > 0
            Dim rowsN = Math.Max(1, Math.Max(TileRows.Count, If(useGrid, els.Max(Function(el) el.RowIndex) + 1, els.Count)))
            Dim colsN = Math.Max(1, Math.Max(TileColumns.Count, If(useGrid, els.Max(Function(el) el.ColumnIndex) + 1, 1)))
            Dim cellW = inner.Width / colsN, cellH = inner.Height / rowsN
            Dim baseFont = If(state.Options.UseFont, state.Font, New Font(_panel.Font.FontFamily, 10))
            For i = 0 To els.Count - 1
                Dim el = els(i)
                Dim ri = If(useGrid, Math.Max(0, el.RowIndex), i), ci = If(useGrid, Math.Max(0, el.ColumnIndex), 0)
                Dim rs = 1, cs = 1
                For Each span As Object In TileSpans
                    Try
                        If CInt(span.RowIndex) = ri AndAlso CInt(span.ColumnIndex) = ci Then rs = Math.Max(1, CInt(span.RowSpan)) : cs = Math.Max(1, CInt(span.ColumnSpan))
                    Catch ex As Exception
                    End Try
                Next
                Dim cell As New Rectangle(CInt(inner.Left + ci * cellW), CInt(inner.Top + ri * cellH), CInt(cellW * cs), CInt(cellH * rs))
                Dim value As Object = Nothing
                If el.Column IsNot Nothing Then value = GetRowCellValue(h, el.Column.FieldName)
                Dim img As Image = el.ImageOptions.Image
                If TypeOf value Is Image Then img = DirectCast(value, Image) : value = Nothing
                If TypeOf value Is Byte() Then
                    Try
                        img = Image.FromStream(New IO.MemoryStream(DirectCast(value, Byte())))
                    Catch ex As Exception
                    End Try
                    value = Nothing
                End If
                If img IsNot Nothing Then DrawImage(g, img, cell, el)
                If Not el.TextVisible Then Continue For
                Dim text As String
                If el.Column IsNot Nothing Then
                    text = If(value Is Nothing, "", GetDisplayText(h, el.Column, value))
                Else
                    text = el.Text
                End If
                If String.IsNullOrEmpty(text) Then Continue For
                Dim ea = Pick(el.Appearance.Normal)
                Dim f = If(ea.Options.UseFont, ea.Font, baseFont)
                If state.FontStyleDelta <> FontStyle.Regular Then f = New Font(f, f.Style Or state.FontStyleDelta)
                Dim color = If(ea.Options.UseForeColor, ea.ForeColor, fore)
                TextRenderer.DrawText(g, text, f, cell, color, AlignFlags(el.TextAlignment) Or TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Private Shared Function ToContent(ByVal a As [Enum]) As ContentAlignment
            Dim name = a.ToString()
            Dim result As ContentAlignment
            If [Enum].TryParse(name, result) Then Return result
            Return ContentAlignment.MiddleCenter
        End Function

        Private Shared Function AlignFlags(ByVal a As [Enum]) As TextFormatFlags
            Dim c = ToContent(a)
            Dim f As TextFormatFlags
            Select Case c
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft : f = TextFormatFlags.Left
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : f = TextFormatFlags.Right
                Case Else : f = TextFormatFlags.HorizontalCenter
            End Select
            Select Case c
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight : f = f Or TextFormatFlags.Top
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : f = f Or TextFormatFlags.Bottom
                Case Else : f = f Or TextFormatFlags.VerticalCenter
            End Select
            Return f
        End Function

        Private Shared Sub DrawImage(ByVal g As Graphics, ByVal img As Image, ByVal cell As Rectangle, ByVal el As TileViewItemElement)
            Dim mode = el.ImageOptions.ImageScaleMode.ToString()
            If mode = "Default" OrElse mode = "0" Then mode = el.ImageScaleMode.ToString()
            Dim target As Rectangle
            If mode.StartsWith("Stretch") Then
                target = cell
            ElseIf mode.StartsWith("Zoom") OrElse mode = "Squeeze" Then
                Dim s = Math.Min(cell.Width / img.Width, cell.Height / img.Height)
                If mode = "Squeeze" Then s = Math.Min(1.0, s)
                Dim w = CInt(img.Width * s), hgt = CInt(img.Height * s)
                target = New Rectangle(cell.Left + (cell.Width - w) \ 2, cell.Top + (cell.Height - hgt) \ 2, w, hgt)
            Else
                target = New Rectangle(cell.Left + (cell.Width - img.Width) \ 2, cell.Top + (cell.Height - img.Height) \ 2, img.Width, img.Height)
            End If
            g.DrawImage(img, target)
        End Sub

        ' ---- mouse and keys ----

        Private Sub SetHover(ByVal h As Integer)
            If h = _hover Then Return
            _hover = h
            _panel.Invalidate()
        End Sub

        Private Sub Panel_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            SetHover(HitRow(e.Location))
        End Sub

        Private Sub Panel_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            _pressed = HitRow(e.Location)
            _panel.Invalidate()
        End Sub

        Private Sub Panel_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim h = HitRow(e.Location)
            Dim wasPressed = _pressed
            _pressed = GridControl.InvalidRowHandle
            _panel.Invalidate()
            If e.Button <> MouseButtons.Left OrElse h <> wasPressed OrElse Not IsValidRowHandle(h) Then Return
            Dim item = MakeItem(h)
            If Not item.Enabled Then Return
            FocusedRowHandle = h
            RaiseEvent ItemClick(Me, New TileViewItemClickEventArgs(item))
        End Sub

        Private Sub Panel_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim h = HitRow(e.Location)
            If IsValidRowHandle(h) Then RaiseEvent ItemDoubleClick(Me, New TileViewItemClickEventArgs(MakeItem(h)))
        End Sub

        Private Sub Panel_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If DataRowCount = 0 Then Return
            Dim n = PerLine()
            Dim h = Math.Max(0, _focused)
            Dim alongLine = If(Horizontal, n, 1), acrossLine = If(Horizontal, 1, n)
            Select Case e.KeyCode
                Case Keys.Right : h += alongLine
                Case Keys.Left : h -= alongLine
                Case Keys.Down : h += acrossLine
                Case Keys.Up : h -= acrossLine
                Case Keys.Enter, Keys.Space
                    If IsValidRowHandle(_focused) Then
                        Dim item = MakeItem(_focused)
                        If item.Enabled Then RaiseEvent ItemClick(Me, New TileViewItemClickEventArgs(item))
                    End If
                    Return
                Case Else : Return
            End Select
            e.Handled = True
            FocusedRowHandle = Math.Max(0, Math.Min(DataRowCount - 1, h))
        End Sub
    End Class

End Namespace

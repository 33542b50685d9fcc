' Stand-in for the vendor's lookup editors (DevExpress.XtraEditors.LookUpEditBase,
' GridLookUpEdit): EditValue is the ValueMember value of a row of Properties.DataSource, the
' text is its DisplayMember, and the drop-down lists the rows to pick one (with a search box).
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class LookUpEditBase
        Inherits PopupBaseEdit

        Private _grid As DataGridView, _search As TextBox, _view As DataView, _rows As IList

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEditBase()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEditBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEditBase)
            End Get
        End Property

        ' The text box shows the chosen row; typing opens the drop-down to search.
        Protected Overrides ReadOnly Property TextEditable As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property TypingSetsValue As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Function GetEditText() As String
            If EditValue Is Nothing OrElse IsDBNull(EditValue) Then Return ""
            Return GetDisplayText()
        End Function

        ''' <summary>Text given from code picks the row showing that text (or with that key).</summary>
        Protected Overrides Function ValueFromText(ByVal text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim v = Properties.FindValueByDisplayText(text)
            If v IsNot Nothing Then Return v
            If Properties.FindRowIndexByValue(text) >= 0 Then Return Properties.GetKeyValue(Properties.FindRowIndexByValue(text))
            If Properties.AcceptEditorTextAsNewValue = Utils.DefaultBoolean.True Then Return text
            Return EditValue
        End Function

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse Properties.ReadOnly Then Return
            e.Handled = True
            ShowPopup()
            If _search IsNot Nothing Then
                _search.Text = e.KeyChar.ToString()
                _search.SelectionStart = _search.Text.Length
            End If
        End Sub

        Protected Overrides Sub OnMaskBoxKeyDown(ByVal e As KeyEventArgs)
            If (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) AndAlso Not Properties.ReadOnly AndAlso
               Properties.AllowNullInput <> Utils.DefaultBoolean.False Then
                e.Handled = True
                EditValue = Nothing
                Return
            End If
            If e.KeyCode = Keys.Down AndAlso Not e.Alt Then e.Handled = True : ShowPopup() : Return
            MyBase.OnMaskBoxKeyDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If Properties.TextEditStyle <> TextEditStyles.Standard AndAlso Properties.ShowDropDown = ShowDropDown.SingleClick AndAlso Not IsPopupOpen Then ShowPopup()
        End Sub

        ''' <summary>Columns the drop-down shows, as field name and caption (Nothing = every field).</summary>
        Protected Overridable Function GetPopupColumns() As IList(Of KeyValuePair(Of String, String))
            Return Nothing
        End Function

        ''' <summary>
        ''' The drop-down in this stub is a WinForms DataGridView with a search TextBox above it
        ''' that filters rows as the user types. The DevExpress GridLookUpEdit drop-down shows its
        ''' PopupView instead, which is an XtraGrid GridView.
        ''' </summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim panel As New Panel() With {.Size = New Size(Math.Max(Width, 360), 260)}
            _search = New TextBox() With {.Dock = DockStyle.Top}
            _grid = New DataGridView() With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
                .RowHeadersVisible = False, .AutoGenerateColumns = False, .BackgroundColor = SystemColors.Window,
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells}
            panel.Controls.Add(_grid)
            panel.Controls.Add(_search)
            _rows = Properties.GetRows()
            Dim cols = GetPopupColumns()
            Dim props = ListBindingHelper.GetListItemProperties(_rows)
            If cols Is Nothing Then
                Dim l As New List(Of KeyValuePair(Of String, String))
                For Each pd As PropertyDescriptor In props
                    l.Add(New KeyValuePair(Of String, String)(pd.Name, pd.DisplayName))
                Next
                cols = l
            End If
            For Each c In cols
                If props.Find(c.Key, True) Is Nothing Then Continue For
                _grid.Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = props.Find(c.Key, True).Name,
                    .HeaderText = c.Value, .Name = c.Key, .SortMode = DataGridViewColumnSortMode.Automatic})
            Next
            Dim dv = TryCast(_rows, DataView)
            If dv IsNot Nothing Then
                _view = New DataView(dv.Table, dv.RowFilter, dv.Sort, dv.RowStateFilter)
                _grid.DataSource = _view
            Else
                _view = Nothing
                _grid.DataSource = _rows
            End If
            AddHandler _search.TextChanged, Sub(s, e) ApplySearch()
            AddHandler _search.KeyDown, AddressOf Search_KeyDown
            AddHandler _grid.CellClick, Sub(s, e) If e.RowIndex >= 0 Then ClosePopup()
            AddHandler _grid.KeyDown, Sub(s, e)
                                          If e.KeyCode = Keys.Enter Then e.Handled = True : ClosePopup()
                                      End Sub
            Return panel
        End Function

        Protected Overrides Sub OnPopupShown(ByVal content As Control)
            Dim i = If(_view IsNot Nothing, IndexInView(EditValue), Properties.FindRowIndexByValue(EditValue))
            If _grid IsNot Nothing AndAlso i >= 0 AndAlso i < _grid.Rows.Count Then
                _grid.ClearSelection()
                _grid.Rows(i).Selected = True
                _grid.CurrentCell = _grid.Rows(i).Cells(0)
            End If
            If _search IsNot Nothing Then _search.Focus()
        End Sub

        Private Function IndexInView(ByVal value As Object) As Integer
            For i = 0 To _view.Count - 1
                If RepositoryItemLookUpEditBase.SameValue(RepositoryItemLookUpEditBase.GetFieldValue(_view(i), Properties.ValueMember), value) Then Return i
            Next
            Return -1
        End Function

        Private Sub Search_KeyDown(sender As Object, e As KeyEventArgs)
            If _grid Is Nothing Then Return
            Select Case e.KeyCode
                Case Keys.Enter
                    e.Handled = True : e.SuppressKeyPress = True
                    If _grid.CurrentRow Is Nothing AndAlso _grid.Rows.Count > 0 Then _grid.CurrentCell = _grid.Rows(0).Cells(0)
                    ClosePopup()
                Case Keys.Down, Keys.Up
                    e.Handled = True
                    If _grid.Rows.Count = 0 OrElse _grid.Columns.Count = 0 Then Return
                    Dim r = If(_grid.CurrentRow Is Nothing, -1, _grid.CurrentRow.Index) + If(e.KeyCode = Keys.Down, 1, -1)
                    r = Math.Max(0, Math.Min(_grid.Rows.Count - 1, r))
                    _grid.CurrentCell = _grid.Rows(r).Cells(0)
            End Select
        End Sub

        ''' <summary>Keeps the rows where any shown column contains the search text.</summary>
        Private Sub ApplySearch()
            Dim t = _search.Text.Trim()
            If _view IsNot Nothing Then
                Dim parts As New List(Of String)
                If t <> "" Then
                    Dim lit = t.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
                    For Each c As DataGridViewColumn In _grid.Columns
                        If c.Visible Then parts.Add("Convert([" & c.DataPropertyName.Replace("]", "\]") & "], 'System.String') LIKE '%" & lit & "%'")
                    Next
                End If
                _view.RowFilter = String.Join(" OR ", parts)
            Else
                For Each r As DataGridViewRow In _grid.Rows
                    Dim show = t = ""
                    For Each c As DataGridViewCell In r.Cells
                        If Not show AndAlso Convert.ToString(c.Value).IndexOf(t, StringComparison.CurrentCultureIgnoreCase) >= 0 Then show = True
                    Next
                    If r.Index <> If(_grid.CurrentRow Is Nothing, -1, _grid.CurrentRow.Index) Then r.Visible = show
                Next
            End If
            If _grid.Rows.Count > 0 AndAlso _grid.Columns.Count > 0 Then _grid.CurrentCell = _grid.Rows(0).Cells(0)
        End Sub

        Protected Overrides Function GetPopupValue() As Object
            If _grid Is Nothing OrElse _grid.CurrentRow Is Nothing Then Return EditValue
            Return RepositoryItemLookUpEditBase.GetFieldValue(_grid.CurrentRow.DataBoundItem, Properties.ValueMember)
        End Function

        ''' <summary>The row of the data source the current value stands for.</summary>
        Public Function GetSelectedDataRow() As Object
            Return Properties.GetRowByKeyValue(EditValue)
        End Function
    End Class

    ''' <summary>Lookup whose drop-down lists the rows of its data source.</summary>
    Partial Public Class GridLookUpEdit
        Inherits LookUpEditBase

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemGridLookUpEdit)
            End Get
        End Property
    End Class

End Namespace

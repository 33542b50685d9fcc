' Stand-in for the vendor's DevExpress.XtraGrid.Views.Base namespace: the data part of a grid
' view (row handles over a DataTable/DataView/list, filter, sort, focus) shared by the grid
' and tile views, and the event arguments of that namespace.
Imports System.Collections
Imports System.Text.RegularExpressions
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle : Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
    End Class

    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean = True
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Class RowObjectEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            Me.RowHandle = rowHandle : Me.Row = row
        End Sub
    End Class

    Public Class ValidateRowEventArgs
        Inherits RowObjectEventArgs
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            MyBase.New(rowHandle, row)
        End Sub
    End Class

    Public Class InvalidRowExceptionEventArgs
        Inherits RowObjectEventArgs
        Public Property ErrorText As String
        Public Property WindowCaption As String = "Error"
        Public Property ExceptionMode As DevExpress.XtraEditors.Controls.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.DisplayError
        Public ReadOnly Property Exception As Exception
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object, ByVal errorText As String, ByVal ex As Exception)
            MyBase.New(rowHandle, row)
            Me.ErrorText = errorText : Me.Exception = ex
        End Sub
    End Class

    Public Class CustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public Property Handled As Boolean
        Public Sub New(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal appearance As DevExpress.Utils.AppearanceObject)
            Me.Graphics = g : Me.Bounds = bounds : Me.Appearance = appearance
        End Sub
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property GroupRowHandle As Integer
        Public ReadOnly Property IsForGroupRow As Boolean
        Public Property DisplayText As String
        Public Sub New(ByVal column As GridColumn, ByVal value As Object, ByVal listSourceRowIndex As Integer, ByVal displayText As String)
            Me.Column = column : Me.Value = value : Me.ListSourceRowIndex = listSourceRowIndex : Me.DisplayText = displayText
        End Sub
    End Class

    Public Class RowCellAlignmentEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property HorzAlignment As DevExpress.Utils.HorzAlignment
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal horz As DevExpress.Utils.HorzAlignment)
            Me.RowHandle = rowHandle : Me.Column = column : HorzAlignment = horz
        End Sub
    End Class

    Public Class RowFilterEventArgs
        Inherits EventArgs
        Public ReadOnly Property ListSourceRow As Integer
        Public Property Visible As Boolean = True
        Public Property Handled As Boolean
        Public Sub New(ByVal listSourceRow As Integer)
            Me.ListSourceRow = listSourceRow
        End Sub
    End Class

    ''' <summary>A view of a grid control.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Protected _initCount As Integer
        Public Property Name As String = ""
        Public Property Tag As Object

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler
        Public Event DataSourceChanged As EventHandler

        Public Overridable Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                _grid = value
            End Set
        End Property

        ''' <summary>The WinForms control that shows this view.</summary>
        Public MustOverride ReadOnly Property ViewControl As Control

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initCount += 1
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            If _initCount > 0 Then _initCount -= 1
            If _initCount = 0 Then LayoutChanged()
        End Sub

        Public ReadOnly Property IsInitializing As Boolean
            Get
                Return _initCount > 0
            End Get
        End Property

        ''' <summary>
        ''' Does nothing in this base class. In DevExpress, LayoutChanged recalculates and repaints
        ''' the view's layout; here a subclass has to override it to react, for example after
        ''' EndInit or a column change.
        ''' </summary>
        Public Overridable Sub LayoutChanged()
        End Sub

        Public Overridable Sub BeginUpdate()
            _initCount += 1
        End Sub

        Public Overridable Sub EndUpdate()
            EndInit()
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            EndUpdate()
            RefreshData()
        End Sub

        Public Overridable Sub RefreshData()
        End Sub

        Public Sub Focus()
            If ViewControl IsNot Nothing Then ViewControl.Focus()
        End Sub

        Public Sub Invalidate()
            If ViewControl IsNot Nothing Then ViewControl.Invalidate()
        End Sub

        ''' <summary>Control coordinates → GridControl coordinates (those of the view's mouse events).</summary>
        Protected Function ToGridPoint(ByVal c As Control, ByVal p As Point) As Point
            If _grid Is Nothing OrElse c Is Nothing OrElse Not c.IsHandleCreated Then Return p
            Return _grid.PointToClient(c.PointToScreen(p))
        End Function

        Protected Function FromGridPoint(ByVal c As Control, ByVal p As Point) As Point
            If _grid Is Nothing OrElse c Is Nothing OrElse Not c.IsHandleCreated Then Return p
            Return c.PointToClient(_grid.PointToScreen(p))
        End Function

        Private Function Translate(ByVal c As Control, ByVal e As MouseEventArgs) As MouseEventArgs
            Dim p = ToGridPoint(c, e.Location)
            Return New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
        End Function

        ''' <summary>Forwards the mouse, key and focus events of the showing control with the view as sender.</summary>
        Protected Sub HookControl(ByVal c As Control)
            AddHandler c.Click, Sub(s, e) RaiseEvent Click(Me, e)
            AddHandler c.DoubleClick, Sub(s, e) RaiseEvent DoubleClick(Me, e)
            AddHandler c.MouseDown, Sub(s, e) RaiseEvent MouseDown(Me, Translate(c, e))
            AddHandler c.MouseUp, Sub(s, e) OnControlMouseUp(Translate(c, e))
            AddHandler c.MouseMove, Sub(s, e) RaiseEvent MouseMove(Me, Translate(c, e))
            AddHandler c.KeyDown, Sub(s, e)
                                      RaiseEvent KeyDown(Me, e)
                                      If _grid IsNot Nothing AndAlso Not e.Handled Then _grid.OnProcessGridKey(e)
                                  End Sub
            AddHandler c.KeyUp, Sub(s, e) RaiseEvent KeyUp(Me, e)
            AddHandler c.KeyPress, Sub(s, e) RaiseEvent KeyPress(Me, e)
            AddHandler c.GotFocus, Sub(s, e) RaiseEvent GotFocus(Me, e)
            AddHandler c.LostFocus, Sub(s, e) RaiseEvent LostFocus(Me, e)
        End Sub

        Protected Overridable Sub OnControlMouseUp(ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Protected Sub RaiseDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A view of rows and columns. Row handles are positions in the view (after
    ''' filter and sort); GridControl.NewItemRowHandle is the row added by AddNewRow until
    ''' it is committed.</summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private _columns As GridColumnCollection
        Private _source As Object
        Protected _dv As DataView
        Protected _list As IList
        Protected ReadOnly _bs As New BindingSource()
        Protected _newRow As DataRowView
        Private _baseFilter As String = ""
        Private _activeFilter As String = ""
        Private _findFilter As String = ""
        Protected _focused As Integer = GridControl.InvalidRowHandle
        Private _lastCount As Integer = -1
        Friend _suppressFocusEvents As Integer
        Protected _skipLeaveCheck As Boolean

        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection(Me)
        Public ReadOnly Property OptionsFilter As New ViewOptionsFilter()

        Public Event FocusedRowChanged As EventHandler(Of FocusedRowChangedEventArgs)
        Public Event FocusedColumnChanged As EventHandler
        Public Event CellValueChanged As EventHandler(Of CellValueChangedEventArgs)
        Public Event CellValueChanging As EventHandler(Of CellValueChangedEventArgs)
        Public Event RowCountChanged As EventHandler
        Public Event CustomColumnDisplayText As EventHandler(Of CustomColumnDisplayTextEventArgs)
        ''' <summary>
        ''' This event is declared but never raised in this stub. In DevExpress it is raised for
        ''' each list row while the filter is applied, so handlers can force a row visible or
        ''' hidden.
        ''' </summary>
        Public Event CustomRowFilter As EventHandler(Of RowFilterEventArgs)
        Public Event ValidateRow As EventHandler(Of ValidateRowEventArgs)
        Public Event InvalidRowException As EventHandler(Of InvalidRowExceptionEventArgs)
        Public Event RowUpdated As EventHandler(Of RowObjectEventArgs)
        Public Event BeforeLeaveRow As EventHandler(Of RowAllowEventArgs)
        Public Event SelectionChanged As EventHandler(Of DevExpress.Data.SelectionChangedEventArgs)
        Public Event ShowingEditor As CancelEventHandler
        Public Event ShownEditor As EventHandler
        Public Event HiddenEditor As EventHandler
        Public Event ValidatingEditor As EventHandler(Of DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs)

        Protected Sub New()
            _columns = New GridColumnCollection(Me)
            AddHandler _bs.ListChanged, AddressOf OnListChanged
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return _columns
            End Get
        End Property

        ''' <summary>The rows the view shows (DataTable, DataView, DataSet, BindingSource or list).</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                SetDataSource(value)
            End Set
        End Property

        Friend Overridable Sub SetDataSource(ByVal value As Object)
            CancelNewRow()
            _source = value
            _dv = Nothing : _list = Nothing : _baseFilter = ""
            Dim src As Object = value
            If TypeOf src Is BindingSource Then
                Dim b = DirectCast(src, BindingSource)
                src = If(TypeOf b.List Is DataView, b.List, b.DataSource)
                If Not String.IsNullOrEmpty(b.Filter) Then _baseFilter = b.Filter
            End If
            If TypeOf src Is DataSet AndAlso DirectCast(src, DataSet).Tables.Count > 0 Then src = DirectCast(src, DataSet).Tables(0)
            If TypeOf src Is DataTable Then
                _dv = New DataView(DirectCast(src, DataTable))
            ElseIf TypeOf src Is DataView Then
                Dim v = DirectCast(src, DataView)
                _dv = New DataView(v.Table, "", v.Sort, v.RowStateFilter)
                If Not String.IsNullOrEmpty(v.RowFilter) Then _baseFilter = v.RowFilter
            ElseIf TypeOf src Is IListSource Then
                _list = DirectCast(src, IListSource).GetList()
            ElseIf TypeOf src Is IList Then
                _list = DirectCast(src, IList)
            ElseIf TypeOf src Is IEnumerable AndAlso Not TypeOf src Is String Then
                Dim l As New ArrayList()
                For Each o In DirectCast(src, IEnumerable) : l.Add(o) : Next
                _list = l
            End If
            If _dv IsNot Nothing Then _list = _dv
            If _columns.Count = 0 Then PopulateColumns()
            ApplySort()
            ApplyFilter(False)
            _suppressFocusEvents += 1
            Try
                _bs.DataSource = If(CObj(_list), New ArrayList())
                BindControl()
            Finally
                _suppressFocusEvents -= 1
            End Try
            _lastCount = DataRowCount
            SetFocusedRowCore(If(DataRowCount > 0, 0, GridControl.InvalidRowHandle), True)
            RaiseDataSourceChanged()
        End Sub

        ''' <summary>Gives the showing control the bound rows.</summary>
        Protected Overridable Sub BindControl()
        End Sub

        Public ReadOnly Property DataView As DataView
            Get
                Return _dv
            End Get
        End Property

        Friend ReadOnly Property BindingSource As BindingSource
            Get
                Return _bs
            End Get
        End Property

        ''' <summary>
        ''' This returns the view's BindingSource, typed as Object. In DevExpress it returns the
        ''' view's data controller object, which is not a BindingSource, so code that casts it will
        ''' behave differently.
        ''' </summary>
        Public ReadOnly Property DataController As Object
            Get
                Return _bs
            End Get
        End Property

        ''' <summary>Field names of the data source.</summary>
        Public Function GetFieldNames() As List(Of String)
            Dim names As New List(Of String)
            If _dv IsNot Nothing Then
                For Each c As DataColumn In _dv.Table.Columns : names.Add(c.ColumnName) : Next
            ElseIf _list IsNot Nothing Then
                For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(_list) : names.Add(p.Name) : Next
            End If
            Return names
        End Function

        Public Function GetFieldType(ByVal fieldName As String) As Type
            If _dv IsNot Nothing Then
                If _dv.Table.Columns.Contains(fieldName) Then Return _dv.Table.Columns(fieldName).DataType
            ElseIf _list IsNot Nothing Then
                Dim p = ListBindingHelper.GetListItemProperties(_list).Find(fieldName, True)
                If p IsNot Nothing Then Return p.PropertyType
            End If
            Return GetType(Object)
        End Function

        Public Overridable Sub PopulateColumns()
            BeginUpdate()
            Try
                _columns.Clear()
                For Each f In GetFieldNames()
                    _columns.AddField(f).Visible = True
                Next
            Finally
                EndUpdate()
            End Try
        End Sub

        Public Sub PopulateColumns(ByVal dataSource As Object)
            If dataSource IsNot Nothing AndAlso dataSource IsNot _source Then SetDataSource(dataSource)
            PopulateColumns()
        End Sub

        ' ---- row handles ----

        Public ReadOnly Property DataRowCount As Integer
            Get
                If _list Is Nothing Then Return 0
                Return _list.Count - If(_newRow IsNot Nothing AndAlso _list.Count > 0, 1, 0)
            End Get
        End Property

        ''' <summary>
        ''' This is always the same as DataRowCount because this stub never creates group rows. In
        ''' DevExpress, RowCount also counts group rows when the view is grouped.
        ''' </summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return DataRowCount
            End Get
        End Property

        ''' <summary>Index in the bound list of a row handle, or -1.</summary>
        Protected Friend Function HandleToIndex(ByVal rowHandle As Integer) As Integer
            If _list Is Nothing Then Return -1
            If rowHandle = GridControl.NewItemRowHandle Then
                If _newRow Is Nothing Then Return -1
                Return _list.Count - 1
            End If
            If rowHandle >= 0 AndAlso rowHandle < DataRowCount Then Return rowHandle
            Return -1
        End Function

        Protected Friend Function IndexToHandle(ByVal index As Integer) As Integer
            If _list Is Nothing OrElse index < 0 OrElse index >= _list.Count Then Return GridControl.InvalidRowHandle
            If _newRow IsNot Nothing AndAlso index = _list.Count - 1 Then Return GridControl.NewItemRowHandle
            Return index
        End Function

        Public Function IsValidRowHandle(ByVal rowHandle As Integer) As Boolean
            Return HandleToIndex(rowHandle) >= 0
        End Function

        Public Function IsDataRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < DataRowCount
        End Function

        Public Function IsNewItemRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.NewItemRowHandle
        End Function

        ''' <summary>
        ''' This always returns False. In DevExpress, group rows have their own negative handles and
        ''' this returns True for them. Here, grouping a column only adds a leading sort key in
        ''' ApplySort.
        ''' </summary>
        Public Function IsGroupRow(ByVal rowHandle As Integer) As Boolean
            Return False
        End Function

        Public ReadOnly Property IsLastRow As Boolean
            Get
                Return _focused >= 0 AndAlso _focused = DataRowCount - 1
            End Get
        End Property

        Public ReadOnly Property IsFirstRow As Boolean
            Get
                Return _focused = 0
            End Get
        End Property

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            Dim i = HandleToIndex(rowHandle)
            If i < 0 Then Return Nothing
            Return _list(i)
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            Dim r = TryCast(GetRow(rowHandle), DataRowView)
            If r Is Nothing Then Return Nothing
            Return r.Row
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(_focused)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(_focused)
        End Function

        ''' <summary>Handle of the row at a position of the data source.</summary>
        Public Function GetRowHandle(ByVal dataSourceIndex As Integer) As Integer
            If _list Is Nothing Then Return GridControl.InvalidRowHandle
            If _dv IsNot Nothing Then
                Dim t = _dv.Table
                If _newRow IsNot Nothing AndAlso dataSourceIndex >= t.Rows.Count Then Return GridControl.NewItemRowHandle
                If dataSourceIndex < 0 OrElse dataSourceIndex >= t.Rows.Count Then Return GridControl.InvalidRowHandle
                Dim row = t.Rows(dataSourceIndex)
                For i = 0 To DataRowCount - 1
                    If _dv(i).Row Is row Then Return i
                Next
                Return GridControl.InvalidRowHandle
            End If
            If dataSourceIndex >= 0 AndAlso dataSourceIndex < DataRowCount Then Return dataSourceIndex
            Return GridControl.InvalidRowHandle
        End Function

        ''' <summary>Position in the data source of the row with a handle.</summary>
        Public Function GetDataSourceRowIndex(ByVal rowHandle As Integer) As Integer
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return -1
            If TypeOf r Is DataRowView Then Return _dv.Table.Rows.IndexOf(DirectCast(r, DataRowView).Row)
            Return HandleToIndex(rowHandle)
        End Function

        Public Function GetListSourceRowCellValue(ByVal listSourceRowIndex As Integer, ByVal fieldName As String) As Object
            If _dv IsNot Nothing Then
                If listSourceRowIndex < 0 OrElse listSourceRowIndex >= _dv.Table.Rows.Count Then Return Nothing
                Return GetItemValue(_dv.Table.Rows(listSourceRowIndex), fieldName)
            End If
            If _list Is Nothing OrElse listSourceRowIndex < 0 OrElse listSourceRowIndex >= _list.Count Then Return Nothing
            Return GetItemValue(_list(listSourceRowIndex), fieldName)
        End Function

        ''' <summary>A field of a row object (DataRowView, DataRow or any object).</summary>
        Friend Shared Function GetItemValue(ByVal item As Object, ByVal fieldName As String) As Object
            If item Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            If TypeOf item Is DataRowView Then item = DirectCast(item, DataRowView).Row
            If TypeOf item Is DataRow Then
                Dim r = DirectCast(item, DataRow)
                If Not r.Table.Columns.Contains(fieldName) Then Return Nothing
                If r.RowState = DataRowState.Deleted Then Return r(fieldName, DataRowVersion.Original)
                If r.RowState = DataRowState.Detached AndAlso Not r.HasVersion(DataRowVersion.Proposed) AndAlso Not r.HasVersion(DataRowVersion.Default) Then Return Nothing
                Return r(fieldName)
            End If
            Dim p = TypeDescriptor.GetProperties(item).Find(fieldName, True)
            If p Is Nothing Then Return Nothing
            Return p.GetValue(item)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim i = HandleToIndex(rowHandle)
            If i < 0 Then Return Nothing
            Dim item = _list(i)
            If TypeOf item Is DataRowView Then
                Dim drv = DirectCast(item, DataRowView)
                If Not drv.Row.Table.Columns.Contains(fieldName) Then Return Nothing
                Return drv(fieldName)
            End If
            Return GetItemValue(item, fieldName)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            Return GetRowCellValue(_focused, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal column As GridColumn) As Object
            Return GetRowCellValue(_focused, column)
        End Function

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            Dim i = HandleToIndex(rowHandle)
            If i < 0 Then Return
            Dim item = _list(i)
            If TypeOf item Is DataRowView Then
                Dim drv = DirectCast(item, DataRowView)
                If Not drv.Row.Table.Columns.Contains(fieldName) Then Return
                drv(fieldName) = If(value Is Nothing, DBNull.Value, value)
            Else
                Dim p = TypeDescriptor.GetProperties(item).Find(fieldName, True)
                If p Is Nothing OrElse p.IsReadOnly Then Return
                p.SetValue(item, If(value Is Nothing OrElse IsDBNull(value), Nothing, value))
            End If
            OnRowCellValueSet(rowHandle)
            RaiseCellValueChanged(rowHandle, _columns.ColumnByFieldName(fieldName), value)
        End Sub

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            If column IsNot Nothing Then SetRowCellValue(rowHandle, column.FieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal fieldName As String, ByVal value As Object)
            SetRowCellValue(_focused, fieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal column As GridColumn, ByVal value As Object)
            SetRowCellValue(_focused, column, value)
        End Sub

        Protected Overridable Sub OnRowCellValueSet(ByVal rowHandle As Integer)
            If rowHandle <> GridControl.NewItemRowHandle Then RefreshRow(rowHandle)
        End Sub

        Protected Sub RaiseCellValueChanged(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Protected Sub RaiseCellValueChanging(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Public Overridable Sub RefreshRow(ByVal rowHandle As Integer)
            Invalidate()
        End Sub

        ''' <summary>Text shown for a cell: the column's display format, then CustomColumnDisplayText.</summary>
        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return GetDisplayText(rowHandle, column, GetRowCellValue(rowHandle, column.FieldName))
        End Function

        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal fieldName As String) As String
            Dim col = _columns.ColumnByFieldName(fieldName)
            If col Is Nothing Then Return FormatValue(GetRowCellValue(rowHandle, fieldName), Nothing)
            Return GetRowCellDisplayText(rowHandle, col)
        End Function

        Public Function GetFocusedRowCellDisplayText(ByVal fieldName As String) As String
            Return GetRowCellDisplayText(_focused, fieldName)
        End Function

        Public Function GetFocusedRowCellDisplayText(ByVal column As GridColumn) As String
            Return GetRowCellDisplayText(_focused, column)
        End Function

        Friend Function GetDisplayText(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object) As String
            Dim text = FormatValue(value, column)
            Dim e As New CustomColumnDisplayTextEventArgs(column, value, GetDataSourceRowIndex(rowHandle), text)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Friend Shared Function FormatValue(ByVal value As Object, ByVal column As GridColumn) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If column IsNot Nothing Then
                Dim lookup = column.LookupText(value)
                If lookup IsNot Nothing Then Return lookup
                Dim f = column.DisplayFormat
                If f IsNot Nothing AndAlso Not String.IsNullOrEmpty(f.FormatString) Then
                    Try
                        If f.FormatString.Contains("{0") Then Return String.Format(f.FormatString, value)
                        Return String.Format("{0:" & f.FormatString & "}", value)
                    Catch ex As FormatException
                    End Try
                End If
            End If
            Return Convert.ToString(value)
        End Function

        Public Function LocateByValue(ByVal fieldName As String, ByVal value As Object) As Integer
            Return LocateByValue(0, fieldName, value)
        End Function

        Public Function LocateByValue(ByVal startRowHandle As Integer, ByVal fieldName As String, ByVal value As Object) As Integer
            For h = Math.Max(0, startRowHandle) To DataRowCount - 1
                If ValuesEqual(GetRowCellValue(h, fieldName), value) Then Return h
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function LocateByValue(ByVal startRowHandle As Integer, ByVal column As GridColumn, ByVal value As Object) As Integer
            Return LocateByValue(startRowHandle, column.FieldName, value)
        End Function

        ''' <summary>Equality that lets "5" match 5 (values reach the views in either form).</summary>
        Friend Shared Function ValuesEqual(ByVal a As Object, ByVal b As Object) As Boolean
            Dim an = a Is Nothing OrElse IsDBNull(a), bn = b Is Nothing OrElse IsDBNull(b)
            If an OrElse bn Then Return an AndAlso bn
            If a.Equals(b) Then Return True
            If IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then
                Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            End If
            Return String.Equals(Convert.ToString(a), Convert.ToString(b), StringComparison.Ordinal)
        End Function

        ' ---- focus ----

        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                SetFocusedRowCore(value, False)
            End Set
        End Property

        ''' <summary>Moves the focus; raises BeforeLeaveRow/FocusedRowChanged as the vendor's view does.</summary>
        Protected Friend Overridable Function SetFocusedRowCore(ByVal value As Integer, ByVal force As Boolean) As Boolean
            If value <> GridControl.InvalidRowHandle AndAlso value <> GridControl.AutoFilterRowHandle AndAlso Not IsValidRowHandle(value) Then
                If value >= DataRowCount AndAlso DataRowCount > 0 AndAlso value >= 0 Then value = DataRowCount - 1 Else value = GridControl.InvalidRowHandle
            End If
            If value = _focused AndAlso Not force Then Return True
            Dim prev = _focused
            If Not force AndAlso Not _skipLeaveCheck AndAlso prev <> value AndAlso IsValidRowHandle(prev) Then
                If Not RaiseBeforeLeaveRow(prev) Then Return False
                If _newRow IsNot Nothing AndAlso prev = GridControl.NewItemRowHandle Then
                    If Not UpdateCurrentRow() Then Return False
                End If
            End If
            _focused = value
            ShowFocusedRow()
            If _suppressFocusEvents = 0 AndAlso (prev <> value OrElse force) Then
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, value))
            End If
            Return True
        End Function

        Protected Function RaiseBeforeLeaveRow(ByVal rowHandle As Integer) As Boolean
            Dim a As New RowAllowEventArgs(rowHandle)
            RaiseEvent BeforeLeaveRow(Me, a)
            Return a.Allow
        End Function

        ''' <summary>Shows the focused row in the control.</summary>
        Protected Overridable Sub ShowFocusedRow()
            Invalidate()
        End Sub

        Public Sub FocusInvalidRow()
            FocusedRowHandle = GridControl.InvalidRowHandle
        End Sub

        Public Sub MoveFirst()
            If DataRowCount > 0 Then FocusedRowHandle = 0
        End Sub

        Public Sub MoveLast()
            If DataRowCount > 0 Then FocusedRowHandle = DataRowCount - 1
        End Sub

        Public Sub MoveLastVisible()
            MoveLast()
        End Sub

        Public Sub MoveNext()
            If _focused + 1 < DataRowCount Then FocusedRowHandle = _focused + 1
        End Sub

        Public Sub MovePrev()
            If _focused > 0 Then FocusedRowHandle = _focused - 1
        End Sub

        Public Sub MoveTo(ByVal rowHandle As Integer)
            FocusedRowHandle = rowHandle
        End Sub

        ' ---- adding, deleting, committing ----

        Public Event InitNewRow As EventHandler(Of DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs)

        Public Overridable Sub AddNewRow()
            If _newRow IsNot Nothing Then UpdateCurrentRow()
            If _dv IsNot Nothing Then
                _newRow = _dv.AddNew()
            ElseIf TypeOf _list Is IBindingList AndAlso DirectCast(_list, IBindingList).AllowNew Then
                DirectCast(_list, IBindingList).AddNew()
                _lastCount = DataRowCount
                SetFocusedRowCore(DataRowCount - 1, True)
                RaiseEvent InitNewRow(Me, New DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs(DataRowCount - 1))
                Return
            Else
                Return
            End If
            SetFocusedRowCore(GridControl.NewItemRowHandle, True)
            RaiseEvent InitNewRow(Me, New DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs(GridControl.NewItemRowHandle))
        End Sub

        Protected Sub CancelNewRow()
            If _newRow Is Nothing Then Return
            Dim r = _newRow
            _newRow = Nothing
            Try
                r.CancelEdit()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Validates (ValidateRow) and commits the focused row; False when it stays invalid.</summary>
        Public Overridable Function UpdateCurrentRow() As Boolean
            CloseEditor()
            Dim h = _focused
            Dim row = GetRow(h)
            If row Is Nothing Then Return True
            If Not RaiseValidateRow(h, row) Then Return False
            Try
                If _newRow IsNot Nothing AndAlso row Is _newRow Then
                    _newRow = Nothing
                    DirectCast(row, DataRowView).EndEdit()
                    Dim idx = -1
                    For i = 0 To _list.Count - 1
                        If _list(i) Is row OrElse (TypeOf _list(i) Is DataRowView AndAlso DirectCast(_list(i), DataRowView).Row Is DirectCast(row, DataRowView).Row) Then idx = i : Exit For
                    Next
                    _focused = IndexToHandle(idx)
                    ShowFocusedRow()
                ElseIf TypeOf row Is DataRowView Then
                    Dim drv = DirectCast(row, DataRowView)
                    If drv.IsEdit Then drv.EndEdit()
                ElseIf TypeOf row Is IEditableObject Then
                    DirectCast(row, IEditableObject).EndEdit()
                End If
            Catch ex As Exception
                Dim a As New InvalidRowExceptionEventArgs(h, row, ex.Message, ex)
                RaiseInvalidRow(a)
                Return False
            End Try
            RaiseRowUpdated(_focused, row)
            Return True
        End Function

        Protected Sub RaiseRowUpdated(ByVal rowHandle As Integer, ByVal row As Object)
            RaiseEvent RowUpdated(Me, New RowObjectEventArgs(rowHandle, row))
        End Sub

        Protected Function RaiseValidateRow(ByVal h As Integer, ByVal row As Object) As Boolean
            Dim v As New ValidateRowEventArgs(h, row)
            RaiseEvent ValidateRow(Me, v)
            If v.Valid Then Return True
            RaiseInvalidRow(New InvalidRowExceptionEventArgs(h, row, v.ErrorText, Nothing))
            Return False
        End Function

        Protected Sub RaiseInvalidRow(ByVal a As InvalidRowExceptionEventArgs)
            If String.IsNullOrEmpty(a.ErrorText) Then a.ErrorText = "Invalid row."
            RaiseEvent InvalidRowException(Me, a)
            Select Case a.ExceptionMode
                Case DevExpress.XtraEditors.Controls.ExceptionMode.DisplayError
                    If MessageBox.Show(a.ErrorText & vbCrLf & vbCrLf & "Do you want to correct the value?", a.WindowCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                        CancelUpdateCurrentRow()
                    End If
                Case DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
                    CancelUpdateCurrentRow()
                Case DevExpress.XtraEditors.Controls.ExceptionMode.ThrowException
                    Throw If(a.Exception, New InvalidOperationException(a.ErrorText))
            End Select
        End Sub

        Public Overridable Sub CancelUpdateCurrentRow()
            Dim row = GetRow(_focused)
            If row Is _newRow AndAlso _newRow IsNot Nothing Then
                CancelNewRow()
                SetFocusedRowCore(If(DataRowCount > 0, DataRowCount - 1, GridControl.InvalidRowHandle), True)
            ElseIf TypeOf row Is DataRowView Then
                Dim drv = DirectCast(row, DataRowView)
                If drv.IsEdit Then drv.CancelEdit()
            End If
        End Sub

        ''' <summary>
        ''' This is empty in this base class. In DevExpress, CloseEditor saves the active in-place
        ''' editor's value and closes it. Here, UpdateCurrentRow's call to it does nothing unless a
        ''' subclass overrides it.
        ''' </summary>
        Public Overridable Sub CloseEditor()
        End Sub

        ''' <summary>
        ''' This always reports success and posts nothing. In DevExpress, PostEditor saves the
        ''' active editor's value to the cell and returns False when that value fails validation.
        ''' </summary>
        Public Overridable Function PostEditor() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' This is empty in this base class. In DevExpress, ShowEditor opens the in-place editor
        ''' for the focused cell.
        ''' </summary>
        Public Overridable Sub ShowEditor()
        End Sub

        Public Overridable Sub HideEditor()
            CloseEditor()
        End Sub

        Public Overridable Sub DeleteRow(ByVal rowHandle As Integer)
            Dim i = HandleToIndex(rowHandle)
            If i < 0 Then Return
            Dim item = _list(i)
            If item Is _newRow AndAlso _newRow IsNot Nothing Then
                CancelNewRow()
            ElseIf TypeOf item Is DataRowView Then
                DirectCast(item, DataRowView).Delete()
            ElseIf Not _list.IsFixedSize AndAlso Not _list.IsReadOnly Then
                _list.RemoveAt(i)
                If Not TypeOf _list Is IBindingList Then _bs.ResetBindings(False)
            End If
            AfterRowsRemoved()
        End Sub

        Protected Sub AfterRowsRemoved()
            If _focused <> GridControl.InvalidRowHandle AndAlso Not IsValidRowHandle(_focused) Then
                SetFocusedRowCore(If(DataRowCount > 0, DataRowCount - 1, GridControl.InvalidRowHandle), True)
            Else
                ShowFocusedRow()
            End If
        End Sub

        ' ---- selection (single focused row unless a subclass keeps more) ----

        Public Overridable Function GetSelectedRows() As Integer()
            If IsValidRowHandle(_focused) Then Return New Integer() {_focused}
            Return New Integer() {}
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Protected Sub RaiseSelectionChanged(ByVal controllerRow As Integer, ByVal action As CollectionChangeAction)
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs(action, controllerRow))
        End Sub

        ' ---- editor events, raised by the grid view ----

        Protected Function RaiseShowingEditor() As Boolean
            Dim c As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, c)
            Return Not c.Cancel
        End Function

        Protected Sub RaiseShownEditor()
            RaiseEvent ShownEditor(Me, EventArgs.Empty)
        End Sub

        Protected Sub RaiseHiddenEditor()
            RaiseEvent HiddenEditor(Me, EventArgs.Empty)
        End Sub

        Protected Sub RaiseValidatingEditor(ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs)
            RaiseEvent ValidatingEditor(Me, e)
        End Sub

        Protected Sub RaiseFocusedColumnChanged()
            RaiseEvent FocusedColumnChanged(Me, EventArgs.Empty)
        End Sub

        Public Overridable Property FocusedColumn As GridColumn

        ' ---- filter and sort ----

        ''' <summary>Filter in the vendor's criteria syntax ([Field] = 'x' And ...).</summary>
        Public Property ActiveFilterString As String
            Get
                Return _activeFilter
            End Get
            Set(value As String)
                ' Only the forms that CriteriaToRowFilter rewrites are translated, namely
                ' Contains, StartsWith, EndsWith, IsNullOrEmpty, Is Null and == (plus a no-op date
                ' rewrite). Anything else is passed to DataView.RowFilter as it is. DevExpress
                ' parses its full criteria language.
                _activeFilter = If(value, "")
                ApplyFilter(True)
            End Set
        End Property

        Public Property ActiveFilterEnabled As Boolean = True

        Public Sub ClearColumnsFilter()
            For Each c As GridColumn In _columns : c.SetFilterQuiet(Nothing) : Next
            _activeFilter = ""
            ApplyFilter(True)
        End Sub

        ''' <summary>Text typed in the auto-filter row, matched with Contains over the shown text columns.</summary>
        Friend Sub SetFindFilter(ByVal text As String)
            _findFilter = If(text, "")
            ApplyFilter(True)
        End Sub

        Friend Sub ApplyFilter(ByVal notify As Boolean)
            ' Filtering works only through the DataView, so a plain list or IListSource source is
            ' never filtered here. That covers the active filter, column filters and find text
            ' alike. DevExpress filters any list source.
            If _dv Is Nothing Then Return
            Dim parts As New List(Of String)
            If _baseFilter <> "" Then parts.Add("(" & _baseFilter & ")")
            If ActiveFilterEnabled AndAlso _activeFilter.Trim() <> "" Then parts.Add("(" & CriteriaToRowFilter(_activeFilter) & ")")
            For Each c As GridColumn In _columns
                If c.FilterInfo IsNot Nothing AndAlso Not String.IsNullOrEmpty(c.FilterInfo.FilterString) Then parts.Add("(" & CriteriaToRowFilter(c.FilterInfo.FilterString) & ")")
            Next
            If _findFilter.Trim() <> "" Then
                Dim ors As New List(Of String)
                Dim lit = _findFilter.Trim().Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
                For Each c As GridColumn In _columns
                    If c.Visible AndAlso _dv.Table.Columns.Contains(c.FieldName) Then
                        ors.Add("CONVERT([" & c.FieldName.Replace("]", "\]") & "], 'System.String') LIKE '%" & lit & "%'")
                    End If
                Next
                If ors.Count > 0 Then parts.Add("(" & String.Join(" OR ", ors) & ")")
            End If
            Dim filter = String.Join(" AND ", parts)
            Dim before = DataRowCount
            Try
                _dv.RowFilter = filter
            Catch ex As Exception When TypeOf ex Is EvaluateException OrElse TypeOf ex Is SyntaxErrorException
                Try
                    ' bit columns held as numbers: compare with 0/1 instead of False/True
                    _dv.RowFilter = Regex.Replace(Regex.Replace(filter, "\bfalse\b", "0", RegexOptions.IgnoreCase), "\btrue\b", "1", RegexOptions.IgnoreCase)
                Catch ex2 As Exception
                    _dv.RowFilter = If(_baseFilter = "", "", _baseFilter)
                End Try
            End Try
            If notify Then
                AfterRowsRemoved()
                If DataRowCount <> before Then RaiseRowCountChanged()
            End If
        End Sub

        ''' <summary>Turns the criteria forms the program writes into DataView.RowFilter syntax.</summary>
        Friend Shared Function CriteriaToRowFilter(ByVal criteria As String) As String
            Dim s = criteria
            s = Regex.Replace(s, "Contains\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2%'", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "StartsWith\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '$2%'", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "EndsWith\(\s*(\[[^\]]+\])\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2'", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "IsNullOrEmpty\(\s*(\[[^\]]+\])\s*\)", "($1 IS NULL OR CONVERT($1, 'System.String') = '')", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "(\[[^\]]+\])\s+Is\s+Null", "$1 IS NULL", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "#(\d{4}-\d{2}-\d{2}[^#]*)#", "#$1#")
            s = s.Replace("==", "=")
            Return s
        End Function

        Friend Sub ApplySort()
            ' Sorting is done only through DataView.Sort, so sources that are not a DataTable or
            ' DataView keep their list order. DevExpress sorts any list source.
            If _dv Is Nothing Then Return
            Dim parts As New List(Of String)
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            ' Grouped columns become the leading sort keys in GroupIndex order, each in its
            ' column's SortOrder direction. No group rows are produced, unlike DevExpress.
            Dim grouped = _columns.Cast(Of GridColumn)().Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex)
            For Each c In grouped
                If _dv.Table.Columns.Contains(c.FieldName) AndAlso used.Add(c.FieldName) Then
                    parts.Add("[" & c.FieldName & "]" & If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, " DESC", " ASC"))
                End If
            Next
            For Each si As GridColumnSortInfo In SortInfo
                If si.Column IsNot Nothing AndAlso _dv.Table.Columns.Contains(si.Column.FieldName) AndAlso used.Add(si.Column.FieldName) Then
                    parts.Add("[" & si.Column.FieldName & "]" & If(si.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, " DESC", " ASC"))
                End If
            Next
            For Each c As GridColumn In _columns
                If c.SortOrder <> DevExpress.Data.ColumnSortOrder.None AndAlso _dv.Table.Columns.Contains(c.FieldName) AndAlso used.Add(c.FieldName) Then
                    parts.Add("[" & c.FieldName & "]" & If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, " DESC", " ASC"))
                End If
            Next
            Dim sortText = String.Join(", ", parts)
            If _dv.Sort <> sortText Then _dv.Sort = sortText
        End Sub

        Public Sub ClearSorting()
            SortInfo.ClearQuiet()
            For Each c As GridColumn In _columns : c.SortOrderQuiet = DevExpress.Data.ColumnSortOrder.None : Next
            ApplySort()
        End Sub

        Public Overrides Sub RefreshData()
            If _dv Is Nothing AndAlso _list IsNot Nothing AndAlso Not TypeOf _list Is IBindingList Then _bs.ResetBindings(False)
            ApplySort()
            ApplyFilter(True)
            Invalidate()
        End Sub

        Private Sub OnListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemDeleted OrElse e.ListChangedType = ListChangedType.Reset Then
                If _newRow IsNot Nothing AndAlso _list IsNot Nothing AndAlso (_list.Count = 0 OrElse Not _list(_list.Count - 1) Is _newRow) Then _newRow = Nothing
                If _focused <> GridControl.InvalidRowHandle AndAlso Not IsValidRowHandle(_focused) Then
                    SetFocusedRowCore(If(DataRowCount > 0, DataRowCount - 1, GridControl.InvalidRowHandle), True)
                End If
            End If
            If _lastCount >= 0 AndAlso DataRowCount <> _lastCount Then RaiseRowCountChanged()
            OnDataListChanged(e)
        End Sub

        Protected Overridable Sub OnDataListChanged(ByVal e As ListChangedEventArgs)
        End Sub

        Protected Sub RaiseRowCountChanged()
            _lastCount = DataRowCount
            RaiseEvent RowCountChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Called by a column when what it shows changes.</summary>
        Friend Overridable Sub OnColumnChanged(ByVal column As GridColumn)
            If Not IsInitializing Then LayoutChanged()
        End Sub

        Friend Sub OnColumnSortChanged()
            If Not IsInitializing Then ApplySort()
        End Sub

        Friend Sub OnColumnFilterChanged()
            ApplyFilter(True)
        End Sub

        Public Overrides Sub EndInit()
            If _initCount = 1 Then ApplySort()
            MyBase.EndInit()
        End Sub
    End Class

    Public Class ViewOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property AllowColumnMRUFilterList As Boolean = True
        Public Property AllowMRUFilterList As Boolean = True
        Public Property ShowAllTableValuesInFilterPopup As Boolean
    End Class

End Namespace

' Stand-in for the vendor's DevExpress.XtraGrid.Columns namespace (grid columns, their
' collection, sort and filter info) and the column summary items of DevExpress.XtraGrid.
Imports System.Collections
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns

    Public Enum AutoFilterCondition
        [Default] = 0
        [Like] = 1
        Equals = 2
        Contains = 3
        BeginsWith = 4
    End Enum

    Public Enum FixedStyle
        None = 0
        Left = 1
        Right = 2
    End Enum

    Public Class OptionsColumn
        Private ReadOnly _owner As GridColumn
        Private _allowEdit As Boolean = True, _readOnly As Boolean, _allowFocus As Boolean = True
        Friend Sub New(ByVal owner As GridColumn)
            _owner = owner
        End Sub
        Public Property AllowEdit As Boolean
            Get
                Return _allowEdit
            End Get
            Set(value As Boolean)
                _allowEdit = value : _owner.Changed()
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : _owner.Changed()
            End Set
        End Property
        Public Property AllowFocus As Boolean
            Get
                Return _allowFocus
            End Get
            Set(value As Boolean)
                _allowFocus = value : _owner.Changed()
            End Set
        End Property
        Public Property AllowMerge As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property TabStop As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AutoFilterCondition As AutoFilterCondition = AutoFilterCondition.Default
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
        Public Property ImmediateUpdateAutoFilter As Boolean = True
    End Class

    Public Class OptionsColumnEditForm
        Public Property Visible As DefaultBoolean = DefaultBoolean.Default
        Public Property Caption As String = ""
        Public Property StartNewRow As Boolean
        Public Property UseEditorColRowSpan As Boolean = True
        Public Property ColumnSpan As Integer = 1
        Public Property RowSpan As Integer = 1
    End Class

    ''' <summary>A column filter in the vendor's criteria syntax.</summary>
    Public Class ColumnFilterInfo
        Public ReadOnly Property FilterString As String
        Public Sub New()
            FilterString = ""
        End Sub
        Public Sub New(ByVal filterString As String)
            Me.FilterString = If(filterString, "")
        End Sub
        Public Shared ReadOnly Property Empty As New ColumnFilterInfo()
    End Class

    Public Class GridColumn
        Inherits Component

        Friend _view As ColumnView
        Private _caption As String = "", _fieldName As String = "", _name As String = ""
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Private _columnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Private _filterInfo As ColumnFilterInfo
        Private _groupIndex As Integer = -1
        Private _sortOrder As DevExpress.Data.ColumnSortOrder = DevExpress.Data.ColumnSortOrder.None
        Private _fixed As FixedStyle
        Private _summary As GridColumnSummaryItem

        Public ReadOnly Property OptionsColumn As OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter()
        Public ReadOnly Property OptionsEditForm As New OptionsColumnEditForm()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public ReadOnly Property AppearanceCell As New AppearanceObject()
        Public ReadOnly Property AppearanceHeader As New AppearanceObject()
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property UnboundType As DevExpress.Data.UnboundColumnType

        Public Sub New()
            OptionsColumn = New OptionsColumn(Me)
        End Sub

        Public ReadOnly Property View As ColumnView
            Get
                Return _view
            End Get
        End Property

        Friend Sub Changed()
            If _view IsNot Nothing Then _view.OnColumnChanged(Me)
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Changed()
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(_caption <> "", _caption, _fieldName)
        End Function

        ''' <summary>
        ''' Returns the same text as GetCaption. DevExpress returns the caption as plain text with
        ''' HTML formatting tags removed, but this stub leaves them in.
        ''' </summary>
        Public Function GetTextCaption() As String
            Return GetCaption()
        End Function

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "") : Changed()
            End Set
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property

        ''' <summary>
        ''' Assignments are ignored in this stub. In DevExpress, assigning AbsoluteIndex moves the
        ''' column to that position in its view's Columns collection.
        ''' </summary>
        Public Property AbsoluteIndex As Integer
            Get
                If _view Is Nothing Then Return -1
                Return _view.Columns.IndexOf(Me)
            End Get
            Set(value As Integer)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If value Then
                    Dim maxIdx = -1
                    If _view IsNot Nothing Then
                        For Each c As GridColumn In _view.Columns
                            If c IsNot Me Then maxIdx = Math.Max(maxIdx, c._visibleIndex)
                        Next
                    End If
                    _visibleIndex = maxIdx + 1
                Else
                    _visibleIndex = -1
                End If
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' The setter only stores the value, so two columns can end up with the same index. In
        ''' DevExpress, setting VisibleIndex moves the column there and shifts the other visible
        ''' columns to make room.
        ''' </summary>
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = Math.Max(-1, value) : Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Changed()
            End Set
        End Property

        ''' <summary>The in-place editor (check box, lookup, text) that shows and edits the cells.</summary>
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
                _columnEdit = value : Changed()
            End Set
        End Property

        ''' <summary>
        ''' Returns ColumnEdit as it is, so Nothing when no editor was assigned, and assignments are
        ''' ignored. In DevExpress this property is read-only and gives the column's default editor
        ''' when ColumnEdit is not set.
        ''' </summary>
        Public Property RealColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
            End Set
        End Property

        Public Property Fixed As FixedStyle
            Get
                Return _fixed
            End Get
            Set(value As FixedStyle)
                _fixed = value : Changed()
            End Set
        End Property

        Public Property FilterInfo As ColumnFilterInfo
            Get
                ' Gives Nothing until a filter is assigned and again after ClearFilter. In
                ' DevExpress the column returns an empty ColumnFilterInfo when no filter applies.
                Return _filterInfo
            End Get
            Set(value As ColumnFilterInfo)
                _filterInfo = value
                If _view IsNot Nothing Then _view.OnColumnFilterChanged()
            End Set
        End Property

        Friend Sub SetFilterQuiet(ByVal value As ColumnFilterInfo)
            _filterInfo = value
        End Sub

        Public Sub ClearFilter()
            FilterInfo = Nothing
        End Sub

        Public Property GroupIndex As Integer
            Get
                Return _groupIndex
            End Get
            Set(value As Integer)
                _groupIndex = value
                If _view IsNot Nothing Then _view.OnColumnSortChanged()
            End Set
        End Property

        Public Sub UnGroup()
            GroupIndex = -1
        End Sub

        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As DevExpress.Data.ColumnSortOrder)
                _sortOrder = value
                If _view IsNot Nothing Then _view.OnColumnSortChanged()
            End Set
        End Property

        Friend WriteOnly Property SortOrderQuiet As DevExpress.Data.ColumnSortOrder
            Set(value As DevExpress.Data.ColumnSortOrder)
                _sortOrder = value
            End Set
        End Property

        ''' <summary>
        ''' A plain stored value in this stub: setting it neither changes SortOrder nor notifies the
        ''' view. In DevExpress, SortIndex sets the column's place among the sorted columns, and -1
        ''' removes its sort.
        ''' </summary>
        Public Property SortIndex As Integer = -1

        Public ReadOnly Property SummaryItem As GridColumnSummaryItem
            Get
                If _summary Is Nothing Then _summary = New GridColumnSummaryItem() With {.OwnerColumn = Me}
                Return _summary
            End Get
        End Property

        Public ReadOnly Property Summary As GridSummaryItemCollection
            Get
                Return SummaryItem.Collection
            End Get
        End Property

        ''' <summary>Fits the width to the header and cells.</summary>
        Public Sub BestFit()
            If _view Is Nothing Then Return
            Dim g = TryCast(_view, DevExpress.XtraGrid.Views.Grid.GridView)
            If g IsNot Nothing Then g.BestFitColumn(Me)
        End Sub

        ''' <summary>Text of a value in a lookup in-place editor (its DisplayMember for a ValueMember), or Nothing.</summary>
        Friend Function LookupText(ByVal value As Object) As String
            Dim ri As Object = _columnEdit
            If ri Is Nothing Then Return Nothing
            Try
                If Not ri.GetType().Name.Contains("LookUp") Then Return Nothing
                Dim ds As Object = ri.DataSource
                Dim vm As String = CStr(ri.ValueMember), dm As String = CStr(ri.DisplayMember)
                If ds Is Nothing OrElse String.IsNullOrEmpty(dm) Then Return Nothing
                Dim list As IList = Nothing
                If TypeOf ds Is IListSource Then list = DirectCast(ds, IListSource).GetList() Else list = TryCast(ds, IList)
                If list Is Nothing Then Return Nothing
                For Each item In list
                    Dim v = If(String.IsNullOrEmpty(vm), item, ColumnView.GetItemValue(item, vm))
                    If ColumnView.ValuesEqual(v, value) Then Return Convert.ToString(ColumnView.GetItemValue(item, dm))
                Next
            Catch ex As Exception
            End Try
            Return Nothing
        End Function

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    Public Class TileViewColumn
        Inherits GridColumn
    End Class

    Public Class GridColumnCollection
        Inherits CollectionBase
        Implements IEnumerable(Of GridColumn)

        Private ReadOnly _view As ColumnView

        Friend Sub New(ByVal view As ColumnView)
            _view = view
        End Sub

        Public ReadOnly Property View As ColumnView
            Get
                Return _view
            End Get
        End Property

        ''' <summary>The column with a field name (as the vendor's collection looks it up), else with that Name.</summary>
        Default Public ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Dim c = ColumnByFieldName(fieldName)
                If c Is Nothing Then c = ColumnByName(fieldName)
                Return c
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridColumn
            Get
                If index < 0 OrElse index >= List.Count Then Return Nothing
                Return DirectCast(List(index), GridColumn)
            End Get
        End Property

        Public Function ColumnByFieldName(ByVal fieldName As String) As GridColumn
            If fieldName Is Nothing Then Return Nothing
            For Each c As GridColumn In List
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function ColumnByName(ByVal columnName As String) As GridColumn
            If columnName Is Nothing Then Return Nothing
            For Each c As GridColumn In List
                If String.Equals(c.Name, columnName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function Add() As GridColumn
            Dim c As New GridColumn()
            Add(c)
            Return c
        End Function

        Public Sub Add(ByVal column As GridColumn)
            If column Is Nothing OrElse List.Contains(column) Then Return
            List.Add(column)
        End Sub

        Public Sub AddRange(ByVal columns() As GridColumn)
            If columns Is Nothing Then Return
            For Each c In columns : Add(c) : Next
        End Sub

        ''' <summary>A new hidden column bound to a field.</summary>
        Public Function AddField(ByVal fieldName As String) As GridColumn
            Dim c As New GridColumn()
            c.FieldName = fieldName
            c.Name = "col" & fieldName
            Add(c)
            Return c
        End Function

        Public Function AddVisible(ByVal fieldName As String) As GridColumn
            Return AddVisible(fieldName, fieldName)
        End Function

        Public Function AddVisible(ByVal fieldName As String, ByVal caption As String) As GridColumn
            Dim c = AddField(fieldName)
            c.Caption = caption
            c.Visible = True
            Return c
        End Function

        Public Sub Remove(ByVal column As GridColumn)
            If List.Contains(column) Then List.Remove(column)
        End Sub

        Public Function Contains(ByVal column As GridColumn) As Boolean
            Return List.Contains(column)
        End Function

        Public Function IndexOf(ByVal column As GridColumn) As Integer
            Return List.IndexOf(column)
        End Function

        Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
            DirectCast(value, GridColumn)._view = _view
            _view.OnColumnChanged(DirectCast(value, GridColumn))
        End Sub

        Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
            DirectCast(value, GridColumn)._view = Nothing
            _view.OnColumnChanged(Nothing)
        End Sub

        Protected Overrides Sub OnClearComplete()
            _view.OnColumnChanged(Nothing)
        End Sub

        Private Function GetTypedEnumerator() As IEnumerator(Of GridColumn) Implements IEnumerable(Of GridColumn).GetEnumerator
            Return InnerList.Cast(Of GridColumn)().ToList().GetEnumerator()
        End Function
    End Class

    Public Class GridColumnSortInfo
        Public Property Column As GridColumn
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        Public Sub New()
        End Sub
        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)
        Private ReadOnly _view As ColumnView
        Private _quiet As Boolean
        Friend Sub New(ByVal view As ColumnView)
            _view = view
        End Sub
        Public Sub AddRange(ByVal infos() As GridColumnSortInfo)
            _quiet = True
            For Each i In infos : Add(i) : Next
            _quiet = False
            _view.OnColumnSortChanged()
        End Sub
        Public Sub AddRange(ByVal infos() As GridColumnSortInfo, ByVal groupCount As Integer)
            AddRange(infos)
        End Sub
        Friend Sub ClearQuiet()
            _quiet = True : Clear() : _quiet = False
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            If Not _quiet Then _view.OnColumnSortChanged()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Not _quiet Then _view.OnColumnSortChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Not _quiet Then _view.OnColumnSortChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid

    ''' <summary>A footer summary of a column (count, sum, min, max, average or custom).</summary>
    Public Class GridColumnSummaryItem
        Private _collection As GridSummaryItemCollection
        Public Property SummaryType As DevExpress.Data.SummaryItemType = DevExpress.Data.SummaryItemType.None
        Public Property DisplayFormat As String = ""
        Public Property FieldName As String = ""
        Public Property Tag As Object
        Friend Property OwnerColumn As DevExpress.XtraGrid.Columns.GridColumn
        Friend Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            Me.SummaryType = summaryType : Me.FieldName = fieldName : Me.DisplayFormat = displayFormat
        End Sub

        ''' <summary>The items of the owning column (this one is the first).</summary>
        Public ReadOnly Property Collection As GridSummaryItemCollection
            Get
                If _collection Is Nothing Then _collection = New GridSummaryItemCollection(Me)
                Return _collection
            End Get
        End Property

        Public ReadOnly Property SummaryValue As Object
            Get
                Return Value
            End Get
        End Property

        Public Function GetDisplayText(ByVal v As Object) As String
            If v Is Nothing Then Return ""
            If String.IsNullOrEmpty(DisplayFormat) Then Return Convert.ToString(v)
            Try
                If DisplayFormat.Contains("{0") Then Return String.Format(DisplayFormat, v)
                Return String.Format("{0:" & DisplayFormat & "}", v)
            Catch ex As FormatException
                Return Convert.ToString(v)
            End Try
        End Function
    End Class

    Public Class GridSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSummaryItem)
        Private ReadOnly _owner As GridColumnSummaryItem
        Friend Sub New(ByVal owner As GridColumnSummaryItem)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumnSummaryItem)
            item.OwnerColumn = _owner.OwnerColumn
            MyBase.InsertItem(index, item)
            Notify()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Notify()
        End Sub
        Private Sub Notify()
            Dim c = _owner.OwnerColumn
            If c IsNot Nothing AndAlso c.View IsNot Nothing Then c.View.Invalidate()
        End Sub
        Public Overloads Function Add(ByVal summaryType As DevExpress.Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String) As GridColumnSummaryItem
            Dim i As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            Add(i)
            Return i
        End Function
    End Class

End Namespace

' Stand-in for the vendor's DevExpress.XtraGrid.Views.Grid namespace: the grid view, shown as
' a System.Windows.Forms DataGridView, with its options, appearances, hit info, context menu
' and event arguments.
Imports System.Collections
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Grid

    ''' <summary>
    ''' Imitates the DevExpress grid view on a Windows Forms DataGridView that sits in a panel with
    ''' a filter text box and a footer label. GridView builds one DataGridView column for each
    ''' visible GridColumn and keeps the focused row handle and the DataGridView's current cell in
    ''' step both ways. The Syncing counter on GridViewDataGrid marks moves the view makes itself,
    ''' so the CanLeaveRow check and the echo handlers stay quiet during them. The options classes
    ''' that hold the view pass every change to OptionsChanged, which reapplies the settings unless
    ''' the view is initializing. In check-box selection mode, the selected rows are kept in a set
    ''' keyed by the underlying row.
    ''' </summary>
    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Enum GridMenuType
        User = 0
        Summary = 1
        Column = 2
        Group = 3
        Row = 4
        AutoFilter = 5
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect = 0
        CellSelect = 1
        CheckBoxRowSelect = 2
    End Enum

    Public Enum GridEditingMode
        [Default] = 0
        Inplace = 1
        EditForm = 2
        EditFormInplace = 3
        EditFormInplaceHideCurrentRow = 4
    End Enum

    Public Enum NewItemRowPosition
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Enum GridBestFitMode
        [Default] = 0
        Fast = 1
        Full = 2
    End Enum

    Public Enum GroupFooterShowMode
        Hidden = 0
        VisibleIfExpanded = 1
        VisibleAlways = 2
    End Enum

    Public Class GridOptionsView
        Private ReadOnly _v As GridView
        Private _showAutoFilterRow, _showFooter As Boolean
        Private _showIndicator As Boolean = True, _columnAutoWidth As Boolean = True
        Private _newItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
        Friend Sub New(ByVal v As GridView)
            _v = v
        End Sub
        Public Property ShowAutoFilterRow As Boolean
            Get
                Return _showAutoFilterRow
            End Get
            Set(value As Boolean)
                _showAutoFilterRow = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property ShowFooter As Boolean
            Get
                Return _showFooter
            End Get
            Set(value As Boolean)
                _showFooter = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property ShowIndicator As Boolean
            Get
                Return _showIndicator
            End Get
            Set(value As Boolean)
                _showIndicator = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property ColumnAutoWidth As Boolean
            Get
                Return _columnAutoWidth
            End Get
            Set(value As Boolean)
                _columnAutoWidth = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return _newItemRowPosition
            End Get
            Set(value As NewItemRowPosition)
                _newItemRowPosition = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property AllowCellMerge As Boolean
        Public Property BestFitMode As GridBestFitMode
        Public Property ColumnHeaderAutoHeight As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property GroupFooterShowMode As GroupFooterShowMode
        Public Property RowAutoHeight As Boolean
        Public Property ShowChildrenInGroupPanel As Boolean
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowGroupPanelColumnsAsSingleRow As Boolean
        Public Property ShowPreviewRowLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowButtonMode As Integer
        Public Property ShowViewCaption As Boolean
        Public Property WaitAnimationOptions As Integer
    End Class

    Public Class GridOptionsBehavior
        Private ReadOnly _v As GridView
        Private _editable As Boolean = True, _readOnly As Boolean
        Private _allowAddRows As DefaultBoolean = DefaultBoolean.Default, _allowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Friend Sub New(ByVal v As GridView)
            _v = v
        End Sub
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property AllowAddRows As DefaultBoolean
            Get
                Return _allowAddRows
            End Get
            Set(value As DefaultBoolean)
                _allowAddRows = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property AllowDeleteRows As DefaultBoolean
            Get
                Return _allowDeleteRows
            End Get
            Set(value As DefaultBoolean)
                _allowDeleteRows = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property EditingMode As GridEditingMode
        Public Property FocusLeaveOnTab As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property AutoSelectAllInEditor As Boolean = True
        Public Property ImmediateUpdateRowPosition As Boolean = True
        Public Property AllowIncrementalSearch As Boolean
        Public Property KeepFocusedRowOnUpdate As Boolean = True
        Public Property EditorShowMode As Integer
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowMergedGrouping As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowRowSizing As Boolean
    End Class

    Public Class GridOptionsFind
        Public Property AllowFindPanel As Boolean = True
        Public Property AlwaysVisible As Boolean
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowFindButton As Boolean = True
        Public Property ShowClearButton As Boolean = True
    End Class

    Public Class OptionsLayoutColumns
        Public Property AddNewColumns As Boolean = True
        Public Property RemoveOldColumns As Boolean = True
        Public Property StoreLayout As Boolean = True
        Public Property StoreAppearance As Boolean
    End Class

    Public Class GridOptionsLayout
        Public ReadOnly Property Columns As New OptionsLayoutColumns()
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public Property StoreDataSettings As Boolean = True
        Public Property StoreVisualOptions As Boolean = True
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowAddNewSummaryItem As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowAutoFilterRowItem As Boolean = True
        Public Property ShowGroupSortSummaryItems As Boolean = True
        Public Property ShowDateTimeGroupIntervalItems As Boolean = True
    End Class

    Public Class GridOptionsNavigation
        Public Property AutoFocusNewRow As Boolean
        Public Property AutoMoveRowFocus As Boolean = True
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    Public Class GridOptionsPrint
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property AutoWidth As Boolean = True
        Public Property PrintHeader As Boolean = True
        Public Property PrintFooter As Boolean = True
        Public Property UsePrintStyles As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Private ReadOnly _v As GridView
        Private _multiSelect As Boolean
        Private _mode As GridMultiSelectMode = GridMultiSelectMode.RowSelect
        Friend Sub New(ByVal v As GridView)
            _v = v
        End Sub
        Public Property MultiSelect As Boolean
            Get
                Return _multiSelect
            End Get
            Set(value As Boolean)
                _multiSelect = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property MultiSelectMode As GridMultiSelectMode
            Get
                Return _mode
            End Get
            Set(value As GridMultiSelectMode)
                _mode = value : _v.OptionsChanged()
            End Set
        End Property
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property ShowCheckBoxSelectorInColumnHeader As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowCheckBoxSelectorInGroupRow As DefaultBoolean = DefaultBoolean.Default
        Public Property UseIndicatorForSelection As Boolean = True
        Public Property CheckBoxSelectorColumnWidth As Integer = 30
        Public Property ResetSelectionClickOutsideCheckboxSelector As Boolean
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property ColumnFilterButton As New AppearanceObject()
        Public ReadOnly Property ColumnFilterButtonActive As New AppearanceObject()
        Public ReadOnly Property Empty As New AppearanceObject()
        Public ReadOnly Property EvenRow As New AppearanceObject()
        Public ReadOnly Property OddRow As New AppearanceObject()
        Public ReadOnly Property FocusedCell As New AppearanceObject()
        Public ReadOnly Property FocusedRow As New AppearanceObject()
        Public ReadOnly Property FooterPanel As New AppearanceObject()
        Public ReadOnly Property GroupPanel As New AppearanceObject()
        Public ReadOnly Property GroupRow As New AppearanceObject()
        Public ReadOnly Property HeaderPanel As New AppearanceObject()
        Public ReadOnly Property HideSelectionRow As New AppearanceObject()
        Public ReadOnly Property Row As New AppearanceObject()
        Public ReadOnly Property SelectedRow As New AppearanceObject()
        Public ReadOnly Property TopNewRow As New AppearanceObject()
        Public ReadOnly Property ViewCaption As New AppearanceObject()
        Public ReadOnly Property Preview As New AppearanceObject()
    End Class

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property HighPriority As Boolean
        Public Sub New(ByVal rowHandle As Integer, ByVal appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Appearance = appearance
        End Sub
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public ReadOnly Property Appearance As AppearanceObject
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal cellValue As Object, ByVal appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Column = column : Me.CellValue = cellValue : Me.Appearance = appearance
        End Sub
    End Class

    Public Class RowClickEventArgs
        Inherits MouseEventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property HitInfo As GridHitInfo
        Public Property Handled As Boolean
        Public Sub New(ByVal e As MouseEventArgs, ByVal rowHandle As Integer, ByVal hitInfo As GridHitInfo)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle : Me.HitInfo = hitInfo
        End Sub
    End Class

    Public Class RowCellClickEventArgs
        Inherits RowClickEventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Sub New(ByVal e As MouseEventArgs, ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal cellValue As Object, ByVal hitInfo As GridHitInfo)
            MyBase.New(e, rowHandle, hitInfo)
            Me.Column = column : Me.CellValue = cellValue
        End Sub
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public ReadOnly Property MenuType As GridMenuType
        Public Property Menu As DevExpress.XtraGrid.Menu.GridViewMenu
        Public ReadOnly Property HitInfo As GridHitInfo
        Public ReadOnly Property Point As Point
        Public Property Allow As Boolean = True
        Public Sub New(ByVal menuType As GridMenuType, ByVal menu As DevExpress.XtraGrid.Menu.GridViewMenu, ByVal hitInfo As GridHitInfo, ByVal point As Point)
            Me.MenuType = menuType : Me.Menu = menu : Me.HitInfo = hitInfo : Me.Point = point
        End Sub
    End Class

    Public Class CellMergeEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle1 As Integer
        Public ReadOnly Property RowHandle2 As Integer
        Public ReadOnly Property CellValue1 As Object
        Public ReadOnly Property CellValue2 As Object
        Public ReadOnly Property Column As GridColumn
        Public Property Merge As Boolean
        Public Property Handled As Boolean
        Public Sub New(ByVal column As GridColumn, ByVal rowHandle1 As Integer, ByVal rowHandle2 As Integer, ByVal value1 As Object, ByVal value2 As Object)
            Me.Column = column : Me.RowHandle1 = rowHandle1 : Me.RowHandle2 = rowHandle2 : CellValue1 = value1 : CellValue2 = value2
        End Sub
    End Class

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property RepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal cellValue As Object, ByVal item As DevExpress.XtraEditors.Repository.RepositoryItem)
            Me.RowHandle = rowHandle : Me.Column = column : Me.CellValue = cellValue : RepositoryItem = item
        End Sub
    End Class

    Public Class EditFormShowingEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean = True
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Class EditFormPreparedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Panel As Control
        Public ReadOnly Property BindableControls As Dictionary(Of String, Control)
        Public Property FocusField As String
        Public Sub New(ByVal rowHandle As Integer, ByVal panel As Control, ByVal controls As Dictionary(Of String, Control))
            Me.RowHandle = rowHandle : Me.Panel = panel : BindableControls = controls
        End Sub
    End Class

    Public Class EditFormValidateEditorEventArgs
        Inherits DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Control As Control
        Public Sub New(ByVal column As GridColumn, ByVal control As Control, ByVal value As Object)
            MyBase.New(value)
            Me.Column = column : Me.Control = control
        End Sub
    End Class

    Public Class InitNewRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Class RowHeightEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Property RowHeight As Integer
        Public Sub New(ByVal rowHandle As Integer, ByVal rowHeight As Integer)
            Me.RowHandle = rowHandle : Me.RowHeight = rowHeight
        End Sub
    End Class

    ''' <summary>The DataGridView of a grid view; asks the view before the focused row changes.</summary>
    Friend Class GridViewDataGrid
        Inherits DataGridView
        Friend View As GridView
        Friend Syncing As Integer

        ' Mono can report leaving a cell of column -1 while it moves the current cell off rows
        ' being cleared; there is no such cell to leave.
        Protected Overrides Sub OnCellLeave(ByVal e As DataGridViewCellEventArgs)
            If e.ColumnIndex >= 0 Then MyBase.OnCellLeave(e)
        End Sub

        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            If Syncing = 0 AndAlso View IsNot Nothing AndAlso rowIndex <> CurrentCellAddress.Y AndAlso CurrentCellAddress.Y >= 0 Then
                If Not View.CanLeaveRow(CurrentCellAddress.Y) Then Return False
            End If
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function
    End Class

    ''' <summary>A table of rows and columns shown with a DataGridView.</summary>
    Public Class GridView
        Inherits ColumnView

        Private Const CheckColumnName As String = "DX$CheckSelector"
        Private ReadOnly _host As Panel
        Private ReadOnly _dgv As GridViewDataGrid
        Private ReadOnly _filterBox As TextBox
        Private ReadOnly _footer As Label
        Private ReadOnly _selected As New HashSet(Of Object)
        Private ReadOnly _rowStyles As New Dictionary(Of Integer, RowStyleEventArgs)
        Private _rowDirty As Boolean
        Private _validatedValue As Object, _hasValidatedValue As Boolean
        Private _layoutPending As Boolean
        Private _focusedColumn As GridColumn

        Public ReadOnly Property OptionsView As GridOptionsView
        Public ReadOnly Property OptionsBehavior As GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As GridOptionsSelection
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsFind As New GridOptionsFind()
        Public ReadOnly Property OptionsLayout As New GridOptionsLayout()
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu()
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation()
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint()
        Public ReadOnly Property Appearance As New GridViewAppearances()
        Public ReadOnly Property AppearancePrint As New GridViewAppearances()
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property DetailHeight As Integer = 350
        Public Property FixedLineWidth As Integer = 2
        Public Property GroupFormat As String = ""
        Public Property IndicatorWidth As Integer = -1
        Public Property LevelIndent As Integer = -1
        Public Property NewItemRowText As String = ""
        Public Property PreviewIndent As Integer = -1
        Public Property ViewCaption As String = ""
        Public Property PaintStyleName As String = ""
        Public Property GroupCount As Integer

        Public Property RowHeight As Integer
            Get
                Return _dgv.RowTemplate.Height
            End Get
            Set(value As Integer)
                ' A value of zero or less is ignored here, and the getter always returns the
                ' template height, so this stub has no automatic height; in the library, -1 means
                ' the height is calculated automatically.
                If value > 0 Then _dgv.RowTemplate.Height = value
            End Set
        End Property

        Public Event RowClick As EventHandler(Of RowClickEventArgs)
        Public Event RowCellClick As EventHandler(Of RowCellClickEventArgs)
        Public Event RowStyle As EventHandler(Of RowStyleEventArgs)
        Public Event RowCellStyle As EventHandler(Of RowCellStyleEventArgs)
        Public Event PopupMenuShowing As EventHandler(Of PopupMenuShowingEventArgs)
        ''' <summary>
        ''' CellMerge, CustomRowCellEdit, RowCellDefaultAlignment and CalcRowHeight are declared but
        ''' never raised by GridView's code here, and cells are never merged; the library raises
        ''' these events while it lays out and paints rows.
        ''' </summary>
        Public Event CellMerge As EventHandler(Of CellMergeEventArgs)
        Public Event CustomRowCellEdit As EventHandler(Of CustomRowCellEditEventArgs)
        Public Event CustomRowCellEditForEditing As EventHandler(Of CustomRowCellEditEventArgs)
        Public Event CustomDrawEmptyForeground As EventHandler(Of CustomDrawEventArgs)
        Public Event CustomSummaryCalculate As EventHandler(Of DevExpress.Data.CustomSummaryEventArgs)
        Public Event RowCellDefaultAlignment As EventHandler(Of RowCellAlignmentEventArgs)
        Public Event EditFormShowing As EventHandler(Of EditFormShowingEventArgs)
        Public Event EditFormPrepared As EventHandler(Of EditFormPreparedEventArgs)
        Public Event CalcRowHeight As EventHandler(Of RowHeightEventArgs)

        Public Sub New()
            OptionsView = New GridOptionsView(Me)
            OptionsBehavior = New GridOptionsBehavior(Me)
            OptionsSelection = New GridOptionsSelection(Me)
            _host = New Panel() With {.Dock = DockStyle.Fill}
            _dgv = New GridViewDataGrid() With {.View = Me, .Dock = DockStyle.Fill, .AutoGenerateColumns = False,
                .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False,
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2, .BackgroundColor = SystemColors.Window,
                .BorderStyle = Windows.Forms.BorderStyle.None, .ShowCellErrors = True, .ShowRowErrors = True}
            _dgv.DataSource = _bs
            _filterBox = New TextBox() With {.Dock = DockStyle.Top, .Visible = False}
            _footer = New Label() With {.Dock = DockStyle.Bottom, .Visible = False, .AutoSize = False, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft, .BorderStyle = Windows.Forms.BorderStyle.FixedSingle}
            _host.Controls.Add(_dgv)
            _host.Controls.Add(_filterBox)
            _host.Controls.Add(_footer)
            HookControl(_dgv)
            AddHandler _filterBox.TextChanged, Sub(s, e) SetFindFilter(_filterBox.Text)
            AddHandler _dgv.CurrentCellChanged, AddressOf Dgv_CurrentCellChanged
            AddHandler _dgv.CellFormatting, AddressOf Dgv_CellFormatting
            AddHandler _dgv.RowPrePaint, AddressOf Dgv_RowPrePaint
            AddHandler _dgv.CellMouseClick, AddressOf Dgv_CellMouseClick
            AddHandler _dgv.CellMouseDown, AddressOf Dgv_CellMouseDown
            AddHandler _dgv.CellBeginEdit, AddressOf Dgv_CellBeginEdit
            AddHandler _dgv.EditingControlShowing, AddressOf Dgv_EditingControlShowing
            AddHandler _dgv.CellEndEdit, Sub(s, e) RaiseHiddenEditor()
            AddHandler _dgv.CellValidating, AddressOf Dgv_CellValidating
            AddHandler _dgv.CellParsing, AddressOf Dgv_CellParsing
            AddHandler _dgv.CellValueChanged, AddressOf Dgv_CellValueChanged
            AddHandler _dgv.CurrentCellDirtyStateChanged, AddressOf Dgv_DirtyStateChanged
            AddHandler _dgv.SelectionChanged, AddressOf Dgv_SelectionChanged
            AddHandler _dgv.DataError, Sub(s, e) e.ThrowException = False
            AddHandler _dgv.Paint, AddressOf Dgv_Paint
            AddHandler _dgv.ColumnHeaderMouseClick, AddressOf Dgv_ColumnHeaderMouseClick
            AddHandler _dgv.CellDoubleClick, AddressOf Dgv_CellDoubleClick
            AddHandler _dgv.DataBindingComplete, Sub(s, e) UpdateFooter()
            AddHandler _dgv.KeyDown, AddressOf Dgv_KeyDown
        End Sub

        Public Overrides ReadOnly Property ViewControl As Control
            Get
                Return _host
            End Get
        End Property

        ''' <summary>The DataGridView showing the rows (for hosts such as a lookup popup).</summary>
        Public ReadOnly Property DataGridView As DataGridView
            Get
                Return _dgv
            End Get
        End Property

        Private ReadOnly Property IsEditable As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Private ReadOnly Property CheckSelector As Boolean
            Get
                Return OptionsSelection.MultiSelect AndAlso OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            End Get
        End Property

        Friend Sub OptionsChanged()
            If IsInitializing Then Return
            ApplyOptions()
        End Sub

        Private Sub ApplyOptions()
            _dgv.ReadOnly = Not IsEditable
            ' A NewItemRowPosition of Top still gives the DataGridView's own new row, which always
            ' sits at the bottom; the library puts that row above the data.
            _dgv.AllowUserToAddRows = IsEditable AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso OptionsBehavior.AllowAddRows <> DefaultBoolean.False
            _dgv.AllowUserToDeleteRows = IsEditable AndAlso OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            _dgv.MultiSelect = OptionsSelection.MultiSelect AndAlso Not CheckSelector
            _dgv.RowHeadersVisible = OptionsView.ShowIndicator
            _dgv.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            _dgv.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            _dgv.AutoSizeRowsMode = If(OptionsView.RowAutoHeight, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
            ' ShowAutoFilterRow only shows one text box above the grid, whose text goes to
            ' SetFindFilter; the library's auto filter row instead has a filter cell under each
            ' column.
            _filterBox.Visible = OptionsView.ShowAutoFilterRow
            _footer.Visible = OptionsView.ShowFooter
            If Appearance.Row.HasFont Then _dgv.DefaultCellStyle.Font = Appearance.Row.GetFont(_dgv.Font)
            If Appearance.Row.Options.UseBackColor Then _dgv.DefaultCellStyle.BackColor = Appearance.Row.BackColor
            If Appearance.Row.Options.UseForeColor Then _dgv.DefaultCellStyle.ForeColor = Appearance.Row.ForeColor
            If OptionsView.EnableAppearanceEvenRow AndAlso Appearance.EvenRow.Options.UseBackColor Then
                _dgv.AlternatingRowsDefaultCellStyle.BackColor = Appearance.EvenRow.BackColor
            Else
                _dgv.AlternatingRowsDefaultCellStyle.BackColor = Color.Empty
            End If
            If Appearance.FocusedRow.Options.UseBackColor Then _dgv.DefaultCellStyle.SelectionBackColor = Appearance.FocusedRow.BackColor
            If Appearance.FocusedRow.Options.UseForeColor Then _dgv.DefaultCellStyle.SelectionForeColor = Appearance.FocusedRow.ForeColor
            If Appearance.HeaderPanel.HasFont Then _dgv.ColumnHeadersDefaultCellStyle.Font = Appearance.HeaderPanel.GetFont(_dgv.Font)
            UpdateFooter()
        End Sub

        ' ---- columns ----

        Friend Overrides Sub OnColumnChanged(ByVal column As GridColumn)
            If IsInitializing Then
                _layoutPending = True
            Else
                LayoutChanged()
            End If
        End Sub

        Public Overrides Sub LayoutChanged()
            _layoutPending = False
            ApplyOptions()
            RebuildColumns()
        End Sub

        Private Sub RebuildColumns()
            Dim current = _focused
            _dgv.Syncing += 1
            Try
                _dgv.Columns.Clear()
                If CheckSelector Then
                    Dim chk As New DataGridViewCheckBoxColumn() With {.Name = CheckColumnName, .HeaderText = "", .Width = OptionsSelection.CheckBoxSelectorColumnWidth,
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.None, .Frozen = True, .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable}
                    _dgv.Columns.Add(chk)
                End If
                Dim shown = Columns.Cast(Of GridColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ThenBy(Function(c) Columns.IndexOf(c)).ToList()
                For Each col In shown
                    _dgv.Columns.Add(CreateGridColumn(col))
                Next
            Finally
                _dgv.Syncing -= 1
            End Try
            ShowFocusedRow()
            UpdateFooter()
        End Sub

        Private Function CreateGridColumn(ByVal col As GridColumn) As DataGridViewColumn
            Dim fieldType = GetFieldType(col.FieldName)
            Dim ri As Object = col.ColumnEdit
            Dim riName = If(ri Is Nothing, "", ri.GetType().Name)
            Dim c As DataGridViewColumn
            If riName.Contains("CheckEdit") OrElse fieldType Is GetType(Boolean) Then
                Dim cc As New DataGridViewCheckBoxColumn()
                If fieldType IsNot GetType(Boolean) AndAlso fieldType IsNot GetType(Object) Then
                    Try
                        cc.TrueValue = Convert.ChangeType(1, fieldType) : cc.FalseValue = Convert.ChangeType(0, fieldType)
                    Catch ex As Exception
                    End Try
                End If
                c = cc
            ElseIf riName.Contains("LookUp") AndAlso LookupDataSource(ri) IsNot Nothing Then
                Dim cb As New DataGridViewComboBoxColumn() With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing, .FlatStyle = FlatStyle.Flat}
                Try
                    cb.DataSource = LookupDataSource(ri)
                    cb.ValueMember = CStr(ri.ValueMember) : cb.DisplayMember = CStr(ri.DisplayMember)
                Catch ex As Exception
                End Try
                c = cb
            ElseIf GetType(Image).IsAssignableFrom(fieldType) OrElse fieldType Is GetType(Byte()) OrElse riName.Contains("PictureEdit") Then
                c = New DataGridViewImageColumn() With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
            Else
                c = New DataGridViewTextBoxColumn()
            End If
            c.Name = If(col.Name <> "", col.Name, col.FieldName)
            c.DataPropertyName = col.FieldName
            c.HeaderText = col.GetCaption()
            c.Tag = col
            c.ReadOnly = Not col.OptionsColumn.AllowEdit OrElse col.OptionsColumn.ReadOnly
            c.MinimumWidth = Math.Max(2, col.MinWidth)
            c.Width = Math.Max(c.MinimumWidth, col.Width)
            c.Frozen = col.Fixed = FixedStyle.Left
            c.SortMode = If(OptionsCustomization.AllowSort AndAlso col.OptionsColumn.AllowSort <> DefaultBoolean.False, DataGridViewColumnSortMode.Programmatic, DataGridViewColumnSortMode.NotSortable)
            c.ToolTipText = col.ToolTip
            If col.AppearanceCell.Options.UseTextOptions OrElse col.AppearanceCell.TextOptions.HAlignment <> HorzAlignment.Default Then
                c.DefaultCellStyle.Alignment = CType(col.AppearanceCell.TextOptions.ToContentAlignment(ContentAlignment.MiddleLeft), DataGridViewContentAlignment)
            ElseIf IsNumericType(fieldType) Then
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            If col.AppearanceCell.Options.UseBackColor Then c.DefaultCellStyle.BackColor = col.AppearanceCell.BackColor
            If col.AppearanceCell.Options.UseForeColor Then c.DefaultCellStyle.ForeColor = col.AppearanceCell.ForeColor
            If col.AppearanceCell.HasFont Then c.DefaultCellStyle.Font = col.AppearanceCell.GetFont(_dgv.Font)
            Return c
        End Function

        Private Shared Function LookupDataSource(ByVal ri As Object) As Object
            Try
                Dim ds As Object = ri.DataSource
                If TypeOf ds Is DataTable OrElse TypeOf ds Is DataView OrElse TypeOf ds Is IList Then Return ds
                If TypeOf ds Is IListSource Then Return ds
            Catch ex As Exception
            End Try
            Return Nothing
        End Function

        Private Shared Function IsNumericType(ByVal t As Type) As Boolean
            Return t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Byte)
        End Function

        Private Function GridColumnOf(ByVal dgvColumnIndex As Integer) As GridColumn
            If dgvColumnIndex < 0 OrElse dgvColumnIndex >= _dgv.Columns.Count Then Return Nothing
            Return TryCast(_dgv.Columns(dgvColumnIndex).Tag, GridColumn)
        End Function

        Private Function DgvColumnOf(ByVal col As GridColumn) As DataGridViewColumn
            For Each c As DataGridViewColumn In _dgv.Columns
                If c.Tag Is col Then Return c
            Next
            Return Nothing
        End Function

        Public Sub BestFitColumns()
            BestFitColumns(False)
        End Sub

        Public Sub BestFitColumns(ByVal fast As Boolean)
            If OptionsView.ColumnAutoWidth Then Return
            Try
                ' The fast argument is ignored, so both overloads measure all cells; the library
                ' uses fast to pick a quicker, less exact fit.
                _dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            Catch ex As Exception
            End Try
        End Sub

        Friend Sub BestFitColumn(ByVal col As GridColumn)
            Dim c = DgvColumnOf(col)
            If c IsNot Nothing AndAlso Not OptionsView.ColumnAutoWidth Then _dgv.AutoResizeColumn(c.Index, DataGridViewAutoSizeColumnMode.AllCells)
        End Sub

        Public Overrides Sub PopulateColumns()
            MyBase.PopulateColumns()
        End Sub

        ' ---- binding and focus ----

        Friend Overrides Sub SetDataSource(ByVal value As Object)
            _selected.Clear()
            _dgv.Syncing += 1
            Try
                MyBase.SetDataSource(value)
            Finally
                _dgv.Syncing -= 1
            End Try
        End Sub

        Protected Overrides Sub BindControl()
            If Not IsInitializing Then LayoutChanged() Else _layoutPending = True
        End Sub

        Public Overrides Sub EndInit()
            MyBase.EndInit()
        End Sub

        Protected Overrides Sub ShowFocusedRow()
            Dim idx = HandleToIndex(_focused)
            _dgv.Syncing += 1
            Try
                If idx < 0 OrElse idx >= _dgv.Rows.Count Then
                    If _dgv.CurrentCell IsNot Nothing Then _dgv.CurrentCell = Nothing
                    _dgv.ClearSelection()
                Else
                    Dim colIdx = If(_dgv.CurrentCell IsNot Nothing, _dgv.CurrentCell.ColumnIndex, FirstFocusableColumn())
                    If _focusedColumn IsNot Nothing AndAlso DgvColumnOf(_focusedColumn) IsNot Nothing Then colIdx = DgvColumnOf(_focusedColumn).Index
                    If colIdx >= 0 AndAlso colIdx < _dgv.Columns.Count AndAlso _dgv.Columns(colIdx).Visible Then
                        If _dgv.CurrentCell Is Nothing OrElse _dgv.CurrentCell.RowIndex <> idx OrElse _dgv.CurrentCell.ColumnIndex <> colIdx Then
                            _dgv.CurrentCell = _dgv.Rows(idx).Cells(colIdx)
                        End If
                    End If
                    If Not _dgv.MultiSelect Then
                        _dgv.ClearSelection()
                        _dgv.Rows(idx).Selected = True
                    End If
                End If
            Catch ex As Exception
            Finally
                _dgv.Syncing -= 1
            End Try
            _dgv.Invalidate()
        End Sub

        Private Function FirstFocusableColumn() As Integer
            For Each c As DataGridViewColumn In _dgv.Columns
                If c.Visible AndAlso c.Name <> CheckColumnName Then Return c.Index
            Next
            Return If(_dgv.Columns.Count > 0, 0, -1)
        End Function

        ''' <summary>Called by the DataGridView before the user moves to another row.</summary>
        Friend Function CanLeaveRow(ByVal rowIndex As Integer) As Boolean
            Dim h = IndexToHandle(rowIndex)
            If Not IsValidRowHandle(h) Then Return True
            If Not RaiseBeforeLeaveRow(h) Then Return False
            If _dgv.IsCurrentCellInEditMode Then
                If Not _dgv.EndEdit() Then Return False
            End If
            If _rowDirty OrElse h = GridControl.NewItemRowHandle Then
                _rowDirty = False
                If Not RaiseValidateRow(h, GetRow(h)) Then
                    _rowDirty = GetRow(h) IsNot Nothing
                    Return GetRow(h) Is Nothing
                End If
                Dim row = GetRow(h)
                If h = GridControl.NewItemRowHandle Then
                    _newRow = Nothing
                    Try
                        DirectCast(row, DataRowView).EndEdit()
                    Catch ex As Exception
                    End Try
                End If
                RaiseRowUpdated(h, row)
            End If
            Return True
        End Function

        Private Sub Dgv_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _dgv.Syncing > 0 Then Return
            Dim cell = _dgv.CurrentCell
            If cell Is Nothing AndAlso IsValidRowHandle(_focused) Then Return ' the grid is rebinding
            Dim col = If(cell Is Nothing, Nothing, GridColumnOf(cell.ColumnIndex))
            If col IsNot _focusedColumn AndAlso col IsNot Nothing Then
                _focusedColumn = col
                RaiseFocusedColumnChanged()
            End If
            Dim h = If(cell Is Nothing, GridControl.InvalidRowHandle, IndexToHandle(cell.RowIndex))
            If h <> _focused Then
                _rowDirty = False
                _skipLeaveCheck = True
                _dgv.Syncing += 1
                Try
                    SetFocusedRowCore(h, False)
                Finally
                    _dgv.Syncing -= 1
                    _skipLeaveCheck = False
                End Try
                If Not OptionsSelection.MultiSelect Then RaiseSelectionChanged(h, CollectionChangeAction.Refresh)
            End If
        End Sub

        Protected Overrides Sub OnRowCellValueSet(ByVal rowHandle As Integer)
            If rowHandle = _focused Then _rowDirty = True
            MyBase.OnRowCellValueSet(rowHandle)
            UpdateFooter()
        End Sub

        Public Overrides Sub RefreshRow(ByVal rowHandle As Integer)
            Dim idx = HandleToIndex(rowHandle)
            If idx >= 0 AndAlso idx < _dgv.Rows.Count Then _dgv.InvalidateRow(idx) Else _dgv.Invalidate()
        End Sub

        Public Overrides Property FocusedColumn As GridColumn
            Get
                Return _focusedColumn
            End Get
            Set(value As GridColumn)
                _focusedColumn = value
                If _focused = GridControl.AutoFilterRowHandle Then Return
                Dim c = DgvColumnOf(value)
                Dim idx = HandleToIndex(_focused)
                If c IsNot Nothing AndAlso idx >= 0 AndAlso idx < _dgv.Rows.Count Then
                    _dgv.Syncing += 1
                    Try
                        _dgv.CurrentCell = _dgv.Rows(idx).Cells(c.Index)
                    Catch ex As Exception
                    Finally
                        _dgv.Syncing -= 1
                    End Try
                End If
                RaiseFocusedColumnChanged()
            End Set
        End Property

        Public ReadOnly Property ActiveEditor As Control
            Get
                If _focused = GridControl.AutoFilterRowHandle AndAlso _filterBox.Focused Then Return _filterBox
                Return _dgv.EditingControl
            End Get
        End Property

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return _dgv.IsCurrentCellInEditMode
            End Get
        End Property

        Public Overrides Sub ShowEditor()
            If _focused = GridControl.AutoFilterRowHandle Then
                If OptionsView.ShowAutoFilterRow OrElse True Then
                    _filterBox.Visible = True
                    _filterBox.Focus()
                    _filterBox.SelectionStart = _filterBox.TextLength
                End If
                Return
            End If
            If _dgv.CurrentCell IsNot Nothing Then
                _dgv.Focus()
                _dgv.BeginEdit(True)
            End If
        End Sub

        Public Overrides Sub CloseEditor()
            If _dgv.IsCurrentCellInEditMode Then _dgv.EndEdit()
        End Sub

        Public Overrides Function PostEditor() As Boolean
            If Not _dgv.IsCurrentCellInEditMode Then Return True
            Return _dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Function

        Public Overrides Function UpdateCurrentRow() As Boolean
            If _dgv.IsCurrentCellInEditMode AndAlso Not _dgv.EndEdit() Then Return False
            _rowDirty = False
            _dgv.Syncing += 1
            Try
                Return MyBase.UpdateCurrentRow()
            Finally
                _dgv.Syncing -= 1
                ShowFocusedRow()
            End Try
        End Function

        Public Overrides Sub AddNewRow()
            _dgv.Syncing += 1
            Try
                MyBase.AddNewRow()
            Finally
                _dgv.Syncing -= 1
            End Try
            ShowFocusedRow()
        End Sub

        Public Overrides Sub DeleteRow(ByVal rowHandle As Integer)
            Dim r = GetRow(rowHandle)
            If r IsNot Nothing Then _selected.Remove(RowKey(r))
            _dgv.Syncing += 1
            Try
                MyBase.DeleteRow(rowHandle)
            Finally
                _dgv.Syncing -= 1
            End Try
            ShowFocusedRow()
            UpdateFooter()
        End Sub

        Public Sub DeleteSelectedRows()
            Dim rows = GetSelectedRows().Select(Function(h) GetRow(h)).Where(Function(r) r IsNot Nothing).ToList()
            For Each r In rows
                For h = 0 To DataRowCount - 1
                    If GetRow(h) Is r Then DeleteRow(h) : Exit For
                Next
            Next
        End Sub

        Protected Overrides Sub OnDataListChanged(ByVal e As ListChangedEventArgs)
            UpdateFooter()
        End Sub

        ' ---- selection ----

        Private Shared Function RowKey(ByVal row As Object) As Object
            If TypeOf row Is DataRowView Then Return DirectCast(row, DataRowView).Row
            Return row
        End Function

        Public Overrides Function GetSelectedRows() As Integer()
            If Not OptionsSelection.MultiSelect Then Return MyBase.GetSelectedRows()
            Dim result As New List(Of Integer)
            If CheckSelector Then
                For h = 0 To DataRowCount - 1
                    If _selected.Contains(RowKey(GetRow(h))) Then result.Add(h)
                Next
            Else
                For Each r As DataGridViewRow In _dgv.SelectedRows
                    Dim h = IndexToHandle(r.Index)
                    If IsValidRowHandle(h) Then result.Add(h)
                Next
                result.Sort()
            End If
            Return result.ToArray()
        End Function

        Public Function IsRowSelected(ByVal rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub SelectRow(ByVal rowHandle As Integer)
            SetRowSelected(rowHandle, True)
        End Sub

        Public Sub UnselectRow(ByVal rowHandle As Integer)
            SetRowSelected(rowHandle, False)
        End Sub

        Private Sub SetRowSelected(ByVal rowHandle As Integer, ByVal selected As Boolean)
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return
            If CheckSelector OrElse Not OptionsSelection.MultiSelect Then
                If Not OptionsSelection.MultiSelect Then
                    If selected Then FocusedRowHandle = rowHandle
                    Return
                End If
                Dim changed = If(selected, _selected.Add(RowKey(r)), _selected.Remove(RowKey(r)))
                If changed Then
                    RefreshRow(rowHandle)
                    RaiseSelectionChanged(rowHandle, If(selected, CollectionChangeAction.Add, CollectionChangeAction.Remove))
                End If
            Else
                Dim idx = HandleToIndex(rowHandle)
                If idx >= 0 AndAlso idx < _dgv.Rows.Count Then _dgv.Rows(idx).Selected = selected
            End If
        End Sub

        Public Sub SelectAll()
            If Not OptionsSelection.MultiSelect Then Return
            If CheckSelector Then
                For h = 0 To DataRowCount - 1 : _selected.Add(RowKey(GetRow(h))) : Next
                _dgv.Invalidate()
                RaiseSelectionChanged(-1, CollectionChangeAction.Refresh)
            Else
                _dgv.SelectAll()
            End If
        End Sub

        Public Sub ClearSelection()
            If CheckSelector Then
                _selected.Clear()
                _dgv.Invalidate()
                RaiseSelectionChanged(-1, CollectionChangeAction.Refresh)
            Else
                _dgv.ClearSelection()
            End If
        End Sub

        Public Sub SelectRange(ByVal startRowHandle As Integer, ByVal endRowHandle As Integer)
            For h = Math.Min(startRowHandle, endRowHandle) To Math.Max(startRowHandle, endRowHandle)
                SelectRow(h)
            Next
        End Sub

        Private Sub Dgv_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _dgv.Syncing > 0 OrElse Not OptionsSelection.MultiSelect OrElse CheckSelector Then Return
            RaiseSelectionChanged(-1, CollectionChangeAction.Refresh)
        End Sub

        ' ---- painting ----

        Private Sub Dgv_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs)
            _rowStyles.Remove(e.RowIndex)
        End Sub

        Private Function RowStyleOf(ByVal rowIndex As Integer) As RowStyleEventArgs
            Dim a As RowStyleEventArgs = Nothing
            If _rowStyles.TryGetValue(rowIndex, a) Then Return a
            a = New RowStyleEventArgs(IndexToHandle(rowIndex), New AppearanceObject())
            RaiseEvent RowStyle(Me, a)
            _rowStyles(rowIndex) = a
            Return a
        End Function

        Private Sub Dgv_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim h = IndexToHandle(e.RowIndex)
            If Not IsValidRowHandle(h) Then Return
            If _dgv.Columns(e.ColumnIndex).Name = CheckColumnName Then
                e.Value = _selected.Contains(RowKey(GetRow(h)))
                Return
            End If
            Dim col = GridColumnOf(e.ColumnIndex)
            If col Is Nothing Then Return
            If TypeOf _dgv.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn Then
                Dim raw = GetRowCellValue(h, col.FieldName)
                If Not (TypeOf raw Is Byte()) Then
                    e.Value = GetDisplayText(h, col, raw)
                    e.FormattingApplied = True
                End If
            End If
            Dim rs = RowStyleOf(e.RowIndex)
            Dim app As New AppearanceObject()
            app.Assign(rs.Appearance)
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(h, col, GetRowCellValue(h, col.FieldName), app))
            If app.Options.UseBackColor AndAlso Not app.BackColor.IsEmpty Then
                e.CellStyle.BackColor = app.BackColor
                If rs.HighPriority OrElse Not app.BackColor.Equals(rs.Appearance.BackColor) Then e.CellStyle.SelectionBackColor = app.BackColor
            End If
            If app.Options.UseForeColor AndAlso Not app.ForeColor.IsEmpty Then
                e.CellStyle.ForeColor = app.ForeColor
                If rs.HighPriority Then e.CellStyle.SelectionForeColor = app.ForeColor
            End If
            If app.HasFont Then e.CellStyle.Font = app.GetFont(If(e.CellStyle.Font, _dgv.Font))
        End Sub

        Private Sub Dgv_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            If DataRowCount > 0 Then Return
            Dim top = If(_dgv.ColumnHeadersVisible, _dgv.ColumnHeadersHeight, 0)
            Dim bounds As New Rectangle(0, top, _dgv.ClientSize.Width, Math.Max(0, _dgv.ClientSize.Height - top))
            RaiseEvent CustomDrawEmptyForeground(Me, New CustomDrawEventArgs(e.Graphics, bounds, Appearance.Empty))
        End Sub

        ''' <summary>Footer text of the columns' summary items.</summary>
        Private Sub UpdateFooter()
            If Not OptionsView.ShowFooter Then Return
            Dim parts As New List(Of String)
            For Each col As GridColumn In Columns
                For Each item As GridColumnSummaryItem In col.SummaryItem.Collection
                    Dim v = CalcSummary(col, item)
                    item.Value = v
                    parts.Add(item.GetDisplayText(v))
                Next
            Next
            ' All summaries are joined into one left-aligned label; the library draws each summary
            ' in a footer cell under its own column.
            _footer.Text = String.Join("     ", parts)
        End Sub

        Private Function CalcSummary(ByVal col As GridColumn, ByVal item As GridColumnSummaryItem) As Object
            Dim field = If(String.IsNullOrEmpty(item.FieldName), col.FieldName, item.FieldName)
            Select Case item.SummaryType
                Case DevExpress.Data.SummaryItemType.Count
                    Return DataRowCount
                Case DevExpress.Data.SummaryItemType.Custom
                    Dim a As New DevExpress.Data.CustomSummaryEventArgs(DevExpress.Data.CustomSummaryProcess.Start, item, GridControl.InvalidRowHandle, Nothing, Nothing)
                    RaiseEvent CustomSummaryCalculate(Me, a)
                    Dim total = a.TotalValue
                    If a.TotalValueReady Then Return total
                    For h = 0 To DataRowCount - 1
                        a = New DevExpress.Data.CustomSummaryEventArgs(DevExpress.Data.CustomSummaryProcess.Calculate, item, h, GetRowCellValue(h, field), total)
                        RaiseEvent CustomSummaryCalculate(Me, a)
                        total = a.TotalValue
                        If a.TotalValueReady Then Return total
                    Next
                    a = New DevExpress.Data.CustomSummaryEventArgs(DevExpress.Data.CustomSummaryProcess.Finalize, item, GridControl.InvalidRowHandle, Nothing, total)
                    RaiseEvent CustomSummaryCalculate(Me, a)
                    Return a.TotalValue
                Case DevExpress.Data.SummaryItemType.None
                    Return Nothing
                Case Else
                    Dim values As New List(Of Decimal)
                    For h = 0 To DataRowCount - 1
                        Dim v = GetRowCellValue(h, field)
                        If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then values.Add(Convert.ToDecimal(v))
                    Next
                    If values.Count = 0 Then Return If(item.SummaryType = DevExpress.Data.SummaryItemType.Sum, CObj(0D), Nothing)
                    Select Case item.SummaryType
                        Case DevExpress.Data.SummaryItemType.Sum : Return values.Sum()
                        Case DevExpress.Data.SummaryItemType.Min : Return values.Min()
                        Case DevExpress.Data.SummaryItemType.Max : Return values.Max()
                        Case Else : Return values.Average()
                    End Select
            End Select
        End Function

        ' ---- mouse ----

        Public Function CalcHitInfo(ByVal pt As Point) As GridHitInfo
            Dim p = FromGridPoint(_dgv, pt)
            Dim hi As New GridHitInfo() With {.HitPoint = pt}
            Dim ht = _dgv.HitTest(p.X, p.Y)
            ' Only None, Column, ColumnPanel, RowCell, RowIndicator and EmptyRow can come out
            ' here; this stub never reports Footer or GroupPanel hits as the library does.
            Select Case ht.Type
                Case DataGridViewHitTestType.Cell
                    hi.RowHandle = IndexToHandle(ht.RowIndex)
                    hi.Column = GridColumnOf(ht.ColumnIndex)
                    hi.HitTest = GridHitTest.RowCell
                Case DataGridViewHitTestType.RowHeader
                    hi.RowHandle = IndexToHandle(ht.RowIndex)
                    hi.HitTest = GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader
                    hi.Column = GridColumnOf(ht.ColumnIndex)
                    hi.HitTest = GridHitTest.Column
                Case DataGridViewHitTestType.TopLeftHeader
                    hi.HitTest = GridHitTest.ColumnPanel
                Case Else
                    hi.HitTest = If(p.Y < 0 OrElse _filterBox.Visible AndAlso _filterBox.Bounds.Contains(_host.PointToClient(_dgv.PointToScreen(p))), GridHitTest.None, GridHitTest.EmptyRow)
            End Select
            Return hi
        End Function

        Public Function CalcHitInfo(ByVal x As Integer, ByVal y As Integer) As GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Private Function MouseArgs(ByVal e As DataGridViewCellMouseEventArgs) As MouseEventArgs
            Dim r = _dgv.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            Dim p = ToGridPoint(_dgv, New Point(r.X + e.X, r.Y + e.Y))
            Return New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
        End Function

        Private Sub Dgv_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            ' a right click focuses the row under the mouse as a left click does
            If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Try
                    _dgv.CurrentCell = _dgv.Rows(e.RowIndex).Cells(e.ColumnIndex)
                Catch ex As Exception
                End Try
            End If
        End Sub

        Private Sub Dgv_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 Then Return
            Dim h = IndexToHandle(e.RowIndex)
            Dim mouse = MouseArgs(e)
            If e.ColumnIndex >= 0 AndAlso _dgv.Columns(e.ColumnIndex).Name = CheckColumnName Then
                SetRowSelected(h, Not _selected.Contains(RowKey(GetRow(h))))
                Return
            End If
            Dim col = GridColumnOf(e.ColumnIndex)
            Dim hi = CalcHitInfo(mouse.Location)
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(mouse, h, col, If(col Is Nothing, Nothing, GetRowCellValue(h, col.FieldName)), hi))
            RaiseEvent RowClick(Me, New RowClickEventArgs(mouse, h, hi))
            If e.Button = MouseButtons.Left AndAlso e.ColumnIndex >= 0 AndAlso IsEditable AndAlso Not _dgv.Columns(e.ColumnIndex).ReadOnly _
                AndAlso OptionsBehavior.EditingMode <> GridEditingMode.EditForm AndAlso OptionsBehavior.EditingMode < GridEditingMode.EditFormInplace _
                AndAlso Not TypeOf _dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn AndAlso Not _dgv.IsCurrentCellInEditMode Then
                _dgv.BeginEdit(True)
            End If
        End Sub

        Private Sub Dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            If _dgv.Columns(e.ColumnIndex).Name = CheckColumnName Then
                If GetSelectedRows().Length = DataRowCount Then ClearSelection() Else SelectAll()
                Return
            End If
            Dim col = GridColumnOf(e.ColumnIndex)
            If col Is Nothing OrElse _dgv.Columns(e.ColumnIndex).SortMode = DataGridViewColumnSortMode.NotSortable Then Return
            Dim order = If(col.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Data.ColumnSortOrder.Descending, DevExpress.Data.ColumnSortOrder.Ascending)
            Dim keep = GetFocusedRow()
            ' A click always sorts by this one column and only flips its order; in the library,
            ' Shift+click adds the column to the current sort and Ctrl+click clears it.
            SortInfo.ClearQuiet()
            For Each c As GridColumn In Columns
                If c IsNot col Then c.SortOrderQuiet = DevExpress.Data.ColumnSortOrder.None
            Next
            col.SortOrder = order
            For Each c As DataGridViewColumn In _dgv.Columns
                c.HeaderCell.SortGlyphDirection = If(c.Tag Is col, If(order = DevExpress.Data.ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending), SortOrder.None)
            Next
            If keep IsNot Nothing Then
                For h = 0 To DataRowCount - 1
                    If GetRow(h) Is keep Then _focused = h : Exit For
                Next
            End If
            ShowFocusedRow()
        End Sub

        Protected Overrides Sub OnControlMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnControlMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            Dim hi = CalcHitInfo(e.Location)
            Dim type = If(hi.InRow, GridMenuType.Row, If(hi.InColumn, GridMenuType.Column, GridMenuType.User))
            ' The menu always starts empty, so it is shown only if a PopupMenuShowing handler adds
            ' items; the library fills column menus with its own sort, group and other commands.
            Dim menu As New DevExpress.XtraGrid.Menu.GridViewMenu(Me)
            Dim a As New PopupMenuShowingEventArgs(type, menu, hi, e.Location)
            RaiseEvent PopupMenuShowing(Me, a)
            If a.Allow AndAlso a.Menu IsNot Nothing AndAlso a.Menu.Items.Count > 0 Then a.Menu.ShowPopup(_dgv, FromGridPoint(_dgv, e.Location))
        End Sub

        Private Sub Dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 Then Return
            If IsEditable AndAlso (OptionsBehavior.EditingMode = GridEditingMode.EditForm OrElse OptionsBehavior.EditingMode >= GridEditingMode.EditFormInplace) Then
                ShowEditForm()
            End If
        End Sub

        Private Sub Dgv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter AndAlso IsEditable AndAlso (OptionsBehavior.EditingMode = GridEditingMode.EditForm OrElse OptionsBehavior.EditingMode >= GridEditingMode.EditFormInplace) Then
                e.Handled = True
                ShowEditForm()
            ElseIf e.KeyCode = Keys.Delete AndAlso e.Control AndAlso IsEditable AndAlso OptionsBehavior.AllowDeleteRows = DefaultBoolean.True Then
                e.Handled = True
                DeleteRow(_focused)
            End If
        End Sub

        ' ---- editing ----

        Private Sub Dgv_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            Dim col = GridColumnOf(e.ColumnIndex)
            If col Is Nothing Then Return
            If Not RaiseShowingEditor() Then e.Cancel = True : Return
            Dim h = IndexToHandle(e.RowIndex)
            RaiseEvent CustomRowCellEditForEditing(Me, New CustomRowCellEditEventArgs(h, col, GetRowCellValue(h, col.FieldName), col.ColumnEdit))
        End Sub

        Private Sub Dgv_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim col = If(_dgv.CurrentCell Is Nothing, Nothing, GridColumnOf(_dgv.CurrentCell.ColumnIndex))
            Dim tb = TryCast(e.Control, TextBox)
            If tb IsNot Nothing AndAlso col IsNot Nothing Then
                Dim ri As Object = col.ColumnEdit
                Try
                    If ri IsNot Nothing Then
                        Dim ml As Integer = CInt(ri.MaxLength)
                        If ml > 0 Then tb.MaxLength = ml
                    End If
                Catch ex As Exception
                End Try
                RemoveHandler tb.TextChanged, AddressOf EditorTextChanged
                AddHandler tb.TextChanged, AddressOf EditorTextChanged
            End If
            _host.BeginInvoke(New MethodInvoker(AddressOf RaiseShownEditor))
        End Sub

        Private Sub EditorTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _dgv.EditingControl IsNot sender OrElse _dgv.CurrentCell Is Nothing Then Return
            RaiseCellValueChanging(IndexToHandle(_dgv.CurrentCell.RowIndex), GridColumnOf(_dgv.CurrentCell.ColumnIndex), DirectCast(sender, Control).Text)
        End Sub

        Private Sub Dgv_DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim cell = _dgv.CurrentCell
            If cell Is Nothing OrElse Not _dgv.IsCurrentCellDirty Then Return
            If TypeOf cell Is DataGridViewCheckBoxCell OrElse TypeOf cell Is DataGridViewComboBoxCell Then
                RaiseCellValueChanging(IndexToHandle(cell.RowIndex), GridColumnOf(cell.ColumnIndex), cell.EditedFormattedValue)
                _dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Private Sub Dgv_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
            _hasValidatedValue = False
            If Not _dgv.IsCurrentCellDirty OrElse e.RowIndex < 0 Then Return
            Dim col = GridColumnOf(e.ColumnIndex)
            If col Is Nothing Then Return
            Dim original = e.FormattedValue
            Dim a As New DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs(original)
            RaiseValidatingEditor(a)
            Dim cell = _dgv.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If Not a.Valid Then
                e.Cancel = True
                cell.ErrorText = If(String.IsNullOrEmpty(a.ErrorText), "Invalid value", a.ErrorText)
                ToolTipShow(cell.ErrorText)
                Return
            End If
            cell.ErrorText = ""
            If Not Object.Equals(a.Value, original) Then
                _validatedValue = a.Value : _hasValidatedValue = True
            End If
        End Sub

        Private _tip As ToolTip

        Private Sub ToolTipShow(ByVal text As String)
            If _tip Is Nothing Then _tip = New ToolTip()
            Dim r = _dgv.GetCellDisplayRectangle(_dgv.CurrentCell.ColumnIndex, _dgv.CurrentCell.RowIndex, False)
            _tip.Show(text, _dgv, r.Left, r.Bottom, 2500)
        End Sub

        Private Sub Dgv_CellParsing(ByVal sender As Object, ByVal e As DataGridViewCellParsingEventArgs)
            If _hasValidatedValue Then
                _hasValidatedValue = False
                e.Value = If(_validatedValue, DBNull.Value)
                e.ParsingApplied = True
                Return
            End If
            If TypeOf e.Value Is String AndAlso CStr(e.Value) = "" AndAlso e.DesiredType IsNot GetType(String) Then
                e.Value = DBNull.Value : e.ParsingApplied = True
            End If
        End Sub

        Private Sub Dgv_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse _dgv.Syncing > 0 Then Return
            Dim col = GridColumnOf(e.ColumnIndex)
            If col Is Nothing Then Return
            Dim h = IndexToHandle(e.RowIndex)
            If h = _focused Then _rowDirty = True
            RaiseCellValueChanged(h, col, GetRowCellValue(h, col.FieldName))
            UpdateFooter()
        End Sub

        ' ---- edit form (EditingMode EditForm*) ----

        Public Sub ShowEditForm()
            Dim h = _focused
            If Not IsValidRowHandle(h) Then Return
            Dim sa As New EditFormShowingEventArgs(h)
            RaiseEvent EditFormShowing(Me, sa)
            If Not sa.Allow Then Return
            ' The edit form is always a separate modal dialog, even in the EditFormInplace modes;
            ' in those modes the library shows the form inside the grid, below the row.
            Using f As New Form() With {.Text = If(ViewCaption <> "", ViewCaption, "Editar"), .StartPosition = FormStartPosition.CenterParent, .FormBorderStyle = FormBorderStyle.FixedDialog,
                                        .MinimizeBox = False, .MaximizeBox = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                Dim table As New TableLayoutPanel() With {.ColumnCount = 2, .AutoSize = True, .Dock = DockStyle.Fill, .Padding = New Padding(8)}
                Dim controls As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
                Dim fields As New List(Of GridColumn)
                For Each col In Columns.Cast(Of GridColumn)().Where(Function(c) c.Visible AndAlso c.OptionsEditForm.Visible <> DefaultBoolean.False).OrderBy(Function(c) c.VisibleIndex)
                    Dim v = GetRowCellValue(h, col.FieldName)
                    Dim t = GetFieldType(col.FieldName)
                    Dim c As Control
                    If t Is GetType(Boolean) OrElse (col.ColumnEdit IsNot Nothing AndAlso col.ColumnEdit.GetType().Name.Contains("CheckEdit")) Then
                        c = New CheckBox() With {.Checked = v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v), .AutoSize = True}
                    Else
                        c = New TextBox() With {.Text = FormatValue(v, Nothing), .Width = 260}
                    End If
                    c.Enabled = col.OptionsColumn.AllowEdit AndAlso Not col.OptionsColumn.ReadOnly
                    table.Controls.Add(New Label() With {.Text = If(col.OptionsEditForm.Caption <> "", col.OptionsEditForm.Caption, col.GetCaption()), .AutoSize = True, .Anchor = AnchorStyles.Left})
                    table.Controls.Add(c)
                    controls(col.FieldName) = c
                    fields.Add(col)
                Next
                Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.None, .AutoSize = True}
                Dim cancel As New Button() With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .AutoSize = True}
                Dim buttons As New FlowLayoutPanel() With {.AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .Dock = DockStyle.Fill}
                buttons.Controls.Add(cancel) : buttons.Controls.Add(ok)
                table.Controls.Add(New Label()) : table.Controls.Add(buttons)
                f.Controls.Add(table)
                f.CancelButton = cancel
                AddHandler ok.Click, Sub()
                                         For Each col In fields
                                             Dim c = controls(col.FieldName)
                                             If Not c.Enabled Then Continue For
                                             Dim value As Object = If(TypeOf c Is CheckBox, CObj(DirectCast(c, CheckBox).Checked), CObj(c.Text))
                                             Dim va As New EditFormValidateEditorEventArgs(col, c, value)
                                             RaiseValidatingEditor(va)
                                             If Not va.Valid Then
                                                 MessageBox.Show(f, If(String.IsNullOrEmpty(va.ErrorText), "Invalid value", va.ErrorText), f.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                 c.Focus()
                                                 Return
                                             End If
                                             If Not ValuesEqual(GetRowCellValue(h, col.FieldName), va.Value) Then
                                                 Dim v As Object = va.Value
                                                 If TypeOf v Is String AndAlso CStr(v) = "" AndAlso GetFieldType(col.FieldName) IsNot GetType(String) Then v = Nothing
                                                 SetRowCellValue(h, col.FieldName, v)
                                             End If
                                         Next
                                         If UpdateCurrentRow() Then f.DialogResult = DialogResult.OK
                                     End Sub
                RaiseEvent EditFormPrepared(Me, New EditFormPreparedEventArgs(h, table, controls))
                f.ShowDialog(_host.FindForm())
                If f.DialogResult <> DialogResult.OK Then CancelUpdateCurrentRow()
            End Using
        End Sub

        ''' <summary>
        ''' This empty body leaves any open edit form showing; the library's HideEditForm closes the
        ''' edit form.
        ''' </summary>
        Public Sub HideEditForm()
        End Sub

        ' ---- grouping (rows are kept together by sorting) ----

        Public Sub ExpandAllGroups()
        End Sub

        ''' <summary>
        ''' These group methods, like ExpandAllGroups above, do nothing because this stub draws no
        ''' group rows; the library expands or collapses group rows.
        ''' </summary>
        Public Sub CollapseAllGroups()
        End Sub

        Public Sub ExpandGroupLevel(ByVal level As Integer)
        End Sub

        Public Sub ExpandGroupRow(ByVal rowHandle As Integer)
        End Sub

        Public Sub SetColumnError(ByVal column As GridColumn, ByVal errorText As String)
            Dim r = GetDataRow(_focused)
            If r Is Nothing Then Return
            If column Is Nothing Then
                r.RowError = If(errorText, "")
            ElseIf r.Table.Columns.Contains(column.FieldName) Then
                r.SetColumnError(column.FieldName, If(errorText, ""))
            End If
            _dgv.Invalidate()
        End Sub

        Public Sub ClearColumnErrors()
            Dim r = GetDataRow(_focused)
            If r IsNot Nothing Then r.ClearErrors()
        End Sub

        ' ---- layout, export ----

        ''' <summary>Writes the columns' visibility, order, width, caption and sort as XML.</summary>
        Public Sub SaveLayoutToStream(ByVal stream As IO.Stream)
            Dim doc As New Xml.XmlDocument()
            Dim root = doc.CreateElement("GridLayout")
            doc.AppendChild(root)
            ' The XML holds only these column attributes and the filter string, not the library's
            ' layout format, so a layout saved by either one cannot be restored by the other.
            For Each c As GridColumn In Columns
                Dim el = doc.CreateElement("Column")
                el.SetAttribute("FieldName", c.FieldName)
                el.SetAttribute("Name", c.Name)
                el.SetAttribute("Caption", c.Caption)
                el.SetAttribute("VisibleIndex", c.VisibleIndex.ToString())
                Dim dc = DgvColumnOf(c)
                el.SetAttribute("Width", If(dc IsNot Nothing, dc.Width, c.Width).ToString())
                el.SetAttribute("SortOrder", CInt(c.SortOrder).ToString())
                el.SetAttribute("GroupIndex", c.GroupIndex.ToString())
                root.AppendChild(el)
            Next
            root.SetAttribute("ActiveFilterString", ActiveFilterString)
            doc.Save(stream)
        End Sub

        Public Sub RestoreLayoutFromStream(ByVal stream As IO.Stream)
            Dim doc As New Xml.XmlDocument()
            doc.Load(stream)
            BeginUpdate()
            Try
                For Each el As Xml.XmlElement In doc.DocumentElement.SelectNodes("Column")
                    Dim c = Columns.ColumnByFieldName(el.GetAttribute("FieldName"))
                    If c Is Nothing Then
                        ' Columns that are missing from the stream are kept whatever
                        ' OptionsLayout.Columns.RemoveOldColumns says; the library removes them
                        ' when that option is set.
                        If Not OptionsLayout.Columns.AddNewColumns Then Continue For
                        c = Columns.AddField(el.GetAttribute("FieldName"))
                        c.Name = el.GetAttribute("Name")
                    End If
                    c.Caption = el.GetAttribute("Caption")
                    c.VisibleIndex = CInt(el.GetAttribute("VisibleIndex"))
                    c.Width = CInt(el.GetAttribute("Width"))
                    c.SortOrderQuiet = CType(CInt(el.GetAttribute("SortOrder")), DevExpress.Data.ColumnSortOrder)
                    c.GroupIndex = CInt(el.GetAttribute("GroupIndex"))
                Next
            Finally
                EndUpdate()
            End Try
            ApplySort()
            ActiveFilterString = doc.DocumentElement.GetAttribute("ActiveFilterString")
        End Sub

        Public Sub SaveLayoutToXml(ByVal path As String)
            Using fs = IO.File.Create(path) : SaveLayoutToStream(fs) : End Using
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal path As String)
            Using fs = IO.File.OpenRead(path) : RestoreLayoutFromStream(fs) : End Using
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String)
            DevExpress.XtraGrid.Export.GridExporter.ToXlsx(Me, filePath)
        End Sub

        Public Sub ExportToXls(ByVal filePath As String)
            ' This writes an XLSX workbook to the given path, even if the name ends in .xls; the
            ' library's ExportToXls writes the older XLS format.
            ExportToXlsx(filePath)
        End Sub

        Public Sub ExportToPdf(ByVal filePath As String)
            DevExpress.XtraGrid.Export.GridExporter.ToPdf(Me, filePath)
        End Sub

        Public Sub ExportToCsv(ByVal filePath As String)
            DevExpress.XtraGrid.Export.GridExporter.ToCsv(Me, filePath)
        End Sub

        Public Sub ShowPrintPreview()
            DevExpress.XtraGrid.Export.GridExporter.Print(Me, True)
        End Sub

        Public Sub Print()
            DevExpress.XtraGrid.Export.GridExporter.Print(Me, False)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _host.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Enum GridHitTest
        None = 0
        Column = 1
        ColumnPanel = 2
        RowCell = 3
        RowIndicator = 4
        EmptyRow = 5
        Footer = 6
        GroupPanel = 7
    End Enum

    Public Class GridHitInfo
        Public Property HitTest As GridHitTest
        Public Property HitPoint As Point
        Public Property RowHandle As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        Public Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property
        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property
        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column OrElse HitTest = GridHitTest.ColumnPanel
            End Get
        End Property
        Public ReadOnly Property InGroupRow As Boolean
            Get
                ' This is always False because the stub has no group rows; in the library it is
                ' True when the point is on a group row.
                Return False
            End Get
        End Property
        Public ReadOnly Property InDataRow As Boolean
            Get
                Return InRow AndAlso RowHandle >= 0
            End Get
        End Property
        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Menu

    ''' <summary>The context menu a grid view offers in PopupMenuShowing.</summary>
    Public Class GridViewMenu
        Inherits DevExpress.Utils.Menu.DXPopupMenu
        Public ReadOnly Property View As DevExpress.XtraGrid.Views.Grid.GridView
        Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
            Me.View = view
        End Sub
    End Class

End Namespace

' Stand-in for the vendor's DevExpress.XtraTreeList namespaces: a tree of data rows built from
' a DataTable by key and parent fields, shown with a System.Windows.Forms TreeView.
Imports System.Collections
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList.Nodes

    Public Class TreeListNode
        Friend ReadOnly Owner As TreeList
        Friend ReadOnly Row As Object
        Friend View As TreeNode
        Public ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property ParentNode As TreeListNode
        Public Property Tag As Object
        ''' <summary>
        ''' This is only stored. The TreeView gets no check boxes and no check event is raised,
        ''' whereas DevExpress can show a check box on each node.
        ''' </summary>
        Public Property Checked As Boolean

        Friend Sub New(ByVal owner As TreeList, ByVal row As Object, ByVal parent As TreeListNode)
            Me.Owner = owner : Me.Row = row : ParentNode = parent
            Nodes = New TreeListNodes(owner, Me)
        End Sub

        Public ReadOnly Property Level As Integer
            Get
                Return If(ParentNode Is Nothing, 0, ParentNode.Level + 1)
            End Get
        End Property

        Public ReadOnly Property Id As Integer
            Get
                Return Owner.AllNodes.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Nodes.Count > 0
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return View IsNot Nothing AndAlso View.IsExpanded
            End Get
            Set(value As Boolean)
                If View Is Nothing Then Return
                If value Then View.Expand() Else View.Collapse()
            End Set
        End Property

        ''' <summary>The value of a field (or of a column's field) of the node's row.</summary>
        Default Public Property Item(ByVal field As Object) As Object
            Get
                Return GetValue(field)
            End Get
            Set(value As Object)
                SetValue(field, value)
            End Set
        End Property

        Public Function GetValue(ByVal field As Object) As Object
            Dim name = If(TypeOf field Is TreeListColumn, DirectCast(field, TreeListColumn).FieldName, Convert.ToString(field))
            Dim r = TryCast(Row, DataRowView)
            If r IsNot Nothing Then
                If Not r.Row.Table.Columns.Contains(name) Then Return Nothing
                Return r(name)
            End If
            If TypeOf Row Is Object() Then
                ' an unbound node: values by column position
                Dim values = DirectCast(Row, Object())
                Dim i = Owner.Columns.IndexOf(Owner.Columns(name))
                If i < 0 OrElse i >= values.Length Then Return Nothing
                Return values(i)
            End If
            Dim p = TypeDescriptor.GetProperties(Row).Find(name, True)
            Return If(p Is Nothing, Nothing, p.GetValue(Row))
        End Function

        Public Sub SetValue(ByVal field As Object, ByVal value As Object)
            Dim name = If(TypeOf field Is TreeListColumn, DirectCast(field, TreeListColumn).FieldName, Convert.ToString(field))
            Dim r = TryCast(Row, DataRowView)
            If r IsNot Nothing AndAlso r.Row.Table.Columns.Contains(name) Then r(name) = If(value, DBNull.Value)
            If TypeOf Row Is Object() Then
                Dim values = DirectCast(Row, Object())
                Dim i = Owner.Columns.IndexOf(Owner.Columns(name))
                If i >= 0 AndAlso i < values.Length Then values(i) = value
            End If
            Owner.RefreshNode(Me)
        End Sub

        Public Function GetDisplayText(ByVal field As Object) As String
            Dim v = GetValue(field)
            Return If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v))
        End Function
    End Class

    ''' <summary>Child nodes; Add(values) appends an unbound node whose values follow the column order.</summary>
    Public Class TreeListNodes
        Inherits System.Collections.ObjectModel.Collection(Of TreeListNode)
        Private ReadOnly _owner As DevExpress.XtraTreeList.TreeList
        Private ReadOnly _parent As TreeListNode
        Friend Sub New(ByVal owner As DevExpress.XtraTreeList.TreeList, ByVal parent As TreeListNode)
            _owner = owner : _parent = parent
        End Sub
        Public Overloads Function Add(ByVal values As Object()) As TreeListNode
            Dim n As New TreeListNode(_owner, values, _parent)
            Add(n)
            _owner.AttachNode(n)
            Return n
        End Function
        Public Overloads Function Add(ByVal values As Object) As TreeListNode
            If TypeOf values Is TreeListNode Then
                MyBase.Add(DirectCast(values, TreeListNode))
                Return DirectCast(values, TreeListNode)
            End If
            Return Add(New Object() {values})
        End Function
        Public ReadOnly Property FirstNode As TreeListNode
            Get
                Return If(Count > 0, Me(0), Nothing)
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListColumn
        Friend Owner As TreeList
        Private _visible As Boolean = True
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property Width As Integer = 75
        ''' <summary>
        ''' Width, Caption and VisibleIndex are not read by the stub: the text order follows the
        ''' Columns collection and only Visible hides a column. DevExpress orders visible columns by
        ''' VisibleIndex and sizes them by Width.
        ''' </summary>
        Public Property VisibleIndex As Integer
        Public ReadOnly Property OptionsColumn As New DevExpress.XtraGrid.Columns.OptionsColumn(New DevExpress.XtraGrid.Columns.GridColumn())
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Owner IsNot Nothing Then Owner.RefreshTexts()
            End Set
        End Property
    End Class

    Public Class TreeListColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeListColumn)
        Private ReadOnly _owner As TreeList
        Friend Sub New(ByVal owner As TreeList)
            _owner = owner
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As TreeListColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public Function ColumnByFieldName(ByVal fieldName As String) As TreeListColumn
            Return Item(fieldName)
        End Function
        Public Overloads Function Add() As TreeListColumn
            Dim c As New TreeListColumn()
            Add(c)
            Return c
        End Function
        Public Sub AddRange(ByVal columns() As TreeListColumn)
            For Each c In columns : Add(c) : Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As TreeListColumn)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Menu

    Public Class TreeListNodeMenu
        Inherits DevExpress.Utils.Menu.DXPopupMenu
        Public ReadOnly Property TreeList As DevExpress.XtraTreeList.TreeList
        Public ReadOnly Property Node As TreeListNode
        Public Sub New(ByVal treeList As DevExpress.XtraTreeList.TreeList, ByVal node As TreeListNode)
            Me.TreeList = treeList : Me.Node = node
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList

    Public Class NodeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As TreeListNode
        Public Sub New(ByVal node As TreeListNode)
            Me.Node = node
        End Sub
    End Class

    Public Class FocusedNodeChangedEventArgs
        Inherits NodeEventArgs
        Public ReadOnly Property OldNode As TreeListNode
        Public Sub New(ByVal oldNode As TreeListNode, ByVal node As TreeListNode)
            MyBase.New(node)
            Me.OldNode = oldNode
        End Sub
    End Class

    Public Class GetCustomNodeCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public Sub New(ByVal node As TreeListNode, ByVal column As TreeListColumn)
            Me.Node = node : Me.Column = column
        End Sub
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Property Menu As DevExpress.Utils.Menu.DXPopupMenu
        Public Property Allow As Boolean = True
        Public ReadOnly Property Point As Point
        Public Sub New(ByVal menu As DevExpress.Utils.Menu.DXPopupMenu, ByVal point As Point)
            Me.Menu = menu : Me.Point = point
        End Sub
    End Class

    Public Class TreeListOptionsBehavior
        ''' <summary>
        ''' These flags are only stored. The TreeView never offers in-place editing, whereas
        ''' DevExpress edits cells in place when these options allow it.
        ''' </summary>
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property PopulateServiceColumns As Boolean
    End Class

    Public Class TreeListOptionsView
        ''' <summary>
        ''' These are only stored. The stub draws no column headers, row indicator or grid lines
        ''' whatever they say, and root lines follow the TreeView defaults.
        ''' </summary>
        Public Property ShowIndicator As Boolean = True
        Public Property ShowColumns As Boolean = True
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowVertLines As Boolean = True
        Public Property AutoWidth As Boolean = True
        Public Property ShowRoot As Boolean = True
    End Class

    ''' <summary>Rows as a tree: a row's ParentFieldName value is the KeyFieldName value of its parent; rows whose parent is RootValue (or missing) are roots.</summary>
    Public Class TreeList
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _tree As TreeView
        Private _source As Object
        Private _update As Integer
        Friend ReadOnly AllNodes As New List(Of TreeListNode)
        Private ReadOnly _roots As New List(Of TreeListNode)
        Private _building As Boolean

        Public ReadOnly Property Columns As TreeListColumnCollection
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior()
        Public ReadOnly Property OptionsView As New TreeListOptionsView()
        ''' <summary>
        ''' This is only stored. Node colors and fonts here come only from NodeCellStyle handlers,
        ''' not from these appearances as in DevExpress.
        ''' </summary>
        Public ReadOnly Property Appearance As New DevExpress.XtraGrid.Views.Grid.GridViewAppearances()
        Public Property KeyFieldName As String = "ID"
        Public Property ParentFieldName As String = "ParentID"
        Public Property RootValue As Object = 0
        Public Property MenuManager As Object

        Public Event AfterFocusNode As EventHandler(Of NodeEventArgs)
        Public Event FocusedNodeChanged As EventHandler(Of FocusedNodeChangedEventArgs)
        Public Event PopupMenuShowing As EventHandler(Of PopupMenuShowingEventArgs)
        Public Event NodeCellStyle As EventHandler(Of GetCustomNodeCellStyleEventArgs)

        Public Sub New()
            Columns = New TreeListColumnCollection(Me)
            _tree = New TreeView() With {.Dock = DockStyle.Fill, .HideSelection = False, .FullRowSelect = True}
            Controls.Add(_tree)
            AddHandler _tree.AfterSelect, AddressOf Tree_AfterSelect
            AddHandler _tree.NodeMouseClick, Sub(s, e) If e.Button = MouseButtons.Right Then _tree.SelectedNode = e.Node
            AddHandler _tree.MouseUp, AddressOf Tree_MouseUp
            AddHandler _tree.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler _tree.MouseDown, Sub(s, e) OnMouseDown(e)
        End Sub

        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                PopulateColumns()
                Build()
            End Set
        End Property

        ''' <summary>
        ''' This returns the live list of roots as a plain List, not a TreeListNodes collection.
        ''' Adding to it creates no view and shows nothing, unlike the node collection DevExpress
        ''' returns.
        ''' </summary>
        Public ReadOnly Property Nodes As List(Of TreeListNode)
            Get
                Return _roots
            End Get
        End Property

        Private Function Rows() As IList
            Dim src = _source
            If TypeOf src Is DataTable Then Return DirectCast(src, DataTable).DefaultView
            If TypeOf src Is IListSource Then Return DirectCast(src, IListSource).GetList()
            Return TryCast(src, IList)
        End Function

        Private Sub Build()
            If _update > 0 Then Return
            _building = True
            Try
                AllNodes.Clear() : _roots.Clear()
                Dim list = Rows()
                PopulateColumns()
                Dim byKey As New Dictionary(Of String, TreeListNode)
                Dim pending As New List(Of TreeListNode)
                If list IsNot Nothing Then
                    For Each r In list
                        Dim n As New TreeListNode(Me, r, Nothing)
                        pending.Add(n)
                        Dim k = Convert.ToString(n.GetValue(KeyFieldName))
                        If Not byKey.ContainsKey(k) Then byKey(k) = n
                    Next
                End If
                ' second pass: attach children (a node is recreated with its parent so ParentNode is set)
                Dim final As New Dictionary(Of TreeListNode, TreeListNode)
                Dim make As Func(Of TreeListNode, TreeListNode) = Nothing
                make = Function(n As TreeListNode) As TreeListNode
                           Dim existing As TreeListNode = Nothing
                           If final.TryGetValue(n, existing) Then Return existing
                           final(n) = Nothing
                           Dim pv = n.GetValue(ParentFieldName)
                           Dim parentRaw As TreeListNode = Nothing
                           Dim isRoot = pv Is Nothing OrElse IsDBNull(pv) OrElse (RootValue IsNot Nothing AndAlso Convert.ToString(pv) = Convert.ToString(RootValue)) _
                                        OrElse Not byKey.TryGetValue(Convert.ToString(pv), parentRaw) OrElse parentRaw Is n
                           Dim parent As TreeListNode = Nothing
                           If Not isRoot Then parent = make(parentRaw)
                           Dim node As New TreeListNode(Me, n.Row, parent)
                           final(n) = node
                           If parent Is Nothing Then _roots.Add(node) Else parent.Nodes.Add(node)
                           AllNodes.Add(node)
                           Return node
                       End Function
                For Each n In pending : make(n) : Next
                _tree.BeginUpdate()
                _tree.Nodes.Clear()
                For Each n In _roots : _tree.Nodes.Add(MakeView(n)) : Next
                _tree.EndUpdate()
            Finally
                _building = False
            End Try
            If _roots.Count > 0 Then FocusedNode = _roots(0)
        End Sub

        ''' <summary>A column per field of the data source, when there are none yet.</summary>
        Public Sub PopulateColumns()
            Dim list = Rows()
            If list Is Nothing OrElse Columns.Count > 0 Then Return
            For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(list)
                Columns.Add(New TreeListColumn() With {.FieldName = p.Name, .Caption = p.Name, .Name = "col" & p.Name})
            Next
        End Sub

        ''' <summary>Shows a node added after the tree was built.</summary>
        Friend Sub AttachNode(ByVal n As TreeListNode)
            AllNodes.Add(n)
            If n.ParentNode Is Nothing Then
                If Not _roots.Contains(n) Then _roots.Add(n)
                _tree.Nodes.Add(MakeView(n))
            ElseIf n.ParentNode.View IsNot Nothing Then
                n.ParentNode.View.Nodes.Add(MakeView(n))
            End If
        End Sub

        Private Function MakeView(ByVal n As TreeListNode) As TreeNode
            Dim tn As New TreeNode() With {.Tag = n}
            n.View = tn
            StyleView(n)
            For Each c In n.Nodes : tn.Nodes.Add(MakeView(c)) : Next
            Return tn
        End Function

        Private Sub StyleView(ByVal n As TreeListNode)
            ' DevExpress shows one cell per visible column; here the whole row becomes one
            ' TreeView label. The label joins the display texts of the visible columns, in
            ' collection order, with three spaces and drops the empty ones, so the values "a",
            ' empty and "c" give "a   c".
            n.View.Text = String.Join("   ", Columns.Where(Function(c) c.Visible).Select(Function(c) n.GetDisplayText(c.FieldName)).Where(Function(s) s <> ""))
            ' NodeCellStyle is raised once per node, for the first visible column only (Nothing
            ' when no column is visible), and its colors and font style the whole label.
            ' DevExpress raises it for each cell.
            Dim a As New GetCustomNodeCellStyleEventArgs(n, Columns.FirstOrDefault(Function(c) c.Visible))
            RaiseEvent NodeCellStyle(Me, a)
            n.View.BackColor = If(a.Appearance.Options.UseBackColor, a.Appearance.BackColor, Color.Empty)
            n.View.ForeColor = If(a.Appearance.Options.UseForeColor, a.Appearance.ForeColor, Color.Empty)
            n.View.NodeFont = If(a.Appearance.HasFont, a.Appearance.GetFont(_tree.Font), Nothing)
        End Sub

        Friend Sub RefreshTexts()
            If _building Then Return
            For Each n In AllNodes
                If n.View IsNot Nothing Then StyleView(n)
            Next
        End Sub

        Friend Sub RefreshNode(ByVal n As TreeListNode)
            If n.View IsNot Nothing Then StyleView(n)
        End Sub

        Public Property FocusedNode As TreeListNode
            Get
                Return If(_tree.SelectedNode Is Nothing, Nothing, TryCast(_tree.SelectedNode.Tag, TreeListNode))
            End Get
            Set(value As TreeListNode)
                _tree.SelectedNode = If(value Is Nothing, Nothing, value.View)
            End Set
        End Property

        Private _lastFocused As TreeListNode

        Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)
            Dim n = FocusedNode
            Dim old = _lastFocused
            _lastFocused = n
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, n))
            RaiseEvent AfterFocusNode(Me, New NodeEventArgs(n))
        End Sub

        Private Sub Tree_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            OnMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            Dim hit = _tree.GetNodeAt(e.Location)
            Dim node = If(hit Is Nothing, Nothing, TryCast(hit.Tag, TreeListNode))
            Dim menu As New DevExpress.XtraTreeList.Menu.TreeListNodeMenu(Me, node)
            Dim a As New PopupMenuShowingEventArgs(menu, e.Location)
            RaiseEvent PopupMenuShowing(Me, a)
            If a.Allow AndAlso a.Menu IsNot Nothing AndAlso a.Menu.Items.Count > 0 Then a.Menu.ShowPopup(_tree, e.Location)
        End Sub

        Public Function FindNode(ByVal match As Predicate(Of TreeListNode)) As TreeListNode
            Return AllNodes.FirstOrDefault(Function(n) match(n))
        End Function

        Public Function FindNodeByKeyID(ByVal key As Object) As TreeListNode
            Return AllNodes.FirstOrDefault(Function(n) Convert.ToString(n.GetValue(KeyFieldName)) = Convert.ToString(key))
        End Function

        Public Function FindNodeByFieldValue(ByVal fieldName As String, ByVal value As Object) As TreeListNode
            Return AllNodes.FirstOrDefault(Function(n) Convert.ToString(n.GetValue(fieldName)) = Convert.ToString(value))
        End Function

        Public Sub ExpandAll()
            _tree.ExpandAll()
        End Sub

        Public Sub CollapseAll()
            _tree.CollapseAll()
        End Sub

        ''' <summary>
        ''' This does nothing in this stub, whereas DevExpress resizes the columns to fit their
        ''' contents.
        ''' </summary>
        Public Sub BestFitColumns()
        End Sub

        ''' <summary>
        ''' This does nothing here. DevExpress uses it to finish the control's initialization at
        ''' once, while this stub already builds its nodes whenever DataSource is set.
        ''' </summary>
        Public Sub ForceInitialize()
        End Sub

        Public Sub RefreshDataSource()
            Build()
        End Sub

        Public Sub BeginUpdate()
            _update += 1
        End Sub

        Public Sub EndUpdate()
            If _update > 0 Then _update -= 1
            If _update = 0 Then Build()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _update += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub
    End Class

End Namespace

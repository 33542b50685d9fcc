' Lets a user browse maps and their saved views in a tree, run a map's query with the current
' filters into a grid, and save or delete grid layouts as named views. Two background workers do
' the loading: bwTreeMapas fills TreeMapas and TreeVistas for the tree, and bwGridMapa fills the
' Mapa field for the result grid. Each worker's completion handler binds its data on the UI
' thread. Tree nodes have three levels: families at level 0, maps at level 1, views at level 2.
' Each handler reads family, map and view names from the focused node's level. FiltroAplicado is
' shared: focusing a node sets it, applying filters updates it, and saving a view stores it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Nodes
Imports BETRACEDLL

Partial Public Class FormMapas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Saves the grid's current layout as a named view of the focused map or view. Root family
    ''' nodes are rejected. A view node takes its family from its parent node.
    ''' </summary>
    Private Sub btnGravar_Click(sender As System.Object, e As System.EventArgs) Handles btnGravar.Click

        ' FocusedNode is dereferenced without a Nothing check, so a node must already be focused
        ' when the button is pressed.
        If tlMapas.FocusedNode.Level = 0 Then
            MsgBox("Selecione um mapa")
            Exit Sub
        End If

        Dim Familia As String = String.Empty
        Dim NomeMapa As String = String.Empty
        If tlMapas.FocusedNode.Level = 1 Then
            Familia = tlMapas.FocusedNode.Item("col_familia")
            NomeMapa = tlMapas.FocusedNode.Item("col_mapa")
        ElseIf tlMapas.FocusedNode.Level = 2 Then
            Familia = tlMapas.FocusedNode.ParentNode.Item("col_familia")
            ' On view nodes, col_familia holds the map name and col_mapa holds the view name;
            ' tlMapas_PopupMenuShowing reads them the same way.
            NomeMapa = tlMapas.FocusedNode.Item("col_familia")
        End If

        Dim inputArgs As New XtraInputBoxArgs()
        inputArgs.Caption = "Guardar Vista"
        inputArgs.Prompt = "Vista a guardar"
        inputArgs.DefaultButtonIndex = 0

        ' An editable lookup lists the map's existing views. AcceptEditorTextAsNewValue lets the
        ' user type a new name or pick an existing one.
        Dim glue As New GridLookUpEdit
        glue.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        glue.Properties.ShowFooter = False
        glue.Properties.View.OptionsCustomization.AllowColumnMoving = False
        glue.Properties.View.OptionsCustomization.AllowFilter = False
        glue.Properties.View.OptionsView.EnableAppearanceEvenRow = True
        glue.Properties.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        glue.Properties.View.OptionsView.ShowFooter = False
        glue.Properties.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Default
        glue.Properties.View.OptionsView.ShowGroupPanel = False
        glue.Properties.View.OptionsView.ShowIndicator = False
        glue.Properties.View.OptionsBehavior.Editable = True
        glue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        glue.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        glue.Properties.ReadOnly = False
        glue.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.True
        glue.Properties.DataSource() = Class_RstMapa.Vista.getViewByMapa(Familia, NomeMapa)
        glue.Properties.DisplayMember = "col_nome_vista"
        glue.Properties.ValueMember = "col_nome_vista"
        glue.CausesValidation = False

        inputArgs.Editor = glue
        inputArgs.DefaultResponse = glue.EditValue
        glue.Properties.View.BestFitColumns()

        ' Show returns the chosen or typed view name. A blank answer stops the save below.
        Dim Vista = XtraInputBox.Show(inputArgs)

        If String.IsNullOrWhiteSpace(Vista) Then
            MsgBox("Selecione uma vista.")
            Exit Sub
        End If

        Dim v As New Class_RstMapa.Vista
        v.Familia = Familia
        v.NomeMapa = NomeMapa
        v.NomeVista = Vista
        ' Stores the WHERE clause last applied through btnAplicarFiltros_Click or loaded from the
        ' focused node, so the view keeps its filter.
        v.FiltroAplicado = FiltroAplicado

        Dim ms As New System.IO.MemoryStream
        ' The layout is written to memory, rewound to the start, and read back as text. Without
        ' the Seek, ReadToEnd would start at the end and return nothing.
        Me.gc_gvMapa.SaveLayoutToStream(ms)
        ms.Seek(0, System.IO.SeekOrigin.Begin)
        Dim sr As New System.IO.StreamReader(ms)
        v.StreamSettings = sr.ReadToEnd
        If Not v.Grava Then
            MsgBox("ERROR: " & v.Message, MsgBoxStyle.Critical, "BE TRACE")
            Exit Sub
        End If

        ' Reloads the tree so the saved view appears as a level-2 node.
        carregarMapas()

    End Sub

    ''' <summary>
    ''' Fills the header fields for the newly focused node and loads its filters. Family roots only
    ''' set the family.
    ''' </summary>
    Private Sub tlMapas_AfterFocusNode(sender As Object, e As DevExpress.XtraTreeList.NodeEventArgs) Handles tlMapas.AfterFocusNode
        Dim Level As Integer = e.Node.Level

        Dim Familia As String = String.Empty
        Dim NomeMapa As String = String.Empty

        If Level = 0 Then
            ' Root nodes are families, so their key column col_mapa carries the family name.
            Familia = tlMapas.FocusedNode.Item("col_mapa")
        ElseIf Level = 1 Then
            Familia = tlMapas.FocusedNode.Item("col_familia")
            NomeMapa = tlMapas.FocusedNode.Item("col_mapa")
            ' A DBNull filter becomes an empty string, so FiltroAplicado is never DBNull.
            FiltroAplicado = If(IsDBNull(tlMapas.FocusedNode.Item("col_filtro_aplicado")), String.Empty, tlMapas.FocusedNode.Item("col_filtro_aplicado"))
        ElseIf Level = 2 Then
            Familia = tlMapas.FocusedNode.ParentNode.Item("col_familia")
            NomeMapa = tlMapas.FocusedNode.Item("col_familia")
            FiltroAplicado = If(IsDBNull(tlMapas.FocusedNode.Item("col_filtro_aplicado")), String.Empty, tlMapas.FocusedNode.Item("col_filtro_aplicado"))
        End If

        ' Clears the previous map's state before the new family, name and id are shown.
        LimparMapa()

        Me.glueFamilia.EditValue = Familia
        Me.txtNomeMapa.EditValue = NomeMapa
        Me.txtIdMapa.Text = tlMapas.FocusedNode.Item("col_id")

        If Level > 0 Then
            CarregarFiltros(Familia, NomeMapa)
            ' Filters load only for maps and views. This uses the FiltroAplicado just read from
            ' the node.
            CarregarFiltrosView(FiltroAplicado)
        End If

    End Sub

    ''' <summary>
    ''' Restores a grid layout from text saved by btnGravar_Click. The string is converted to ASCII
    ''' bytes because RestoreLayoutFromStream reads from a stream.
    ''' </summary>
    Private Sub AplicarLayoutMapa(Layout As String)
        Dim Buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(Layout)
        Dim ms As New IO.MemoryStream(Buffer)
        Me.gc_gvMapa.RestoreLayoutFromStream(ms)

    End Sub

    ''' <summary>
    ''' Offers a context menu only on view nodes. The menu has a header with the node's path and an
    ''' "Eliminar" item.
    ''' </summary>
    Private Sub tlMapas_PopupMenuShowing(sender As Object, e As DevExpress.XtraTreeList.PopupMenuShowingEventArgs) Handles tlMapas.PopupMenuShowing

        If TypeOf e.Menu Is DevExpress.XtraTreeList.Menu.TreeListNodeMenu Then

            ' Right-clicking moves focus to the clicked node first, so the names read below come
            ' from that node.
            tlMapas.FocusedNode = DirectCast(e.Menu, DevExpress.XtraTreeList.Menu.TreeListNodeMenu).Node
            Dim Level As Integer = tlMapas.FocusedNode.Level
            If Level <> 2 Then
                e.Allow = False
                Exit Sub
            End If

            Dim Familia As String = String.Empty
            Dim NomeMapa As String = String.Empty
            Dim NomeVista As String = String.Empty

            If Level = 0 Then
                Familia = tlMapas.FocusedNode.Item("col_mapa")
            ElseIf Level = 1 Then
                Familia = tlMapas.FocusedNode.Item("col_familia")
                NomeMapa = tlMapas.FocusedNode.Item("col_mapa")
            ElseIf Level = 2 Then
                Familia = tlMapas.FocusedNode.ParentNode.Item("col_familia")
                NomeMapa = tlMapas.FocusedNode.Item("col_familia")
                NomeVista = tlMapas.FocusedNode.Item("col_mapa")
            End If

            ' Builds the path shown as the header. For example, family "F", map "M" and view "V"
            ' give "F > M > V". An empty map name leaves just "F".
            Dim Titulo = Familia & If(String.IsNullOrWhiteSpace(NomeMapa), "", " > " & NomeMapa & If(String.IsNullOrWhiteSpace(NomeVista), "", " > " & NomeVista))
            Dim TitleItem As New DevExpress.Utils.Menu.DXMenuHeaderItem()
            TitleItem.Caption = Titulo
            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(TitleItem)

            Dim ItemEliminar As New DevExpress.Utils.Menu.DXMenuItem("Eliminar", New EventHandler(AddressOf tlMapas_Eliminar))
            ' The path travels in Tag so tlMapas_Eliminar can split it back into its names.
            ItemEliminar.Tag = Titulo
            ItemEliminar.BeginGroup = True
            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(ItemEliminar)

        End If

    End Sub

    ''' <summary>
    ''' Splits the menu item's path back into family, map and view, then asks the user to confirm.
    ''' spl(1) needs at least one " &gt; " in the path.
    ''' </summary>
    Private Sub tlMapas_Eliminar(sender As Object, e As EventArgs)

        Dim Titulo As String = sender.tag
        Dim spl = Split(Titulo, " > ")
        Dim Familia As String = spl(0)
        Dim NomeMapa As String = spl(1)
        Dim NomeVista As String = String.Empty
        ' A path with only two parts has no spl(2). The exception is swallowed, so NomeVista stays
        ' empty.
        Try
            NomeVista = spl(2)
        Catch ex As Exception

        End Try


        XtraMessageBox.Show(Me.LookAndFeel, "Pretende eliminar '" & Titulo & "'?", "BE TRACE", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

    End Sub

    ''' <summary>
    ''' Reloads the tree whenever the checkbox changes. bwTreeMapas_DoWork reads the checkbox to
    ''' decide which users' views to fetch.
    ''' </summary>
    Private Sub chkMostrarTodos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMostrarTodos.CheckedChanged
        carregarMapas()
    End Sub

    ''' <summary>
    ''' Styles nodes by level: families bold, maps peach, and views tinted only when col_user
    ''' matches the logged-in user.
    ''' </summary>
    Private Sub tlMapas_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlMapas.NodeCellStyle

        Dim node As TreeListNode = e.Node
        Dim level As Integer = node.Level
        If level = 0 Then
            e.Appearance.FontStyleDelta = FontStyle.Bold
        ElseIf level = 1 Then
            e.Appearance.BackColor = Color.PeachPuff
        ElseIf level = 2 Then
            If node("col_user") = Class_RstGlobais.GlobalUtilizador Then
                e.Appearance.BackColor = Color.Beige
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the focused map's query with the WHERE clause from aplicarFiltros and applies the
    ''' focused node's layout.
    ''' </summary>
    Private Sub btnAplicarFiltros_Click(sender As System.Object, e As System.EventArgs) Handles btnAplicarFiltros.Click

        Dim Select_ As String = String.Empty

        If Not tlMapas.FocusedNode Is Nothing Then
            If tlMapas.FocusedNode.Level = 2 Then
                ' Views have no query of their own, so the parent map's col_query is used.
                Select_ = tlMapas.FocusedNode.ParentNode.Item("col_query")
            ElseIf tlMapas.FocusedNode.Level = 1 Then
                Select_ = tlMapas.FocusedNode.Item("col_query")
            Else
                MsgBox("Selecione um mapa ou vista.", MsgBoxStyle.Exclamation, "BE TRACE")
                Exit Sub
            End If
        Else
            MsgBox("Selecione um mapa ou vista.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        Dim Where As String = aplicarFiltros()
        ' The layout comes from the focused node itself. A view therefore shows its own saved
        ' layout on top of its map's query.
        Dim Layout As String = tlMapas.FocusedNode.GetValue("col_layout")

        ' The WHERE text is appended directly to the SELECT. aplicarFiltros returns "ERRO" when
        ' the filters cannot be built, and then the combined string is not run.
        Select_ &= Where

        If Not Where = "ERRO" Then
            CarregarMapa(Select_, Layout)
            ' Remembered so a later btnGravar_Click stores this filter with the view.
            FiltroAplicado = Where
        Else
            If String.IsNullOrWhiteSpace(Where) Then
                CarregarMapa("", Layout)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The button at index 0 acts as a clear button: it closes the popup and empties the date
    ''' column.
    ''' </summary>
    Private Sub glueColunaData_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueColunaData.ButtonClick

        If e.Button.Index = 0 Then
            sender.ClosePopup()
            sender.EditValue = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Adds a header and an "Eliminar Linha" item to row menus in the identifying-columns grid. The
    ''' header shows the focused row's "Coluna | Formulário".
    ''' </summary>
    Private Sub gc_gvColunasIdentificadoras_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvColunasIdentificadoras.PopupMenuShowing
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then

            Dim Coluna As String = String.Empty
            Dim Formulario As String = String.Empty

            Formulario = Me.gc_gvColunasIdentificadoras.GetFocusedRowCellValue("Formulário")
            Coluna = Me.gc_gvColunasIdentificadoras.GetFocusedRowCellValue("Coluna")

            Dim DxTitulo As New DevExpress.Utils.Menu.DXMenuHeaderItem

            DxTitulo.Caption = Coluna & " | " & Formulario

            Dim DxDelete As New DevExpress.Utils.Menu.DXMenuItem("Eliminar Linha", New EventHandler(AddressOf EliminarColunaIdentificadora))
            DxDelete.BeginGroup = True

            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(DxTitulo)
            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(DxDelete)

        End If
    End Sub

    ''' <summary>
    ''' Adds one menu entry per row of ColunasIdent. "Produto" rows load an article and other forms
    ''' load a document. MenuContext receives the form name through Tag.
    ''' </summary>
    Private Sub gc_gvMapa_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvMapa.PopupMenuShowing
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then

            Dim Formulario = String.Empty
            Dim TxtMenu = String.Empty

            For Each rRow As DataRow In ColunasIdent.Rows
                Formulario = rRow("Formulário")
                If Formulario = "Produto" Then
                    TxtMenu = "Carregar Artigo"
                Else
                    TxtMenu = "Carregar Documento"
                End If

                Dim MenuToShow As DevExpress.Utils.Menu.DXMenuItem = New DevExpress.Utils.Menu.DXMenuItem(TxtMenu, New EventHandler(AddressOf MenuContext))
                MenuToShow.Tag = Formulario
                ' A separator is drawn only when the menu already holds items, so the first entry
                ' of an empty menu has none.
                MenuToShow.BeginGroup = DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Count > 0
                DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(MenuToShow)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads a map's view name, id, identifying columns, filters and profiles into the editors.
    ''' </summary>
    Private Sub CarregarDadosMapa(Familia As String, NomeMapa As String)

        Dim Mapa As New Class_RstMapa
        Mapa.Familia = Familia
        Mapa.Nome = NomeMapa
        ' GetView returns a SELECT statement, and the prefix is stripped to leave the view name.
        ' For example, "SELECT * FROM vw_x" becomes "vw_x".
        Mapa.View = Mapa.GetView.Replace("SELECT * FROM ", "")

        Me.glueViews.EditValue = If(String.IsNullOrWhiteSpace(Mapa.View), Nothing, Mapa.View)
        Dim IdMapa = 0
        ' IdMapa starts at 0 and is passed to GetId with the family and name before it is shown.
        Class_RstMapa.GetId(IdMapa, Mapa.Familia, Mapa.Nome)

        Me.txtIdMapa.EditValue = IdMapa

        If Not tlMapas.FocusedNode Is Nothing Then
            ' Family roots and an unfocused tree load with empty names, which clears both grids.
            If tlMapas.FocusedNode.Level <> 0 Then
                CarregarColunasIdentificadoras(Mapa.Familia, Mapa.Nome)
                CarregarFiltros(Mapa.Familia, Mapa.Nome)
            Else
                CarregarColunasIdentificadoras("", "")
                CarregarFiltros("", "")
            End If
        Else
            CarregarColunasIdentificadoras("", "")
            CarregarFiltros("", "")
        End If

        ' Profiles are loaded from the id text just set above.
        CarregarPerfis(txtIdMapa.Text)

    End Sub

    ''' <summary>
    ''' Gives the identifying-columns grid a different editor for each column. "Coluna" lists the
    ''' columns of the view chosen in glueViews, and "Formulário" lists a fixed set of five form
    ''' names.
    ''' </summary>
    Private Sub gc_gvColunasIdentificadoras_CustomRowCellEditForEditing(sender As Object, e As CustomRowCellEditEventArgs) Handles gc_gvColunasIdentificadoras.CustomRowCellEditForEditing

        If e.Column Is gc_gvColunasIdentificadoras.Columns("Coluna") Then

            Dim Tabela As String
            ' The column list is rebuilt from glueViews every time a cell is edited, so changing
            ' the view changes the choices.
            Tabela = CStr(Me.glueViews.EditValue)

            Dim ColunasTabelas As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
            ColunasTabelas.DataSource = BETRACEDLL.Class_RstMapa.GetColunasTabela(Tabela)
            ColunasTabelas.DisplayMember = "Coluna"
            ColunasTabelas.ValueMember = "Coluna"
            ColunasTabelas.NullText = "Selecione uma coluna..."
            ColunasTabelas.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            ColunasTabelas.UseCtrlScroll = True
            ColunasTabelas.ShowFooter = False
            ColunasTabelas.View.OptionsView.ShowFooter = False
            ColunasTabelas.View.OptionsView.ShowIndicator = False
            ColunasTabelas.View.OptionsView.EnableAppearanceEvenRow = True
            ColunasTabelas.View.OptionsView.ShowAutoFilterRow = True
            ' Both editors open with the auto-filter row focused; GLUES_Popup does this.
            AddHandler ColunasTabelas.Popup, AddressOf Me.GLUES_Popup

            e.RepositoryItem = ColunasTabelas

        ElseIf e.Column Is gc_gvColunasIdentificadoras.Columns("Formulário") Then

            Dim dtFormularios As New DataTable
            dtFormularios.Columns.Add("Código")

            Dim newRow As DataRow = dtFormularios.NewRow()
            newRow("Código") = "Encomendas a Fornecedor"
            dtFormularios.Rows.Add(newRow)

            newRow = dtFormularios.NewRow()
            newRow("Código") = "Encomendas de Cliente"
            dtFormularios.Rows.Add(newRow)

            newRow = dtFormularios.NewRow()
            newRow("Código") = "Produto"
            dtFormularios.Rows.Add(newRow)

            newRow = dtFormularios.NewRow()
            newRow("Código") = "Ordens de Fabrico"
            dtFormularios.Rows.Add(newRow)

            newRow = dtFormularios.NewRow()
            newRow("Código") = "Ordens de Montagem"
            dtFormularios.Rows.Add(newRow)

            Dim Formularios As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
            Formularios.DataSource() = dtFormularios
            Formularios.DisplayMember = "Código"
            Formularios.ValueMember = "Código"
            Formularios.NullText = "Selecione um formulário..."
            Formularios.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            Formularios.UseCtrlScroll = True
            Formularios.ShowFooter = False
            Formularios.View.OptionsView.ShowFooter = False
            Formularios.View.OptionsView.ShowIndicator = False
            Formularios.View.OptionsView.EnableAppearanceEvenRow = True
            Formularios.View.OptionsView.ShowAutoFilterRow = True
            AddHandler Formularios.Popup, AddressOf Me.GLUES_Popup


            e.RepositoryItem = Formularios

        End If

    End Sub

    ''' <summary>
    ''' On popup, focuses the auto-filter row's cell for the display column and opens its editor.
    ''' Typing then filters the list straight away.
    ''' </summary>
    Private Sub GLUES_Popup(sender As Object, e As EventArgs)
        Dim glue As GridLookUpEdit = CType(sender, GridLookUpEdit)
        Dim popupView As GridView = CType(glue.Properties.PopupView, GridView)
        popupView.FocusedRowHandle = DevExpress.XtraGrid.GridControl.AutoFilterRowHandle
        popupView.FocusedColumn = popupView.Columns(glue.Properties.DisplayMember)
        popupView.ShowEditor()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. The argument list holds the view name at index 0 and the layout at
    ''' index 1.
    ''' </summary>
    Private Sub bwGridMapa_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwGridMapa.DoWork

        Dim args As List(Of String) = CType(e.Argument, List(Of String))

        Dim View As String = args(0)
        Dim Layout As String = args(1)

        If Not String.IsNullOrWhiteSpace(View) Then
            ' Mapa is a form field read in RunWorkerCompleted. A blank view name leaves the
            ' previous Mapa in place.
            Mapa = Class_RstMapa.GetMapaView(View)
        End If

        ' The layout is passed through unchanged so the completion handler can apply it on the UI
        ' thread.
        e.Result = Layout

    End Sub

    Private Sub bwGridMapa_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwGridMapa.RunWorkerCompleted

        Me.gcMapa.DataSource() = Me.Mapa

        For Each gcColumn As GridColumn In Me.gc_gvMapa.Columns
            ' Names each column after its field so saved layouts can match columns each time the
            ' data is rebound.
            gcColumn.Name = gcColumn.FieldName
        Next

        ' Columns are best-fitted before the layout is applied, so widths saved in a layout take
        ' precedence.
        Me.gc_gvMapa.BestFitColumns()

        AtualizarCaminho()

        Dim Layout As String = e.Result

        If Not String.IsNullOrWhiteSpace(Layout) Then
            AplicarLayoutMapa(Layout)
        End If

        Me.ppGridMapas.Hide()

    End Sub

    Private Sub bwTreeMapas_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwTreeMapas.DoWork

        ' TreeMapas is filtered by the current profile. TreeVistas holds the user's views, or all
        ' views when chkMostrarTodos is checked.
        TreeMapas = Class_RstMapa.GetView(Class_RstGlobais.GlobalIdPerfil)
        TreeVistas = BETRACEDLL.Class_RstMapa.Vista.getVistas(BETRACEDLL.Class_RstGlobais.GlobalUtilizador, Me.chkMostrarTodos.Checked)

    End Sub
    ''' <summary>
    ''' Binds the maps as a self-referencing tree (col_familia points at a parent's col_mapa), hides
    ''' the data columns, and grafts each saved view under its map. It then resets every editor.
    ''' </summary>
    Private Sub bwTreeMapas_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwTreeMapas.RunWorkerCompleted

        Me.tlMapas.BeginUpdate()
        Me.tlMapas.DataSource() = Me.TreeMapas
        Me.tlMapas.RootValue = Nothing
        Me.tlMapas.ParentFieldName = "col_familia"
        Me.tlMapas.KeyFieldName = "col_mapa"
        Me.tlMapas.Columns("col_familia").Visible = False
        Me.tlMapas.Columns("col_query").Visible = False
        Me.tlMapas.Columns("col_vista").Visible = False
        Me.tlMapas.Columns("col_layout").Visible = False
        Me.tlMapas.Columns("col_user").Visible = False
        Me.tlMapas.Columns("col_col_identificadora").Visible = False
        Me.tlMapas.Columns("col_formulario").Visible = False
        Me.tlMapas.Columns("col_filtro_aplicado").Visible = False
        Me.tlMapas.Columns("col_id").Visible = False
        Me.tlMapas.BestFitColumns()
        Me.tlMapas.EndUpdate()
        ' Forces nodes to be created now, so the FindNode calls below find the freshly bound map
        ' nodes.
        Me.tlMapas.ForceInitialize()

        For Each v In TreeVistas
            ' Finds the view's map by name. Views whose map is not in the tree are skipped.
            Dim Node = tlMapas.FindNode(Function(nd) nd("col_mapa") = v.NomeMapa)
            If Not Node Is Nothing Then
                ' The values follow the column order. The view is added as a child node, with its
                ' map name and view name in the first two cells, its layout and owner, its filter,
                ' and its parent map's col_id.
                Node.Nodes.Add({v.NomeMapa, v.NomeVista, "", "", v.StreamSettings, v.User, "", "", v.FiltroAplicado, Node("col_id")})
            End If
        Next
        Me.tlMapas.ExpandAll()

        ' Leaves no filter or map selected after a reload, so the user must focus a node again.
        Me.tnpFiltros.Clear()
        Me.glueColunaData.EditValue = Nothing
        Me.dtpDataInicio.EditValue = Nothing
        Me.dtpDataFim.EditValue = Nothing
        Me.glueFamilia.EditValue = Nothing
        Me.txtIdMapa.EditValue = 0
        Me.txtNomeMapa.EditValue = ""
        Me.glueViews.EditValue = Nothing
        Me.gcFiltros.DataSource = Nothing

        Me.ppTreeMapas.Hide()

    End Sub

End Class

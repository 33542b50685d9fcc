' Shows where stock sits for an SSCC or an article, drilling down from warehouses to locations to
' the SSCCs in the focused location, each level in its own DevExpress tile view. A scan or typed
' code goes through ValidarSSCC, which fills the detail labels and then loads warehouses,
' locations and SSCCs in that order. Each level reads the row focused in the level above, and the
' location label set by carregarSSCC decides which warehouse and location get focus. Clearing a
' level also clears every level below it, so no grid keeps rows from an older selection. The form
' can also print the SSCC's label, split part of its quantity into a new SSCC, and open stock
' maintenance.
Imports Eticadata.ERP
Imports BETRACEDLL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class FormConsultaStock


#Region "Declarações"
    Dim criar As Boolean = False
    Dim alterar As Boolean = False
    Dim eliminar As Boolean = False

#End Region

#Region "Funções"
    Private Sub CarregarArtigos()
        ' DisplayMember and ValueMember are both Codigo, so glueArtigos.EditValue holds the
        ' article code that the stock queries below read.
        glueArtigos.Properties.DataSource = Class_RstArtigo.GetLista(False)
        glueArtigos.Properties.DisplayMember = "Codigo"
        glueArtigos.Properties.ValueMember = "Codigo"
        ' PopulateViewColumns builds the view's columns from the list first, so the loop below has
        ' columns to hide; the list must contain Codigo and Descricao, since both are looked up by
        ' name.
        glueArtigos.Properties.PopulateViewColumns()
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In gluevArtigos.Columns
            If column.FieldName <> "Codigo" AndAlso column.FieldName <> "Descricao" Then
                column.Visible = False
            End If
        Next

        gluevArtigos.Columns("Codigo").Caption = "Código"
        gluevArtigos.Columns("Descricao").Caption = "Descrição"
        gluevArtigos.BestFitColumns()
    End Sub

    Private Sub CarregarMaquinas()
        glueMaquinas.Properties.DataSource = Class_RstMaquina.getLista(0)
        glueMaquinas.Properties.DisplayMember = "Codigo"
        glueMaquinas.Properties.ValueMember = "Codigo"
        glueMaquinas.Properties.PopulateViewColumns()

        ' Only code, description and warehouse stay visible; every other column in the machine
        ' list is hidden.
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In gluevMaquinas.Columns
            If column.FieldName <> "Codigo" AndAlso column.FieldName <> "Descricao" AndAlso column.FieldName <> "Armazem" Then
                column.Visible = False
            End If
        Next

        gluevMaquinas.Columns("Codigo").Caption = "Código"
        gluevMaquinas.Columns("Descricao").Caption = "Descrição"
        gluevMaquinas.Columns("Armazem").Caption = "Armazém"

        gluevMaquinas.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Limpa a informação do formulário.
    ''' </summary>
    Private Sub Limpar(Optional sender As Control = Nothing)
        ' Clears all three grids, because LimparArmazens cascades down to locations and SSCCs.
        LimparArmazens()

        If sender IsNot txtSSCC Then
            txtSSCC.EditValue = Nothing
            If (sender IsNot glueArtigos) Then
                glueArtigos.EditValue = Nothing
            End If
        End If

        ' The stock labels are reset to 0, not blanked, so they still show a number when nothing
        ' is loaded.
        lblStockTotalArtigo.Text = 0
        lblStockTotalSSCC.Text = 0
        lblStockDisponivelSSCC.Text = 0
        lblStockDisponivelArtigo.Text = 0


        lblLote.Text = String.Empty
        glueMaquinas.EditValue = Nothing
        txtDocumento.EditValue = Nothing
        lblDescricao.Text = String.Empty
        lblDataProducao_Val.Text = String.Empty
        lblDataValidade_Val.Text = String.Empty
        lblLocalizacao_Val.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Each Limpar* method also clears the level below it, so one call on a higher grid resets the
    ''' whole drill-down.
    ''' </summary>
    Private Sub LimparArmazens()
        gcArmazens.DataSource = Nothing
        gc_tvArmazens.Columns.Clear()
        LimparLocalizacoes()
    End Sub

    Private Sub LimparLocalizacoes()
        gcLocalizacoes.DataSource = Nothing
        gc_tvLocalizacoes.Columns.Clear()
        LimparSSCCs()
    End Sub

    Private Sub LimparSSCCs()
        gcSSCC.DataSource = Nothing
        gc_tvSSCC.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Loads warehouse stock for a single SSCC rather than for an article, and then loads its
    ''' locations.
    ''' </summary>
    Private Sub CarregarArmazem(sscc As String)
        gcArmazens.DataSource = Class_RstSSCC.GetStockArmazemBySSCCView(sscc)
        ' Tile template elements 0 and 1 are bound by column name after the data source changes,
        ' because the columns are rebuilt from the new view.
        TryCast(gc_tvArmazens.TileTemplate.Item(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvArmazens.Columns("Código")
        TryCast(gc_tvArmazens.TileTemplate.Item(1), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvArmazens.Columns("Stock")
        gc_tvArmazens.MoveFirst()
        refreshTileView(gc_tvArmazens)

        CarregarLocalizacao(sscc)
    End Sub

    Private Sub CarregarLocalizacao(sscc As String)
        gcLocalizacoes.DataSource = Class_RstSSCC.GetStockLocalizacoesBySSCCView(sscc)
        TryCast(gc_tvLocalizacoes.TileTemplate.Item(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvLocalizacoes.Columns("Código")
        TryCast(gc_tvLocalizacoes.TileTemplate.Item(1), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvLocalizacoes.Columns("Stock")
        gc_tvLocalizacoes.MoveFirst()

        refreshTileView(gc_tvLocalizacoes)

        ' carregarSSCC reads txtSSCC, not the sscc parameter, so the text box must already hold
        ' the same code.
        carregarSSCC()
    End Sub

    ''' <summary>
    ''' An empty maquina loads stock for the article alone; a non-empty one is passed through to
    ''' filter the same query.
    ''' </summary>
    Private Sub CarregarArmazens(Optional maquina As String = "")
        Dim artigo = CStr(glueArtigos.EditValue)

        gcArmazens.DataSource = Class_RstSSCC.GetStockArmazemByArtigoView(artigo, maquina)
        TryCast(gc_tvArmazens.TileTemplate.Item(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvArmazens.Columns("Código")
        ' The article views place their values in template elements 0, 2 and 4, unlike the
        ' per-SSCC views, which use 0 and 1.
        TryCast(gc_tvArmazens.TileTemplate.Item(2), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvArmazens.Columns("StockTotal")
        TryCast(gc_tvArmazens.TileTemplate.Item(4), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvArmazens.Columns("StockDisponivel")
        ' Focus is cleared first so that no warehouse is highlighted unless the one holding the
        ' current SSCC's location is found below.
        gc_tvArmazens.FocusInvalidRow()

        Dim locsel = lblLocalizacao_Val.Text
        ' lblLocalizacao_Val is set by carregarSSCC; the warehouse code is derived from that
        ' location so the matching tile can be focused.
        Dim armsel = Class_RstLocalizacao.GetCodArmazem(locsel)

        Dim armrowhandle = gc_tvArmazens.LocateByValue("Código", armsel)

        If gc_tvArmazens.IsValidRowHandle(armrowhandle) Then
            gc_tvArmazens.FocusedRowHandle = armrowhandle
        End If

        refreshTileView(gc_tvArmazens)
        ' The lists below the warehouse level are stale once the warehouses reload, so they are
        ' cleared until a warehouse is chosen.
        LimparLocalizacoes()
    End Sub

    Private Sub CarregarLocalizacoes()
        ' Reads the focused warehouse, so this must run after CarregarArmazens has focused one;
        ' with none focused, the warehouse passed is empty.
        Dim armazem = CStr(gc_tvArmazens.GetFocusedRowCellValue("Código"))
        Dim artigo = CStr(glueArtigos.EditValue)


        gcLocalizacoes.DataSource = Class_RstSSCC.GetStockLocalizacoesByArmazemView(armazem, artigo)
        TryCast(gc_tvLocalizacoes.TileTemplate.Item(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvLocalizacoes.Columns("Código")
        TryCast(gc_tvLocalizacoes.TileTemplate.Item(2), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvLocalizacoes.Columns("StockTotal")
        TryCast(gc_tvLocalizacoes.TileTemplate.Item(4), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvLocalizacoes.Columns("StockDisponivel")
        gc_tvLocalizacoes.FocusInvalidRow()

        ' The location shown for the scanned SSCC is focused if it appears in this warehouse;
        ' otherwise no location is focused.
        Dim locsel = lblLocalizacao_Val.Text
        Dim locrowhandle = gc_tvLocalizacoes.LocateByValue("Código", locsel)

        If gc_tvLocalizacoes.IsValidRowHandle(locrowhandle) Then
            gc_tvLocalizacoes.FocusedRowHandle = locrowhandle
        End If
        refreshTileView(gc_tvLocalizacoes)
        LimparSSCCs()
    End Sub

    Private Sub CarregarSSCCs()
        Dim armazem = CStr(gc_tvArmazens.GetFocusedRowCellValue("Código"))
        Dim localizacao = CStr(gc_tvLocalizacoes.GetFocusedRowCellValue("Código"))
        Dim artigo = CStr(glueArtigos.EditValue)
        ' Without both a focused warehouse and a focused location there is no valid filter, so the
        ' whole drill-down is cleared and nothing is loaded.
        If (String.IsNullOrWhiteSpace(armazem) OrElse String.IsNullOrWhiteSpace(localizacao)) Then
            LimparArmazens()
            Return
        End If
        gcSSCC.DataSource = Class_RstSSCC.GetView(armazem, localizacao, artigo)
        TryCast(gc_tvSSCC.TileTemplate.Item(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSSCC.Columns("SSCC")
        ' Template elements 0, 3, 5 and 6 show the SSCC code, current quantity, lot and state.
        TryCast(gc_tvSSCC.TileTemplate.Item(3), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSSCC.Columns("Qtd. Atual")
        TryCast(gc_tvSSCC.TileTemplate.Item(5), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSSCC.Columns("Lote")
        TryCast(gc_tvSSCC.TileTemplate.Item(6), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSSCC.Columns("Estado")
        gc_tvSSCC.FocusInvalidRow()

        ' The tile for the SSCC in the text box gets focus, so the scanned pallet stands out among
        ' the others in its location.
        Dim sscc = CStr(txtSSCC.EditValue)
        Dim ssccrowhandle = gc_tvSSCC.LocateByValue("SSCC", sscc)

        If gc_tvSSCC.IsValidRowHandle(ssccrowhandle) Then
            gc_tvSSCC.FocusedRowHandle = ssccrowhandle
        End If

        refreshTileView(gc_tvSSCC)
    End Sub

    Private Sub ValidarSSCC()
        ' Passing txtSSCC keeps the typed code and the article while the labels and grids are
        ' reset before the new lookup.
        Limpar(txtSSCC)
        If String.IsNullOrWhiteSpace(txtSSCC.EditValue) Then
            Exit Sub
        End If

        Dim ssccScan = CStr(txtSSCC.EditValue)

        ' Codes of 18 or more characters go through ValidaSSCC, and codes of 9 or fewer are read
        ' as a numeric id and turned into an SSCC. For example, "12345" becomes
        ' GetSsccById(12345). Codes of 10 to 17 characters are used as typed.
        If ssccScan.Length >= 18 Then
            txtSSCC.EditValue = Class_RstGlobais.ValidaSSCC(txtSSCC.EditValue)
        ElseIf ssccScan.Length <= 9 Then
            txtSSCC.EditValue = obj_RstMovSSCC.GetSsccById(CInt(ssccScan))
        End If
        ' Selecting the text lets the next scan overwrite it without clearing the box first.
        txtSSCC.SelectAll()


        ' The order matters: carregarSSCC sets the article and location label that
        ' CarregarArmazens reads, CarregarLocalizacoes reads the warehouse focused by that call,
        ' and CarregarSSCCs reads the focused location.
        carregarSSCC()
        CarregarArmazens()
        CarregarLocalizacoes()
        CarregarSSCCs()

    End Sub

    Private Function carregarSSCC() As Boolean
        Dim sscc = CStr(txtSSCC.EditValue)
        Dim msscc = obj_RstMovSSCC.GetDados(sscc)
        ' A blank SSCC field in the returned data means the code was not found; the form is then
        ' cleared entirely and False is returned.
        If String.IsNullOrWhiteSpace(msscc.Ia00_SSCC) Then
            MsgBox("SSCC não existe.")
            Limpar()
            Return False
        Else

            ' Setting the article lookup here lets the article-based loaders that follow in
            ' ValidarSSCC query the right article.
            glueArtigos.EditValue = msscc.Codigo
            lblDescricao.Text = msscc.Descricao

            lblStockTotalSSCC.Text = msscc.QtdActual
            lblStockTotalArtigo.Text = Class_RstArtigo.getStockTotalArtigo(msscc.Codigo)

            lblStockDisponivelSSCC.Text = Class_RstArtigo.getStockDisponivelSSCC(msscc.Codigo, msscc.Ia00_SSCC)
            lblStockDisponivelArtigo.Text = Class_RstArtigo.getStock(msscc.Codigo)

            lblLote.Text = msscc.Ia10_Lote
            lblDataProducao_Val.Text = msscc.Ia11_DataProducao
            ' The expiry date comes from the article's lot and is shown as dd/MM/yyyy.
            Dim datatemp = CDate(obj_RstMovLotes.ProcuraValidade(msscc.Codigo, msscc.Ia10_Lote, Nothing, Nothing))
            lblDataValidade_Val.Text = datatemp.ToString("dd/MM/yyyy")
            lblLocalizacao_Val.Text = Class_RstSSCC.GetLocalizacao(msscc.Ia00_SSCC)

            ' Printing is disabled for an annulled SSCC.
            btnImprimir.Enabled = Not msscc.Anulado
            Return True
        End If

    End Function

    ''' <summary>
    ''' Re-running every row makes ItemCustomize repaint each tile, which moves the highlight to the
    ''' newly focused row; a view with no rows is left as is.
    ''' </summary>
    Private Sub refreshTileView(tileview As DevExpress.XtraGrid.Views.Tile.TileView)
        For i = 0 To tileview.RowCount - 1
            tileview.RefreshRow(i)
        Next
    End Sub

    ''' <summary>
    ''' Focuses the given tile and repaints all tiles so that only that tile keeps the highlight.
    ''' </summary>
    Private Sub ssccClicado(handle As Integer)
        gc_tvSSCC.FocusedRowHandle = handle
        refreshTileView(gc_tvSSCC)
    End Sub

#End Region

#Region "Eventos Form"
    Private Sub FormConsultaStock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Everything is cleared before the lookup lists are filled, so the form opens with no
        ' selection.
        Limpar()
        CarregarArtigos()
        CarregarMaquinas()
    End Sub

    Private Sub FormConsultaStock_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.WindowState = FormWindowState.Maximized
        ' Focus goes to the SSCC box so a scan can be entered straight away.
        txtSSCC.Focus()
    End Sub

    Private Sub FormConsultaStock_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ''Automatização para fix do problema do garbage collector na gestao do objecto formulario relativamente aos eventos dos objectos recriados quando se usa o formulario modalmente ou nao
        Me.Dispose()
    End Sub

#End Region

#Region "Eventos Botoes"

    ''' <summary>
    ''' The label is printed for the code in txtSSCC, not for the focused SSCC tile, and the label
    ''' form is shown afterwards.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Dim sscc = CStr(txtSSCC.EditValue)
        If String.IsNullOrWhiteSpace(sscc) Then
            MsgBox("Selecione um SSCC.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        Dim cls As New Obj_RstImpressao
        cls.ImprimeEtiquetaEnt(False, sscc, Class_RstGlobais.GlobalUtilizador, Nothing, Nothing)

        FormEtiqueta1.Show()
    End Sub

    Private Sub btnLimpar_Click(sender As Object, e As EventArgs) Handles btnLimpar.Click
        Limpar()
        txtSSCC.Focus()
    End Sub

    Private Sub btnDividir_Click(sender As Object, e As EventArgs) Handles btnDividir.Click
        Dim input As New XtraInputBoxArgs

        input.Caption = "BE TRACE"
        input.Prompt = "Quantidade a retirar para novo SSCC:"
        input.DefaultButtonIndex = 0

        ' A CalcEdit with an n0 mask takes whole quantities only; the larger fonts and wider
        ' button make it easier to use on touch screens.
        Dim ocalc As New CalcEdit()
        AddHandler ocalc.Popup, AddressOf TXTs_NUMBER_Popup
        ocalc.Font = New Font(ocalc.Font.FontFamily, 24)
        ocalc.Properties.EditMask = "n0"
        ocalc.Properties.Buttons(0).Width = 46
        ocalc.Properties.AppearanceDropDown.Font = New Font(ocalc.Properties.AppearanceDropDown.Font.FontFamily, 30)

        input.LookAndFeel = Me.LookAndFeel
        input.Editor = ocalc

        input.Editor.BorderStyle = BorderStyles.Simple

        Dim quant = 0D
        Try
            ' Cancel or any value that cannot be read as a decimal raises an exception here, which
            ' leaves quant at 0, so nothing is split.
            quant = CDec(XtraInputBox.Show(input).ToString)
        Catch ex As Exception

        End Try

        If quant > 0 Then
            Dim sscc As String = txtSSCC.Text
            Dim ssccnovo = String.Empty
            Dim erro = String.Empty
            Dim clssccscan As New obj_RstMovSSCC
            clssccscan.Ia00_SSCC = sscc
            ' The result comes back through ssccnovo and erro; a blank erro is treated as success,
            ' and the new SSCC then replaces the old one on screen.
            clssccscan.divide(quant, ssccnovo, erro, 0)
            If String.IsNullOrWhiteSpace(erro) Then
                txtSSCC.EditValue = ssccnovo
                carregarSSCC()
            Else
                MsgBox(erro, MsgBoxStyle.Exclamation, "BE TRACE")
            End If

        End If



    End Sub

    ''' <summary>
    ''' Disables the calculator popup buttons whose positions are listed, leaving the rest usable;
    ''' each child control of the popup is cast to SimpleButton.
    ''' </summary>
    Private Sub TXTs_NUMBER_Popup(sender As System.Object, e As EventArgs)
        Dim controls = CType(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls

        Dim listaexcluir = New List(Of Integer)
        listaexcluir.AddRange({2, 3, 4, 5, 13, 22, 23, 24})
        listaexcluir.Add(17)

        For y = 0 To controls.Count - 1
            Dim but = CType(controls(y), SimpleButton)
            If listaexcluir.Contains(y) Then
                but.Enabled = False
            End If
        Next
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
#End Region

#Region "Eventos Glues"
    ''' <summary>
    ''' Controla o click para nao atrapalhar o usuario quando escreve algo no glue TextEdit
    ''' </summary>
    ''' <param name="sender">GridlookupEdit</param>
    ''' <param name="e">evento</param>
    Private Sub GLUES_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueArtigos.ButtonClick, glueMaquinas.ButtonClick
        Dim gl = CType(sender, GridLookUpEdit)
        ' The stock filter uses the machine code when one is chosen and otherwise uses whatever is
        ' typed in the document box.
        Dim doc = CStr(If(String.IsNullOrWhiteSpace(glueMaquinas.EditValue), txtDocumento.EditValue, glueMaquinas.EditValue))
        ' Button 0 only clears the lookup that was clicked; button 2 refreshes the article's stock
        ' labels and reloads the warehouses with the machine or document filter.
        If e.Button.Index = 0 Then
            gl.EditValue = Nothing
        ElseIf e.Button.Index = 2 Then
            Dim artigo = CStr(glueArtigos.EditValue)
            lblStockTotalArtigo.Text = Class_RstArtigo.getStockTotalArtigo(artigo)
            lblStockDisponivelArtigo.Text = Class_RstArtigo.getStock(artigo)
            CarregarArmazens(doc)
        End If

    End Sub

#End Region

    Private Sub txtSSCC_Click(sender As Object, e As EventArgs) Handles txtSSCC.Click
        ' Clearing the box on click makes room for a fresh scan; on leave, ValidarSSCC then runs
        ' with an empty code and stops after clearing.
        txtSSCC.EditValue = Nothing
    End Sub

    Private Sub txtSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSCC.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and leaving the box (txtSSCC_Leave) both run the same validation, so the code
            ' is looked up however the scan ends.
            ValidarSSCC()
        End If
    End Sub

    Private Sub TXTs_INT_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSSCC.KeyPress
        ' A True result from the numeric check marks the key as handled, so that character is not
        ' entered.
        e.Handled = Class_RstGlobais.validaTextBoxsNumeric(sender, e)
    End Sub


    Private Sub gc_tvArmazens_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs) Handles gc_tvArmazens.ItemCustomize
        Dim color As Color = Color.LightYellow
        ' The colour comes from the focused warehouse's code, and orange marks codes that start
        ' with "NC"; tiles that are not focused are reset below, so only the focused tile is
        ' coloured.
        Dim cod = CStr(gc_tvArmazens.GetFocusedRowCellValue("Código"))
        If (Strings.Left(cod, 2) = "NC") Then
            color = Color.Orange
        End If
        With e.Item.AppearanceItem.Normal
            .BackColor = color
            .BackColor2 = Color.White
            .GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
        End With
        With e.Item.AppearanceItem.Pressed
            .BackColor = color
            .BackColor2 = Color.White
            .GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
        End With

        If e.RowHandle <> gc_tvArmazens.FocusedRowHandle Then
            e.Item.AppearanceItem.Normal.Reset()
            e.Item.AppearanceItem.Pressed.Reset()
        End If
    End Sub

    Private Sub gc_tvLocalizacoes_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs) Handles gc_tvLocalizacoes.ItemCustomize
        ' Negative row handles are not data rows, so they are skipped.
        If e.RowHandle < 0 Then
            Return
        End If

        Dim color As Color = Color.LightYellow
        ' Only the focused location is painted with the gradient; every other tile goes back to
        ' its default look.
        If e.RowHandle = gc_tvLocalizacoes.FocusedRowHandle Then
            With e.Item.AppearanceItem.Normal
                .BackColor = color
                .BackColor2 = Color.White
                .GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
            End With
            With e.Item.AppearanceItem.Pressed
                .BackColor = color
                .BackColor2 = Color.White
                .GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
            End With
        Else
            e.Item.AppearanceItem.Normal.Reset()
            e.Item.AppearanceItem.Pressed.Reset()
        End If
    End Sub

    Private Sub gc_tvSSCC_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs) Handles gc_tvSSCC.ItemCustomize
        Dim color As Color = Color.LightYellow
        ' Int32.MinValue is the grid's invalid row handle, meaning no warehouse is focused, so the
        ' lower levels are cleared instead of coloured.
        If gc_tvArmazens.FocusedRowHandle = Int32.MinValue Then
            LimparLocalizacoes()
            LimparSSCCs()
        Else
            Dim cod = CStr(gc_tvArmazens.GetFocusedRowCellValue("Código"))
            Dim Multiplicacao = CBool(gc_tvSSCC.GetRowCellValue(e.Item.RowHandle, "Multiplicação"))
            Dim ContaStock = CBool(gc_tvSSCC.GetRowCellValue(e.Item.RowHandle, "ContaStock"))

            ' Unlike the other views, every SSCC tile is coloured from its own row: ContaStock
            ' with Multiplicação gives light green, ContaStock alone light salmon, Multiplicação
            ' alone light yellow, and neither orange.
            If ContaStock Then
                If Multiplicacao Then
                    color = Color.LightGreen
                Else
                    color = Color.LightSalmon
                End If
            Else
                If Multiplicacao Then
                    color = Color.LightYellow
                Else
                    color = Color.Orange
                End If
            End If

            With e.Item.AppearanceItem.Normal
                .BackColor = color
                .BackColor2 = Color.White
                .GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
            End With
            With e.Item.AppearanceItem.Pressed
                .BackColor = color
                .BackColor2 = Color.White
                .GradientMode = Drawing2D.LinearGradientMode.ForwardDiagonal
            End With
        End If
    End Sub

    Private Sub gc_tvArmazens_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvArmazens.ItemClick
        refreshTileView(gc_tvArmazens)

        Dim sscc = CStr(txtSSCC.EditValue)
        Dim doc = CStr(If(String.IsNullOrWhiteSpace(glueMaquinas.EditValue), txtDocumento.EditValue, glueMaquinas.EditValue))

        ' When an SSCC is loaded, the article is kept; when only a machine or document filter is
        ' set, the article is cleared before the locations are loaded.
        If Not String.IsNullOrWhiteSpace(sscc) Then
        ElseIf Not String.IsNullOrWhiteSpace(doc) Then
            glueArtigos.EditValue = Nothing
        End If

        ' The locations are reloaded for the newly focused warehouse, which also clears the SSCC
        ' level.
        CarregarLocalizacoes()
    End Sub

    Private Sub gc_tvLocalizacoes_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvLocalizacoes.ItemClick
        refreshTileView(gc_tvLocalizacoes)

        Dim sscc = CStr(txtSSCC.EditValue)
        Dim doc = CStr(If(String.IsNullOrWhiteSpace(glueMaquinas.EditValue), txtDocumento.EditValue, glueMaquinas.EditValue))

        If Not String.IsNullOrWhiteSpace(sscc) Then
        ElseIf Not String.IsNullOrWhiteSpace(doc) Then
            glueArtigos.EditValue = Nothing
        End If

        ' The SSCCs are loaded for the focused warehouse and location; if either is missing, the
        ' whole drill-down is cleared.
        CarregarSSCCs()
    End Sub

    Private Sub gc_tvSSCC_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvSSCC.ItemClick
        refreshTileView(gc_tvSSCC)
        ' Only the detail labels are reloaded for the clicked SSCC; the warehouse, location and
        ' SSCC grids keep their current rows.
        Dim sscc = CStr(gc_tvSSCC.GetFocusedRowCellValue("SSCC"))
        txtSSCC.EditValue = sscc
        If Not carregarSSCC() Then

        End If
    End Sub

    Private Sub txtSSCC_Leave(sender As Object, e As EventArgs) Handles txtSSCC.Leave
        ValidarSSCC()
    End Sub

    Private Sub txtSSCC_DoubleClick(sender As Object, e As EventArgs) Handles txtSSCC.DoubleClick
        Class_RstGlobais.callTeclado(sender, True)
    End Sub

    Private Sub btnAcerto_Click(sender As Object, e As EventArgs) Handles btnAcerto.Click
        ' The maintenance form opens for the current SSCC as a non-modal child of the same MDI
        ' parent.
        Dim manutstock As New FormManutencaoStock(txtSSCC.EditValue)

        With manutstock
            .MdiParent = Me.MdiParent
            .Show()
            .BringToFront()
        End With

    End Sub
    ''' <summary>
    ''' The on-screen keyboard is attached to the cell editor that the lookup's grid view has just
    ''' opened.
    ''' </summary>
    Private Sub gluevMaquinas_ShownEditor(sender As Object, e As EventArgs) Handles gluevMaquinas.ShownEditor
        Dim ed As Object = gluevMaquinas.ActiveEditor
        Class_RstGlobais.callTeclado(ed, False)
    End Sub

    Private Sub txtDocumento_DoubleClick(sender As Object, e As EventArgs) Handles txtDocumento.DoubleClick
        Class_RstGlobais.callTeclado(sender, False)
    End Sub

    Private Sub glueArtigos_DoubleClick(sender As Object, e As EventArgs) Handles glueArtigos.DoubleClick
        ' The search dialog replaces the dropdown only when Class_RstGlobais.Teclado is set; it
        ' starts from the current value, and only an OK result writes gl.cod back.
        If Class_RstGlobais.Teclado Then
            Dim gl As New FormSearch(1, glueArtigos.EditValue, True)
            gl.ShowDialog()
            If gl.DialogResult = DialogResult.OK Then
                glueArtigos.EditValue = gl.cod
            End If
        End If
    End Sub

    Private Sub glueMaquinas_DoubleClick(sender As Object, e As EventArgs) Handles glueMaquinas.DoubleClick
        If Class_RstGlobais.Teclado Then
            Dim gl As New FormSearch(10, glueMaquinas.EditValue, True)
            gl.ShowDialog()
            If gl.DialogResult = DialogResult.OK Then
                glueMaquinas.EditValue = gl.cod
            End If
        End If
    End Sub

    Private Sub glueMaquinas_Properties_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueMaquinas.Properties.ButtonClick
        ' Button 1 reloads the warehouses for the article with no machine filter.
        If e.Button.Index = 1 Then
            CarregarArmazens()
        End If
    End Sub
End Class

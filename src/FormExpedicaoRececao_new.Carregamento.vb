' Runs the receiving form. On load it fills the client tiles, the document-type lookup and a
' proposed next document id. Clicking a client tile loads that client's production orders.
' Clicking an order loads its PDF drawing, its article grid and its family tiles, and the family
' and size tiles then narrow the article grid through column filters. The article grid is
' read-only except for the tick column, and its two footers are computed in
' CustomSummaryCalculate. While btnGuardarDocumento is enabled, the form treats the document as
' unsaved, so starting a new document or switching client asks for confirmation before limparForm
' clears it.
Imports BETRACEDLL

Partial Public Class FormExpedicaoRececao_new
    Inherits System.Windows.Forms.Form

#Region "Load Form Expedição/Receção New"

    ''' <summary>
    ''' The tile views need their data before the header can be used, and the id is proposed last.
    ''' Order between the three loaders is otherwise free, since none reads another's result.
    ''' </summary>
    Private Sub FormExpedicaoRececao_new_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarClientes()
        carregarTiposDocumento()
        carregarIdDocumento()
    End Sub

    Private Sub carregarClientes()

        Me.gcClientes.DataSource = Class_RstExpedicao.getClientesExpedicaoRececao()

        ' Tile templates keep their element layout but lose the column binding when the data
        ' source is replaced, so element 0 shows the code and element 1 the description, rebound
        ' after every load.
        TryCast(Me.gc_tvClientes.TileTemplate(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = Me.gc_tvClientes.Columns("col_codigo")
        TryCast(Me.gc_tvClientes.TileTemplate(1), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = Me.gc_tvClientes.Columns("col_descricao")

        ' Int32.MinValue is the grid's invalid row handle, so no client tile starts focused and
        ' the user must click one.
        Me.gc_tvClientes.FocusedRowHandle = Int32.MinValue

    End Sub

    Private Sub carregarIdDocumento()
        ' Proposes the next id as the last stored id plus one, e.g. 41 gives 42. The value is only
        ' displayed here; nothing in this code reserves it.
        txtIdDocumento.EditValue = Class_RstDocumentoRececao.getLastId + 1
    End Sub

    Private Sub carregarTiposDocumento()
        Try
            Dim dt_docs As New DataTable
            dt_docs.Columns.Add("col_tipo", GetType(String))
            Dim fatura As DataRow = dt_docs.NewRow
            fatura.Item("col_tipo") = "Fatura"
            dt_docs.Rows.Add(fatura)
            Dim GuiaTransporte As DataRow = dt_docs.NewRow
            GuiaTransporte.Item("col_tipo") = "Guia Transporte"
            dt_docs.Rows.Add(GuiaTransporte)
            Dim GuiaRemessa As DataRow = dt_docs.NewRow
            GuiaRemessa.Item("col_tipo") = "Guia de Remessa"
            dt_docs.Rows.Add(GuiaRemessa)

            ' DisplayMember and ValueMember are the same column, so the editor's value is the
            ' shown text itself, e.g. "Guia de Remessa".
            glueTipoDoc.Properties.DataSource = dt_docs
            glueTipoDoc.Properties.DisplayMember = "col_tipo"
            glueTipoDoc.Properties.ValueMember = "col_tipo"

            ' The view columns only exist after PopulateViewColumns, so the caption can be set
            ' only after this call.
            glueTipoDoc.Properties.PopulateViewColumns()
            gluevTipoDoc.Columns("col_tipo").Caption = "Tipo Documento"
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Funções Menus Botões"

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

#Region "Toolbar"

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click

        ' An enabled save button is the form's sign of unsaved header changes; answering anything
        ' but Yes leaves the form untouched.
        If Me.btnGuardarDocumento.Enabled Then

            Dim novoDocumento = MsgBox("Está prestes a iniciar um novo documento sem guardar as alterações!" & vbNewLine &
                                       "Pretende continuar?", MsgBoxStyle.YesNo, "BE TRACE")

            If novoDocumento <> vbYes Then Return
            limparForm()
        Else
            limparForm()
        End If

        'Limpar o documento do Pdf
        recessaoSaved = False
        ' limparForm has already deleted the article rows through the view; unbinding the grids
        ' here also drops the orders of the previous client.
        Me.gcOF.DataSource = Nothing
        Me.gcArtigos.DataSource = Nothing
        PdfViewEquipamento.DocumentFilePath = Nothing

        Me.btnAdicionarLinha.Enabled = True

        ' Reloading clients also clears their tile focus, so the user starts again from the client
        ' page that limparForm selected.
        carregarClientes()

    End Sub

#End Region

    Private Sub limparForm()

        Me.txtIdDoc.EditValue = String.Empty
        Me.txtMatricula.EditValue = String.Empty
        ' The id box is emptied and then refilled by carregarIdDocumento at the end of this
        ' method, so a cleared form still shows a proposed id.
        Me.txtIdDocumento.EditValue = String.Empty
        Me.dtpDataRececao.Value = DateTime.Now
        Me.glueTipoDoc.EditValue = String.Empty

        Me.gc_tvClientes.FocusedRowHandle = Int32.MinValue
        Me.gc_tvOF.FocusedRowHandle = Int32.MinValue

        ' Rows are deleted from last to first so each deletion leaves the lower row handles still
        ' valid.
        For row As Integer = gc_gvArtigos.RowCount - 1 To 0 Step -1
            Me.gc_gvArtigos.DeleteRow(row)
        Next

        tnpSelecao.SelectedPage = tnpClientes

        ' Disabling save marks the form as having nothing unsaved, so the next client click or
        ' new-document click skips the confirmation.
        Me.btnGuardarDocumento.Enabled = False

        carregarIdDocumento()

    End Sub


#Region "Localização"

    Private Sub btnArmazem_Click(sender As Object, e As EventArgs) Handles btnArmazem.Click
        ' The dialog receives the current location as one string made from the three labels, e.g.
        ' "A1" + "E2" + "031".
        Using local As New FormSelecionaLocalizacao(Me.lblArmazem.Text + Me.lblEstante.Text + Me.lblPosicaoNivel.Text, True)
        local.ShowDialog()
        If Not local.DialogResult = DialogResult.OK Then Return
        ' A new location is applied only when all four codes come back non-empty. If any is blank,
        ' the labels keep their previous values even after OK.
        If Not local.codArmazem = "" AndAlso Not local.codEstante = "" AndAlso Not local.codPosicao = "" AndAlso Not local.codNivel = "" Then
            Me.lblArmazem.Text = local.codArmazem
            Me.lblEstante.Text = local.codEstante
            ' Position and level share one label, so "03" and "1" show as "031". lblLocalizacao
            ' holds the full code, e.g. "A1E2031".
            Me.lblPosicaoNivel.Text = local.codPosicao + local.codNivel
            Me.lblLocalizacao.Text = local.codArmazem + local.codEstante + local.codPosicao + local.codNivel

        End If
        End Using

    End Sub

    Private Sub limparIfoSSCC()
        Me.lblArmazem.Text = String.Empty
        Me.lblEstante.Text = String.Empty
        Me.lblPosicaoNivel.Text = String.Empty
    End Sub

#End Region

    Private Sub gc_gvArtigos_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gc_gvArtigos.FocusedRowChanged
        ' The labels button follows the focused article row, so it turns off when filtering or
        ' clearing leaves no valid row focused.
        If gc_gvArtigos.IsValidRowHandle(e.FocusedRowHandle) Then
            Me.btnEtiquetas.Enabled = True
        Else
            Me.btnEtiquetas.Enabled = False
        End If
    End Sub

    Private Sub txtSSCC_MouseUp(sender As Object, e As MouseEventArgs)
        Class_RstGlobais.callTeclado(sender, False)
    End Sub

    Private Sub txtIdDoc_MouseUp(sender As Object, e As MouseEventArgs) Handles txtIdDoc.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub

    Private Sub txtMatricula_MouseUp(sender As Object, e As MouseEventArgs) Handles txtMatricula.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub

#End Region

    Private Sub gc_tvClientes_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvClientes.ItemClick

        ' A disabled save button means everything is saved, so only the proposed id is refreshed
        ' before the new client's orders load.
        If Not Me.btnGuardarDocumento.Enabled Then
            'Está tudo gravado
            carregarIdDocumento()
        Else
            Dim ClientesNovo = MsgBox("Está prestes a sair sem guardar as informação do cabeçalho do documento pretende continuar?", MsgBoxStyle.YesNo, "BE TRACE")

            If ClientesNovo <> vbYes Then Return
            carregarIdDocumento()
            limparForm()
        End If

        ' The code comes from the clicked tile's row handle, not from the focused row, so it is
        ' correct even before focus moves.
        Dim codCliente As String = Me.gc_tvClientes.GetRowCellValue(e.Item.RowHandle, "col_codigo")

        Me.gcOF.DataSource = Class_RstFolhaProducao.getOFbyClienteExpedicaoRececao(codCliente)

        TryCast(Me.gc_tvOF.TileTemplate(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = Me.gc_tvOF.Columns("col_numero")

        Me.gc_tvOF.FocusedRowHandle = Int32.MinValue

        ' Moves the selector to the orders page. A limparForm call above has just switched it back
        ' to the client page.
        Me.tnpSelecao.SelectedPage = tnpOFs

    End Sub

    Private Sub gc_tvOF_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvOF.ItemClick
        Dim numOf As String = Me.gc_tvOF.GetRowCellValue(e.Item.RowHandle, "col_numero")
        ' The drawing, articles and families all key on the same order number. The article grid
        ' must be loaded before any family or size filter can apply to its columns.
        carregarDesenhoOF(numOf)
        carregarArtigos(numOf)
        carregarFamilias(numOf)
    End Sub

    Private Sub carregarArtigos(ByVal numOf As String)
        Me.gcArtigos.DataSource = Class_RstRececaoConfecao.getArtigosOF(numOf, "")

        ' Editing is locked and columns are renamed before the footers are added. BestFitColumns
        ' runs last so widths fit the final captions and footer text.
        bloquearEditColunas()
        alterarTabelaArtigos()
        criarSumario()

        Me.gc_gvArtigos.BestFitColumns()

    End Sub

    Private Sub criarSumario()
        Me.gc_gvArtigos.OptionsView.ShowFooter = True

        'Selecionado
        Dim itemsumConferido As New DevExpress.XtraGrid.GridColumnSummaryItem
        ' The custom summary counts only the checked rows.
        itemsumConferido.FieldName = "col_check"
        itemsumConferido.SummaryType = DevExpress.Data.SummaryItemType.Custom
        itemsumConferido.DisplayFormat = "Total Selecionado: {0}"
        ' Clearing before adding keeps reloads of another order from stacking summary items on the
        ' same column.
        Me.gc_gvArtigos.Columns("col_check").SummaryItem.Collection.Clear()
        Me.gc_gvArtigos.Columns("col_check").SummaryItem.Collection.Add(itemsumConferido)

        ' This item has no FieldName, so CustomSummaryCalculate sends it to the SSCC-based branch
        ' rather than the tick count.
        Dim itemsumTexto As New DevExpress.XtraGrid.GridColumnSummaryItem
        itemsumTexto.SummaryType = DevExpress.Data.SummaryItemType.Custom
        itemsumTexto.DisplayFormat = "Total Selecionado: {0}"
        Me.gc_gvArtigos.Columns("col_qtd_inicial").SummaryItem.Collection.Clear()
        Me.gc_gvArtigos.Columns("col_qtd_inicial").SummaryItem.Collection.Add(itemsumTexto)

        Me.gc_gvArtigos.OptionsView.ShowFooter = True
    End Sub

    ''' <summary>
    ''' The "Seleção" footer counts the ticked rows. Each run of consecutive rows with the same SSCC
    ''' adds its "Qtd. Enviada" once, so a pallet's sent quantity is not summed per line. Example:
    ''' SSCC A, A, B with 10, 10, 5 gives 15. Rows must stay grouped by SSCC for this to hold.
    ''' </summary>
    Private Sub gc_gvArtigos_CustomSummaryCalculate(sender As Object, e As DevExpress.Data.CustomSummaryEventArgs) Handles gc_gvArtigos.CustomSummaryCalculate
        Dim itemSumario = TryCast(e.Item, DevExpress.XtraGrid.GridColumnSummaryItem)
        ' The tick count is told apart from the quantity total by FieldName alone. Any other total
        ' item on the view also lands in the second branch.
        If e.IsTotalSummary AndAlso itemSumario IsNot Nothing AndAlso itemSumario.FieldName = "col_check" Then
            e.TotalValue = 0
            ' RowCount covers only the rows the view currently shows, so active family or size
            ' filters narrow both totals.
            For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                ' Object.Equals counts only a boxed True; Nothing or DBNull in the tick column
                ' counts as unticked.
                If Object.Equals(gc_gvArtigos.GetRowCellValue(i, "col_check"), True) Then
                    e.TotalValue += 1
                End If
            Next
            e.TotalValueReady = True
        ElseIf e.IsTotalSummary Then
            e.TotalValue = 0
            For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                ' The previous SSCC is reset on each pass, so row 0 compares against an empty
                ' string and is counted whenever its SSCC is non-empty.
                Dim sscc_ant As String = String.Empty
                Dim sscc As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                If i > 0 Then
                    sscc_ant = gc_gvArtigos.GetRowCellValue(i - 1, "col_sscc")
                End If
                If sscc <> sscc_ant Then
                    ' The cell value is added late-bound to the running total; a row whose SSCC
                    ' matches the one above adds nothing.
                    e.TotalValue += gc_gvArtigos.GetRowCellValue(i, "col_qtd_inicial")
                End If

            Next
            e.TotalValueReady = True
        End If
    End Sub

    Private Sub alterarTabelaArtigos()

        ' Every column named here must exist in the table returned by getArtigosOF, because the
        ' indexer gives no column object for an unknown name.
        Me.gc_gvArtigos.Columns("col_num_jogador").Caption = "Núm. Jogador"
        Me.gc_gvArtigos.Columns("col_desc_familia").Caption = "Família"
        Me.gc_gvArtigos.Columns("col_tamanho").Caption = "Tamanho"
        Me.gc_gvArtigos.Columns("col_qtd_inicial").Caption = "Qtd. Enviada"
        Me.gc_gvArtigos.Columns("col_qtd_rececionada").Caption = "Qtd. Rececionada"
        Me.gc_gvArtigos.Columns("col_qtd_pendente").Caption = "Qtd. Pendente"
        Me.gc_gvArtigos.Columns("col_localizacao").Caption = "Localização"
        Me.gc_gvArtigos.Columns("col_sscc").Caption = "SSCC Enviado"
        Me.gc_gvArtigos.Columns("col_qtd_recebendo").Caption = "Qtd. A Receber"
        Me.gc_gvArtigos.Columns("col_sscc_rececionado").Caption = "SSCC Rececionado"
        Me.gc_gvArtigos.Columns("col_armazem_origem").Caption = "Confeção"
        Me.gc_gvArtigos.Columns("col_qtd_sscc_rececionada").Caption = "Qtd. SSCC Rec."
        Me.gc_gvArtigos.Columns("col_id_documento").Caption = "Id Doc. Rec."
        Me.gc_gvArtigos.Columns("col_check").Caption = "Seleção"
        Me.gc_gvArtigos.Columns("col_qtd_recebendo_pack").Caption = "Qtd. A Receber Pack"
        Me.gc_gvArtigos.Columns("col_localizacao_pack").Caption = "Localização Pack"

        Me.gc_gvArtigos.Columns("col_cod_jogador").Visible = False
        Me.gc_gvArtigos.Columns("col_num_exp").Visible = False
        Me.gc_gvArtigos.Columns("col_nome_jogador").Visible = False
        Me.gc_gvArtigos.Columns("col_cod_artigo").Visible = False
        Me.gc_gvArtigos.Columns("col_num_of").Visible = False
        Me.gc_gvArtigos.Columns("col_cod_familia").Visible = False
        Me.gc_gvArtigos.Columns("col_cod_estante").Visible = False
        Me.gc_gvArtigos.Columns("col_cod_posicao").Visible = False
        Me.gc_gvArtigos.Columns("col_cod_arm_destino").Visible = False


    End Sub

    Private Sub bloquearEditColunas()
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In Me.gc_gvArtigos.Columns
            ' Only the tick column stays editable, so ticking rows is the only change a user can
            ' make in the article grid.
            If Not column.FieldName = "col_check" Then
                column.OptionsColumn.AllowEdit = False
            End If
        Next
    End Sub

    Private Sub carregarDesenhoOF(ByVal numof As String)
        Dim filepath As String = Nothing
        ' A blank order shows a warning and leaves the viewer showing whatever it had before.
        If String.IsNullOrWhiteSpace(numof) Then
            MsgBox("Selecione uma Ordem de Produção para poder introduzir/vêr um desenho.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If
        filepath = Class_RstFolhaProducao.getPdfDesenhoOF(numof)

        ' An order with no stored drawing clears the viewer, so a previous order's PDF is not left
        ' on screen.
        If filepath Is Nothing Then
            PdfViewEquipamento.DocumentFilePath = Nothing
            Exit Sub
        End If

        Try
            ' A backslash is inserted only when the base path lacks a trailing one and the file
            ' lacks a leading one, e.g. "D:\OF" + "123.pdf" gives "D:\OF\123.pdf".
            Dim ficheiro As String = Class_RstAnexos.path_ordem_fabrico + If(Not Class_RstAnexos.path_ordem_fabrico.EndsWith("\") AndAlso Not filepath.StartsWith("\"), "\", "") + filepath
            PdfViewEquipamento.LoadDocument(ficheiro)
        Catch ex As IO.DirectoryNotFoundException
            PdfViewEquipamento.DocumentFilePath = Nothing
        Catch ex As IO.FileNotFoundException
            PdfViewEquipamento.DocumentFilePath = Nothing
        End Try
    End Sub

    Private Sub carregarFamilias(ByVal numOf As String)
        Me.gcFamilias.DataSource = Class_RstRececaoConfecao.getFamiliasPorOf(numOf)

        ' Element 0 shows the family description and element 1 its code; focus is cleared so no
        ' family starts selected.
        TryCast(Me.gc_tvFamilias.TileTemplate(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = Me.gc_tvFamilias.Columns("col_desc_familia")
        TryCast(Me.gc_tvFamilias.TileTemplate(1), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = Me.gc_tvFamilias.Columns("col_cod_familia")

        Me.gc_tvFamilias.FocusedRowHandle = Int32.MinValue

    End Sub

    Private Sub gc_tvFamilias_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvFamilias.ItemClick
        Dim sel_row_count = gc_gvArtigos.SelectedRowsCount
        ' Family filtering needs a focused order to fetch its sizes, so a click with no focused
        ' order does nothing.
        If Me.gc_tvOF.GetFocusedRow() Is Nothing Then Return
        Dim numOf As String = Me.gc_tvOF.GetFocusedRow()("col_numero")
        Dim codFamilia As String = Me.gc_tvFamilias.GetRowCellValue(e.Item.RowHandle, "col_cod_familia")
        Dim descFamilia As String = Me.gc_tvFamilias.GetRowCellValue(e.Item.RowHandle, "col_desc_familia")

        Me.gcTamanhos.DataSource = Class_RstRececaoConfecao.getTamanhoPorFamiliaPorOf(numOf, codFamilia)

        TryCast(Me.gc_tvTamanhos.TileTemplate(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = Me.gc_tvTamanhos.Columns("col_tamanho")

        Me.gc_tvTamanhos.FocusedRowHandle = Int32.MinValue

        ' Setting FilterInfo replaces any earlier family filter, so it is combined with the size
        ' column's filter rather than stacked on an older family.
        gc_gvArtigos.Columns("col_cod_familia").FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo("[col_cod_familia] = '" & codFamilia & "'")

    End Sub

    Private Sub gc_tvTamanhos_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvTamanhos.ItemClick
        Dim sel_row_count = gc_tvTamanhos.SelectedRowsCount

        Dim tamanho As String = Me.gc_tvTamanhos.GetRowCellValue(e.Item.RowHandle, "col_tamanho")

        ' Column filters are combined with AND, so this narrows rows within the chosen family. A
        ' later size click replaces the earlier one.
        Me.gc_gvArtigos.Columns("col_tamanho").FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo("[col_tamanho] = '" & tamanho & "'")

    End Sub

    Private Sub btnLimparFiltros_Click(sender As Object, e As EventArgs) Handles btnLimparFiltros.Click

        Me.gc_tvFamilias.FocusedRowHandle = Int32.MinValue
        Me.gc_tvTamanhos.FocusedRowHandle = Int32.MinValue
        ' Unbinding the sizes removes tiles of the old family, so a size cannot be picked again
        ' until a family is clicked.
        Me.gcTamanhos.DataSource = Nothing

        ' Clearing both column filters brings back every article row of the loaded order, and the
        ' footers recompute over all of them.
        Me.gc_gvArtigos.Columns("col_cod_familia").ClearFilter()
        Me.gc_gvArtigos.Columns("col_tamanho").ClearFilter()

    End Sub

    Private Sub gc_gvArtigos_EditFormPrepared(sender As Object, e As DevExpress.XtraGrid.Views.Grid.EditFormPreparedEventArgs) Handles gc_gvArtigos.EditFormPrepared


    End Sub
End Class

' Drives a reception-document screen. On load it fills a client tile grid, a fixed list of three
' document types and the next document id. Clicking a client tile loads that client's production
' orders into a second tile grid and switches to its page. Clicking an order loads its drawing
' PDF, its article rows and its families. The Save button's Enabled state is the shared
' unsaved-data marker that New and client clicks check before limparForm clears the header.
Imports BETRACEDLL
Imports DevExpress.XtraGrid.Views.Tile

Partial Public Class FormExpedicaoRececao
    Inherits System.Windows.Forms.Form

    'Form Load
    Private Sub FormExpedicaoRececao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each loader fills its own control, so this order does not change the result.
        carregarClientes()
        carregarTiposDocumento()
        carregarIdDocumento()
    End Sub

    'Form Functions
    Private Sub carregarClientes()
        'Carrega Gird view com os clientes
        gcClientes.DataSource = Class_RstExpedicao.getClientesExpedicaoRececao

        'Definição do template da GridView dos Tiles
        TryCast(gc_tvClientes.TileTemplate(0), TileViewItemElement).Column = gc_tvClientes.Columns("col_codigo")
        ' Template elements 0 and 1 are bound to code and description. TryCast yields Nothing if
        ' an element is not a TileViewItemElement, and the assignment then throws.
        TryCast(gc_tvClientes.TileTemplate(1), TileViewItemElement).Column = gc_tvClientes.Columns("col_descricao")

        'Limpa selecao na gridview
        gc_tvClientes.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
    End Sub

    Private Sub carregarIdDocumento()
        ' The proposed id is the last stored id plus one, e.g. 41 gives 42. It is recomputed
        ' whenever limparForm or a client click calls this.
        txtIdDocumento.EditValue = Class_RstDocumentoRececao.getLastId() + 1
    End Sub

    Private Sub carregarTiposDocumento()
        ' Any exception here leaves the type lookup without data and shows no message.
        Try
            Dim dt As New DataTable
            dt.Columns.Add("col_tipo", GetType(String))

            '1PL Criar tabela temporaria com os tipos de documentos a utilizar
            Dim dataR As DataRow = dt.NewRow
            dataR("col_tipo") = "Fatura"
            dt.Rows.Add(dataR)

            Dim dataR1 As DataRow = dt.NewRow
            dataR1("col_tipo") = "Guia Transporte"
            dt.Rows.Add(dataR1)

            Dim dataR2 As DataRow = dt.NewRow
            dataR2("col_tipo") = "Guia de Remessa"
            dt.Rows.Add(dataR2)

            '2PL carregar tabela temporaria para o glue de selecao de trabalho
            glueTipoDoc.Properties.DataSource = dt
            glueTipoDoc.Properties.DisplayMember = "col_tipo"
            ' Display and value member are the same column, so EditValue holds the type text
            ' itself, e.g. "Fatura".
            glueTipoDoc.Properties.ValueMember = "col_tipo"
            ' PopulateViewColumns creates the view columns from the table; it must run before the
            ' next line looks up col_tipo by name.
            glueTipoDoc.Properties.PopulateViewColumns()
            gluevTipoDoc.Columns("col_tipo").Caption = "Tipo Documento"
        Catch ex As Exception
            '3PL nao foi possivel carregar os tipos de docuementos
        End Try
    End Sub

    'Form Botões
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Save button being enabled means the header has unsaved changes, so the user is asked
    ''' before anything is cleared.
    ''' </summary>
    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        'confirma se quer continuar
        If btnGuardarDocumento.Enabled Then
            If MsgBox("Está prestes a iniciar um novo documento sem guardar as alterações!" & vbNewLine &
            "Pretende continuar?", vbYesNo, "BE TRACE") = vbYes Then
                limparForm()
            Else
                Exit Sub
            End If
        Else
            limparForm()
        End If
        ' These resets run after either clearing path; limparForm itself does not detach the order
        ' and article data sources or the PDF.
        recessaoSaved = False
        gcOF.DataSource = Nothing
        gcArtigos.DataSource = Nothing
        PdfViewEquipamento.DocumentFilePath = Nothing
        btnAdicionarLinha.Enabled = True
        ' Reloading clients also clears the focused client tile.
        carregarClientes()
    End Sub

    Private Sub limparForm()
        txtIdDoc.EditValue = String.Empty
        txtMatricula.EditValue = String.Empty
        txtIdDocumento.EditValue = String.Empty
        dtpDataRececao.Value = Date.Now
        glueTipoDoc.EditValue = String.Empty
        gc_tvClientes.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        gc_tvOF.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        ' Rows are deleted from the last handle down, so each deletion does not shift the handles
        ' still to be visited.
        For index As Integer = gc_gvArtigos.RowCount - 1 To 0 Step -1
            gc_gvArtigos.DeleteRow(index)
        Next

        tnpSelecao.SelectedPage = tnpClientes
        btnGuardarDocumento.Enabled = False
        ' Refills the id that was emptied a few lines above.
        carregarIdDocumento()
    End Sub

    Private Sub btnArmazem_Click(sender As Object, e As EventArgs) Handles btnArmazem.Click
        ' The dialog receives the current location as the three labels joined together.
        Using f As New FormSelecionaLocalizacao(lblArmazem.Text & lblEstante.Text & lblPosicaoNivel.Text, True)
        f.ShowDialog()

        If f.DialogResult = DialogResult.OK Then
            ' Labels change only when all four codes are non-empty; otherwise the previous
            ' location stays shown.
            If Not f.codArmazem = "" AndAlso Not f.codEstante = "" AndAlso Not f.codPosicao = "" AndAlso Not f.codNivel = "" Then
                lblArmazem.Text = f.codArmazem
                lblEstante.Text = f.codEstante
                ' Position and level share one label as one string, e.g. "03" and "2" give "032".
                lblPosicaoNivel.Text = f.codPosicao & f.codNivel
                lblLocalizacao.Text = (f.codArmazem & f.codEstante & f.codPosicao & f.codNivel)
            End If
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Clears the three location labels but leaves lblLocalizacao as it was.
    ''' </summary>
    Private Sub limparIfoSSCC()
        lblArmazem.Text = String.Empty
        lblEstante.Text = String.Empty
        lblPosicaoNivel.Text = String.Empty
    End Sub

    'Step 1: SSCC
    Private Sub gc_gvArtigos_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gc_gvArtigos.FocusedRowChanged
        ' The labels button is usable only while a real article row has focus.
        If gc_gvArtigos.IsValidRowHandle(e.FocusedRowHandle) Then
            btnEtiquetas.Enabled = True
        Else
            btnEtiquetas.Enabled = False

        End If
    End Sub
    Private Sub txtSSCC_MouseUp(sender As Object, e As MouseEventArgs) Handles txtSSCC.MouseUp
        ' The three MouseUp handlers all pass the clicked editor to Class_RstGlobais.callTeclado
        ' with False.
        Class_RstGlobais.callTeclado(sender, False)
    End Sub
    Private Sub txtIdDoc_MouseUp(sender As Object, e As MouseEventArgs) Handles txtIdDoc.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub
    Private Sub txtMatricula_MouseUp(sender As Object, e As MouseEventArgs) Handles txtMatricula.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub

    'STEP 2: CLientes
    Private Sub gc_tvClientes_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvClientes.ItemClick
        ' btnGuardarDocumento.Enabled acts as the marker for unsaved header data. Yes clears the
        ' form and loads the clicked client's orders; No keeps the current client and document.
        If Not btnGuardarDocumento.Enabled Then
            carregarIdDocumento()
        Else
            If MsgBox("Está prestes a sair sem guardar as informação do cabeçalho do documento pretende continuar?", vbYesNo, "BE TRACE") = vbYes Then
                carregarIdDocumento()
                limparForm()
            Else
                Exit Sub
            End If
        End If
        ' The client code is read from the clicked tile's row handle, not from the focused row.
        Dim codCliente As String = gc_tvClientes.GetRowCellValue(e.Item.RowHandle, "col_codigo")
        gcOF.DataSource = Class_RstFolhaProducao.getOFbyClienteExpedicaoRececao(codCliente)
        'Definição do template da GridView dos Tiles
        TryCast(gc_tvOF.TileTemplate(0), TileViewItemElement).Column = gc_tvOF.Columns("col_numero")

        'Limpa selecao na gridview
        gc_tvOF.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle

        ' Moves the selection pager to the orders page once the orders are loaded.
        tnpSelecao.SelectedPage = tnpOFs
    End Sub

    'Step 3: OF
    Private Sub gc_tvOF_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvOF.ItemClick
        Dim numOf As String = gc_tvOF.GetRowCellValue(e.Item.RowHandle, "col_numero")
        ' The drawing, articles and families each depend only on the clicked order number.
        carregarDesenhoOF(numOf)
        carregarArtigos(numOf)
        carregarFamilias(numOf)
    End Sub
    Private Sub carregarArtigos(numOf As String)
        ' The second argument is passed as an empty string.
        gcArtigos.DataSource = Class_RstRececaoConfecao.getArtigosOF(numOf, "")
        bloquearEditColunas()
        alterarTabelaArtigos()
        criarSumario()
        ' Columns are best-fitted after captions and visibility are set, so widths match the final
        ' headers.
        gc_gvArtigos.BestFitColumns()
    End Sub

    Private Sub criarSumario()
        gc_gvArtigos.OptionsView.ShowFooter = True
        Dim item As New DevExpress.XtraGrid.GridColumnSummaryItem()
        ' The custom summary counts only the checked rows.
        item.FieldName = "col_check"
        item.SummaryType = DevExpress.Data.SummaryItemType.Custom
        item.DisplayFormat = "Total Selecionado: {0}"

        ' Clearing first stops repeated order clicks from stacking duplicate summaries.
        gc_gvArtigos.Columns("col_check").SummaryItem.Collection.Clear()
        gc_gvArtigos.Columns("col_check").SummaryItem.Collection.Add(item)

        ' This footer on col_qtd_inicial is computed by the ElseIf branch of
        ' CustomSummaryCalculate.
        Dim item1 As New DevExpress.XtraGrid.GridColumnSummaryItem()
        item1.SummaryType = DevExpress.Data.SummaryItemType.Custom
        item1.DisplayFormat = "Total Selecionado: {0}"

        gc_gvArtigos.Columns("col_qtd_inicial").SummaryItem.Collection.Clear()
        gc_gvArtigos.Columns("col_qtd_inicial").SummaryItem.Collection.Add(item1)

        gc_gvArtigos.OptionsView.ShowFooter = True
    End Sub

    Private Sub gc_gvArtigos_CustomSummaryCalculate(sender As Object, e As DevExpress.Data.CustomSummaryEventArgs) Handles gc_gvArtigos.CustomSummaryCalculate
        Dim itemSumario = TryCast(e.Item, DevExpress.XtraGrid.GridColumnSummaryItem)
        ' Counts rows whose col_check equals True. Object.Equals treats Nothing or any non-True
        ' value as unchecked, e.g. 2 checked out of 5 rows shows "Total Selecionado: 2".
        If e.IsTotalSummary AndAlso itemSumario IsNot Nothing AndAlso itemSumario.FieldName = "col_check" Then
            e.TotalValue = 0
            For index As Integer = 0 To gc_gvArtigos.RowCount - 1
                If Object.Equals(gc_gvArtigos.GetRowCellValue(index, "col_check"), True) Then
                    e.TotalValue += 1
                End If
            Next
            e.TotalValueReady = True
        ElseIf e.IsTotalSummary Then
            ' Sums col_qtd_inicial once per run of adjacent rows that share an SSCC.
            e.TotalValue = 0

            Dim colSSCCCaption As String = "col_sscc"
            For index As Integer = 0 To gc_gvArtigos.RowCount - 1 Step 1
                Dim auxSscc As String = String.Empty
                Dim auxIdCheckout As String = String.Empty

                auxIdCheckout = gc_gvArtigos.GetRowCellValue(index, colSSCCCaption)
                ' Row 0 is compared with an empty string, so it is counted unless its own SSCC is
                ' empty.
                If index > 0 Then
                    auxSscc = gc_gvArtigos.GetRowCellValue(index - 1, colSSCCCaption)
                End If

                ' Example: SSCCs A(10), A(10), B(5) total 15. This relies on rows with the same
                ' SSCC sitting next to each other in view order.
                If Not auxIdCheckout = auxSscc Then
                    e.TotalValue += gc_gvArtigos.GetRowCellValue(index, "col_qtd_inicial")
                End If
            Next

            e.TotalValueReady = True
        End If
    End Sub

    Private Sub alterarTabelaArtigos()
        ' Each field name must exist in the data from getArtigosOF. Otherwise Columns returns
        ' Nothing and setting the caption throws.
        gc_gvArtigos.Columns("col_num_jogador").Caption = "Núm. Jogador"
        gc_gvArtigos.Columns("col_desc_familia").Caption = "Família"
        gc_gvArtigos.Columns("col_tamanho").Caption = "Tamanho"
        gc_gvArtigos.Columns("col_qtd_inicial").Caption = "Qtd. Enviada"
        gc_gvArtigos.Columns("col_qtd_rececionada").Caption = "Qtd. Rececionada"
        gc_gvArtigos.Columns("col_qtd_pendente").Caption = "Qtd. Pendente"
        gc_gvArtigos.Columns("col_sscc").Caption = "SSCC Enviado"
        gc_gvArtigos.Columns("col_qtd_recebendo").Caption = "Qtd. A Receber"
        gc_gvArtigos.Columns("col_sscc_rececionado").Caption = "SSCC Rececionado"
        gc_gvArtigos.Columns("col_armazem_origem").Caption = "Confeção"
        gc_gvArtigos.Columns("col_qtd_sscc_rececionada").Caption = "Qtd. SSCC Rec."
        gc_gvArtigos.Columns("col_id_documento").Caption = "Id Doc. Rec."
        gc_gvArtigos.Columns("col_check").Caption = "Seleção"

        ' Hidden columns stay in the data source and remain readable through GetRowCellValue.
        gc_gvArtigos.Columns("col_cod_jogador").Visible = False
        gc_gvArtigos.Columns("col_num_exp").Visible = False
        gc_gvArtigos.Columns("col_nome_jogador").Visible = False
        gc_gvArtigos.Columns("col_cod_artigo").Visible = False
        gc_gvArtigos.Columns("col_num_of").Visible = False
        gc_gvArtigos.Columns("col_cod_familia").Visible = False
        gc_gvArtigos.Columns("col_cod_estante").Visible = False
        gc_gvArtigos.Columns("col_cod_posicao").Visible = False
        gc_gvArtigos.Columns("col_cod_arm_destino").Visible = False
    End Sub

    Private Sub bloquearEditColunas()
        ' Every column except col_check becomes read-only, so the selection checkbox is the only
        ' editable cell.
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In gc_gvArtigos.Columns
            If Not column.FieldName = "col_check" Then
                column.OptionsColumn.AllowEdit = False
            End If
        Next
    End Sub

    Private Sub carregarDesenhoOF(numof As String)
        Dim pdfname As String = Nothing
        ' An empty order number only shows a warning and leaves the viewer as it was.
        If String.IsNullOrWhiteSpace(numof) Then
            MsgBox("Selecione uma Ordem de Produção para poder introduzir/vêr um desenho.", vbExclamation, "BE TRACE")
        Else
            pdfname = Class_RstFolhaProducao.getPdfDesenhoOF(numof)

            ' No drawing name for the order clears the viewer.
            If pdfname Is Nothing Then
                PdfViewEquipamento.DocumentFilePath = Nothing
            Else
                Try

                    ' A missing folder or file shows no message; the viewer is cleared instead.
                    Try
                        ' A backslash is added only when neither the folder ends with one nor the
                        ' name starts with one, e.g. "X\OF" and "1.pdf" give "X\OF\1.pdf".
                        Dim folderOF As String = Class_RstAnexos.path_ordem_fabrico + If(Class_RstAnexos.path_ordem_fabrico.EndsWith("\") OrElse pdfname.StartsWith("\"), "", "\") + pdfname
                        PdfViewEquipamento.LoadDocument(folderOF)
                    Catch ex2 As IO.DirectoryNotFoundException
                        PdfViewEquipamento.DocumentFilePath = Nothing
                    End Try

                Catch ex As IO.FileNotFoundException
                    PdfViewEquipamento.DocumentFilePath = Nothing
                End Try
            End If
        End If

    End Sub

    Private Sub carregarFamilias(numOf As String)
        'Carrega Gird view com as famílias
        gcFamilias.DataSource = Class_RstRececaoConfecao.getFamiliasPorOf(numOf)

        'Definição do template da GridView dos Tiles
        TryCast(gc_tvFamilias.TileTemplate(0), TileViewItemElement).Column = gc_tvFamilias.Columns("col_desc_familia")
        ' Family tiles show the description in element 0 and the code in element 1; the focus is
        ' then cleared so no family appears preselected.
        TryCast(gc_tvFamilias.TileTemplate(1), TileViewItemElement).Column = gc_tvFamilias.Columns("col_cod_familia")

        'Limpa selecao na gridview
        gc_tvFamilias.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
    End Sub

End Class

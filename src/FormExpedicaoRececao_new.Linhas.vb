' Receives shipment lines in a DevExpress grid whose DataTable is both the display and the working
' state. The add-line button validates the ticked rows and splits or relabels their SSCC labels
' through database calls. It then moves quantities from pending to received in that table and
' stores the reception document, and when nothing is left pending it flags the shipment numbers as
' complete. The recessaoSaved flag controls when a new document id is fetched. btnGuardarDocumento
' being enabled marks unsaved work, and the Closing handler refuses to close while that holds. The
' previous and next buttons load stored documents by id and leave them read-only.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class FormExpedicaoRececao_new
    Inherits System.Windows.Forms.Form

    Private Sub gc_gvArtigos_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gc_gvArtigos.ValidatingEditor

    End Sub

    ''' <summary>
    ''' Gets a document id first when none is active, then validates and processes the ticked rows.
    ''' The completeness check and the reload of the focused order's articles run whether or not the
    ''' lines were accepted.
    ''' </summary>
    Private Sub btnAdicionarLinha_Click(sender As Object, e As EventArgs) Handles btnAdicionarLinha.Click
        If recessaoSaved = False Then
            carregarIdDocumento()
        End If
        Dim linhaValida As Boolean
        ' Any exception from validation or label processing, including the one rethrown by
        ' gravarSSCC after its rollback, lands here and counts as a rejected line. Labels split
        ' for earlier rows in the same pass were committed in their own transactions and are not
        ' undone.
        Try
            linhaValida = validarLinhas()
        Catch ex As Exception
            linhaValida = False
        End Try

        ' Only stored lines clear the selection. With the selection cleared, the next click
        ' fails the SelectedRowsCount check in validarLinhas until rows are selected again.
        If linhaValida Then
            If gravarDocumentoRecessao() Then
                For x As Integer = 0 To gc_gvArtigos.RowCount - 1
                    gc_gvArtigos.UnselectRow(x)
                Next

                ' With recessaoSaved True, later clicks reuse the current document id. The enabled
                ' save button is what makes the Closing handler block closing the form.
                recessaoSaved = True
                btnGuardarDocumento.Enabled = True
            End If
        End If

        validarExpedicaoCompleta()

        ' The order number comes from the row focused in gc_tvOF, so the article grid is reloaded
        ' for whichever order is focused at the moment of the click.
        Dim f_encomendaNumero As String = gc_tvOF.GetFocusedRowCellValue("col_numero")
        carregarArtigos(f_encomendaNumero)
        gc_gvArtigos.BestFitColumns()
    End Sub

    Private Sub validarExpedicaoCompleta()
        Dim sucesso As Boolean = True

        ' The shipment counts as complete only when no row of the data source, filtered out or
        ' not, has pending above zero. Pending is read as Double, so a fraction still counts.
        Dim dt_artigos As DataTable = CType(gcArtigos.DataSource, DataTable)
        ' A missing DataSource gives an empty set, so sucesso stays True and only the view-row
        ' loop below decides what is flagged.
        For Each linha As DataRow In If(dt_artigos Is Nothing, New DataRow() {}, dt_artigos.Select())
            Dim qtdPendentes As Double = linha("col_qtd_pendente")
            If qtdPendentes > 0 Then sucesso = False
        Next

        ' Completion is decided on all data rows, but the flagging walks RowCount, which counts
        ' the rows the view currently shows.
        If sucesso Then
            For x As Integer = 0 To gc_gvArtigos.RowCount - 1
                Dim NumsExp As New List(Of String)
                Dim num_exp As String
                Dim l_bool As Boolean
                num_exp = gc_gvArtigos.GetRowCellValue(x, "col_num_exp")
                If NumsExp.Count > 0 Then
                    l_bool = NumsExp.Contains(num_exp)
                End If

                If l_bool = False Then
                    Class_RstExpedicao.setBitCompleto(num_exp)
                    NumsExp.Add(num_exp)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Moves the row's receiving quantity from pending to received and leaves col_qtd_recebendo
    ''' untouched. For example, pending 10, received 0 and receiving 4 become pending 6 and received
    ''' 4. A second call on the same row moves the 4 again.
    ''' </summary>
    Private Sub atualizarLinha(ByVal index As Integer)
        Dim qtd_rececionando As Double = gc_gvArtigos.GetRowCellValue(index, "col_qtd_recebendo")
        Dim qtd_pentente As Double = gc_gvArtigos.GetRowCellValue(index, "col_qtd_pendente")
        Dim qtd_rececionada As Double = gc_gvArtigos.GetRowCellValue(index, "col_qtd_rececionada")

        'Update nas quantidades correspondentes
        gc_gvArtigos.SetRowCellValue(index, "col_qtd_pendente", qtd_pentente - qtd_rececionando)
        gc_gvArtigos.SetRowCellValue(index, "col_qtd_rececionada", qtd_rececionada + qtd_rececionando)
    End Sub

    ''' <summary>
    ''' Returns False when no row is selected or when any ticked row fails validarQuantidadesLinha,
    ''' whose message box has then already been shown. Otherwise it processes each ticked row.
    ''' Article receipts are keyed by SSCC in labelsArtigo and pack receipts by col_cod_jogador in
    ''' labelsPack, so each label and each player is split at most once per call. A row with both
    ''' quantities goes through both branches.
    ''' </summary>
    Private Function validarLinhas() As Boolean
        Dim labelsPack As New List(Of String)
        Dim labelsArtigo As New List(Of String)

        ' The selection only gates the whole call. Which rows are processed is decided by
        ' col_check alone.
        If gc_gvArtigos.SelectedRowsCount = 0 Then
            Return False
        End If

        For i As Integer = 0 To gc_gvArtigos.RowCount - 1
            Dim checkedLinha As Boolean = gc_gvArtigos.GetRowCellValue(i, "col_check")
            If checkedLinha AndAlso Not validarQuantidadesLinha(i) Then
                Return False
            End If
        Next

        ' Every ticked row is checked by the loop above before any label is split or written.
        ' The upper bound is fixed when the loop starts, so rows appended by updateDivideSSCC are
        ' not visited here.
        For i As Integer = 0 To gc_gvArtigos.RowCount - 1
            Dim checked As Boolean = gc_gvArtigos.GetRowCellValue(i, "col_check")
            If checked Then 'Apenas corre as linhas selecionadas

                Dim qtdInicial As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_inicial")
                Dim qtdRececionada As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_rececionada")
                Dim qtdPendente As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_pendente")
                Dim qtdRecebendo As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo")
                Dim qtdRecebendo_pack As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo_pack")
                Dim localizacao As String = gc_gvArtigos.GetRowCellValue(i, "col_localizacao")
                Dim localizacao_pack As String = gc_gvArtigos.GetRowCellValue(i, "col_localizacao_pack")
                Dim f_sscc As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                ' A DBNull destination warehouse becomes an empty string before it is passed to
                ' updateDivideSSCC.
                Dim codArmDestino As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_cod_arm_destino")), "", gc_gvArtigos.GetRowCellValue(i, "col_cod_arm_destino"))

                'Validações e atualizações de armazéns de artigos e packs pendentes
                If qtdRecebendo > 0 And Not String.IsNullOrWhiteSpace(localizacao) Then
                    'Caso a label ainda não esteja na lista faz a atualização da linha e adiciona à lista
                    If labelsArtigo Is Nothing Or Not labelsArtigo.Contains(f_sscc) Then
                        updateDivideSSCC(f_sscc, qtdRecebendo, qtdPendente, codArmDestino, localizacao, False)
                        labelsArtigo.Add(f_sscc)

                        'Caso a label já esteja na lista, desmarca a linha, visto que já foi processado.
                    ElseIf qtdRecebendo > 0 Then
                        gc_gvArtigos.SetRowCellValue(i, "col_check", 0)
                    End If
                End If

                ' The pack part needs both a positive pack quantity and a pack location,
                ' independently of the article part above.
                If qtdRecebendo_pack > 0 And Not String.IsNullOrWhiteSpace(localizacao_pack) Then
                    'Guarda o código do jogador para as próximas iterações (caso já tenha sido processada, não processa)
                    Dim cod_jogador As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")

                    'Caso a label ainda não esteja na lista faz a atualização da linha e adiciona à lista
                    If labelsPack Is Nothing Or Not labelsPack.Contains(cod_jogador) Then
                        'Atualiza a check para todas as labels que tenham a mesma label original de pack
                        For n As Integer = i + 1 To gc_gvArtigos.RowCount - 1
                            Dim strSSCC As String = gc_gvArtigos.GetRowCellValue(n, "col_sscc")
                            If f_sscc = strSSCC Then
                                gc_gvArtigos.SetRowCellValue(n, "col_check", 0)
                            End If
                        Next

                        ' qtdPendente is passed along, but the pack branch of gravarSSCC does not
                        ' use it.
                        updateDivideSSCC(f_sscc, qtdRecebendo_pack, qtdPendente, codArmDestino, localizacao_pack, True)
                        labelsPack.Add(cod_jogador)

                        'Caso a label já esteja na lista, desmarca a linha, visto que já foi processado.
                    Else
                        gc_gvArtigos.SetRowCellValue(i, "col_check", 0)
                    End If
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Applies the checks in a fixed order and reports only the first failure, with the row's SSCC
    ''' in the message. For example, pending 5 with receiving 3 and pack 3 is rejected because 6
    ''' exceeds 5. Pending 0 is rejected before any quantity is compared.
    ''' </summary>
    Private Function validarQuantidadesLinha(ByVal i As Integer) As Boolean
        Dim qtdPendente As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_pendente")
        Dim qtdRecebendo As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo")
        Dim qtdRecebendo_pack As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo_pack")
        Dim localizacao As String = gc_gvArtigos.GetRowCellValue(i, "col_localizacao")
        Dim localizacao_pack As String = gc_gvArtigos.GetRowCellValue(i, "col_localizacao_pack")
        Dim f_sscc As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")

        If qtdPendente = 0 Then
            MsgBox("Está tentado receber sem quantidade pendente." + vbCrLf + f_sscc, MsgBoxStyle.Exclamation, "BE TRACE")
            Return False
        End If

        If qtdRecebendo + qtdRecebendo_pack > qtdPendente Then
            MsgBox("Está tentado receber uma quantidade maior à que tem para receber." + vbCrLf + f_sscc, MsgBoxStyle.Exclamation, "BE TRACE")
            Return False
        End If

        If qtdRecebendo = 0 And qtdRecebendo_pack = 0 Then
            MsgBox("Está tentado receber uma quantidade igual a 0." + vbCrLf + f_sscc, MsgBoxStyle.Exclamation, "BE TRACE")
            Return False
        End If

        ' One location is enough; each branch of validarLinhas runs only for its own non-empty
        ' location.
        If String.IsNullOrWhiteSpace(localizacao) And String.IsNullOrWhiteSpace(localizacao_pack) Then
            MsgBox("Está tentado receber sem indicar uma localização." + vbCrLf + f_sscc, MsgBoxStyle.Exclamation, "BE TRACE")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Stores the receipt of one label through gravarSSCC and mirrors the result in the grid. Pack
    ''' receipts are handed to adicionaPack. A non-empty returned label means the SSCC was split:
    ''' the first row with that SSCC is settled and unticked, and a new ticked row carrying the new
    ''' label may be appended. An empty result means the whole pending quantity was received, so the
    ''' first matching row is settled and relabelled with its own SSCC.
    ''' </summary>
    Private Sub updateDivideSSCC(ByVal sscc As String, ByVal qtdRecebendo As Double, ByVal qtdPendente As Double, ByVal codArmazemDestino As String, ByVal localizacao As String, ByVal pack As Boolean)
        Dim divisaoRealizada As Boolean = False

        Dim dt_artigos As DataTable
        dt_artigos = gcArtigos.DataSource

        'Necessário novo row devido a limitação do select nos controlos
        Dim rowTemp As DataRow
        ' NewRow gives a detached row with the table's schema. It is filled and added only in the
        ' split branch.
        rowTemp = dt_artigos.NewRow()

        'É feita a divisão da label, para guardar na linha correta
        Dim linhaArtigo As New Class_RstExpedicao.linha
        linhaArtigo.SSCC = sscc
        linhaArtigo.QtdRececionada = qtdRecebendo
        linhaArtigo.CodArmazem = codArmazemDestino
        linhaArtigo.Localizacao = localizacao
        Dim novoSSCCArtigo As String = gravarSSCC(linhaArtigo, qtdPendente, pack)

        If pack Then
            adicionaPack(sscc, qtdRecebendo, novoSSCCArtigo)
        Else          'Cod original da divisão
            If Not String.IsNullOrWhiteSpace(novoSSCCArtigo) Then
                'Loop para decidir qual é a linha a substituir/ao qual o novoSSCC fica associado
                For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                    Dim ssccRececionado As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                    Dim qtdInicial As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_inicial")

                    If ssccRececionado = sscc Then
                        'É feito o update dos valores nas colunas da linha original, como se tivesse sido recebido tudo
                        atualizarLinha(i)

                        gc_gvArtigos.SetRowCellValue(i, "col_check", 0)

                        ' For example, initial 10 and receiving 4 append a row for 4 that carries
                        ' the new label in col_sscc_rececionado. All three of its quantity columns
                        ' are set to 4. When the receiving quantity equals the initial quantity,
                        ' no row is appended.
                        If qtdInicial <> qtdRecebendo Then
                            'Preenche para o row temporário com os valores para a criação do novo row
                            rowTemp.Item("col_num_jogador") = gc_gvArtigos.GetRowCellValue(i, "col_num_jogador")
                            rowTemp.Item("col_desc_familia") = gc_gvArtigos.GetRowCellValue(i, "col_desc_familia")
                            rowTemp.Item("col_tamanho") = gc_gvArtigos.GetRowCellValue(i, "col_tamanho")
                            rowTemp.Item("col_qtd_inicial") = qtdRecebendo
                            rowTemp.Item("col_qtd_rececionada") = qtdRecebendo
                            rowTemp.Item("col_qtd_pendente") = qtdRecebendo
                            rowTemp.Item("col_localizacao") = gc_gvArtigos.GetRowCellValue(i, "col_localizacao")
                            rowTemp.Item("col_localizacao_pack") = ""
                            rowTemp.Item("col_cod_arm_destino") = gc_gvArtigos.GetRowCellValue(i, "col_cod_arm_destino")
                            rowTemp.Item("col_cod_estante") = gc_gvArtigos.GetRowCellValue(i, "col_cod_estante")
                            rowTemp.Item("col_cod_posicao") = gc_gvArtigos.GetRowCellValue(i, "col_cod_posicao")
                            rowTemp.Item("col_sscc") = sscc
                            rowTemp.Item("col_qtd_recebendo") = qtdRecebendo
                            rowTemp.Item("col_qtd_recebendo_pack") = 0
                            rowTemp.Item("col_sscc_rececionado") = novoSSCCArtigo
                            rowTemp.Item("col_armazem_origem") = gc_gvArtigos.GetRowCellValue(i, "col_armazem_origem")
                            rowTemp.Item("col_cod_jogador") = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")
                            rowTemp.Item("col_nome_jogador") = gc_gvArtigos.GetRowCellValue(i, "col_nome_jogador")
                            rowTemp.Item("col_cod_artigo") = gc_gvArtigos.GetRowCellValue(i, "col_cod_artigo")
                            rowTemp.Item("col_num_of") = gc_gvArtigos.GetRowCellValue(i, "col_num_of")
                            rowTemp.Item("col_cod_familia") = gc_gvArtigos.GetRowCellValue(i, "col_cod_familia")
                            rowTemp.Item("col_check") = 1

                            dt_artigos.Rows.Add(rowTemp)

                            ' The appended row is found in the view by its new label and selected.
                            Dim col_rowIndex As Integer = gc_gvArtigos.LocateByValue("col_sscc_rececionado", novoSSCCArtigo)
                            gc_gvArtigos.SelectRow(col_rowIndex)

                            Exit For
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                    Dim str_sscc As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                    Dim str_sscc_rececionado As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado"))
                    Dim str_qtd_rececionado As String = gc_gvArtigos.GetRowCellValue(i, "col_qtd_rececionada")
                    Dim int_qtd_pendente As Integer = gc_gvArtigos.GetRowCellValue(i, "col_qtd_pendente")

                    If str_sscc = sscc Then
                        atualizarLinha(i)
                        ' The full-receipt branch writes straight into the bound DataRow.
                        ' AcceptChanges then marks it as unchanged in the DataTable's change
                        ' tracking.
                        rowTemp = gc_gvArtigos.GetDataRow(i)
                        rowTemp.Item("col_sscc_rececionado") = sscc
                        rowTemp.Item("col_cod_arm_destino") = gc_gvArtigos.GetRowCellValue(i, "col_cod_arm_destino")
                        rowTemp.AcceptChanges()

                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends one ticked row for each ticked row belonging to the pack label. Those are the rows
    ''' with the same SSCC, or with the col_cod_jogador of the last row matched so far. Each
    ''' appended row takes the pack location and ssccMisto as its received label. The second loop
    ''' then links ssccMisto to the original SSCC of every row of that player that has no received
    ''' label yet, using NovoSSCCLin.
    ''' </summary>
    Private Sub adicionaPack(ByVal sscc As String, ByVal qtdRecebendo As Double, ByVal ssccMisto As String)
        Dim dt_artigos As DataTable
        dt_artigos = gcArtigos.DataSource
        Dim codJogadorAx As String = String.Empty
        'Loop por todas as linhas da tabela
        For x As Integer = 0 To gc_gvArtigos.RowCount - 1
            Dim rowTemp As DataRow
            rowTemp = dt_artigos.NewRow()
            'Guarda os valores da BD da respetiva linha    
            Dim linha_sscc As String = gc_gvArtigos.GetRowCellValue(x, "col_sscc")
            Dim linha_codJogador As String = gc_gvArtigos.GetRowCellValue(x, "col_cod_jogador")
            Dim linha_qtdRecebendo As Integer = gc_gvArtigos.GetRowCellValue(x, "col_qtd_recebendo")
            Dim linha_ssccRececionado As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(x, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(x, "col_sscc_rececionado"))
            Dim linha_check As String = gc_gvArtigos.GetRowCellValue(x, "col_check")

            If (sscc = linha_sscc And linha_check) Or (codJogadorAx = linha_codJogador And linha_check) Then 'Loop para obter as labels dos artigos que estão associados a uma pack
                ' A matched row with nothing in col_qtd_recebendo is unticked, but it still gets a
                ' pack row appended.
                If linha_qtdRecebendo <= 0 Then
                    gc_gvArtigos.SetRowCellValue(x, "col_check", 0)
                End If
                rowTemp.Item("col_num_jogador") = gc_gvArtigos.GetRowCellValue(x, "col_num_jogador")
                rowTemp.Item("col_desc_familia") = ""
                rowTemp.Item("col_tamanho") = ""
                rowTemp.Item("col_qtd_inicial") = qtdRecebendo
                rowTemp.Item("col_qtd_rececionada") = qtdRecebendo
                rowTemp.Item("col_qtd_pendente") = qtdRecebendo
                rowTemp.Item("col_localizacao") = ""
                rowTemp.Item("col_localizacao_pack") = gc_gvArtigos.GetRowCellValue(x, "col_localizacao_pack")
                rowTemp.Item("col_cod_arm_destino") = gc_gvArtigos.GetRowCellValue(x, "col_cod_arm_destino")
                rowTemp.Item("col_cod_estante") = gc_gvArtigos.GetRowCellValue(x, "col_cod_estante")
                rowTemp.Item("col_cod_posicao") = gc_gvArtigos.GetRowCellValue(x, "col_cod_posicao")
                rowTemp.Item("col_sscc") = linha_sscc
                rowTemp.Item("col_qtd_recebendo") = qtdRecebendo
                rowTemp.Item("col_qtd_recebendo_pack") = 0
                rowTemp.Item("col_sscc_rececionado") = ssccMisto
                rowTemp.Item("col_armazem_origem") = gc_gvArtigos.GetRowCellValue(x, "col_armazem_origem")
                rowTemp.Item("col_cod_jogador") = gc_gvArtigos.GetRowCellValue(x, "col_cod_jogador")
                ' Remembering the player lets later rows of the same player match even when their
                ' SSCC differs.
                codJogadorAx = gc_gvArtigos.GetRowCellValue(x, "col_cod_jogador")
                rowTemp.Item("col_nome_jogador") = gc_gvArtigos.GetRowCellValue(x, "col_nome_jogador")
                rowTemp.Item("col_cod_artigo") = gc_gvArtigos.GetRowCellValue(x, "col_cod_artigo")
                rowTemp.Item("col_num_of") = gc_gvArtigos.GetRowCellValue(x, "col_num_of")
                rowTemp.Item("col_cod_familia") = gc_gvArtigos.GetRowCellValue(x, "col_cod_familia")
                rowTemp.Item("col_check") = 1

                dt_artigos.Rows.Add(rowTemp)
            End If
        Next

        ' This bound is read again and includes the rows just appended. Those rows carry ssccMisto
        ' as their received label, so they are skipped whenever ssccMisto is non-empty.
        For x As Integer = 0 To gc_gvArtigos.RowCount - 1
            Dim cod_jogador As String = gc_gvArtigos.GetRowCellValue(x, "col_cod_jogador")
            Dim ssccRececionado As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(x, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(x, "col_sscc_rececionado"))
            Dim sscc_original As String = gc_gvArtigos.GetRowCellValue(x, "col_sscc")

            If codJogadorAx = cod_jogador And String.IsNullOrWhiteSpace(ssccRececionado) Then
                Dim objRSTSmov As New obj_RstMovSSCC
                objRSTSmov.NovoSSCCLin(0, 0, ssccMisto, 0, sscc_original, qtdRecebendo, BETRACEDLL.Class_RstGlobais.GlobalUtilizador, 0, "")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on its own connection and transaction built from Class_RstGlobais.conexao. A pack
    ''' receipt creates a new SSCC and returns it. An article receipt either updates the warehouse
    ''' of the whole label and returns an empty string, or splits the label and returns the new
    ''' part. For example, with pending 10, receiving 10 takes the update path, while receiving 4
    ''' calls DivideSSCC for 4.
    ''' </summary>
    Private Function gravarSSCC(ByVal artigo As Class_RstExpedicao.linha, ByVal qtdPendente As Double, ByVal pack As Boolean) As String
        Dim ssccMisto As String = String.Empty

        Dim objRSTSmov As New obj_RstMovSSCC()
        Dim SqlConn As New SqlConnection(Class_RstGlobais.conexao)
        Dim SqlCmd As New SqlCommand

        SqlConn.Open()
        SqlCmd.Connection = SqlConn
        Dim SqlTrans As SqlTransaction = SqlConn.BeginTransaction()

        Try
            If pack Then
                Dim idLinhaMov As Integer = 0
                Dim sscc As String = String.Empty
                Dim codArmazemDestino As String = artigo.CodArmazem
                Dim numOf As String = gc_tvOF.GetFocusedRowCellValue("col_numero")
                Dim rstFolhaProd As New Class_RstFolhaProducao(numOf)
                Dim erpNumEnc As String = String.Empty
                ' The ERP order number and type are looked up through the production sheet of the
                ' order focused in gc_tvOF.
                Class_RstEncomenda.getERPStrNumero(rstFolhaProd.HashEncomenda, erpNumEnc)

                Dim erpTipoEnc As String = String.Empty
                Class_RstEncomenda.getTipoEncomenda(rstFolhaProd.HashEncomenda, erpTipoEnc)

                Dim msgRet As String = ""
                Dim strSSCC As String = String.Empty
                ' Only updateLocalizacaoSSCC below is given the open transaction; NovoSSCC is
                ' called without it. Whatever sscc holds after this call is what gets located,
                ' committed and returned.
                objRSTSmov.NovoSSCC(idLinhaMov, sscc, "", "", "", "", "", "", "", artigo.QtdRececionada, artigo.QtdRececionada,
                        artigo.QtdRececionada, 0, Class_RstGlobais.GlobalUtilizador, "RECEÇÃO", True, codArmazemDestino, "", "", "",
                        strSSCC, UCase(numOf), erpNumEnc, erpTipoEnc)

                artigo.updateLocalizacaoSSCC(SqlConn, SqlTrans, sscc)

                SqlTrans.Commit()
                ' Returning from inside the Try still runs the Finally, so the connection is
                ' closed on this path too.
                Return sscc
            End If

            If artigo.QtdRececionada = qtdPendente Then
                'Atualizar o Armazém
                artigo.QtdRececionada = 0
                If Not artigo.updateArmazemSSCC(SqlConn, SqlTrans) Then
                    Throw New Exception()
                End If
            Else
                'Dividir o SSCC Recebendo
                Dim novoSSCC As String = String.Empty
                Dim msgRet As String = String.Empty
                ' DivideSSCC gets no connection or transaction from this method. The new label it
                ' leaves in novoSSCC becomes the return value.
                Class_RstSSCC.DivideSSCC(artigo.SSCC, artigo.QtdRececionada, novoSSCC, Class_RstGlobais.GlobalUtilizador, "", "", 0, 0, "", msgRet, Nothing, Nothing)
                ssccMisto = novoSSCC
            End If
            SqlTrans.Commit()
        Catch ex As Exception
            MsgBox("Erro ao atualizar armazéns.", MsgBoxStyle.Critical)
            SqlTrans.Rollback()
            ' After the message and the rollback, the exception propagates through
            ' updateDivideSSCC and validarLinhas up to the add-line handler.
            Throw
        Finally
            SqlConn.Close()
            SqlCmd = Nothing
            SqlTrans = Nothing
            SqlConn = Nothing
        End Try

        ' This is empty after a full receipt; a failure is rolled back and passed on.
        ' updateDivideSSCC sends the empty case to its relabel-in-place branch.
        Return ssccMisto
    End Function

    ''' <summary>
    ''' The header-field handlers and stored lines enable the save button. While it is enabled,
    ''' closing is cancelled and the message offers only OK.
    ''' </summary>
    Private Sub FormExpedicaoRececao_new_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        If btnGuardarDocumento.Enabled Then
            MsgBox("Está prestes a sair sem guardar um documento!" + vbCrLf +
                   "Ao sair não terá um registo documento da receção.", MsgBoxStyle.OkOnly, "BE TRACE")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Steps the id down while it is above zero, so 1 becomes 0 and 0 stays put.
    ''' </summary>
    Private Sub btnAnterior_Click(sender As Object, e As EventArgs) Handles btnAnterior.Click
        Dim id As Integer = txtIdDocumento.EditValue

        If id > 0 Then
            txtIdDocumento.EditValue -= 1
            carregarInfoDocumento()
            carregarDocumento()
            ' These lines must come after the loads. Assigning the header fields fires their
            ' change handlers, which enable the save button again.
            btnGuardarDocumento.Enabled = False
            btnAdicionarLinha.Enabled = False
            ' Marking the document as saved keeps a later add or save from fetching a new id while
            ' an older document is shown.
            recessaoSaved = True
        End If
    End Sub

    Private Sub btnSeguinte_Click(sender As Object, e As EventArgs) Handles btnSeguinte.Click
        Dim id_atual As Integer = txtIdDocumento.Text

        Dim id_ultimo As Integer = Class_RstDocumentoRececao.getLastId()
        Dim num_linhas As Integer = gc_gvArtigos.RowCount

        ' Moves forward only while the current id is below getLastId, or from 0. For example, with
        ' last id 7, id 6 goes to 7 and id 7 stays.
        If id_ultimo > id_atual Or id_atual = 0 Then
            txtIdDocumento.EditValue += 1
            carregarInfoDocumento()
            carregarDocumento()
            btnGuardarDocumento.Enabled = False
            btnAdicionarLinha.Enabled = False
            recessaoSaved = True
        End If
    End Sub

    Private Sub carregarInfoDocumento()
        Dim int_matricula As String = ""
        Dim int_idDoc As String = ""
        Dim str_tipoDoc As String = ""
        Dim dt_dataRececao As DateTime

        ' The header fields are filled from the values the locals hold after getInfo.
        Class_RstDocumentoRececao.getInfo(CInt(txtIdDocumento.EditValue), int_matricula, int_idDoc, str_tipoDoc, dt_dataRececao)
        ' A failing assignment skips the remaining ones and shows a warning. dtpDataRececao is set last, and
        ' DateTimePicker rejects a value outside MinDate and MaxDate, such as an unset DateTime.
        Try
            txtMatricula.EditValue = int_matricula
            txtIdDoc.EditValue = int_idDoc
            glueTipoDoc.EditValue = str_tipoDoc
            dtpDataRececao.Value = dt_dataRececao
        Catch ex As Exception
            MsgBox("Não foi possível carregar todos os dados do documento.", MsgBoxStyle.Exclamation, "BE TRACE")
        End Try
    End Sub

    ''' <summary>
    ''' Any change to a header field marks the document as needing a save, including changes made
    ''' while a document is being loaded.
    ''' </summary>
    Private Sub txtIdDoc_EditValueChanged(sender As Object, e As EventArgs) Handles txtIdDoc.EditValueChanged
        btnGuardarDocumento.Enabled = True
    End Sub
    Private Sub txtMatricula_EditValueChanged(sender As Object, e As EventArgs) Handles txtMatricula.EditValueChanged
        btnGuardarDocumento.Enabled = True
    End Sub
    Private Sub glueTipoDoc_EditValueChanged(sender As Object, e As EventArgs) Handles glueTipoDoc.EditValueChanged
        btnGuardarDocumento.Enabled = True
    End Sub

    Private Sub dtpDataRececao_ValueChanged(sender As Object, e As EventArgs) Handles dtpDataRececao.ValueChanged
        btnGuardarDocumento.Enabled = True
    End Sub

    ''' <summary>
    ''' Binds the grid to the stored lines of the document whose id is shown, then lets
    ''' alterarTabelaArtigos adjust the table.
    ''' </summary>
    Private Sub carregarDocumento()
        Dim idDocumento As String = txtIdDocumento.EditValue

        gcArtigos.DataSource = Class_RstDocumentoRececao.linha.getDocumento(idDocumento)
        alterarTabelaArtigos()
    End Sub

    ''' <summary>
    ''' Fetches an id when none is active and stores the document without checking the result. The
    ''' ERP question appears only when both the type and the id field are blank. Answering No calls
    ''' GravaEntradaERP, and Yes skips it. When either field is filled, GravaEntradaERP is not
    ''' called from here.
    ''' </summary>
    Private Sub btnGuardarDocumento_Click(sender As Object, e As EventArgs) Handles btnGuardarDocumento.Click
        If recessaoSaved = False Then
            carregarIdDocumento()
        End If

        gravarDocumentoRecessao()

        Dim tipoDoc As String = glueTipoDoc.EditValue
        Dim idDoc As String = txtIdDoc.EditValue

        'Gravar no ETK
        If String.IsNullOrWhiteSpace(tipoDoc) And String.IsNullOrWhiteSpace(idDoc) Then
            Dim dialogo As MsgBoxResult = MsgBox("Não está a criar o documento no EticaData." + vbCrLf +
                   "Para o fazer introduza o tipo de documento e a sua descrição." + vbCrLf +
                   "Pretende continuar e sair?", MsgBoxStyle.YesNo)

            If dialogo = MsgBoxResult.No Then
                Dim erroERP As Boolean = False
                GravaEntradaERP(erroERP)
                ' A failed ERP post keeps the document id for another try.
                If erroERP Then Exit Sub
            End If
        End If

        ' Clearing the flag makes the next add or save call carregarIdDocumento for a new document
        ' id.
        recessaoSaved = False
    End Sub
End Class

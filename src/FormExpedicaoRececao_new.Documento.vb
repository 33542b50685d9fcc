' Records the receipt of goods for this form, shows the received items in the grid and lets the
' user edit how much of each item is being received. Row clicks load the focused row's values into
' the quantity editor. The minus and plus buttons change that value within zero and the pending
' quantity, and the alter-line button writes it back to the grid's col_qtd_recebendo column.
' Saving reads the checked rows and that column and writes the header and its lines in one SQL
' transaction. The ERP posting step does not use the grid: it reads lines back from the database
' by txtIdDocumento and builds one stock movement from them.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports BETRACEDLL

Partial Public Class FormExpedicaoRececao_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the header and every checked line were written and the transaction
    ''' committed; any failure rolls everything back and returns False. Despite its name, Erro holds
    ''' the success flag.
    ''' </summary>
    Private Function gravarDocumentoRecessao() As Boolean

        Dim Erro As Boolean = False

        ' These form values are read once before the transaction, so edits made while the save
        ' runs have no effect.
        Dim idDocumento As Integer = txtIdDocumento.EditValue
        Dim objDoc As New Class_RstDocumentoRececao
        Dim objLinha As New Class_RstDocumentoRececao.linha
        Dim numDoc As String = txtIdDoc.EditValue
        Dim dataRececao As Date = dtpDataRececao.Value
        Dim matricula As String = txtMatricula.EditValue

        Dim tipoDoc As String = glueTipoDoc.EditValue


        'CREATE TRANSACAO
        Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        ' cmd is never used for a query here. The header and lines are saved through gravar calls
        ' that receive cn and transaction instead.
        Dim cmd As New SqlClient.SqlCommand
        cn.Open()
        cmd.Connection = cn
        Dim transaction As SqlClient.SqlTransaction
        ' The header and all lines share this one transaction, so a failure on any line also
        ' undoes the header.
        transaction = cn.BeginTransaction

        Try
            'GRAVAR DOCUMENTO CABEÇALHO
            objDoc.IdDocumento = idDocumento
            objDoc.NumDocumento = numDoc
            objDoc.DataRececao = dataRececao
            objDoc.Matricula = matricula
            objDoc.TipoDoc = tipoDoc

            ' A False result is turned into an exception so that it reaches the shared Catch and
            ' rollback, the same path as a thrown error.
            If Not objDoc.gravar(cn, transaction) Then Throw New Exception()

            'GRAVAR LINHAS
            For i As Integer = 0 To gc_gvArtigos.RowCount - 1

                ' Only rows ticked in col_check are saved. Unticked rows are skipped, and if none
                ' are ticked the header is committed with no lines.
                Dim selecionado As Boolean = gc_gvArtigos.GetRowCellValue(i, "col_check")


                If selecionado Then

                    Dim armazemOrigem As String = ""
                    Dim codArtigo As String = ""
                    Dim descArtigo As String = ""
                    Dim numeroExpedicao As String = ""
                    Dim qtdInicial As Double = 0
                    Dim qtdRececionada As Double = 0

                    ' The locals start empty or zero, and the line takes whatever values they hold
                    ' after this lookup by the row's SSCC.
                    Class_RstExpedicao.getInfoExpedicao(gc_gvArtigos.GetRowCellValue(i, "col_sscc"), armazemOrigem, codArtigo, descArtigo, qtdInicial, numeroExpedicao, qtdRececionada)

                    ' This is read after the header's gravar call, so the line takes the header's
                    ' IdDocumento as it stands after that save.
                    objLinha.NumDocumento = objDoc.IdDocumento
                    objLinha.SSCC = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                    objLinha.ArmazemOrigem = armazemOrigem
                    objLinha.LocalizacaoDestino = gc_gvArtigos.GetRowCellValue(i, "col_localizacao")
                    ' Destination warehouse, shelf and position cells may be DBNull, and each one
                    ' is stored as an empty string in that case.
                    objLinha.CodArmazemDestino = If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_cod_arm_destino")), "", gc_gvArtigos.GetRowCellValue(i, "col_cod_arm_destino"))
                    objLinha.CodEstanteDestino = If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_cod_estante")), "", gc_gvArtigos.GetRowCellValue(i, "col_cod_estante"))
                    objLinha.PosicaoDestino = If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_cod_posicao")), "", gc_gvArtigos.GetRowCellValue(i, "col_cod_posicao"))
                    objLinha.CodArtigo = codArtigo
                    objLinha.DescArtigo = descArtigo
                    objLinha.NumeroExpedicao = numeroExpedicao
                    objLinha.QtdExpedida = gc_gvArtigos.GetRowCellValue(i, "col_qtd_inicial")
                    objLinha.QtdRececionada = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo")
                    objLinha.SSCCRececionado = If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado"))




                    objDoc.LstMovimentos.Add(objLinha)

                    ' The grid value is read as Double, so a fractional quantity is not rounded here.
                    Dim qtd As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo")
                    ' 'GRAVAR Documento_rececao_conf

                    If Not objLinha.gravar(cn, transaction, qtd) Then Throw New Exception()


                End If
            Next

            ' Commit comes after the loop, so a document is stored either with all its checked
            ' lines or not at all.
            transaction.Commit()
            Erro = True


        Catch ex As Exception
            MsgBox("Erro ao gravar documento de receção", vbCritical)
            transaction.Rollback()
        Finally
            cn.Close()
            cmd = Nothing
            transaction = Nothing
            cn = Nothing
        End Try

        ' After a successful commit the save button is disabled, so this form cannot save the same
        ' document a second time.
        If Erro Then
            btnGuardarDocumento.Enabled = False
        End If
        Return Erro

    End Function


    ''' <summary>
    ''' Builds one ERP stock movement of document type R_CON from the received quantities of the
    ''' current document that have no ERP number yet, and saves it. Erro is only ever set to True,
    ''' on a failed validation or an exception, so the caller's value is otherwise left as it was.
    ''' </summary>
    Private Sub GravaEntradaERP(ByRef Erro As Boolean)

        ' Declaração de variáveis
        Dim CodDoc As String = "R_CON"  ''proveniente da tabela tipos de documentos
        Dim NumMov As Integer
        Dim SSCC As String = String.Empty

        FormRst0Principal.ToolStripProgressBar1.Value = 10

        ' Criar objecto para Entrada ou Saída
        Dim MovStock As Eticadata.ERP.MovStock
        ' The movement object is created before the database is read, so it exists even when no
        ' lines are found. In that case nothing is saved and Erro is left unchanged.
        MovStock = Class_RstGlobais.myEtiApp.Movimentos.MovStocks.GetNew(CodDoc, Class_RstGlobais.secçao)

        ' Ler o Número para atribuir após a criação do Objecto
        NumMov = MovStock.Cabecalho.Numero

        FormRst0Principal.ToolStripProgressBar1.Value = 20

        ' Ler linhas views View_ERP_Documento_Rececao_Conf
        Dim cn As SqlClient.SqlConnection
        cn = New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        cn.Open()
        Dim cm As New SqlClient.SqlCommand
        cm.Connection = cn

        ' Rows are grouped per SSCC, article, shipment and destination warehouse, with their
        ' received quantities summed. The HAVING clause keeps only groups whose strERP_Numero is
        ' NULL and that belong to this document. For example, two confirmation rows of 3 and 2 for
        ' the same SSCC and article become one movement line of 5.
        cm.CommandText = "SELECT strSSCC, strNumDocumento, strCodArmazemDestino, strCodArtigo, strDescArtigo, strNumeroExpedicao, SUM(fltQtdRececionada) AS QtdRececionada, strERP_Numero FROM View_ERP_Documento_Rececao_Conf GROUP BY strSSCC, strNumDocumento, strCodArtigo, strDescArtigo, strNumeroExpedicao, strERP_Numero, strCodArmazemDestino HAVING (strERP_Numero IS NULL) and strNumDocumento = @numDocumento"
        cm.Parameters.AddWithValue("@numDocumento", Convert.ToString(txtIdDocumento.EditValue))

        Dim dr As SqlClient.SqlDataReader
        dr = cm.ExecuteReader()
        FormRst0Principal.ToolStripProgressBar1.Value = 50

        Try
        ' The outer loop moves through every result set the reader returns, and the inner loop
        ' reads each row in the current set.
        Do
            Do While dr.Read()

                Dim NumDoc As Integer = 0
                Dim CodArmazemDestino As String = ""
                Dim CodArtigo As String = ""
                Dim Qtd_Expedida As String = ""


                ' Each column is read in its own Try. A column that fails to read keeps its
                ' default (0 or an empty string) instead of stopping the loop, except SSCC, which
                ' is declared outside the loop and keeps the previous row's value.
                Try
                    SSCC = dr.Item("strSSCC")

                Catch ex As Exception

                End Try

                Try
                    NumDoc = dr.Item("strNumDocumento")

                Catch ex As Exception

                End Try

                Try
                    CodArmazemDestino = dr.Item("strCodArmazemDestino")

                Catch ex As Exception

                End Try

                Try
                    CodArtigo = dr.Item("strCodArtigo")

                Catch ex As Exception

                End Try

                Try
                    Qtd_Expedida = dr.Item("QtdRececionada")

                Catch ex As Exception

                End Try

                'INSERIR LINHAS MOVIMENTO (definir armazém com localização)

                Dim Linha1 As Integer

                'Definas Linha com nova linha de movimento
                MovStock.AddLin(MovStock.CountLin + 1)
                ' A line is appended at position CountLin + 1 and then addressed by the new count.
                ' With two lines already present, AddLin(3) is called and Linha1 becomes 3.
                Linha1 = MovStock.CountLin

                ' The warehouse is set before the article and quantity on the same line index.
                MovStock.AlteraArmazem(Linha1, CodArmazemDestino, False, False)
                MovStock.AlteraArtigo(Linha1, CodArtigo, True, False, False, 0, False, False)
                MovStock.AlteraQuantidade(Linha1, Qtd_Expedida, True, False, False)

                MovStock.SetIntegrAnulPend(Linha1)

                'Calular Total
                MovStock.CalculaTotal(Linha1)


            Loop
        Loop While dr.NextResult()

        ' Line totals are computed per line inside the loop, and document totals once after all
        ' lines have been added.
        MovStock.CalculaTotais()

        Finally
            ' The reader and connection are closed here whether or not line building threw. An
            ' exception is still passed on to the caller, because this Try has no Catch.
            dr.Close()
            cn.Close()
        End Try


        FormRst0Principal.ToolStripProgressBar1.Value = 70

        ' Gravar
        If MovStock.CountLin > 0 Then
            Try

                ' Validar movimento
                If MovStock.Validate(True) Then

                    ' Gravar
                    Call Class_RstGlobais.myEtiApp.Movimentos.MovStocks.Update(MovStock, False, True)

                    ' An empty EtiErrorCode after Update is the success check, but nothing is done
                    ' in that case.
                    If String.IsNullOrEmpty(MovStock.EtiErrorCode) Then

                        'SE MOVIMENTOS REALIZADOS EM DOCUMENTOS DE TRANSFERENCIA, REQUISIÇAO, PROCESSO, PODERÁ TER DE SER CONSIDERADO A LOCALIZAÇÃO DE SAIDA.


                    End If

                    FormRst0Principal.ToolStripProgressBar1.Value = 40

                Else
                    Erro = True
                End If

            Catch ex As Exception
                Erro = True
            End Try

        End If

        ' The progress bar is set to full and then immediately reset to zero, so it is empty after
        ' each run.
        FormRst0Principal.ToolStripProgressBar1.Value = 100
        FormRst0Principal.ToolStripProgressBar1.Value = 0


    End Sub

    ''' <summary>
    ''' Decides which vertically adjacent cells the grid merges. Setting e.Handled makes the grid
    ''' use this decision instead of its default equal-value rule. Every column starts unmerged, and
    ''' a listed column merges only when its own value matches and the key columns for that column
    ''' also match (for example SSCC, player number, family or size). This keeps cells of different
    ''' SSCCs or items from being merged even when their values are equal.
    ''' </summary>
    Private Sub gc_gvArtigos_CellMerge(sender As Object, e As CellMergeEventArgs) Handles gc_gvArtigos.CellMerge
        e.Merge = False
        If e.Column Is gc_gvArtigos.Columns("col_check") Then
            ' Equals is called on the first row's value, so it is compared as an object with that
            ' value's type and not as display text.
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_num_jogador") Then
            ' The player number column merges on its own value alone, with no other key.
            If e.CellValue1.Equals(e.CellValue2) Then
                e.Merge = True
            End If

        ElseIf e.Column Is gc_gvArtigos.Columns("col_desc_familia") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_tamanho") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_sscc") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If

        ElseIf e.Column Is gc_gvArtigos.Columns("col_qtd_recebendo") Then
            ' The receiving quantity merges only when size, family, player number and SSCC also
            ' match, so equal quantities on different SSCCs stay as separate cells.
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) AndAlso
                             gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_qtd_recebendo").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_qtd_recebendo")) Then
                e.Merge = True
            End If

        ElseIf e.Column Is gc_gvArtigos.Columns("col_armazem_origem") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_armazem_origem").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_armazem_origem")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If

        ElseIf e.Column Is gc_gvArtigos.Columns("col_qtd_inicial") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_qtd_inicial").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_qtd_inicial")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If

        ElseIf e.Column Is gc_gvArtigos.Columns("col_qtd_rececionada") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_qtd_rececionada").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_qtd_rececionada")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If

        ElseIf e.Column Is gc_gvArtigos.Columns("col_qtd_pendente") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_qtd_pendente").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_qtd_pendente")) AndAlso
               gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If

        End If
        e.Handled = True
    End Sub

    Private Sub gc_gvArtigos_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvArtigos.RowStyle
        Dim rowHandle As Integer = e.RowHandle


        ' The quantities are converted to Integer, so fractional grid values are rounded before
        ' the colour rules are applied.
        Dim qtd_inicial As Integer = gc_gvArtigos.GetRowCellValue(rowHandle, "col_qtd_inicial")
        Dim qtd_pendente As Integer = gc_gvArtigos.GetRowCellValue(rowHandle, "col_qtd_pendente")
        Dim qtd_rececionada As Integer = gc_gvArtigos.GetRowCellValue(rowHandle, "col_qtd_rececionada")
        Dim SSCC_rececionado As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(rowHandle, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(rowHandle, "col_sscc_rececionado"))

        If (Not gc_gvArtigos.IsValidRowHandle(rowHandle)) Then Return

        ' A row whose received quantity equals its initial quantity is coloured green.
        If (qtd_inicial - qtd_rececionada = 0) Then
            e.Appearance.BackColor = Color.LightGreen


        End If

        ' Yellow is applied after green and therefore overrides it. For example, with an initial
        ' quantity of 10, received 10 and pending 4, the row ends up yellow. A pending quantity of
        ' 0 never gives yellow.
        If (qtd_pendente < qtd_inicial And qtd_pendente <> 0) Then
            e.Appearance.BackColor = Color.LightYellow

        End If
    End Sub

    Private Sub gc_gvArtigos_RowClick(sender As Object, e As RowClickEventArgs) Handles gc_gvArtigos.RowClick

        Dim rowHandle As Integer = e.RowHandle
        Dim qtd_pendente As Integer = gc_gvArtigos.GetRowCellValue(rowHandle, "col_qtd_pendente")
        Dim qtd_recebendo As Integer = gc_gvArtigos.GetRowCellValue(rowHandle, "col_qtd_recebendo")
        Dim localizacao As String = gc_gvArtigos.GetRowCellValue(rowHandle, "col_localizacao")

        ' In pack mode the editor is loaded from the pack quantity and pack location columns
        ' instead of the per-row columns.
        If chkPackJogador.Checked = True Then
            qtd_recebendo = gc_gvArtigos.GetRowCellValue(rowHandle, "col_qtd_recebendo_pack")
            localizacao = gc_gvArtigos.GetRowCellValue(rowHandle, "col_localizacao_pack")
        End If

        Dim cod_arm_destino As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(rowHandle, "col_cod_arm_destino")), "", gc_gvArtigos.GetRowCellValue(rowHandle, "col_cod_arm_destino"))
        Dim cod_estante As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(rowHandle, "col_cod_estante")), "", gc_gvArtigos.GetRowCellValue(rowHandle, "col_cod_estante"))
        Dim cod_posicao As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(rowHandle, "col_cod_posicao")), "", gc_gvArtigos.GetRowCellValue(rowHandle, "col_cod_posicao"))

        ' Rows with nothing pending leave the editor and labels showing their previous values.
        If qtd_pendente <> 0 Then
            txtQtdRececionada.EditValue = qtd_recebendo
            lblLocalizacao.Text = localizacao
            lblArmazem.Text = cod_arm_destino
            lblEstante.Text = cod_estante
            lblPosicaoNivel.Text = cod_posicao
        End If
    End Sub

    ''' <summary>
    ''' Lowers the editor value by one but never below 0. At 0 the value stays 0.
    ''' </summary>
    Private Sub btnReduzir_Click(sender As Object, e As EventArgs) Handles btnReduzir.Click
        Dim qtd_recebendo As Integer = txtQtdRececionada.EditValue
        If qtd_recebendo > 0 Then
            txtQtdRececionada.EditValue -= 1
        End If

    End Sub

    ''' <summary>
    ''' Raises the editor value by one only while it is below the focused row's pending quantity.
    ''' With 5 pending and 5 already set, the click does nothing.
    ''' </summary>
    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        Dim rowHandle As Integer = gc_gvArtigos.FocusedRowHandle

        Dim qtd_pendente As Integer = gc_gvArtigos.GetRowCellValue(rowHandle, "col_qtd_pendente")
        Dim qtd_recebendo As Integer = txtQtdRececionada.EditValue

        If qtd_pendente > qtd_recebendo Then
            txtQtdRececionada.EditValue += 1
        End If
    End Sub

    ''' <summary>
    ''' Writes the editor quantity back to the grid. In pack mode it applies to every row with the
    ''' focused row's player code, and otherwise to every row with the focused row's SSCC.
    ''' atualizarLocalizacaoDestino is called once for each matching row.
    ''' </summary>
    Private Sub btnAlterarLinha_Click(sender As Object, e As EventArgs) Handles btnAlterarLinha.Click
        Dim qtd_recebendo As Integer = txtQtdRececionada.EditValue
        Dim SSCC As String = gc_gvArtigos.GetFocusedRowCellValue("col_sscc")
        If chkPackJogador.Checked Then
            Dim cod_jogador As String = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_jogador")
            For z As Integer = 0 To gc_gvArtigos.RowCount - 1
                Dim cod_jogador1 As String = gc_gvArtigos.GetRowCellValue(z, "col_cod_jogador")
                Dim qtd_pendente As Integer = gc_gvArtigos.GetRowCellValue(z, "col_qtd_pendente")
                Dim qtd_recebendo_pack As Integer = gc_gvArtigos.GetRowCellValue(z, "col_qtd_recebendo")
                If cod_jogador = cod_jogador1 Then
                    ' In pack mode the typed value goes to the pack column, and col_qtd_recebendo
                    ' takes what remains of the pending quantity. With 5 pending and 2 typed, the
                    ' pack column becomes 2 and col_qtd_recebendo becomes 3. The row's location is
                    ' cleared before the destination is updated.
                    gc_gvArtigos.SetRowCellValue(z, "col_qtd_recebendo_pack", qtd_recebendo)
                    gc_gvArtigos.SetRowCellValue(z, "col_qtd_recebendo", qtd_pendente - qtd_recebendo)
                    gc_gvArtigos.SetRowCellValue(z, "col_localizacao", "")
                    atualizarLocalizacaoDestino("alterarLinha", True)
                End If
            Next
        Else
            For z As Integer = 0 To gc_gvArtigos.RowCount - 1
                Dim SSCC1 As String = gc_gvArtigos.GetRowCellValue(z, "col_sscc")

                If SSCC = SSCC1 Then
                    ' Every row sharing the SSCC gets the same quantity, the value the save step
                    ' later reads from col_qtd_recebendo.
                    gc_gvArtigos.SetRowCellValue(z, "col_qtd_recebendo", qtd_recebendo)
                    atualizarLocalizacaoDestino("alterarLinha", False)
                End If
            Next
        End If


    End Sub

    Private Sub btnLocalizacaoTodos_Click(sender As Object, e As EventArgs) Handles btnLocalizacaoTodos.Click
        ' Calls the same destination helper as the alter-line button, with the mode "localizacao"
        ' and pack mode off.
        atualizarLocalizacaoDestino("localizacao", False)
    End Sub
End Class

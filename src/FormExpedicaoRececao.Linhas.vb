' Runs the line-level part of a receipt screen. Clicking a family tile loads that family's sizes
' for the focused order and filters the article grid by family. A size tile adds a size filter,
' and a button clears both filters. Adding lines validates the checked rows, splits SSCCs, and
' writes the header and those lines in one SQL transaction. It then marks shipments complete when
' nothing is pending and reloads the order's articles. Saving rewrites the header and posts the
' document's unposted lines to the ERP as a stock movement, and the recessaoSaved flag decides
' when a new document id is taken.
Imports BETRACEDLL.Class_RstGlobais
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Columns

Partial Public Class FormExpedicaoRececao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs both a focused order and a clicked family, because the sizes lookup is keyed by order
    ''' number and family code.
    ''' </summary>
    Private Sub gc_tvFamilias_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvFamilias.ItemClick
        Dim selecionado As Integer = gc_gvArtigos.SelectedRowsCount
        '---
        ' An order must be focused, because its number scopes the sizes lookup.
        If gc_tvOF.GetFocusedRow() Is Nothing Then Return
        Dim num_of As String = gc_tvOF.GetFocusedRow()("col_numero")
        Dim cod_familia As String = gc_tvFamilias.GetRowCellValue(e.Item.RowHandle, "col_cod_familia")
        Dim desc_familia As String = gc_tvFamilias.GetRowCellValue(e.Item.RowHandle, "col_desc_familia")

        ' The size tiles are replaced on every family click, so sizes from an earlier family never
        ' linger.
        gcTamanhos.DataSource = Class_RstRececaoConfecao.getTamanhoPorFamiliaPorOf(num_of, cod_familia)
        ' Binds the first element of the tile template to the size column, so each tile shows its
        ' size after the rebind.
        TryCast(gc_tvTamanhos.TileTemplate(0), TileViewItemElement).Column = gc_tvTamanhos.Columns("col_tamanho")
        ' Drops size focus after the reload, so no tile looks chosen until the user clicks one.
        gc_tvTamanhos.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle

        ' Setting FilterInfo replaces only the family filter on this column. A size filter set
        ' earlier on col_tamanho stays active and is combined with the new family.
        gc_gvArtigos.Columns("col_cod_familia").FilterInfo = New ColumnFilterInfo("[col_cod_familia] = '" & cod_familia & "'")
    End Sub

    Private Sub gc_tvTamanhos_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvTamanhos.ItemClick
        Dim selecionado As Integer = gc_tvTamanhos.SelectedRowsCount
        '---
        Dim tamanho As String = gc_tvTamanhos.GetRowCellValue(e.Item.RowHandle, "col_tamanho")
        ' This filter sits on a different column from the family filter, so a row must match both
        ' to stay visible.
        gc_gvArtigos.Columns("col_tamanho").FilterInfo = New ColumnFilterInfo("[col_tamanho] = '" & tamanho & "'")
    End Sub

    ''' <summary>
    ''' Resets tile focus, empties the size tiles and removes both column filters. A family must be
    ''' clicked again before any sizes appear.
    ''' </summary>
    Private Sub btnLimparFiltros_Click(sender As Object, e As EventArgs) Handles btnLimparFiltros.Click
        gc_tvFamilias.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        gc_tvTamanhos.FocusedRowHandle = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        gcTamanhos.DataSource = Nothing


        gc_gvArtigos.Columns("col_cod_familia").ClearFilter()
        gc_gvArtigos.Columns("col_tamanho").ClearFilter()

    End Sub

    ''' <summary>
    ''' Order: take a document id, validate (which also splits SSCCs), write the lines, clear the
    ''' selection once the lines are stored, then check completeness and reload the articles of
    ''' the focused OF.
    ''' </summary>
    Private Sub btnAdicionarLinha_Click(sender As Object, e As EventArgs) Handles btnAdicionarLinha.Click
        If recessaoSaved = False Then
            carregarIdDocumento()
        End If
        ' validarLinhas is not read-only. Once every checked row has passed, it calls
        ' updateDivideSSCC for each accepted row. If any row fails, nothing is split and False is
        ' returned.
        Dim validado As Boolean = validarLinhas()
        If validado Then
            If gravarDocumentoRecessao() Then
                ' The selection is cleared only after the lines are stored, so a failed save
                ' leaves the user's selection in place for another try.
                For i = 0 To gc_gvArtigos.RowCount - 1 Step 1
                    gc_gvArtigos.UnselectRow(i)
                Next
                recessaoSaved = True
                btnGuardarDocumento.Enabled = True
            End If
        End If
        ' Runs whether or not validation or saving succeeded. The grid is then reloaded from the
        ' focused order, which discards any unsaved edits to the quantities.
        validarExpedicaoCompleta()
        Dim num_ofi As String = gc_tvOF.GetFocusedRowCellValue("col_numero")
        carregarArtigos(num_ofi)

        gc_gvArtigos.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Marks shipments complete when no article of the current data source has anything left
    ''' pending.
    ''' </summary>
    Private Sub validarExpedicaoCompleta()
        Dim completa As Boolean = True
        Dim existe As Boolean
        ' Completeness is judged on every row of the data source, including rows hidden by the
        ' family and size filters.
        Dim dtArtigos As DataTable = CType(gcArtigos.DataSource, DataTable)
        ' A missing data source gives an empty array, so completa stays True and the marking step
        ' runs over the grid rows.
        For Each linha As DataRow In If(dtArtigos Is Nothing, New DataRow() {}, dtArtigos.Select())

            ' Pending is read as Double, so fractional quantities still count as pending.
            Dim qtd As Double = linha("col_qtd_pendente")

            ' Example: pending values 0, 0 and 0.5 give completa = False because 0.5 > 0, so
            ' nothing is marked.
            If qtd > 0 Then
                completa = False
            End If
        Next

        ' Only when nothing is pending is each grid row's shipment number passed to
        ' Class_RstExpedicao.setBitCompleto.
        If completa Then
            For i = 0 To gc_gvArtigos.RowCount - 1
                Dim expedicoes As New List(Of String)
                Dim numE As String = gc_gvArtigos.GetRowCellValue(i, "col_num_exp")
                If expedicoes.Count > 0 Then
                    existe = expedicoes.Contains(numE)
                End If
                If existe = False Then
                    Class_RstExpedicao.setBitCompleto(numE)
                    expedicoes.Add(numE)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Moves the receiving quantity from pending to received in the grid only, without touching the
    ''' database. Example: pending 10, received 2, receiving 3 gives pending 7, received 5.
    ''' </summary>
    Private Sub atualizarLinha(index As Integer)
        Dim val_recessao As Double = gc_gvArtigos.GetRowCellValue(index, "col_qtd_recebendo")
        Dim val_pendente As Double = gc_gvArtigos.GetRowCellValue(index, "col_qtd_pendente")
        Dim val_rececionada As Double = gc_gvArtigos.GetRowCellValue(index, "col_qtd_rececionada")

        gc_gvArtigos.SetRowCellValue(index, "col_qtd_pendente", val_pendente - val_recessao)
        gc_gvArtigos.SetRowCellValue(index, "col_qtd_rececionada", val_rececionada + val_recessao)

    End Sub

    ''' <summary>
    ''' Checks the rows ticked in col_check and collects one split per distinct SSCC. It returns
    ''' True only when every ticked row passes.
    ''' </summary>
    Private Function validarLinhas() As Boolean
        Dim unidivSSCC As New List(Of String)
        Dim divisoes As New List(Of Tuple(Of String, Double, Double, String, String))
        ' The guard counts grid-selected rows, while acceptance below uses the col_check cell. An
        ' empty selection returns False with no message.
        If gc_gvArtigos.SelectedRowsCount = 0 Then
            Return False
        Else
            Dim count_lin As Integer = gc_gvArtigos.RowCount - 1
            ' Walks from the last row to the first, so for a repeated SSCC the lowest-placed
            ' ticked row is the one checked and recorded.
            For i = count_lin To 0 Step -1
                Dim selecionada As Boolean = gc_gvArtigos.GetRowCellValue(i, "col_check")
                If selecionada Then
                    Dim qtd_inicial As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_inicial")
                    Dim val_rececionada As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_rececionada")
                    Dim val_pendente As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_pendente")
                    Dim val_recessao As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo")
                    Dim sscc As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                    Dim armazemOrigem As String = gc_gvArtigos.GetRowCellValue(i, "col_armazem_origem")
                    Dim localizacaoOrigem As String = gc_gvArtigos.GetRowCellValue(i, "col_localizacao")

                    ' The three checks apply only to an SSCC not yet seen. Later rows with the
                    ' same SSCC skip them. Example: pending 5, receiving 7 fails the second check.
                    If val_pendente = 0 And Not (unidivSSCC.Contains(sscc)) Then
                        Microsoft.VisualBasic.MsgBox("Está tentado receber sem quantidade pendente." & vbNewLine & sscc, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "BE TRACE")
                        Return False
                    End If
                    If val_recessao > val_pendente And Not (unidivSSCC.Contains(sscc)) Then
                        Microsoft.VisualBasic.MsgBox("Está tentado receber uma quantidade maior à que tem para receber." & vbNewLine & sscc, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "BE TRACE")
                        Return False
                    End If
                    If val_recessao = 0 And Not (unidivSSCC.Contains(sscc)) Then
                        Microsoft.VisualBasic.MsgBox("Está tentado receber uma quantidade igual a 0." & vbNewLine & sscc, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "BE TRACE")
                        Return False
                    End If
                    ' Records the receiving quantity, the pending quantity and the origin
                    ' warehouse and location of the first row seen for each SSCC. unidivSSCC keeps
                    ' a repeated SSCC from being split twice.
                    If val_recessao > 0 Then
                        If unidivSSCC Is Nothing Or Not (unidivSSCC.Contains(sscc)) Then
                            divisoes.Add(Tuple.Create(sscc, val_recessao, val_pendente, armazemOrigem, localizacaoOrigem))
                            unidivSSCC.Add(sscc)
                        End If
                    End If

                End If

            Next
            ' Splits run in the order collected, which is bottom-up in the grid.
            For Each d In divisoes
                updateDivideSSCC(d.Item1, d.Item2, d.Item3, d.Item4, d.Item5)
            Next
            Return True
        End If


    End Function

    ''' <summary>
    ''' Stores a received quantity against an SSCC on its own connection and transaction. It returns
    ''' the new SSCC when a split happens, otherwise an empty string.
    ''' </summary>
    Private Function gravarSSCC(artigo As Class_RstExpedicao.linha, qtdPendente As Double) As String
        Dim sscc As String = String.Empty
        '============================
        Dim cn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        cn.Open()
        cmd.Connection = cn
        Dim transaction As SqlTransaction
        transaction = cn.BeginTransaction
        '================================
        Try

            'atualizar armazens
            If artigo.QtdRececionada = qtdPendente Then
                artigo.QtdRececionada = 0
                If Not artigo.updateArmazemSSCC(cn, transaction) Then
                    Throw New Exception
                End If
            Else
                Dim msgErro As String = String.Empty
                Dim strNewSSCC As String = String.Empty
                ' A partial receipt, such as 4 of 10, splits off the received quantity. DivideSSCC
                ' is not given cn or transaction, so its work is not part of this commit or
                ' rollback.
                BETRACEDLL.Class_RstSSCC.DivideSSCC(artigo.SSCC, artigo.QtdRececionada, strNewSSCC, BETRACEDLL.Class_RstGlobais.GlobalUtilizador, "", "", 0, 0, "", msgErro, Nothing, Nothing)
                sscc = strNewSSCC

            End If
            transaction.Commit()


        Catch ex As Exception
            ' On failure the user is warned, the transaction is rolled back, and the function
            ' returns an empty string.
            MsgBox("Erro ao atualizar armazéns.", vbCritical)

            transaction.Rollback()
        Finally
            cn.Close()
            cmd = Nothing
            transaction = Nothing
            cn = Nothing

        End Try

        Return sscc


    End Function

    ''' <summary>
    ''' An enabled save button means the header or lines changed since the last save. Answering No
    ''' cancels the close.
    ''' </summary>
    Private Sub FormExpedicaoRececao_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If btnGuardarDocumento.Enabled Then
            Dim res As MsgBoxResult = MsgBox("Está prestes a sair sem guardar um documento!" & vbNewLine & "Prentede continuar?.", vbYesNo, "BE TRACE")
            If res = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub btnEtiquetas_Click(sender As Object, e As EventArgs) Handles btnEtiquetas.Click
        imprimirEtiqueta()
    End Sub

    ''' <summary>
    ''' Steps back one document id and stops once 0 is reached. Example: id 1 moves to 0, while id 0
    ''' stays put.
    ''' </summary>
    Private Sub btnAnterior_Click(sender As Object, e As EventArgs) Handles btnAnterior.Click
        Dim idDocumento As Integer = txtIdDocumento.EditValue
        If idDocumento > 0 Then
            txtIdDocumento.EditValue -= 1
            ' Loading the header fields fires their change handlers, which enable save. The
            ' buttons are disabled after loading so a browsed document opens read-only.
            carregarInfoDocumento()
            carregarDocumento()
            btnGuardarDocumento.Enabled = False
            btnAdicionarLinha.Enabled = False
            ' Setting the flag keeps a later save from taking a fresh document id for a browsed
            ' document.
            recessaoSaved = True
        End If
    End Sub

    ''' <summary>
    ''' Steps forward only while the current id is below the last stored id, or when it is 0.
    ''' Example: with last id 12, id 11 moves to 12 and id 12 stays.
    ''' </summary>
    Private Sub btnSeguinte_Click(sender As Object, e As EventArgs) Handles btnSeguinte.Click
        Dim idDocumento As Integer = txtIdDocumento.Text
        Dim last_id As Integer = Class_RstDocumentoRececao.getLastId()
        Dim lin As Integer = gc_gvArtigos.RowCount

        If last_id > idDocumento Or idDocumento = 0 Then
            txtIdDocumento.EditValue += 1
            carregarInfoDocumento()
            carregarDocumento()
            btnGuardarDocumento.Enabled = False
            btnAdicionarLinha.Enabled = False
            recessaoSaved = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the header fields of the document whose id is in txtIdDocumento. Each assignment
    ''' triggers a change handler that enables save, which is why callers disable it afterwards.
    ''' </summary>
    Private Sub carregarInfoDocumento()
        Dim matricula As String = ""
        Dim id_doc_erp As String = ""
        Dim tipo_doc As String = ""
        Dim data As Date

        Class_RstDocumentoRececao.getInfo(txtIdDocumento.EditValue, matricula, id_doc_erp, tipo_doc, data)

        ' If getInfo leaves data at its default, dtpDataRececao.Value throws because the date is
        ' below the picker's MinDate, and a warning is shown. The fields assigned before it keep
        ' their new values.
        Try
            txtMatricula.EditValue = matricula
            txtIdDoc.EditValue = id_doc_erp
            glueTipoDoc.EditValue = tipo_doc
            dtpDataRececao.Value = data
        Catch ex As Exception
            Microsoft.VisualBasic.MsgBox("Não foi possível carregar todos os dados do documento.", MsgBoxStyle.Exclamation, "BE TRACE")
        End Try

    End Sub

    ''' <summary>
    ''' Any edit to a header field (ERP document number, plate, document type or date) enables save.
    ''' The handlers also fire when a document is loaded.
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
    ''' Replaces the article grid's source with the stored lines of the current document id, then
    ''' applies alterarTabelaArtigos.
    ''' </summary>
    Private Sub carregarDocumento()

        Dim doc As String = txtIdDocumento.EditValue
        gcArtigos.DataSource = Class_RstDocumentoRececao.linha.getDocumento(doc)
        alterarTabelaArtigos()
    End Sub

    ''' <summary>
    ''' After the ERP post, recessaoSaved is reset so the next add-line takes a new document id. A
    ''' failed header save or ERP post stops before that.
    ''' </summary>
    Private Sub btnGuardarDocumento_Click(sender As Object, e As EventArgs) Handles btnGuardarDocumento.Click


        If recessaoSaved = False Then
            carregarIdDocumento()
        End If
        ' The header is rewritten before posting, so a failed header write posts nothing to the
        ' ERP.
        If Not updateCab() Then Exit Sub
        Dim erro As Boolean = False
        GravaEntradaERP(erro)
        ' When the ERP post fails, save stays enabled and recessaoSaved is unchanged, so the user
        ' can retry the same document.
        If erro Then Exit Sub
        recessaoSaved = False
        btnGuardarDocumento.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes only the header in its own transaction. The result stays False on any exception and
    ''' becomes True only after the commit.
    ''' </summary>
    Private Function updateCab() As Boolean
        Dim idDoc As Integer = txtIdDocumento.EditValue

        '========================

        Dim cabDoc As New Class_RstDocumentoRececao
        Dim movDoc As New Class_RstDocumentoRececao.linha
        Dim numDocumento As String = txtIdDoc.EditValue
        Dim dataRececao As Date = dtpDataRececao.Value
        Dim matricula As String = txtMatricula.EditValue
        Dim tipoDoc As String = glueTipoDoc.EditValue

        Dim cn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        cn.Open()
        cmd.Connection = cn
        Dim transaction As SqlTransaction
        transaction = cn.BeginTransaction
        '================================
        Try
            cabDoc.IdDocumento = idDoc
            cabDoc.NumDocumento = numDocumento
            cabDoc.DataRececao = dataRececao
            cabDoc.Matricula = matricula
            cabDoc.TipoDoc = tipoDoc


            If Not cabDoc.gravar(cn, transaction) Then Throw New Exception
            transaction.Commit()
            updateCab = True
        Catch ex As Exception
            Microsoft.VisualBasic.MsgBox("Erro ao gravar cabeçalho do documento", vbCritical)
            transaction.Rollback()
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the header and one line per row ticked in col_check in a single transaction. Any
    ''' gravar returning False throws, so neither the header nor any line is kept.
    ''' </summary>
    Private Function gravarDocumentoRecessao() As Boolean
        Dim gravado As Boolean = False
        Dim idDoc As Integer = txtIdDocumento.EditValue

        '========================

        Dim cabDoc As New Class_RstDocumentoRececao
        Dim movDoc As New Class_RstDocumentoRececao.linha
        Dim numDocumento As String = txtIdDoc.EditValue
        Dim dataRececao As Date = dtpDataRececao.Value
        Dim matricula As String = txtMatricula.EditValue
        Dim tipoDoc As String = glueTipoDoc.EditValue

        Dim cn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        cn.Open()
        cmd.Connection = cn
        Dim transaction As SqlTransaction
        transaction = cn.BeginTransaction
        '================================
        Try
            cabDoc.IdDocumento = idDoc
            cabDoc.NumDocumento = numDocumento
            cabDoc.DataRececao = dataRececao
            cabDoc.Matricula = matricula
            cabDoc.TipoDoc = tipoDoc


            If Not cabDoc.gravar(cn, transaction) Then Throw New Exception

            ' Iterates the rows the grid currently shows, so rows hidden by the family or size
            ' filter are not written even if ticked.
            For i = 0 To gc_gvArtigos.RowCount - 1 Step 1
                Dim selecionado As Boolean = gc_gvArtigos.GetRowCellValue(i, "col_check")

                If selecionado Then
                    Dim armazemOrigem As String = ""
                    Dim codArtigo As String = ""
                    Dim descArtigo As String = ""
                    Dim idUnico As String = ""
                    Dim qtExpedida As Double = 0
                    Dim qtPendente As Double = 0
                    ' Fills the origin warehouse, article, description and shipment id for the
                    ' row's SSCC from the stored shipment.
                    Class_RstExpedicao.getInfoExpedicao(gc_gvArtigos.GetRowCellValue(i, "col_sscc"), armazemOrigem, codArtigo, descArtigo, qtExpedida, idUnico, qtPendente)
                    ' The line is tied to the local document id. The destination fields are left
                    ' empty here.
                    movDoc.NumDocumento = cabDoc.IdDocumento
                    movDoc.SSCC = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                    movDoc.ArmazemOrigem = armazemOrigem
                    movDoc.LocalizacaoDestino = ""
                    movDoc.CodArmazemDestino = ""
                    movDoc.CodEstanteDestino = ""
                    movDoc.PosicaoDestino = ""
                    movDoc.CodArtigo = codArtigo
                    movDoc.DescArtigo = descArtigo
                    movDoc.NumeroExpedicao = idUnico
                    ' The shipped quantity comes from the grid's col_qtd_inicial rather than the
                    ' value returned by getInfoExpedicao.
                    movDoc.QtdExpedida = gc_gvArtigos.GetRowCellValue(i, "col_qtd_inicial")
                    movDoc.QtdRececionada = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo")
                    ' A missing received SSCC is stored as an empty string instead of DBNull.
                    movDoc.SSCCRececionado = If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado"))
                    movDoc.CodJogador = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")

                    cabDoc.LstMovimentos.Add(movDoc)


                    ' Read as Double, so the grid quantity is not rounded here.
                    Dim qtd As Double = gc_gvArtigos.GetRowCellValue(i, "col_qtd_recebendo")
                    If Not movDoc.gravar(cn, transaction, qtd) Then Throw New Exception

                End If


            Next

            transaction.Commit()
            gravado = True
        Catch ex As Exception
            Microsoft.VisualBasic.MsgBox("Erro ao gravar documento de receção", vbCritical)
            transaction.Rollback()
        Finally
            cn.Close()
            cmd = Nothing
            transaction = Nothing
            cn = Nothing

        End Try

        ' Save is disabled after a successful write, and btnAdicionarLinha re-enables it right
        ' after this returns True.
        If gravado Then
            btnGuardarDocumento.Enabled = False
        End If
        Return gravado

    End Function

    ''' <summary>
    ''' Builds one ERP stock movement of type R_CON from the current document's received lines that
    ''' have no ERP number yet. It sets Erro only when validation or the update fails.
    ''' </summary>
    Private Sub GravaEntradaERP(ByRef Erro As Boolean)
        Dim tipoDoc As String = "R_CON"
        Dim MovNumero As Integer = 0
        Dim strSSCC As String = String.Empty

        FormRst0Principal.ToolStripProgressBar1.Value = 10

        Dim myMovStock As Eticadata.ERP.MovStock
        ' A new movement is created before the local data is read, so it exists even if no lines
        ' end up being added.
        myMovStock = myEtiApp.Movimentos.MovStocks.GetNew(tipoDoc, secçao)
        MovNumero = myMovStock.Cabecalho.Numero
        '=====================================
        FormRst0Principal.ToolStripProgressBar1.Value = 20

        Dim cn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        cn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        ' Grouping sums the received quantity per SSCC, article, shipment and destination
        ' warehouse. strERP_Numero IS NULL keeps already-posted lines out. Example: two receipts
        ' of 3 and 2 on one SSCC give one ERP line of 5.
        cmd.CommandText = "SELECT strSSCC, strNumDocumento, strCodArmazemDestino, strCodArtigo, strDescArtigo, strNumeroExpedicao, SUM(fltQtdRececionada) AS QtdRececionada, strERP_Numero FROM View_ERP_Documento_Rececao_Conf GROUP BY strSSCC, strNumDocumento, strCodArtigo, strDescArtigo, strNumeroExpedicao, strERP_Numero, strCodArmazemDestino HAVING (strERP_Numero IS NULL) and strNumDocumento = @strNumDocumento"
        ' The document id is passed as a string because strNumDocumento is compared as text.
        cmd.Parameters.AddWithValue("@strNumDocumento", Convert.ToString(txtIdDocumento.EditValue))

        Dim myReader As SqlDataReader = cmd.ExecuteReader()
        Try
        FormRst0Principal.ToolStripProgressBar1.Value = 50
        ' The outer loop reads further result sets through NextResult, so every batch returned is
        ' turned into lines.
        Do
            Do While myReader.Read()


                Dim strNumDocumento As Integer = 0
                Dim strCodArmazemDestino As String = ""
                Dim strCodArtigo As String = ""
                Dim fltQtdRececionada As String = ""

                ' Each column is read in its own Try. A null or unconvertible value leaves its
                ' default (0 or an empty string), and the line is still added.
                Try
                    strSSCC = myReader("strSSCC")
                Catch ex As Exception

                End Try
                Try
                    strNumDocumento = myReader("strNumDocumento")
                Catch ex As Exception

                End Try
                Try
                    strCodArmazemDestino = myReader("strCodArmazemDestino")
                Catch ex As Exception

                End Try

                Try
                    strCodArtigo = myReader("strCodArtigo")
                Catch ex As Exception

                End Try
                Try
                    fltQtdRececionada = myReader("QtdRececionada")
                Catch ex As Exception

                End Try


                '===============
                Dim nLin As Integer
                With myMovStock
                    ' A line is appended after the current last one, and its number is then read
                    ' back from CountLin for the edits that follow.
                    .AddLin(.CountLin + 1)
                    nLin = .CountLin
                    'linha artigo
                    .AlteraArmazem(nLin, strCodArmazemDestino, False, False)
                    .AlteraArtigo(nLin, strCodArtigo, True, False, False, 0, False, False)
                    ' The quantity is passed as the text read from the view.
                    .AlteraQuantidade(nLin, fltQtdRececionada, True, False, False)
                    .SetIntegrAnulPend(nLin)
                    .CalculaTotal(nLin)
                End With
            Loop
        Loop While myReader.NextResult()
        myMovStock.CalculaTotais()
        Finally
            ' The reader and connection are closed before the ERP call, so a failed post holds no
            ' SQL connection open.
            myReader.Close()
            cn.Close()
        End Try
        FormRst0Principal.ToolStripProgressBar1.Value = 70
        ' Nothing is sent when no unposted rows were found. A failed Validate or an exception from
        ' Update is shown to the user and sets Erro.
        If myMovStock.CountLin > 0 Then
            Try
                If myMovStock.Validate(True) Then
                    myEtiApp.Movimentos.MovStocks.Update(myMovStock, False, True)
                    FormRst0Principal.ToolStripProgressBar1.Value = 40
                Else
                    Erro = True
                    Microsoft.VisualBasic.MsgBox("Erro ao gravar movimento no ERP", vbCritical)
                End If
            Catch exception_Update As Exception
                Erro = True
                Microsoft.VisualBasic.MsgBox("Erro ao gravar movimento no ERP", vbCritical)
            End Try
        End If

        ' Setting 100 and then 0 resets the shared progress bar on the main form for the next
        ' operation.
        FormRst0Principal.ToolStripProgressBar1.Value = 100
        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub

End Class

' Loads the article lines of one order into a grid and fills the form's header fields from that
' order. The order is chosen by the section, year, document type and number editors.
' carregarArtigos fetches the rows, labels and hides columns, and turns empty allocations into
' zero before calling carregarCab, which copies client and order details from the first grid row.
' criarNumeroProducao builds the next production code for the current order. The selection handler
' keeps rows whose quantity is fully allocated from being selected, and it enables the add button
' only while some row stays selected.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BeTrace.FuncoesGlobais
Imports BeTrace.Controlo_Producao
Imports Eticadata.Data

Partial Public Class FormFolhaProducao
    Inherits System.Windows.Forms.Form

#Region "Codigo Alterado"
#Region "Procedimentos"

    Private Sub carregarArtigos()
        Dim seccao As String = glueSeccao.EditValue
        Dim exercicio As String = glueExercicio.EditValue
        Dim num_encomenda As String = txtNumEnc.EditValue
        Dim tipo_doc As String = glueTipoDoc.EditValue

        ' An exception here is shown and skips the remaining column setup; BestFitColumns and
        ' carregarCab still run after the Try.
        Try
            ' Each caption and visibility line below looks up a column by field name, so a field
            ' missing from the returned source raises an exception that goes to the Catch and
            ' stops the rest of the setup.
            Me.gcArtigosEncomenda.DataSource = Class_RstEncomenda.getArtigosEncomenda(seccao, exercicio, num_encomenda, tipo_doc)

            Me.gc_gvArtigosEncomenda.Columns("col_cod_artigo").Caption = "Código Artigo"
            Me.gc_gvArtigosEncomenda.Columns("col_desc_artigo").Caption = "Descrição Artigo"
            Me.gc_gvArtigosEncomenda.Columns("col_nome_jogador").Caption = "Jogador"
            Me.gc_gvArtigosEncomenda.Columns("col_num_jogador").Caption = "Número Jogador"
            Me.gc_gvArtigosEncomenda.Columns("col_cod_equipamento").Caption = "Código Equipamento"
            Me.gc_gvArtigosEncomenda.Columns("col_descricao_equipamento").Caption = "Descrição Equipamento"
            Me.gc_gvArtigosEncomenda.Columns("col_qtd").Caption = "Qtd."
            Me.gc_gvArtigosEncomenda.Columns("col_qtd_alocada").Caption = "Qtd. Alocada"
            Me.gc_gvArtigosEncomenda.Columns("col_gr").Caption = "Guarda Redes"
            Me.gc_gvArtigosEncomenda.Columns("col_cod_modelo").Caption = "Modelo"
            Me.gc_gvArtigosEncomenda.Columns("col_cod_jogador").Caption = "CodJogador"
            Me.gc_gvArtigosEncomenda.Columns("col_cod_cliente").Caption = "CodCliente"
            Me.gc_gvArtigosEncomenda.Columns("col_nome_cliente").Caption = "NomeCliente"
            Me.gc_gvArtigosEncomenda.Columns("col_seccao_encomenda").Caption = "SeccaoEncomenda"
            Me.gc_gvArtigosEncomenda.Columns("col_exercicio_encomenda").Caption = "ExercicioEncomenda"
            Me.gc_gvArtigosEncomenda.Columns("col_tipo_encomenda").Caption = "TipoEncomenda"
            Me.gc_gvArtigosEncomenda.Columns("col_num_encomenda").Caption = "NumEncomenda"
            Me.gc_gvArtigosEncomenda.Columns("col_data_registo_enc").Caption = "DataRegistoEnc"
            Me.gc_gvArtigosEncomenda.Columns("col_obs").Caption = "Obs"
            Me.gc_gvArtigosEncomenda.Columns("strDescCor").Caption = "Cor"
            Me.gc_gvArtigosEncomenda.Columns("strDescTamanho").Caption = "Tamanho"

            ' The client and order identity columns are hidden because carregarCab reads their
            ' values from row 0 into the header editors instead.
            Me.gc_gvArtigosEncomenda.Columns("col_cod_cor").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("strCodTamanho").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_cod_jogador").Visible = True
            Me.gc_gvArtigosEncomenda.Columns("col_cod_cliente").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_nome_cliente").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_seccao_encomenda").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_exercicio_encomenda").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_tipo_encomenda").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_num_encomenda").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_data_registo_enc").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_obs").Visible = False
            Me.gc_gvArtigosEncomenda.Columns("col_hash_encomenda").Visible = False

            For i As Integer = 0 To Me.gc_gvArtigosEncomenda.RowCount - 1
                ' IIf evaluates both branches, so the cell is read twice, and the chosen Object is
                ' converted to Integer, which rounds a fractional allocation (2.5 becomes 2).
                Dim valor As Integer = IIf(IsDBNull(Me.gc_gvArtigosEncomenda.GetRowCellValue(i, "col_qtd_alocada")), 0, Me.gc_gvArtigosEncomenda.GetRowCellValue(i, "col_qtd_alocada"))
                ' And/Or do not short-circuit here. With an empty production grid and allocation 0
                ' the row is rewritten; with production rows present and a non-null allocation of
                ' 0 it is left as it is.
                If (gc_gvArtigosProducao.RowCount = 0 And valor = 0) Or IsDBNull(Me.gc_gvArtigosEncomenda.GetRowCellValue(i, "col_qtd_alocada")) Then
                    ' When no production lines exist yet and the allocation reads as zero, or the
                    ' allocation is DBNull, zero is written back into the row so col_qtd_alocada
                    ' holds a number rather than DBNull; the SelectionChanged handler converts this
                    ' cell to Double.
                    gc_gvArtigosEncomenda.SetRowCellValue(i, "col_qtd_alocada", 0)
                End If
            Next

        Catch ex As Exception
            MsgBox("Erro ao carregar artigos da encomenda: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' This runs even when loading failed, so columns are fitted to whatever the grid holds.
        Me.gc_gvArtigosEncomenda.BestFitColumns()

        ' carregarCab reads row 0 of this grid, so it must follow the DataSource assignment.
        carregarCab()

    End Sub
    ''' <summary>
    ''' Clears the form through limparDados, then copies header values from the first article row.
    ''' Each Is Nothing check skips its block when row 0 yields no value, as with an empty grid.
    ''' </summary>
    Private Sub carregarCab()
        limparDados()
        ' Reset here so a previous order's observations do not stay when col_obs gives no value.
        Me.txtObservacoes.EditValue = ""
        If Not gc_gvArtigosEncomenda.GetRowCellValue(0, "col_cod_cliente") Is Nothing Then
            Dim codCliente As String = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_cod_cliente")
            ' The name is only read when a client code exists, so the two editors change together.
            Dim nome_cliente As String = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_nome_cliente")
            Me.txtCliente.EditValue = codCliente
            Me.txtNomeCliente.EditValue = nome_cliente
        End If

        If Not Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_seccao_encomenda") Is Nothing Then

            Dim seccao As String = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_seccao_encomenda")
            Dim exercicio As String = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_exercicio_encomenda")
            Dim tipo_doc As String = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_tipo_encomenda")
            Dim num_doc As String = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_num_encomenda")
            ' The four order fields are joined with " | ", for example section S1, year E1, type T
            ' and number 42 give "S1 | E1 | T | 42".
            Me.txtInfoEncomenda.EditValue = seccao & " | " & exercicio & " | " & tipo_doc & " | " & num_doc

        End If

        If Not Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_data_registo_enc") Is Nothing Then
            Me.txtData.EditValue = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_data_registo_enc")
        End If

        If Not Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_obs") Is Nothing Then
            Me.txtObservacoes.EditValue = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_obs")
        End If

        ' Unlike the fields above, the hash is assigned without a check, so it becomes Nothing
        ' when row 0 has no value.
        Me.txtHash.EditValue = Me.gc_gvArtigosEncomenda.GetRowCellValue(0, "col_hash_encomenda")
    End Sub
    ''' <summary>
    ''' Builds "P" plus document type plus order number, then appends "." and the result of
    ''' getNumeroCodigo for that prefix plus one. Type ECL, number 120 and a lookup of 3 give
    ''' "PECL120.4".
    ''' </summary>
    Private Function criarNumeroProducao() As String
        Dim strNumProducao As String = ""

        ' In a VB string comparison Nothing equals "", so an empty or unset order number returns
        ' "" without querying.
        If Not Me.txtNumEnc.EditValue = "" Then
            strNumProducao = "P" & Me.glueTipoDoc.EditValue & Me.txtNumEnc.EditValue

            Dim num As String = Class_RstFolhaProducao.getNumeroCodigo(strNumProducao) + 1
            strNumProducao &= "." & num
        End If
        Return strNumProducao
    End Function

#Region "Botões"
    Private Sub btnSair_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
#End Region

#Region "Eventos Grids"

    ' EVENTO QUE SERVE PARA QDO UMA LINHA FICAR SELECIONADA NÃO PODER SER ALTERADA
    Private Sub gc_gvArtigosEncomenda_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gc_gvArtigosEncomenda.SelectionChanged
        ' The selected count is read again after any deselection below.
        Dim cnt As Integer = Me.gc_gvArtigosEncomenda.SelectedRowsCount

        ' ControllerRow is the handle of the row whose selection changed, and only that row is
        ' checked.
        Dim row As Integer = e.ControllerRow

        ' Both cells are converted to Double, which depends on col_qtd_alocada holding a number;
        ' carregarArtigos writes 0 over DBNull for that reason.
        Dim qtd As Double = Me.gc_gvArtigosEncomenda.GetRowCellValue(row, "col_qtd")
        Dim qtd_alocada As Double = Me.gc_gvArtigosEncomenda.GetRowCellValue(row, "col_qtd_alocada")

        ' With quantity 5 and allocation 5 the row is deselected at once; with 5 and 3 it stays
        ' selected.
        If qtd = qtd_alocada Then
            Me.gc_gvArtigosEncomenda.UnselectRow(row)
            cnt = Me.gc_gvArtigosEncomenda.SelectedRowsCount
        End If

        ' The add button follows the count taken after any deselection, so selecting only fully
        ' allocated rows leaves it disabled.
        If cnt > 0 Then
            btnAdicionar.Enabled = True
        Else
            btnAdicionar.Enabled = False
        End If

    End Sub

#End Region

#End Region
#End Region
End Class

''' <summary>
''' Shows the articles returned for a given number in a grid and prints one label per chosen row.
''' The caller sets _NumOf before the form loads. On load, that number is copied into the text box,
''' and carregarArtigos binds the grid, renames the visible columns and hides two of them. The print
''' button takes the SSCC of each selected row and passes it to
''' Class_RstProducao.imprimirEtiquetaProducao.
''' </summary>
Public Class FormImprimirEtiquetaOF
    ''' <summary>
    ''' An empty or whitespace value leaves txtNumOf as it is.
    ''' </summary>
    Public _NumOf As String = String.Empty
    Private Sub FormImprimirEtiquetaOF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not String.IsNullOrWhiteSpace(_NumOf) Then
            txtNumOf.EditValue = _NumOf
        End If
        carregarArtigos()
    End Sub

    Private Sub carregarArtigos()
        Dim numOf As String = txtNumOf.EditValue
        ' Without a number nothing is bound, so the grid keeps whatever it held before.
        If String.IsNullOrWhiteSpace(numOf) Then
            Exit Sub
        End If
        gcArtigosSaida.DataSource = Class_RstArtigo.getArtigosExpedicao(numOf)

        'Colunas
        gc_gvArtigosSaida.Columns("col_cod_modelo").Caption = "Cód. Modelo"
        gc_gvArtigosSaida.Columns("col_desc_modelo").Caption = "Modelo"
        gc_gvArtigosSaida.Columns("col_tamanho").Caption = "Tamanho"
        gc_gvArtigosSaida.Columns("col_nome_jogador").Caption = "Nome Jogador"
        gc_gvArtigosSaida.Columns("col_qtd").Caption = "Qtd."
        gc_gvArtigosSaida.Columns("col_cod_artigo").Caption = "Cód. Artigo"
        gc_gvArtigosSaida.Columns("col_sscc").Caption = "SSCC"
        gc_gvArtigosSaida.Columns("col_num_jogador").Caption = "Núm. Jogador"

        ' col_numOf and col_cod_jogador stay in the data but are not shown.
        gc_gvArtigosSaida.Columns("col_numOf").Visible = False
        gc_gvArtigosSaida.Columns("col_cod_jogador").Visible = False

        gc_gvArtigosSaida.BestFitColumns()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Async Sub btnImprimirEtiqueta_Click(sender As Object, e As EventArgs) Handles btnImprimirEtiqueta.Click
        Dim artigosSelecionados As Integer = gc_gvArtigosSaida.SelectedRowsCount
        ' With no rows selected, answering Yes selects every row; any other answer ends without
        ' printing.
        If artigosSelecionados = 0 Then
            If MsgBox("Para imprimir etiquetas deve selecionar as etiquetas a serem impressas." & vbCrLf & "Imprimir etiquetas para todos os artigos?", MsgBoxStyle.YesNo, "BE TRACE") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            gc_gvArtigosSaida.SelectAll()
        End If

        Dim selectedRows As Integer() = gc_gvArtigosSaida.GetSelectedRows()
        ' Each print is awaited before the next row starts, so labels are sent one at a time in
        ' selection order.
        For Each rowHandle As Integer In selectedRows
            Dim sscc As String = gc_gvArtigosSaida.GetRowCellValue(rowHandle, "col_sscc")
            Await Class_RstProducao.imprimirEtiquetaProducao(sscc)
        Next
    End Sub
End Class

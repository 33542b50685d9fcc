' Splits a partly received SSCC into its own grid row and prints reception labels.
' updateDivideSSCC passes the received quantity to gravarSSCC, and the string it returns chooses
' the path. A non-blank value is taken as a new SSCC: the matching row is refreshed and unchecked,
' and a checked copy carrying the new SSCC may be added to the grid's DataTable, selected and
' labelled. A blank value instead stamps the original SSCC onto the matching row as received.
' imprimirEtiqueta prints a label for the focused row, using its received SSCC and quantity.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Eticadata

Partial Public Class FormExpedicaoRececao
    Inherits System.Windows.Forms.Form

#Region "Divide"

    Private Async Sub updateDivideSSCC(sscc As String, qtdRecebendo As Double, qtdPendente As Double, codArmazemDestino As String, localizacao As String)

        Dim atualizado As Boolean = False

        Dim dt = CType(gcArtigos.DataSource, DataTable)
        ' The blank row is prepared here but only added in the split branch; the other branch
        ' reassigns x to an existing data row.
        Dim x = dt.NewRow

        Dim linha As New Class_RstExpedicao.linha

        linha.SSCC = sscc
        linha.QtdRececionada = qtdRecebendo
        linha.CodArmazem = codArmazemDestino
        linha.Localizacao = ""


        ' The location is sent as empty, and qtdPendente goes alongside the line so the save can
        ' account for what is still outstanding.
        Dim gravarSSCC = Me.gravarSSCC(linha, qtdPendente)


        If Not String.IsNullOrWhiteSpace(gravarSSCC) Then

            For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                Dim linhaSSCC As String = CStr(gc_gvArtigos.GetRowCellValue(i, "col_sscc"))

                Dim linhaQtdRecebida As Double
                linhaQtdRecebida = CDbl(gc_gvArtigos.GetRowCellValue(i, "col_qtd_inicial"))

                ' When the initial quantity equals the received one, no row is added and the loop
                ' keeps going, so every later row with the same SSCC is also refreshed and
                ' unchecked.
                If linhaSSCC = sscc Then

                    atualizarLinha(i)
                    gc_gvArtigos.SetRowCellValue(i, "col_check", 0)

                    ' For example, an initial quantity of 10 with 4 received adds a row whose
                    ' initial, received, pending and receiving columns all hold 4, tagged with the
                    ' new SSCC.
                    If linhaQtdRecebida <> qtdRecebendo Then

                        x("col_num_jogador") = gc_gvArtigos.GetRowCellValue(i, "col_num_jogador")
                        x("col_desc_familia") = gc_gvArtigos.GetRowCellValue(i, "col_desc_familia")
                        x("col_tamanho") = gc_gvArtigos.GetRowCellValue(i, "col_tamanho")
                        x("col_qtd_inicial") = qtdRecebendo
                        x("col_qtd_rececionada") = qtdRecebendo
                        x("col_qtd_pendente") = qtdRecebendo
                        x("col_localizacao") = ""
                        x("col_cod_arm_destino") = ""
                        x("col_cod_estante") = "" 'Não há localizações detalhadas
                        x("col_cod_posicao") = "" 'Não há localizações detalhadas
                        x("col_sscc") = sscc
                        x("col_qtd_recebendo") = qtdRecebendo
                        x("col_sscc_rececionado") = gravarSSCC
                        x("col_armazem_origem") = gc_gvArtigos.GetRowCellValue(i, "col_armazem_origem")
                        x("col_cod_jogador") = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")
                        x("col_nome_jogador") = gc_gvArtigos.GetRowCellValue(i, "col_nome_jogador")
                        x("col_cod_artigo") = gc_gvArtigos.GetRowCellValue(i, "col_cod_artigo")
                        x("col_num_of") = gc_gvArtigos.GetRowCellValue(i, "col_num_of")
                        x("col_cod_familia") = gc_gvArtigos.GetRowCellValue(i, "col_cod_familia")
                        x("col_check") = 1

                        dt.Rows.Add(x)
                        ' The new row is found again by its received SSCC, since its handle in the
                        ' view is not known after the add.
                        Dim row As Integer = gc_gvArtigos.LocateByValue("col_sscc_rececionado", gravarSSCC)
                        gc_gvArtigos.SelectRow(row)

                        ' The label is awaited before leaving the loop, so only the first
                        ' differing match produces a split row.
                        Await Class_RstProducao.imprimirEtiquetaExpedicaoRececao(gravarSSCC, qtdRecebendo)

                        Exit For

                    End If

                End If
            Next

        Else

            For i As Integer = 0 To gc_gvArtigos.RowCount - 1

                Dim linhaSSCC As String
                linhaSSCC = CStr(gc_gvArtigos.GetRowCellValue(i, "col_sscc"))

                Dim linhaSSCCRececionado As String
                linhaSSCCRececionado = CStr(If(IsDBNull(gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(i, "col_sscc_rececionado")))

                Dim linhaQtdRececionada As String
                linhaQtdRececionada = CStr(gc_gvArtigos.GetRowCellValue(i, "col_qtd_rececionada"))

                Dim linhaQtdPendente As Integer
                linhaQtdPendente = CInt(gc_gvArtigos.GetRowCellValue(i, "col_qtd_pendente"))

                ' Only the first row with this SSCC is updated.
                If linhaSSCC = sscc Then
                    atualizarLinha(i)

                    x = gc_gvArtigos.GetDataRow(i)

                    x("col_sscc_rececionado") = sscc
                    ' Accepting the change marks the row as unchanged in the DataTable, so the
                    ' stamp does not count as a pending edit.
                    x.AcceptChanges()

                    Exit For
                End If
            Next

        End If

    End Sub

#End Region

    Private Async Sub imprimirEtiqueta()

        Dim sscc As String = ""
        Dim qtd As Double = 0
        Dim dataRececao = Me.dtpDataRececao.Value

        If gc_gvArtigos.IsValidRowHandle(gc_gvArtigos.FocusedRowHandle) Then

            ' A DBNull cell is read as empty, so a row that was never received fails the following
            ' check.
            sscc = CStr(If(IsDBNull(gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_sscc_rececionado")), "",
                   gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_sscc_rececionado")))

            If String.IsNullOrWhiteSpace(sscc) Then

                MsgBox("Está tentando imprimir uma etiqueta sem receção.", MsgBoxStyle.Information, "BE TRACE")
                Exit Sub
            End If

            ' The label uses the received quantity, not the initial or pending one.
            qtd = CDbl(gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_qtd_rececionada"))
        Else

            MsgBox("É necessário selecionar o SSCC que pretende imprimir a etiqueta.", MsgBoxStyle.Information, "BE TRACE")
            Exit Sub
        End If


        Await Class_RstProducao.imprimirEtiquetaExpedicaoRececao(sscc, qtd)

    End Sub

End Class

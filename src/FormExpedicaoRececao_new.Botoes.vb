' Event handlers for the article grid gc_gvArtigos, which is the state they all share: each reads
' and writes its cells by field name on the focused row or across all rows. The location labels
' lblLocalizacao, lblArmazem, lblEstante and lblPosicaoNivel are copied into rows that still have
' a pending quantity. Ticking a row ticks every row with the same SSCC. Label printing needs a
' focused row that already has a received SSCC, then hands that SSCC and its quantity to the print
' routine.
Imports BeTrace.Class_RstProducao
Imports BeTrace.FuncoesTerminalDadosOperador
Imports BeTrace.Class_ArtigoStock
Imports BeTrace.Funcoes
Imports BeTrace.Class_Palete
Imports Point = System.Drawing.Point
Imports BeTrace.Class_OrigemDestinoMercadoria
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls

Partial Public Class FormExpedicaoRececao_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sender is a mode string, not a control. "localizacao" writes the labels into every row, and
    ''' "alterarLinha" writes only to the focused row or, with packJogador, to the rows sharing its
    ''' col_cod_jogador. Any other value changes nothing, and rows whose col_qtd_pendente is zero or
    ''' less are skipped.
    ''' </summary>
    Private Sub atualizarLocalizacaoDestino(sender As String, Optional packJogador As Boolean = False)
        Dim qtd_pendente As Integer = 0

        If sender = "localizacao" Then
            For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                ' The cell value is converted to Integer, so a fractional pending quantity is
                ' rounded, with halves going to the even number, before the greater-than-zero
                ' test.
                qtd_pendente = gc_gvArtigos.GetRowCellValue(i, "col_qtd_pendente")
                If qtd_pendente > 0 Then
                    gc_gvArtigos.SetRowCellValue(i, "col_localizacao", lblLocalizacao.Text)
                    gc_gvArtigos.SetRowCellValue(i, "col_cod_arm_destino", lblArmazem.Text)
                    gc_gvArtigos.SetRowCellValue(i, "col_cod_estante", lblEstante.Text)
                    gc_gvArtigos.SetRowCellValue(i, "col_cod_posicao", lblPosicaoNivel.Text)
                End If
            Next
        End If

        If sender = "alterarLinha" Then
            qtd_pendente = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_qtd_pendente")
            If qtd_pendente > 0 Then
                If packJogador = False Then
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_localizacao", lblLocalizacao.Text)
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_arm_destino", lblArmazem.Text)
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_estante", lblEstante.Text)
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_posicao", lblPosicaoNivel.Text)
                Else
                    If qtd_pendente > 0 Then
                        Dim cod_jogador As String = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_jogador")

                        ' Only the focused row's pending quantity is checked here. Every row with
                        ' the same player code is updated, even one with nothing pending.
                        For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                            Dim cod_jogador_linha As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")

                            If cod_jogador = cod_jogador_linha Then
                                ' Pack mode writes the location into col_localizacao_pack and
                                ' leaves col_localizacao as it was.
                                gc_gvArtigos.SetRowCellValue(i, "col_localizacao_pack", lblLocalizacao.Text)
                                gc_gvArtigos.SetRowCellValue(i, "col_cod_arm_destino", lblArmazem.Text)
                                gc_gvArtigos.SetRowCellValue(i, "col_cod_estante", lblEstante.Text)
                                gc_gvArtigos.SetRowCellValue(i, "col_cod_posicao", lblPosicaoNivel.Text)
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inverts the pack checkbox, so the button and the checkbox control the same setting.
    ''' </summary>
    Private Sub btnModoPack_Click(sender As Object, e As EventArgs) Handles btnModoPack.Click

        If chkPackJogador.Checked Then
            chkPackJogador.Checked = False
        Else
            chkPackJogador.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Hides the calculator popup's buttons whose positions in the popup's control collection are
    ''' in the list. Each control is cast to SimpleButton, so a control of another type at any
    ''' position would raise a cast error.
    ''' </summary>
    Private Sub txtQtdRececionada_Popup(sender As Object, e As EventArgs) Handles txtQtdRececionada.Popup

        Dim popupForm As DevExpress.Utils.Win.IPopupControl = CType(sender, DevExpress.Utils.Win.IPopupControl)
        Dim controls As ControlCollection = popupForm.PopupWindow.Controls
        Dim list_botoesOcultar As New List(Of Integer)
        list_botoesOcultar.AddRange({2, 3, 4, 5, 13, 17, 18, 19, 20, 21, 22, 23, 24, 25})

        For index As Integer = 0 To controls.Count - 1

            Dim btnCalc As DevExpress.XtraEditors.SimpleButton = controls(index)

            If list_botoesOcultar.Contains(index) Then

                btnCalc.Hide()

            End If
        Next
    End Sub

    Private Sub txtQtdRececionada_EditValueChanged(sender As Object, e As EventArgs) Handles txtQtdRececionada.EditValueChanged

        Dim qtd_rececionada As Integer = txtQtdRececionada.EditValue
        Dim qtd_pendente As Integer = gc_gvArtigos.GetFocusedRowCellValue("col_qtd_pendente")


    End Sub
    ''' <summary>
    ''' Only clicks on the check column act. Each row with the same SSCC is flipped from its own
    ''' current value, so mixed rows stay mixed; for example, rows A ticked and B unticked become A
    ''' unticked and B ticked.
    ''' </summary>
    Private Sub gc_gvArtigos_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles gc_gvArtigos.RowCellClick

        If e.Column.FieldName = "col_check" Then
            Dim focused_row_handle As Integer = e.RowHandle
            Dim sscc As String = gc_gvArtigos.GetRowCellValue(focused_row_handle, "col_sscc")

            For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                Dim sscc_linha As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")

                If sscc = sscc_linha Then
                    If CBool(gc_gvArtigos.GetRowCellValue(i, "col_check")) Then
                        gc_gvArtigos.SetRowCellValue(i, "col_check", False)
                    Else
                        gc_gvArtigos.SetRowCellValue(i, "col_check", True)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' As an Async Sub handler, the form keeps responding while the label prints. Any exception
    ''' from the print call reaches the UI thread instead of a caller.
    ''' </summary>
    Private Async Sub btnEtiquetas_Click(sender As Object, e As EventArgs) Handles btnEtiquetas.Click

        Dim sscc_rececionado As String = ""
        Dim qtd_rececionada As Double = 0
        Dim data As Date = dtpDataRececao.Value

        If gc_gvArtigos.IsValidRowHandle(gc_gvArtigos.FocusedRowHandle) Then
            ' A DBNull cell becomes an empty string, so the blank check below covers a row with no
            ' receipt.
            sscc_rececionado = If(IsDBNull(gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_sscc_rececionado"))

            If String.IsNullOrWhiteSpace(sscc_rececionado) Then
                MsgBox("Está tentando imprimir uma etiqueta sem receção.", MsgBoxStyle.Information, "BE TRACE")
                Exit Sub
            Else
                ' The quantity is read as Double and passed unchanged to the print routine with
                ' the SSCC.
                qtd_rececionada = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_qtd_rececionada")
            End If
        Else
            MsgBox("É necessário selecionar o SSCC que pretende imprimir a etiqueta.", MsgBoxStyle.Information, "BE TRACE")
            Exit Sub
        End If

        Await imprimirEtiquetaExpedicaoRececao(sscc_rececionado, qtd_rececionada)

    End Sub
End Class

' Drives the DevExpress article grid of a receiving form. Cell merging stacks rows that share
' grouping columns into single visual blocks, and row colours show how much of each row is still
' pending. The row-click handler copies the clicked row's quantity and destination into a side
' editor and labels. The minus and plus buttons then step that editor, and other buttons write it,
' or the labels, back into grid rows. Ticks are handled per SSCC: clicking the tick cell flips
' every row with that SSCC, while scanning one into the SSCC box only sets them. The grid rows,
' the quantity editor, the labels and the pack check box are the state these handlers share.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data

Partial Public Class FormExpedicaoRececao
    Inherits System.Windows.Forms.Form

#Region "Grid Matricial"
    ''' <summary>
    ''' Decides, for each pair of vertically adjacent cells, whether the grid draws them as one
    ''' merged cell. Each column has its own set of key columns that must all be equal in both rows.
    ''' Any column not listed never merges.
    ''' </summary>
    Private Sub gc_gvArtigos_CellMerge(sender As Object, e As CellMergeEventArgs) Handles gc_gvArtigos.CellMerge
        '********************************************************************************************************************************************
        ' Objectivo......: Merge do CellMerge
        ' Parametro è e..: Parâmetros Inicias
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        e.Merge = False

        ' The tick cell merges only when player number, family, size and SSCC all match, so one
        ' checkbox is drawn over a block of identical rows. Clicking it still acts per row through
        ' the click handler.
        If e.Column Is gc_gvArtigos.Columns("col_check") Then
            ' Values are compared with Object.Equals, so both the value and the runtime type must
            ' match: an Integer 5 and a Decimal 5 do not count as equal.
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_num_jogador") Then
            ' Player number merges on its own value alone, using the two cell values the event
            ' already supplies.
            If e.CellValue1.Equals(e.CellValue2) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_desc_familia") Then
            ' Family merges only inside one player number, so the same family under two different
            ' players stays in separate cells.
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_tamanho") Then
            ' Size needs family and player number to match as well; SSCC is not part of this rule,
            ' so one size block can run across rows of different SSCCs.
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_sscc") Then
            ' The SSCC block needs size and family to match too, but not player number.
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_qtd_recebendo") Then
            ' The quantity being received has the strictest rule: all four grouping columns plus
            ' the quantity itself must be equal. Two rows with the same SSCC but quantities 3 and
            ' 4 stay separate.
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_tamanho")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_num_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_num_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_sscc").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_sscc")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_qtd_recebendo").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_qtd_recebendo")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_armazem_origem") Then
            ' Origin warehouse and the quantity columns below merge only within one SSCC, so equal
            ' values on different SSCCs are drawn separately.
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

        ' Setting Handled makes the grid use e.Merge as decided here instead of its own default
        ' value comparison.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Colours a whole row from its quantity columns. Green marks a row whose received quantity
    ''' equals its initial quantity. Yellow marks a row whose pending quantity is above zero but
    ''' below the initial one. Yellow is tested second, so it wins when both tests hold.
    ''' </summary>
    Private Sub gc_gvArtigos_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvArtigos.RowStyle
        '********************************************************************************************************************************************
        ' Objectivo......: Linha inteira verde, caso tenha sido feita totalmente.
        ' Parametro è e..: Parâmetros de estilo da linha
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim lindex As Integer = e.RowHandle
        ' The Object returned by GetRowCellValue is converted implicitly to Integer on assignment.
        Dim qtd_inicial As Integer = gc_gvArtigos.GetRowCellValue(lindex, "col_qtd_inicial") 'quantidade inicial
        Dim qtd_pendente As Integer = gc_gvArtigos.GetRowCellValue(lindex, "col_qtd_pendente") 'quantidade pendente
        Dim qtd_rececionada As Integer = gc_gvArtigos.GetRowCellValue(lindex, "col_qtd_rececionada") 'quantidade rececionada
        Dim sscc_rec As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(lindex, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(lindex, "col_sscc_rececionado"))

        ' Handles that are not valid rows keep the default appearance.
        If Not gc_gvArtigos.IsValidRowHandle(lindex) Then
            Return
        End If

        ' Example: initial 8, received 8 gives a difference of 0, so the row turns green.
        If (qtd_inicial - qtd_rececionada) = 0 Then
            e.Appearance.BackColor = Color.LightGreen
        End If

        ' Example: initial 8, pending 3 is partly received, so the row turns yellow. Pending 0, or
        ' pending equal to initial, leaves the colour set above or the default.
        If qtd_pendente < qtd_inicial And qtd_pendente <> 0 Then
            e.Appearance.BackColor = Color.LightYellow
        End If

    End Sub

    ''' <summary>
    ''' Runs when a row's selection changes; e.ControllerRow is that row. A row with nothing pending
    ''' is unselected at once. The row's quantity to receive is then prefilled, and the save button
    ''' is kept in step with whether any row is selected.
    ''' </summary>
    Private Sub gc_gvArtigos_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gc_gvArtigos.SelectionChanged
        '********************************************************************************************************************************************
        ' Objectivo......: Acerta a quantidade consoante a selecção da linha
        ' Parametro è e..: Parâmetros de selecção
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim lindex As Integer = e.ControllerRow
        Dim sscc_rec As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(lindex, "col_sscc_rececionado")), "", gc_gvArtigos.GetRowCellValue(lindex, "col_sscc_rececionado"))
        ' Both quantities are kept as Object, so the comparisons and subtraction below are
        ' resolved at run time.
        Dim qtd_pend As Object = gc_gvArtigos.GetRowCellValue(lindex, "col_qtd_pendente")
        Dim qtd_ini As Object = gc_gvArtigos.GetRowCellValue(lindex, "col_qtd_inicial")

        ' A fully received row cannot stay selected.
        If qtd_pend = 0 Then
            gc_gvArtigos.UnselectRow(lindex)
        End If

        ' Example: initial 10, pending 4 gives 6 already received, so 4 is prefilled. Initial 10,
        ' pending 10 gives 0 and goes to the else branch, which prefills 10.
        If (qtd_ini - qtd_pend) <> 0 Then
            gc_gvArtigos.SetRowCellValue(lindex, "col_qtd_recebendo", qtd_pend)
        Else
            ' The full initial quantity is prefilled only when no received SSCC is recorded for
            ' the row; otherwise the column keeps its value.
            If String.IsNullOrWhiteSpace(sscc_rec) Then
                gc_gvArtigos.SetRowCellValue(lindex, "col_qtd_recebendo", qtd_ini)
            End If
        End If

        ' Follows the total selected count, so unselecting one of several rows keeps the save
        ' button enabled.
        If gc_gvArtigos.SelectedRowsCount > 0 Then
            btnGuardarDocumento.Enabled = True
        Else
            btnGuardarDocumento.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the clicked row's quantity being received and its destination into the side editor and
    ''' labels. The minus and plus buttons and the location buttons later read those values. A click
    ''' on the tick cell additionally toggles ticks by SSCC.
    ''' </summary>
    Private Sub gc_gvArtigos_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gc_gvArtigos.RowCellClick
        Dim lindex As Integer = e.RowHandle
        Dim qtd_pend As Integer = gc_gvArtigos.GetRowCellValue(lindex, "col_qtd_pendente")
        Dim qtd_rec As Integer = gc_gvArtigos.GetRowCellValue(lindex, "col_qtd_recebendo")
        Dim loc_dest As String = gc_gvArtigos.GetRowCellValue(lindex, "col_localizacao")
        Dim arm_dest As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(lindex, "col_cod_arm_destino")), "", gc_gvArtigos.GetRowCellValue(lindex, "col_cod_arm_destino"))
        Dim est_dest As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(lindex, "col_cod_estante")), "", gc_gvArtigos.GetRowCellValue(lindex, "col_cod_estante"))
        Dim pos_dest As String = If(IsDBNull(gc_gvArtigos.GetRowCellValue(lindex, "col_cod_posicao")), "", gc_gvArtigos.GetRowCellValue(lindex, "col_cod_posicao"))
        Dim n_jog As String = gc_gvArtigos.GetRowCellValue(lindex, "col_num_jogador")
        Dim fam_jog As String = gc_gvArtigos.GetRowCellValue(lindex, "col_cod_familia")

        ' Rows with nothing pending leave the editor and labels showing the previously clicked
        ' row's values. A finished row's destination is therefore never copied into the labels.
        If qtd_pend <> 0 Then
            'atualizar label de localização e quantidade
            txtQtdRececionada.EditValue = qtd_rec
            lblLocalizacao.Text = loc_dest
            lblArmazem.Text = arm_dest
            lblEstante.Text = est_dest
            lblPosicaoNivel.Text = pos_dest
            lblNumJog.Text = n_jog
            lblFamJog.Text = fam_jog
        End If

        ' Only the tick column has extra behaviour; clicks on other columns just refresh the
        ' editor and labels.
        Select Case e.Column.FieldName
            Case "col_check"
                Dim sscc As String = gc_gvArtigos.GetRowCellValue(lindex, "col_sscc")

                ' Every row is visited and its SSCC compared with the clicked row's SSCC.
                For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                    Dim sscc_comparar As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                    If sscc = sscc_comparar Then
                        ' Each matching row is flipped on its own current value. Example: rows A
                        ' ticked and B unticked with the same SSCC end as A unticked and B ticked.
                        ' CBool also reads the 1 stored by a scan as True.
                        If CBool(gc_gvArtigos.GetRowCellValue(i, "col_check")) Then
                            gc_gvArtigos.SetRowCellValue(i, "col_check", False)
                        Else
                            gc_gvArtigos.SetRowCellValue(i, "col_check", True)
                        End If
                    End If
                Next
        End Select
    End Sub
#End Region

#Region "Botões"
    ''' <summary>
    ''' Lowers the quantity in the editor by one, never below zero. Example: 1 becomes 0, and
    ''' further clicks leave it at 0.
    ''' </summary>
    Private Sub btnReduzir_Click(sender As Object, e As EventArgs) Handles btnReduzir.Click
        '********************************************************************************************************************************************
        ' Objectivo......: reduzir quantidade a rececionar
        ' Parametro è e..: Parâmetros Iniciais
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim qtd_rececao As Integer = txtQtdRececionada.EditValue
        If qtd_rececao > 0 Then
            ' EditValue is an Object, so the subtraction is resolved at run time.
            txtQtdRececionada.EditValue -= 1
        End If
    End Sub

    ''' <summary>
    ''' Raises the quantity in the editor by one, up to the focused row's pending quantity.
    ''' </summary>
    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        '********************************************************************************************************************************************
        ' Objectivo......: aumentar quantidade a rececionar
        ' Parametro è e..: Parâmetros Iniciais
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim qtd_pend As Integer = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_qtd_pendente")
        Dim qtd_rececionada As Integer = txtQtdRececionada.EditValue

        ' Example: pending 5 with the editor at 4 raises it to 5; at 5 it stays 5.
        If qtd_pend > qtd_rececionada Then
            txtQtdRececionada.EditValue += 1
        End If
    End Sub

    ''' <summary>
    ''' Writes the editor's quantity into the quantity-being-received column. With the pack check
    ''' box ticked, it goes into every row sharing the focused row's col_cod_jogador; otherwise it
    ''' goes only into the focused row.
    ''' </summary>
    Private Sub btnAlterarLinha_Click(sender As Object, e As EventArgs) Handles btnAlterarLinha.Click
        '********************************************************************************************************************************************
        ' Objectivo......: Altera a linha com a quantidade indicada
        ' Parametro è e..: Parâmetros Iniciais
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim qtd_recebendo As Integer = txtQtdRececionada.EditValue
        If chkPackJogador.Checked Then
            Dim cod_jogador As String = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_jogador")
            ' Rows are matched on col_cod_jogador alone; their pending quantity is not consulted,
            ' so rows with nothing pending also receive the value.
            For i = 0 To gc_gvArtigos.RowCount - 1
                Dim cod_jogador_2 As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")
                If cod_jogador = cod_jogador_2 Then
                    gc_gvArtigos.SetRowCellValue(i, "col_qtd_recebendo", qtd_recebendo)
                End If
            Next
        Else
            gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_qtd_recebendo", qtd_recebendo)
        End If
    End Sub

    ''' <summary>
    ''' Copies the destination labels, as last filled by a row click, into every row that still has
    ''' a pending quantity.
    ''' </summary>
    Private Sub btnLocalizacaoTodos_Click(sender As Object, e As EventArgs) Handles btnLocalizacaoTodos.Click
        '********************************************************************************************************************************************
        ' Objectivo......: chamada do evento que acerta a localização de destino
        ' Parametro è e..: Parâmetros Iniciais
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        atualizarLocalizacaoDestino("localizacao")
    End Sub

    ''' <summary>
    ''' The sender string picks the branch: "localizacao" updates all pending rows, "alterarLinha"
    ''' works from the focused row, and any other value changes nothing. The location column,
    ''' warehouse, shelf and position columns are always written together from the four labels.
    ''' </summary>
    Private Sub atualizarLocalizacaoDestino(sender As String, Optional packJogador As Boolean = False)
        '********************************************************************************************************************************************
        ' Objectivo......: atualiza a localização de destino e respetivo armazém consoante o botão pressionado
        ' Parametro è e..: sender - alterarLinha ou localizacao
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim qtd_pendente As Integer = 0

        If sender = "localizacao" Then
            ' Example: rows with pending 2, 0 and 5 give the first and third rows the labels'
            ' values; the second is left as it was.
            For i = 0 To gc_gvArtigos.RowCount - 1
                qtd_pendente = gc_gvArtigos.GetRowCellValue(i, "col_qtd_pendente")
                If qtd_pendente > 0 Then
                    gc_gvArtigos.SetRowCellValue(i, "col_localizacao", lblLocalizacao.Text)
                    gc_gvArtigos.SetRowCellValue(i, "col_cod_arm_destino", lblArmazem.Text)
                    gc_gvArtigos.SetRowCellValue(i, "col_cod_estante", lblEstante.Text)
                    gc_gvArtigos.SetRowCellValue(i, "col_cod_posicao", lblPosicaoNivel.Text)
                End If
            Next
        End If

        ' Only the focused row's pending quantity is checked. Without packJogador, only that row
        ' is written. With packJogador, every row sharing its col_cod_jogador is written,
        ' including rows whose own pending quantity is 0.
        If sender = "alterarLinha" Then
            qtd_pendente = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_qtd_pendente")
            If qtd_pendente > 0 Then
                If Not packJogador Then
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_localizacao", lblLocalizacao.Text)
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_arm_destino", lblArmazem.Text)
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_estante", lblEstante.Text)
                    gc_gvArtigos.SetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_posicao", lblPosicaoNivel.Text)
                Else
                    If qtd_pendente > 0 Then
                        Dim cod_jogador As String = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_cod_jogador")
                        For i = 0 To gc_gvArtigos.RowCount - 1
                            Dim cod_jogador_2 As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")
                            If cod_jogador = cod_jogador_2 Then
                                gc_gvArtigos.SetRowCellValue(i, "col_localizacao", lblLocalizacao.Text)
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
    ''' Flips the pack check box, which btnAlterarLinha reads to choose between the focused row and
    ''' all rows sharing col_cod_jogador.
    ''' </summary>
    Private Sub btnModoPack_Click(sender As Object, e As EventArgs) Handles btnModoPack.Click
        If chkPackJogador.Checked Then
            chkPackJogador.Checked = False
        Else
            chkPackJogador.Checked = True
        End If
    End Sub
#End Region

#Region "Txts"
    ''' <summary>
    ''' When the quantity editor's popup opens, hides some of its buttons by their position in the
    ''' popup's Controls collection. Which buttons these are depends entirely on that collection's
    ''' order.
    ''' </summary>
    Private Sub txtQtdRececionada_Popup(sender As Object, e As EventArgs) Handles txtQtdRececionada.Popup
        '********************************************************************************************************************************************
        ' Objectivo......: Valida se é permitido entrada com o teclado virtual, ou se apenas é suposto usar a calculadora 
        ' Parametro è e..: Parâmetros Iniciais do Evento
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim f = (CType(sender, DevExpress.Utils.Win.IPopupControl)).PopupWindow.Controls
        Dim controlesParaEsconder As New List(Of Integer)
        ' The positions listed here are the only ones hidden; every other control stays visible.
        controlesParaEsconder.AddRange({2, 3, 4, 5, 13, 17, 18, 19, 20, 21, 22, 23, 24, 25})
        For i As Integer = 0 To f.Count - 1
            ' Every control in the popup must be a SimpleButton, because a control of another type
            ' makes this assignment throw InvalidCastException.
            Dim curControl As DevExpress.XtraEditors.SimpleButton = f(i)
            If controlesParaEsconder.Contains(i) Then
                curControl.Hide()
            End If
        Next
    End Sub

    Private Sub txtQtdRececionada_EditValueChanged(sender As Object, e As EventArgs) Handles txtQtdRececionada.EditValueChanged
        '********************************************************************************************************************************************
        ' Objectivo......: validação da quantidade.
        ' Parametros.....: Parâmetros Iniciais do Evento
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim qtd_recebendo As Integer = If(txtQtdRececionada.EditValue, 0)
        Dim qtd_pend As Integer = If(gc_gvArtigos.GetFocusedRowCellValue("col_qtd_pendente"), 0)
    End Sub
#End Region

#Region "Validações Gerais"
    ''' <summary>
    ''' Clearing on focus means each scan starts from an empty box.
    ''' </summary>
    Private Sub txtSSCC_GotFocus(sender As Object, e As EventArgs) Handles txtSSCC.GotFocus
        '********************************************************************************************************************************************
        ' Objectivo......: limpa o campo SSCC quando recebe o foco
        ' Parametros.....: Parâmetros Iniciais do Evento
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        txtSSCC.EditValue = String.Empty
    End Sub

    ''' <summary>
    ''' Only Enter with non-blank text triggers a check, so a barcode reader that ends its input
    ''' with Enter ticks the matching rows in one step.
    ''' </summary>
    Private Sub txtSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSCC.KeyDown
        '********************************************************************************************************************************************
        ' Objectivo......: Ação que atribui ao botão ENTER como leitura do SSCC
        ' Parametro è e..: Parâmetros Iniciais
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        If e.KeyCode <> Keys.Enter Or String.IsNullOrWhiteSpace(txtSSCC.EditValue) Then
            Return
        End If

        validarCheck()
        ' The box is cleared after every check, including after the not-found message, ready for
        ' the next scan.
        txtSSCC.EditValue = String.Empty
    End Sub

    ''' <summary>
    ''' Ticks the lines of a scanned SSCC. A scan only sets the tick and never clears it, unlike
    ''' clicking the tick cell.
    ''' </summary>
    Private Sub validarCheck()
        '********************************************************************************************************************************************
        ' Objectivo......: valida um check quando é lido um SSCC
        ' Parametro è e..: Parâmetros Iniciais
        ' Retorno........: Nada (Sub)
        '********************************************************************************************************************************************
        Dim sscc_a_validar As String = txtSSCC.EditValue
        ' Holds the last row index, so an empty grid gives -1 and returns without showing any
        ' message.
        Dim rowCount As Integer = gc_gvArtigos.RowCount - 1
        If rowCount < 0 Then
            Return
        End If

        Dim encontrado As Boolean = False
        ' The loop does not stop at the first match, so every row sharing the SSCC is ticked.
        For i As Integer = 0 To rowCount
            Dim sscc_atual As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
            If sscc_a_validar = sscc_atual Then
                ' Every row with this SSCC is ticked, so all rows of the same pallet are
                ' processed on save.
                gc_gvArtigos.SetRowCellValue(i, "col_check", 1)
                encontrado = True
            End If
        Next
        ' The message below is shown only when no row carries the scanned SSCC.
        If encontrado Then
            Return
        End If

        MsgBox("O SSCC em questão não se encontra nesta ordem de produção.")
    End Sub
#End Region
End Class

' Handles the entry of article lines per player on this form, with the lines kept in the
' gc_gvLinhas grid. Picking a player fills the player fields, and picking a family fills the
' model, colour and size lookup. ControlarInsercao then clears the fields that depend on whichever
' control changed. Row validation enforces required fields, unique player/model/colour/size lines
' and a quantity of at least 1 before it maps the row onto an order model. A context menu deletes
' the focused line after confirmation, and two helpers look up IdEquipamento values in LstArtigos.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports BETRACEDLL.Class_RstGlobais
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting.Native
Imports BETRACEDLL.Class_TabelasAux
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FormArtigos
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' With ultimo True, returns the highest IdEquipamento in LstArtigos, or 0 when the list is
    ''' empty. Otherwise, returns the id of the first article matching both player and size codes,
    ''' or 0 if none matches. The result is passed back through the ByRef argument.
    ''' </summary>
    Private Sub getIdEquipamento(ultimo As Boolean, ByRef LastIdEquipamento As Integer, Optional codJogador As String = "", Optional codTamanho As String = "")
        Dim LastIdEquipamentoL As Integer = 0
        If ultimo Then
            For Each item In LstArtigos
                If LastIdEquipamentoL < item.IdEquipamento Then LastIdEquipamentoL = item.IdEquipamento
            Next
        Else
            For Each item In LstArtigos
                If codJogador = item.Jogador_Codigo And codTamanho = item.Tamanho_Codigo Then
                    LastIdEquipamentoL = item.IdEquipamento
                    Exit For
                End If
            Next
        End If

        LastIdEquipamento = LastIdEquipamentoL

    End Sub
    Private Function getIdEquipamentoEspecifico(item As FormEncomendas.encomenda.modelo) As Integer
        getIdEquipamentoEspecifico = 0
        For Each oart In LstArtigos
            ' AndAlso binds tighter than Or, so this matches either player+article+family+colour
            ' or size code+family+colour+size description. Or does not short-circuit, so both
            ' groups are evaluated. The first match wins, and 0 means none.
            If oart.Jogador_Codigo = item.Jogador_Codigo AndAlso oart.Artigo_Codigo = item.Artigo_Codigo AndAlso oart.Modelo_Familia = item.Modelo_Familia AndAlso oart.Modelo_Cor_Codigo = item.Modelo_Cor_Codigo _
                Or oart.Tamanho_Codigo = item.Tamanho_Codigo AndAlso oart.Modelo_Familia = item.Modelo_Familia AndAlso oart.Modelo_Cor_Codigo = item.Modelo_Cor_Codigo AndAlso oart.Tamanho_Descricao = item.Tamanho_Descricao Then
                getIdEquipamentoEspecifico = oart.IdEquipamento
                Exit For
            End If
        Next
    End Function
    Private Sub gc_gvLinhas_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gc_gvLinhas.PopupMenuShowing
        ' The menu is customised only when the grid has the player column. Group-panel menus are
        ' suppressed, and the row-area menu gets a header naming the focused line plus a delete
        ' item.
        If Not gc_gvLinhas.Columns.Item("col_jogador_codigo") Is Nothing Then
            If e.MenuType = GridMenuType.Group Then
                e.Allow = False
            ElseIf e.MenuType = GridMenuType.User Then
                Dim view As GridView = sender
                Dim childMenu As New DevExpress.Utils.Menu.DXMenuHeaderItem()
                childMenu.Caption = gc_gvLinhas.GetRowCellValue(view.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_jogador_nome")) & "-" & gc_gvLinhas.GetRowCellValue(view.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_modelo_descricao"))

                ' VB's relaxed delegate conversion lets the parameterless EliminarLinha serve as
                ' this item's click handler.
                Dim childItem As New DevExpress.Utils.Menu.DXMenuItem("Eliminar linha", AddressOf EliminarLinha)
                childItem.BeginGroup = True
                e.Menu.Items.Add(childMenu)
                e.Menu.Items.Add(childItem)
            End If
        End If
    End Sub
    Private Sub EliminarLinha()
        Dim DescricaoLinha As String
        Dim codTamanho As String
        ' The description for the confirmation prompt is read from the focused row before the
        ' handle check below, so it may be read from a non-data row.
        DescricaoLinha = gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_jogador_nome")) & "-" & gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_modelo_descricao"))


        Dim codJogador As String = CType(gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_jogador_codigo")), String)
        Dim codFamilia As String = CType(gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_familia")), String)
        codTamanho = CType(gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_tamanho")), String)
        Dim codCor As String = CType(gc_gvLinhas.GetRowCellValue(gc_gvLinhas.FocusedRowHandle, gc_gvLinhas.Columns.Item("col_cor")), String)

        Dim RowHandle As Integer = -1
        Try
            RowHandle = gc_gvLinhas.FocusedRowHandle
            ' A negative focused handle means no data row is focused (for example a group or
            ' new-item row). The throw just routes that case to the silent exit.
            If RowHandle < 0 Then Throw New Exception
        Catch ex As Exception
            Exit Sub
        End Try


        Dim txtMsg As String = "Deseja eliminar a linha [DESCRICAO_LINHA_ARTIGO]?"
        Dim _txtMsg As String = txtMsg.Replace("[DESCRICAO_LINHA_ARTIGO]", DescricaoLinha)
        ' The row is deleted only on Yes. LayoutChanged then forces the grid to redraw without it.
        If MsgBox(_txtMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "BE TRACE") = MsgBoxResult.Yes Then
            gc_gvLinhas.DeleteRow(RowHandle)

            gc_gvLinhas.LayoutChanged()

        Else
            Exit Sub
        End If
    End Sub

    Private Sub txtQtdStandart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQtdStandart.KeyPress
        ' When validaTextBoxsNumeric returns True, the key is marked handled and never reaches the
        ' editor.
        e.Handled = validaTextBoxsNumeric(sender, e)
    End Sub

    Private Sub glueCodJogador_EditValueChanged(sender As Object, e As EventArgs) Handles glueCodJogador.EditValueChanged
        Dim codJogador As String = CType(glueCodJogador.EditValue, String)

        ' Player details are taken from the focused row of the lookup's popup view, so they follow
        ' the row the user picked.
        txtNomeJogador.EditValue = gluevCodJogador.GetFocusedRowCellValue("Nome")
        txtNrJogador.EditValue = gluevCodJogador.GetFocusedRowCellValue("Num.Camisola")
        ' chkGr must be set here before a family is chosen, because glueFamilia_EditValueChanged
        ' reads it to pick the goalkeeper variant of the model.
        chkGr.Checked = gluevCodJogador.GetFocusedRowCellValue("Guarda-Redes")

        ControlarInsercao(sender)
    End Sub
    Private Sub glueFamilia_EditValueChanged(sender As Object, e As EventArgs) Handles glueFamilia.EditValueChanged
        Dim codFamilia As String = CType(glueFamilia.EditValue, String)
        Dim varGr As Boolean = chkGr.Checked

        ' Resolves the model from the selected equipment, the family and the goalkeeper flag.
        ' Code, description and colour are then copied into the read-only text fields.
        Dim itemAtual As New Class_RstEquipamento.Modelo(glueEquipamento.EditValue, codFamilia, varGr)

        txtModelo.EditValue = itemAtual.CodModelo
        txtDescModelo.EditValue = New Class_RstModelo(itemAtual.CodModelo).Descricao
        txtCor.EditValue = itemAtual.Cor
        txtDescCor.EditValue = itemAtual.Cor_Descricao

        Dim itemFamilia As Class_RstFamilia = New Class_RstFamilia(codFamilia)


        ' The size lookup is rebound to the size grid of the chosen family, so sizes offered
        ' always belong to that family's Grelha.
        glueTamanho.Properties.DataSource = Class_RstFamilia.getGrelhaTam(itemFamilia.Grelha)
        glueTamanho.Properties.DisplayMember = "Descrição"
        glueTamanho.Properties.ValueMember = "Código"

        ControlarInsercao(sender)
    End Sub
    ''' <summary>
    ''' Clears the fields downstream of the control that changed. Clearing glueFamilia or
    ''' glueTamanho here raises their own EditValueChanged in turn, so one player change cascades
    ''' down to the size.
    ''' </summary>
    Private Sub ControlarInsercao(sender As Object)
        If sender Is glueCodJogador Then
            ' EditValue is compared late-bound, where an empty string also equals Nothing, so a
            ' cleared lookup takes this branch too.
            If glueCodJogador.EditValue = Nothing Then
                txtNomeJogador.EditValue = String.Empty
                txtNrJogador.EditValue = String.Empty
                chkGr.Checked = False
            End If


            glueFamilia.EditValue = String.Empty
            glueTamanho.EditValue = String.Empty
        End If
        If sender Is glueFamilia Then
            If glueFamilia.EditValue = Nothing Then
                txtModelo.EditValue = String.Empty
                txtDescModelo.EditValue = String.Empty
                txtCor.EditValue = String.Empty
                txtDescCor.EditValue = String.Empty
            End If

            glueTamanho.EditValue = String.Empty
        End If

        ' New and Add-line both reset the player and quantity. Through the cascade above, this
        ' also clears family, model, colour and size.
        If sender Is btnNovo Then
            glueCodJogador.EditValue = String.Empty
            txtQtd.EditValue = String.Empty
        End If

        If sender Is btnAdicionarLinha Then
            glueCodJogador.EditValue = String.Empty
            txtQtd.EditValue = String.Empty
        End If

    End Sub
    Private Sub btnNovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNovo.ItemClick
        ControlarInsercao(e.Item)
    End Sub


    Private Sub txtQtd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQtd.KeyPress
        e.Handled = validaTextBoxsNumeric(sender, e)
    End Sub

    Private Sub gc_gvLinhas_EditFormPrepared(sender As Object, e As EditFormPreparedEventArgs) Handles gc_gvLinhas.EditFormPrepared
        ' Fields that derive from the chosen player or model are locked in the edit form. This
        ' keeps them consistent with the codes they come from.
        e.BindableControls("col_jogador_nome").Enabled = False
        e.BindableControls("col_jogador_nome_camisola").Enabled = False
        e.BindableControls("col_jogador_nr").Enabled = False
        e.BindableControls("col_jogador_gr").Enabled = False
        e.BindableControls("col_cor_descricao").Enabled = False
        e.BindableControls("col_modelo").Enabled = False
    End Sub


    Private Sub gc_gvLinhas_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gc_gvLinhas.ValidateRow
        ' Every check below runs, so all faulty columns get an error mark at once rather than only
        ' the first.
        e.Valid = True


        Dim view As GridView = CType(sender, GridView)

        Dim colCodJogador As GridColumn = view.Columns("col_jogador_codigo")
        Dim colFamilia As GridColumn = view.Columns("col_familia")
        Dim colModelo As GridColumn = view.Columns("col_modelo")
        Dim colTamanho As GridColumn = view.Columns("col_tamanho")
        Dim colCor As GridColumn = view.Columns("col_cor")
        Dim colQtd As GridColumn = view.Columns("col_quantidade")


        Dim codJogador As String = TryCast(e.Row(colCodJogador.FieldName), String)
        Dim codFamilia As String = TryCast(e.Row(colFamilia.FieldName), String)
        Dim codModelo As String = TryCast(e.Row(colModelo.FieldName), String)
        Dim codTamanho As String = TryCast(e.Row(colTamanho.FieldName), String)
        ' varGr holds the colour code, which is used in the duplicate check.
        Dim varGr As String = TryCast(e.Row(colCor.FieldName), String)
        Dim varQtd As Decimal = 0

        Try
            ' Both '.' and ',' become SeparadorDecimal, so "1.5" and "1,5" parse alike. "1.000,5"
            ' ends up with two separators and fails. A failure or an empty cell leaves varQtd at
            ' 0, which the quantity check below then rejects.
            varQtd = CDec(e.Row(colQtd.FieldName).ToString.Replace(".", SeparadorDecimal).Replace(",", SeparadorDecimal))
        Catch ex As Exception

        End Try

        If String.IsNullOrWhiteSpace(codJogador) Then
            e.Valid = False
            view.SetColumnError(colCodJogador, "Selecione um jogador.")
        End If
        If String.IsNullOrWhiteSpace(codFamilia) Then
            e.Valid = False
            view.SetColumnError(colFamilia, "Selecione uma família.")
        End If
        If String.IsNullOrWhiteSpace(codModelo) Then
            e.Valid = False
            view.SetColumnError(colModelo, "Modelo não válido." & vbCrLf & "Por favor indique o modelo no formulário do equipamento.")
        End If

        If String.IsNullOrWhiteSpace(codTamanho) Then
            e.Valid = False
            view.SetColumnError(colTamanho, "Selecione um tamanho.")
        End If

        ' Looks for another data row with the same size, player, model and colour. The row being
        ' validated is skipped so that re-saving it does not count as its own duplicate.
        For j = 0 To gc_gvLinhas.DataRowCount - 1
            If j = e.RowHandle Then
                Continue For
            End If
            If gc_gvLinhas.GetRowCellValue(j, colTamanho) = codTamanho _
                 AndAlso gc_gvLinhas.GetRowCellValue(j, colCodJogador) = codJogador _
                 AndAlso gc_gvLinhas.GetRowCellValue(j, colModelo) = codModelo _
                 AndAlso gc_gvLinhas.GetRowCellValue(j, colCor) = varGr Then
                e.Valid = False
                view.SetColumnError(colTamanho, "Tamanho já se encontra na grelha.")
                Exit For
            End If

        Next
        If varQtd < 1 Then
            e.Valid = False
            view.SetColumnError(colQtd, "A quantidade não pode ser inferior a 1.")
        End If

        ' Nothing is mapped unless every check passed.
        If Not e.Valid Then Exit Sub

        Dim oart As New FormEncomendas.encomenda.modelo

        oart.Equipa_Codigo = glueEquipa.EditValue
        oart.Equipamento_Codigo = glueEquipamento.EditValue

        oart.Jogador_Codigo = CType(e.Row(colCodJogador.FieldName), String)
        oart.Jogador_Nome = CType(e.Row("col_jogador_nome"), String)
        oart.Jogador_Nome_Camisola = CType(e.Row("col_jogador_nome_camisola"), String)
        ' A DBNull shirt number becomes an empty string, because casting DBNull straight to String
        ' would fail.
        oart.Jogador_Numero = CType(If(IsDBNull(e.Row("col_jogador_nr")), "", e.Row("col_jogador_nr")), String)
        oart.Jogador_GR = CType(e.Row("col_jogador_gr"), Boolean)

        oart.Modelo_Codigo = CType(e.Row("col_modelo"), String)
        oart.Modelo_Descricao = CType(e.Row("col_modelo_descricao"), String)
        oart.Modelo_Familia = CType(e.Row("col_familia"), String)
        oart.Modelo_Cor_Codigo = CType(e.Row("col_cor"), String)
        oart.Modelo_Cor_Descricao = CType(e.Row("col_cor_descricao"), String)

        oart.Tamanho_Codigo = CType(e.Row("col_tamanho"), String)
        ' The size description is the grid's display text for the size code, which comes from the
        ' family size lookup.
        oart.Tamanho_Descricao = gc_gvLinhas.GetRowCellDisplayText(e.RowHandle, "col_tamanho")

        oart.Quantidade = CType(e.Row("col_quantidade"), Integer)

        ' The article code joins model, colour and size with dots and uppercases it, e.g. "ab1",
        ' "c2", "m" gives "AB1.C2.M".
        oart.Artigo_Codigo = UCase(oart.Modelo_Codigo & "." & oart.Modelo_Cor_Codigo & "." & oart.Tamanho_Codigo)

    End Sub


    Private Sub txtQtdStandart_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtQtdStandart.Validating
        Dim varQtd As Decimal = 0

        ' An unparsable or empty value shows a warning and cancels, which keeps focus in the
        ' editor. Zero or negative values cancel without a message.
        Try
            varQtd = CDec(txtQtdStandart.EditValue.ToString.Replace(".", SeparadorDecimal).Replace(",", SeparadorDecimal))
        Catch ex As Exception
            MsgBox("Quantidade não válida.", MsgBoxStyle.Exclamation, "BE TRACE")
            e.Cancel = True
            Exit Sub
        End Try

        If varQtd <= 0 Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub txtQtdStandart_Validated(sender As Object, e As EventArgs) Handles txtQtdStandart.Validated
        ' Validated fires only when Validating was not cancelled, so AdicionarParaEncomenda runs
        ' only with a positive parsed quantity.
        AdicionarParaEncomenda()
    End Sub

    Private Sub gc_gvTamanhos_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gc_gvTamanhos.SelectionChanged
        ' Adding is possible only while at least one size row is selected.
        btnAdicionar.Enabled = gc_gvTamanhos.SelectedRowsCount > 0
    End Sub

End Class

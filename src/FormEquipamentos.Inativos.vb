' Keeps inactive records visible but unselectable on the equipment form. Rows whose inactive flag
' is set are drawn grey and struck out, both in the model grid and in the lookup editors. Changing
' a lookup rejects an inactive choice. Clicking a model row copies its values into the line
' editors. The delete button removes the focused family/model line through Class_RstEquipamento
' and then from item.Modelos. The PDF button opens the viewer only once pending changes are saved.
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FormEquipamentos
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gc_gvModelo_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles gc_gvModelo.RowCellClick
        ' The form-level editar flag is set before the line editors are filled from the clicked
        ' row.
        editar = True

        Dim codFamilia As String = gc_gvModelo.GetRowCellValue(e.RowHandle, "col_familia")
        Dim guardaRedes As Boolean = gc_gvModelo.GetRowCellValue(e.RowHandle, "col_gr")
        Dim codModelo As String = gc_gvModelo.GetRowCellValue(e.RowHandle, "col_modelo")
        Dim codGrelha As String = gc_gvModelo.GetRowCellValue(e.RowHandle, "col_grelha_cor")
        Dim Cor As String = gc_gvModelo.GetRowCellValue(e.RowHandle, "col_cor")
        Dim ativo As String = gc_gvModelo.GetRowCellValue(e.RowHandle, "col_inativo")

        glueLinFamilia.EditValue = codFamilia
        chkLinGuardaRedes.Checked = guardaRedes
        glueLinModelo.EditValue = codModelo
        glueLinGrelha.EditValue = codGrelha
        glueLinCor.EditValue = Cor
        ' The col_inativo value is read as a string, so CBool converts text such as "True" here.
        ' The local name ativo holds the inactive flag, not its opposite.
        chkLinInativo.Checked = CBool(ativo)
    End Sub

    Private Sub GLUEVs_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) _
        Handles gluevEquipa.RowStyle, gluevLinModelo.RowStyle, gluevLinFamilia.RowStyle, gluevLinCor.RowStyle, gluevLinGrelha.RowStyle
        ' One handler serves five lookup views, each expected to expose an "Inativo" column.
        Dim view As GridView = CType(sender, GridView)
        ' A DBNull flag counts as active. The cell is read twice: once for the null test and once
        ' for the value.
        Dim xinativo As Boolean = If(IsDBNull(view.GetRowCellValue(e.RowHandle, "Inativo")), False, _
            view.GetRowCellValue(e.RowHandle, "Inativo"))
        If xinativo = True Then
            e.Appearance.ForeColor = Color.Gray
            e.Appearance.FontStyleDelta = System.Drawing.FontStyle.Strikeout
            ' HighPriority lets this grey strikeout override the view's focused and selected
            ' appearances.
            e.HighPriority = True
        End If
    End Sub

    Private Sub glueEquipa_Properties_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueEquipa.ButtonClick
        ' Any button on the team lookup clears its selection.
        glueEquipa.EditValue = Nothing
    End Sub

    Private Sub gc_gvModelo_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvModelo.RowStyle
        Dim inativo As Boolean = CBool(gc_gvModelo.GetRowCellValue(e.RowHandle, gc_gvModelo.Columns.Item("col_inativo")))
        If inativo = True Then
            ' A focused inactive row first takes the focused appearance, so it still looks focused
            ' under the grey strikeout applied next.
            If gc_gvModelo.FocusedRowHandle = e.RowHandle Then
                e.Appearance.Assign(gc_gvModelo.Appearance.FocusedRow)
            End If
            e.Appearance.ForeColor = Color.Gray
            e.Appearance.FontStyleDelta = System.Drawing.FontStyle.Strikeout
            e.HighPriority = True
        End If
    End Sub


    Private Sub btnVisualizar_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        ' While the save button is enabled, the viewer opens only if the user agrees to save
        ' first. Answering No leaves without opening it.
        If btnGuardar.Enabled Then
            If MsgBox("Para inserir uma imagem é necessário guardar o equipamento." & vbNewLine & _
                   "Pretende guardar o equipamento?", MsgBoxStyle.YesNo, "BE TRACE") = MsgBoxResult.Yes Then
                gravar()
            Else
                Exit Sub
            End If
        End If
        Dim x As New FormVisualizaPDF
        x.CodEquipamento = txtCodigo.EditValue
        x.NomeEquipamento = txtDescricao.EditValue
        x.NomeEquipa = glueEquipa.Text
        x.ShowDialog()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim codEQ As String = txtCodigo.EditValue
        Dim codFAM As String = gc_gvModelo.GetFocusedRowCellValue("col_familia")
        Dim codMOD As String = gc_gvModelo.GetFocusedRowCellValue("col_modelo")
        Dim guard As Boolean = gc_gvModelo.GetFocusedRowCellValue("col_gr")
        Dim cor As String = gc_gvModelo.GetFocusedRowCellValue("col_cor")

        ' The goalkeeper flag is passed as text, so CStr gives "True" or "False".
        Dim eliminado = Class_RstEquipamento.eliminarFamiliaEquipamento(codEQ, codFAM, codMOD, CStr(guard), cor)
        If eliminado Then
            gc_gvModelo.DeleteRow(gc_gvModelo.FocusedRowHandle)
            ' Only the first element matching all five keys is removed. Leaving the loop right
            ' after Remove stops enumeration from continuing over a changed collection.
            For Each element In item.Modelos
                If element.CodEquipamento = codEQ And element.CodFamilia = codFAM And element.CodModelo = codMOD And element.Cor = cor And element.GuardaRedes = guard Then
                    item.Modelos.Remove(element)
                    Exit For
                End If
            Next
            ' The save button is re-enabled after a successful delete, which also means the PDF
            ' button will ask to save again.
            btnGuardar.Enabled = True
        End If

    End Sub

    Private Sub GLUES_Inativos_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles glueEquipa.EditValueChanging, glueLinFamilia.EditValueChanging
        Dim glue As DevExpress.XtraEditors.GridLookUpEdit = CType(sender, DevExpress.XtraEditors.GridLookUpEdit)
        'Verifica se o glue está focado. Sem isto além de essa validação também ocorre quando a janela abre e as condições não são verificadas
        If (Not glue.ContainsFocus OrElse e.NewValue Is Nothing) Then Exit Sub
        ' The lookup's data row for the new key is fetched to read its inactive column.
        Dim viewModelo As DataRowView = DirectCast(glue.Properties.GetRowByKeyValue(e.NewValue), DataRowView)

        ' A true "Inativo" value shows a warning, and cancelling keeps the editor's previous
        ' value.
        If CBool(viewModelo("Inativo")) Then
            MsgBox("Não é possível selecionar valor inativo.", MsgBoxStyle.Exclamation, "BE TRACE")
            e.Cancel = True
        End If
    End Sub

    Private Sub glueLinModelo_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles glueLinModelo.EditValueChanging
        Dim glue As DevExpress.XtraEditors.GridLookUpEdit = CType(sender, DevExpress.XtraEditors.GridLookUpEdit)
        'Verifica se o glue está focado. Sem isto além de essa validação também ocorre quando a janela abre e as condições não são verificadas
        If (Not glue.ContainsFocus OrElse e.NewValue Is Nothing) Then Exit Sub
        Dim viewModelo As DataRowView = DirectCast(glue.Properties.GetRowByKeyValue(e.NewValue), DataRowView)

        ' The model lookup's data names its flag "bitInativo", unlike the "Inativo" column used by
        ' the other lookups.
        If CBool(viewModelo("bitInativo")) Then
            MsgBox("Não é possível selecionar valor inativo.", MsgBoxStyle.Exclamation, "BE TRACE")
            e.Cancel = True
        End If
    End Sub
End Class

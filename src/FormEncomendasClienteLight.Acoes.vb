' Handles the actions on the order grid. It left-aligns the cells, adds a delete item to the row
' context menu, and sends the clicked row handle through that item's Tag to the deletion routine.
' It also sends an order to the warehouse or takes it back out. After each data change it reloads
' the grid from Class_RstEncomendasLight.gvDS, and RefreshData returns the focus to a saved row
' handle. The new and save buttons run their validation first and stop if it fails.
Partial Public Class FormEncomendasClienteLight
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub gvEncomendas_RowCellDefaultAlignment(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellAlignmentEventArgs) Handles gvEncomendas.RowCellDefaultAlignment
        e.HorzAlignment = DevExpress.Utils.HorzAlignment.Near
    End Sub

    Private Sub gvEncomendas_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvEncomendas.PopupMenuShowing
        Dim popup As DevExpress.Utils.Menu.DXPopupMenu
        Dim isAnulado As Boolean

        'alterar estilo de menu contexto
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
            ' The cancelled flag is read from the focused row. The menu item, however, targets the
            ' clicked row handle. A negative handle, such as a group row, gets no delete item.
            isAnulado = CBool(gvEncomendas.GetFocusedRowCellValue("bitAnulado"))
            If e.HitInfo.RowHandle < 0 OrElse isAnulado Then Exit Sub
            popup = CType(e.Menu, DevExpress.Utils.Menu.DXPopupMenu)
            Dim Item As DevExpress.Utils.Menu.DXMenuItem = New DevExpress.Utils.Menu.DXMenuItem("Eliminar encomenda", New EventHandler(AddressOf MenuContexto_EliminarLinhaDetalhe))
            Item.Shortcut = Shortcut.CtrlDel
            ' The Tag keeps the clicked row handle, so MenuContexto_EliminarLinhaDetalhe can pass
            ' it to EliminarLinhaDetalhe.
            Item.Tag = e.HitInfo.RowHandle
            Item.BeginGroup = True
            popup.Items.Add(Item)
        End If
    End Sub

    Private Sub MenuContexto_EliminarLinhaDetalhe(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim item As DevExpress.Utils.Menu.DXMenuItem
        item = CType(sender, DevExpress.Utils.Menu.DXMenuItem)
        Dim rowhandle As Integer = CInt(item.Tag)
        EliminarLinhaDetalhe(rowhandle)
    End Sub

    Public Function EliminarLinhaDetalhe(index As Integer) As Boolean
        Dim numEncomenda As Integer = CInt(Me.gvEncomendas.GetRowCellValue(index, "Numero Encomenda"))
        ' DefaultButton2 makes No the default answer. The function returns True only when the user
        ' confirms and the grid has been reloaded.
        If MsgBox("Remover encomenda " & CStr(numEncomenda) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmar Eliminação") = MsgBoxResult.Yes Then
            ' The removal is keyed by the exercise, section, document type and order number
            ' labels.
            Class_RstEncomendasLight.RemoverEncomenda(lblExercicio.Text, lblSeccao.Text, lblTipoDoc.Text, CInt(lblNumEncomenda.Text))
            Me.gcEncomendas.DataSource = Class_RstEncomendasLight.gvDS()
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub chkArmazem_MouseClick(sender As Object, e As MouseEventArgs) Handles chkArmazem.MouseClick
        'se desmarcar
        If chkArmazem.Checked Then
            chkInicio.Checked = True
            chkConcluida.Checked = True
            chkArmazem.Checked = False
            chkEntregue.Checked = False

            ' The focused handle is saved before the reload so RefreshData can focus that row
            ' again.
            Dim lin As Integer = gvEncomendas.FocusedRowHandle
            RefreshData(lin)
            lblEmArmazem.Text = ""
            Exit Sub
        End If

        If MsgBox("Deseja enviar a encomenda para armazém?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim linha As Integer = gvEncomendas.FocusedRowHandle
            ' The stamp records the current user and the local date and time of the dispatch.
            lblEmArmazem.Text = "Utilizador: " & BETRACEDLL.Class_RstGlobais.GlobalUtilizador & "   Data: " & Date.Now
            Class_RstEncomendasLight.UpdateDataArmazem(lblExercicio.Text, lblSeccao.Text, lblTipoDoc.Text, CInt(lblNumEncomenda.Text))
            RefreshData(linha)
            chkArmazem.Checked = True
        End If
    End Sub


    Public Sub RefreshData(rowatual As Integer)
        Me.gcEncomendas.DataSource = Class_RstEncomendasLight.gvDS()
        Try
            Me.gvEncomendas.FocusedRowHandle = 3
        Catch ex As Exception
            Me.gvEncomendas.FocusedRowHandle = rowatual
        End Try
        ' This last assignment decides the focus, whatever the Try block did.
        Me.gvEncomendas.FocusedRowHandle = rowatual

    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim rowatual As Integer = gvEncomendas.FocusedRowHandle
        RefreshData(rowatual)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        FormHistoricoEncomendas.ShowDialog()
    End Sub

    Private Sub btnNovaEnc_Click(sender As Object, e As EventArgs) Handles btnNovaEnc.Click
        If Not ValidaDadosPorGravar() Then Exit Sub
        Novo()
    End Sub

    Private Sub btnGuardarEnc_Click(sender As Object, e As EventArgs) Handles btnGuardarEnc.Click
        If Not ValidarCampos() Then Exit Sub
        Gravar()

        ' The grid is reloaded after saving so the saved order appears.
        Me.gcEncomendas.DataSource = Class_RstEncomendasLight.gvDS()
    End Sub
End Class

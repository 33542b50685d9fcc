' Maintains a list of gender codes and descriptions shown in a grid, with text boxes to edit one
' entry and a context menu to mark an entry as deleted. Each change is applied to the grid's bound
' DataTable and then written to the database at once through gravar, inside its own transaction.
' The save button's Enabled state is the shared signal of unsaved data: row-count changes turn it
' on, a successful gravar and each reload turn it off, and closing the form asks for confirmation
' while it is on.
Imports BETRACEDLL
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel

Public Class FormGeneros

    ''' <summary>
    ''' Set by btnAdicionar_Click from whether a code was typed; when it is False a new code is
    ''' generated before saving. Other handlers only reset it.
    ''' </summary>
    Private motivSaved As Boolean = False

    Private Sub FormSexos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call carregarGeneros()

        Call limparForm()
    End Sub
    ''' <summary>
    ''' Rebinds the grid from Class_RstGenero.getview and leaves no row focused. It disables the
    ''' save button last, after any row-count change raised while binding has enabled it.
    ''' </summary>
    Private Sub carregarGeneros()
        gcGenero.DataSource = Class_RstGenero.getview
        Call AlterarNomeColunas()
        gc_gvGenero.BestFitColumns()
        gc_gvGenero.FocusedRowHandle = Int32.MinValue

        btnGuardar.Enabled = False

    End Sub
    Private Sub btnGuardar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGuardar.ItemClick
    End Sub
    ''' <summary>
    ''' Opens a connection and a transaction for one record. If Class_RstGenero.gravar returns
    ''' False, an exception is thrown so that the failure takes the same rollback path as any other
    ''' error. The connection is closed in both outcomes. Only on success is the save button
    ''' disabled, and callers read that to tell whether the write worked.
    ''' </summary>
    Private Sub gravar(cod As String, desc As String, eliminado As Boolean)
        Dim ok As Boolean = False
        Dim oStock As New Class_RstGenero
        Dim ligacao As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim comando As New SqlClient.SqlCommand()
        Dim trans As SqlClient.SqlTransaction

        ligacao.Open()
        comando.Connection = ligacao

        ' Start a local transaction.
        trans = ligacao.BeginTransaction()

        Try
            oStock.Codigo = cod
            oStock.Descricao = desc
            oStock.Eliminado = eliminado

            If (Not oStock.gravar(ligacao, trans)) Then
                Throw New Exception
            End If
            trans.Commit()
            ok = True
        Catch error_ As Exception
            MsgBox("Erro ao gravar motivo.", MsgBoxStyle.Critical)
            trans.Rollback()

        Finally
            ligacao.Close()
            comando = Nothing
            trans = Nothing
            ligacao = Nothing
        End Try

        If ok Then
            btnGuardar.Enabled = False
            motivSaved = False
        End If
    End Sub
    Private Sub btnFechar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub
    Private Sub AlterarNomeColunas()
        gc_gvGenero.Columns("col_cod").Caption = "Código"
        gc_gvGenero.Columns("col_desc").Caption = "Descrição"
        gc_gvGenero.Columns("col_eliminado").Visible = False
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        Dim cod As String
        Dim desc As String
        Dim eliminado As Boolean
        Dim encontrada As Boolean

        ' The field values are read before the reload below; GerarCodigo may overwrite the code
        ' box afterwards, so cod is read again there.
        cod = txtCodGenero.EditValue
        desc = txtDescricaoGenero.EditValue
        eliminado = chkEliminado.Checked

        '-- recarrega a VistaDados e o sortColumn
        carregarGeneros()

        '-- Verificar se o codigo foi preenchido
        If String.IsNullOrWhiteSpace(cod) = True Then
            motivSaved = False
        Else
            '--Se pertence à lista
            motivSaved = True

        End If

        '-- Se o codigo não está preenchido
        If motivSaved = False Then '-- adiciona
            '-- Caso o codigo não exista ou esteja vazio: Gera código para o motivo: count+1
            Call GerarCodigo()
            cod = txtCodGenero.EditValue
        Else      '-- A Linha já existe, e por isso vai alterar o valor

        End If

        ' A fresh row is prepared in advance and is only used if no grid row already has this
        ' code.
        Dim dt As DataTable = gcGenero.DataSource '-- Vista dos dados atual
        Dim drAux As DataRow = dt.NewRow           '-- Linha a ser iterada
        encontrada = False
        '-- Verifica se o Motivo é preenchido
        If String.IsNullOrWhiteSpace(desc) = True Then
            Me.txtDescricaoGenero.BackColor = Color.LightCoral
            Exit Sub
        Else
            '-- Restaurar cor Motivo
            txtDescricaoGenero.ResetBackColor()
            ' Rows are matched by the code as text. A match is edited in place, and AcceptChanges
            ' then marks it as unchanged in the DataTable.
            For a = 0 To (gc_gvGenero.RowCount - 1)
                Dim codigo As String = gc_gvGenero.GetRowCellValue(a, "col_cod")
                If codigo = cod Then
                    drAux = gc_gvGenero.GetDataRow(a)
                    drAux("col_cod") = cod
                    drAux("col_desc") = desc
                    drAux("col_eliminado") = eliminado
                    encontrada = True
                    Exit For
                End If
            Next a
            If encontrada Then
                drAux.AcceptChanges()
            Else
                drAux("col_cod") = cod
                drAux("col_desc") = desc
                drAux("col_eliminado") = eliminado

                ' Adding the row changes the grid's row count, which enables the save button
                ' through gc_gvMotivos_RowCountChanged.
                dt.Rows.Add(drAux)
            End If
            btnGuardar.Enabled = True
            gravar(cod, desc, eliminado)
            ' gravar disables the button only on success, so a button that is still enabled means
            ' the write failed and the form keeps its input.
            If btnGuardar.Enabled Then Exit Sub
            btnGuardar.Enabled = True

            Call limparForm()
            gc_gvGenero.BestFitColumns()
            ' This reload rebinds the grid and ends with the save button disabled.
            Call carregarGeneros()
            motivSaved = False
        End If
    End Sub
    ''' <summary>
    ''' Starts at the row count plus one and steps up until no row has that code. For example, with
    ''' codes 1, 2 and 4, it tries 4, finds it, and settles on 5.
    ''' </summary>
    Private Sub GerarCodigo()
        Dim strAux As String = ""
        '-- recarrega e ordena a lista
        carregarGeneros()
        '-- Codigo = Count+1, avançando enquanto o codigo já existir
        Dim novoCod As Integer = gc_gvGenero.RowCount + 1
        Dim existe As Boolean = True
        While existe
            existe = False
            For a = 0 To (gc_gvGenero.RowCount - 1)
                If Convert.ToString(gc_gvGenero.GetRowCellValue(a, "col_cod")) = CStr(novoCod) Then
                    existe = True
                    novoCod += 1
                    Exit For
                End If
            Next a
        End While
        strAux = strAux & novoCod

        txtCodGenero.EditValue = strAux
    End Sub
    Private Sub gc_gvMotivos_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gc_gvGenero.FocusedRowChanged

        Dim rowHandle As Integer = e.FocusedRowHandle

        ' Clearing the focus (Int32.MinValue) arrives here as an invalid handle, so the text boxes
        ' are left unchanged.
        If Not gc_gvGenero.IsValidRowHandle(rowHandle) Then
            motivSaved = False
            Exit Sub
        End If

        txtCodGenero.EditValue = gc_gvGenero.GetRowCellValue(rowHandle, "col_cod")
        txtDescricaoGenero.EditValue = gc_gvGenero.GetRowCellValue(rowHandle, "col_desc")
        chkEliminado.Checked = gc_gvGenero.GetRowCellValue(rowHandle, "col_eliminado")
    End Sub
    Private Sub limparForm()

        txtCodGenero.EditValue = ""
        txtDescricaoGenero.EditValue = ""
        chkEliminado.Checked = False
        gc_gvGenero.FocusedRowHandle = Int32.MinValue
    End Sub

    Private Sub btnLimpar_Click(sender As Object, e As EventArgs) Handles btnLimpar.Click
        Call limparForm()
        gc_gvGenero.FocusedRowHandle = Int32.MinValue
        motivSaved = False
    End Sub

    Private Sub gc_gvMotivos_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvGenero.PopupMenuShowing
        Dim descricao As String = String.Empty
        Dim menuTitulo As DXMenuHeaderItem
        Dim menuItem As DXMenuItem

        ' The menu is extended only for row menus. When no description can be read or the
        ' description is empty, the exception path exits with the default menu.
        If e.MenuType <> GridMenuType.Row Then
            Exit Sub
        End If

        Try
            descricao = gc_gvGenero.GetRowCellDisplayText(gc_gvGenero.FocusedRowHandle, "col_desc")
            If descricao = String.Empty Then
                Throw New Exception
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        menuTitulo = New DXMenuHeaderItem()
        menuTitulo.Caption = "[" + descricao + "] "

        menuItem = New DXMenuItem("Eliminar", New EventHandler(AddressOf MenuContexto_EliminarLinha))
        ' The row handle is stored on the item when the menu opens, so the delete acts on the row
        ' that was focused at that moment.
        menuItem.Tag = gc_gvGenero.FocusedRowHandle
        menuItem.BeginGroup = True

        CType(e.Menu, DXSubMenuItem).Items.Add(menuTitulo)
        CType(e.Menu, DXSubMenuItem).Items.Add(menuItem)
    End Sub

    ''' <summary>
    ''' Deletion is logical: the row's col_eliminado is set to True and saved. The row stays in the
    ''' grid and is drawn struck out by gc_gvMotivos_RowStyle.
    ''' </summary>
    Private Sub MenuContexto_EliminarLinha(sender As Object, e As EventArgs)
        Dim menuItem As DXMenuItem
        Dim linha As Integer
        menuItem = CType(sender, DXMenuItem)
        linha = menuItem.Tag

        '-- Gravar o campo Eliminado no datatable
        gc_gvGenero.SetRowCellValue(linha, "col_eliminado", True)
        ' The button is enabled before the save, so if gravar fails it stays on and closing the
        ' form will ask about unsaved data.
        btnGuardar.Enabled = True
        gravar(gc_gvGenero.GetRowCellValue(linha, "col_cod"), gc_gvGenero.GetRowCellValue(linha, "col_desc"), True)
        gc_gvGenero.FocusedRowHandle = Int32.MinValue
    End Sub
    Private Sub gc_gvMotivos_RowCountChanged(sender As Object, e As EventArgs) Handles gc_gvGenero.RowCountChanged
        btnGuardar.Enabled = True
        motivSaved = False
    End Sub

    Private Sub gc_gvMotivos_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvGenero.RowStyle
        Dim linha As Integer = e.RowHandle

        ' CBool is applied to the cell value of every row being drawn; rows marked as deleted get
        ' a strikeout that overrides other appearance settings.
        If CBool(gc_gvGenero.GetRowCellValue(linha, "col_eliminado")) = True Then
            e.Appearance.FontStyleDelta = FontStyle.Strikeout
            e.HighPriority = True
        End If
    End Sub

    Private Sub FormSexos_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' An enabled save button is the only test for unsaved changes; any answer other than Yes
        ' cancels the close.
        If btnGuardar.Enabled Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub txtDescricaoMotivo_MouseUp(sender As Object, e As MouseEventArgs) Handles txtDescricaoGenero.MouseUp
        ' Each mouse-up on the description box passes that box to Class_RstGlobais.callTeclado
        ' with False.
        Class_RstGlobais.callTeclado(sender, False)
    End Sub
End Class

' Keeps a grid of reason records (code, description, interruption and break flags, and a deleted
' flag) loaded from Class_RstMotivo.getview, and writes one record at a time through
' Class_RstMotivo.gravar inside its own SQL transaction. Focusing a grid row copies its values
' into the editors. The add button checks the editors, creates a code if none is set, updates or
' appends the matching row in the grid's DataTable, saves it and reloads the grid. A row's context
' menu marks it deleted and saves that, and deleted rows are drawn struck through. The handlers
' share motivSaved and the enabled state of btnGuardar, and closing asks for confirmation while
' btnGuardar is enabled.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.Utils.Menu
Imports BETRACEDLL.Class_RstGlobais
Public Class FormMotivos
    ''' <summary>
    ''' Set True by the add button when the code editor already holds a code; load, clear, a
    ''' successful save, an invalid focused row and a change in row count all set it back to False.
    ''' </summary>
    Dim motivSaved As Boolean = False

    Private Sub FormMotivos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarMotivos()
        limparForm()
    End Sub

    ''' <summary>
    ''' Binds the grid to a new view on every call, so any earlier in-memory row edits are dropped.
    ''' It also disables btnGuardar and uses Integer.MinValue, which is not a valid row handle, to
    ''' leave no row focused.
    ''' </summary>
    Private Sub CarregarMotivos()
        gcMotivos.DataSource = Class_RstMotivo.getview
        AlterarNomeColunas()
        gc_gvMotivos.Columns("col_eliminado").Visible = False
        gc_gvMotivos.BestFitColumns()
        gc_gvMotivos.FocusedRowHandle = Integer.MinValue
        btnGuardar.Enabled = False
    End Sub

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick

    End Sub

    ''' <summary>
    ''' Uses its own connection and transaction for each call. A False result from motivo.gravar is
    ''' thrown so that it takes the same rollback path as any other error. btnGuardar and motivSaved
    ''' are only reset when the commit succeeds.
    ''' </summary>
    Private Sub gravar(cod As String, desc As String, interrupcao As Boolean, quebra As Boolean, eliminado As Boolean)
        Dim myGravou As Boolean = False
        Dim motivo As New Class_RstMotivo
        Dim _oConn As SqlConnection
        Dim _oCmd As SqlCommand
        Dim _oTrans As SqlTransaction
        _oConn = New SqlConnection(conexao)
        _oCmd = New SqlCommand
        _oConn.Open()
        _oCmd.Connection = _oConn
        _oTrans = _oConn.BeginTransaction
        Try
            motivo.Codigo = cod
            motivo.Descricao = desc
            motivo.Interrupcao = interrupcao
            motivo.Quebra = quebra
            motivo.Eliminado = eliminado

            If Not motivo.gravar(_oConn, _oTrans) Then
                Throw New Exception
            End If

            _oTrans.Commit()
            myGravou = True

        Catch ex As Exception
            MsgBox("Erro ao gravar motivo.", MsgBoxStyle.Critical)
            _oTrans.Rollback()
        Finally
            _oConn.Close()
            _oCmd = Nothing
            _oTrans = Nothing
            _oConn = Nothing
        End Try

        If myGravou Then
            Me.btnGuardar.Enabled = False
            motivSaved = False
        End If
    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub

    Private Sub AlterarNomeColunas()
        gc_gvMotivos.Columns("col_cod").Caption = "Código"
        gc_gvMotivos.Columns("col_desc").Caption = "Descrição"
        gc_gvMotivos.Columns("col_interrupcao").Caption = "Interrupção"
        gc_gvMotivos.Columns("col_quebra").Caption = "Quebra"
    End Sub

    ''' <summary>
    ''' Checking one type box unchecks the other, so the two are never both checked. Unchecking a
    ''' box leaves both unchecked.
    ''' </summary>
    Private Sub chkInterrupcao_CheckedChanged(sender As Object, e As EventArgs) Handles chkInterrupcao.CheckedChanged
        If chkInterrupcao.Checked Then
            chkQuebra.Checked = False
            chkInterrupcao.Checked = True
        End If
    End Sub

    Private Sub chkQuebra_CheckedChanged(sender As Object, e As EventArgs) Handles chkQuebra.CheckedChanged
        If chkQuebra.Checked Then
            chkInterrupcao.Checked = False
            chkQuebra.Checked = True
        End If
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        Dim myCod As String = txtCodMotivo.EditValue
        Dim myDesc As String = txtDescricaoMotivo.EditValue
        Dim myInterrupcao As Boolean = chkInterrupcao.Checked
        Dim myQuebra As Boolean = chkQuebra.Checked
        Dim myEliminado As Boolean = chkEliminado.Checked


        If String.IsNullOrWhiteSpace(myCod) Then
            motivSaved = False
        Else
            motivSaved = True
        End If

        ' When the code is blank, GerarCodigo fills the editor and the code is read again. The
        ' code stays empty if the description is blank or neither type box is checked.
        If Not motivSaved Then
            GerarCodigo()
            myCod = txtCodMotivo.EditValue
        End If

        ' Reloads before the lookup, so the match is made against stored rows. This also disables
        ' btnGuardar.
        CarregarMotivos()

        Dim dt As DataTable = gcMotivos.DataSource
        Dim Row As DataRow
        ' The new row is created in advance but is only added to the table when no existing code
        ' matches.
        Row = dt.NewRow
        Dim updated As Boolean = False

        If String.IsNullOrWhiteSpace(myDesc) Then
            txtDescricaoMotivo.BackColor = Color.LightCoral
        Else
            txtDescricaoMotivo.ResetBackColor()

            ' At least one of the two type flags is required, and both boxes are highlighted when
            ' neither is set.
            If Not (myInterrupcao Or myQuebra) Then
                chkQuebra.BackColor = Color.LightCoral
                chkInterrupcao.BackColor = Color.LightCoral
            Else
                chkQuebra.ResetBackColor()
                chkInterrupcao.ResetBackColor()

                ' The codes are scanned in order and the first equal one is overwritten in place.
                ' For example, "Q-3" matching the third row updates that row, while an unmatched
                ' "Q-7" is appended as a new row.
                For i As Integer = 0 To gc_gvMotivos.RowCount - 1
                    Dim cod As String = gc_gvMotivos.GetRowCellValue(i, "col_cod")
                    If cod = myCod Then
                        Row = gc_gvMotivos.GetDataRow(i)
                        Row("col_cod") = myCod
                        Row("col_desc") = myDesc
                        Row("col_interrupcao") = myInterrupcao
                        Row("col_quebra") = myQuebra
                        Row("col_eliminado") = myEliminado
                        updated = True
                        Exit For
                    End If
                Next

                If updated Then
                    Row.AcceptChanges()
                Else
                    Row("col_cod") = myCod
                    Row("col_desc") = myDesc
                    Row("col_interrupcao") = myInterrupcao
                    Row("col_quebra") = myQuebra
                    Row("col_eliminado") = myEliminado
                    dt.Rows.Add(Row)
                End If

                ' The grid is changed before saving, but on a failed save the row is not taken
                ' back out of the table.
                gravar(myCod, myDesc, myInterrupcao, myQuebra, myEliminado)

                btnGuardar.Enabled = True

                limparForm()
                gc_gvMotivos.BestFitColumns()
                ' This reload sets btnGuardar back to disabled, so after a complete add the button
                ' ends up disabled even though it was enabled two steps earlier.
                CarregarMotivos()

                motivSaved = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' The prefix is "Q-" when the break box is checked and "I-" otherwise, followed by the
    ''' reloaded row count plus one. With four rows and the break box checked, the result is "Q-5".
    ''' </summary>
    Private Sub GerarCodigo()
        Dim cod As String = ""
        Dim desc As String = txtDescricaoMotivo.EditValue
        Dim interrupcao As Boolean = chkInterrupcao.Checked
        Dim quebra As Boolean = chkQuebra.Checked
        CarregarMotivos()

        If Not String.IsNullOrWhiteSpace(desc) And (interrupcao Or quebra) Then
            If quebra Then
                cod &= "Q-"
            Else
                cod &= "I-"
            End If
            ' Rows marked eliminado are still in the view and count toward the number. Appending
            ' the integer converts it to text.
            cod &= gc_gvMotivos.RowCount + 1
        End If
        Me.txtCodMotivo.EditValue = cod

    End Sub

    ''' <summary>
    ''' Setting the check boxes triggers their CheckedChanged handlers, so the two type flags stay
    ''' mutually exclusive. An invalid handle only clears motivSaved and leaves the editors
    ''' unchanged.
    ''' </summary>
    Private Sub gc_gvMotivos_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gc_gvMotivos.FocusedRowChanged
        Dim rowID As Integer = e.FocusedRowHandle
        If Not gc_gvMotivos.IsValidRowHandle(rowID) Then
            motivSaved = False
            Exit Sub
        Else
            txtCodMotivo.EditValue = gc_gvMotivos.GetRowCellValue(rowID, "col_cod")
            txtDescricaoMotivo.EditValue = gc_gvMotivos.GetRowCellValue(rowID, "col_desc")
            chkInterrupcao.Checked = gc_gvMotivos.GetRowCellValue(rowID, "col_interrupcao")
            chkQuebra.Checked = gc_gvMotivos.GetRowCellValue(rowID, "col_quebra")
            chkEliminado.Checked = gc_gvMotivos.GetRowCellValue(rowID, "col_eliminado")
        End If

    End Sub

    Private Sub limparForm()
        txtCodMotivo.EditValue = ""
        txtDescricaoMotivo.EditValue = ""
        Me.chkInterrupcao.Checked = False
        Me.chkQuebra.Checked = False
        Me.chkEliminado.Checked = False
        gc_gvMotivos.FocusedRowHandle = Integer.MinValue
    End Sub

    Private Sub btnLimpar_Click(sender As Object, e As EventArgs) Handles btnLimpar.Click
        limparForm()
        gc_gvMotivos.FocusedRowHandle = Integer.MinValue
        motivSaved = False
    End Sub

    Private Sub gc_gvMotivos_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gc_gvMotivos.PopupMenuShowing
        ' Only row menus are extended. When the focused row's description is empty or cannot be
        ' read, no items are added.
        If e.MenuType = GridMenuType.Row Then

            Dim groupItemName As String = String.Empty
            Try
                groupItemName = gc_gvMotivos.GetRowCellDisplayText(gc_gvMotivos.FocusedRowHandle, "col_desc")
                If groupItemName = String.Empty Then
                    Throw New Exception
                End If
            Catch ex As Exception
                Return
            End Try

            Dim itemCaption As New DXMenuHeaderItem
            itemCaption.Caption = "[" & groupItemName & "] "

            Dim item As DXMenuItem = New DXMenuItem("Eliminar", AddressOf MenuContexto_EliminarLinha)
            ' The Tag stores the focused handle at the time the menu opens, and the delete handler
            ' acts on that row.
            item.Tag = gc_gvMotivos.FocusedRowHandle
            item.BeginGroup = True
            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(itemCaption)
            CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(item)

        End If
    End Sub

    Private Sub MenuContexto_EliminarLinha(sender As Object, e As EventArgs)
        Dim item As DXMenuItem = CType(sender, DXMenuItem)
        Dim row As Integer = CInt(item.Tag)
        ' Marks the row in the grid's data and stores it through gravar.
        gc_gvMotivos.SetRowCellValue(row, "col_eliminado", True)
        btnGuardar.Enabled = True
        ' The row values are read back from the grid after the flag is set, and eliminado is
        ' passed as True.
        gravar(gc_gvMotivos.GetRowCellValue(row, "col_cod"), gc_gvMotivos.GetRowCellValue(row, "col_desc"), gc_gvMotivos.GetRowCellValue(row, "col_interrupcao"), gc_gvMotivos.GetRowCellValue(row, "col_quebra"), True)
        gc_gvMotivos.FocusedRowHandle = Integer.MinValue
    End Sub

    ''' <summary>
    ''' Any change in the number of rows enables btnGuardar and clears motivSaved.
    ''' </summary>
    Private Sub gc_gvMotivos_RowCountChanged(sender As Object, e As EventArgs) Handles gc_gvMotivos.RowCountChanged
        btnGuardar.Enabled = True
        motivSaved = False
    End Sub

    Private Sub gc_gvMotivos_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvMotivos.RowStyle
        Dim row As Integer = e.RowHandle
        ' The cell value is converted implicitly to Boolean. HighPriority lets the strikeout take
        ' precedence over other row appearance.
        Dim val As Boolean = gc_gvMotivos.GetRowCellValue(row, "col_eliminado")
        If val Then
            e.Appearance.FontStyleDelta = FontStyle.Strikeout
            e.HighPriority = True
        End If
    End Sub

    Private Sub FormMotivos_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Any answer other than Yes cancels the close.
        If btnGuardar.Enabled Then
            If Not MsgBox("Dados por gravar, deseja sair sem gravar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub txtDescricaoMotivo_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtDescricaoMotivo.MouseUp
        callTeclado(sender, False)
    End Sub
End Class

' Lets the user browse, add, edit and soft-delete rows of Tbl_Armazens_Estantes through a
' DevExpress grid and three text boxes. On load, a background worker fills the message strings
' while the grid is bound to Class_RstArmazem.getViewEstantes. Focusing a row copies its values
' into the boxes and locks or unlocks them from the row's col_eliminado flag. txtId is the shared
' mode switch: when it is empty, Save inserts, and otherwise it updates that id. Each successful
' write rebinds the grid through AtualizarGrelha, and every rebind raises DataSourceChanged, which
' can focus codigo_inicial.
Imports System.Data.SqlClient
Imports DevExpress.Data
Imports DevExpress.Utils.Helpers
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class FormArmazensEstantes


    ''' <summary>
    ''' Read only in the Shown handler; the parameterless constructor keeps the default True.
    ''' </summary>
    Private abrir_form_maximizado As Boolean = True
    ''' <summary>
    ''' Code of the row to focus when data arrives; it is cleared once found, so later reloads do
    ''' not jump back to it.
    ''' </summary>
    Private codigo_inicial As String = String.Empty
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The worker assigns the message fields on another thread while the grid loads, so a message
    ''' box raised before DoWork finishes shows the field's initial empty text.
    ''' </summary>
    Private Sub FormArmazensEstantes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bwDicionario.RunWorkerAsync()
        CarregarGrelha()
    End Sub
    Sub New(maximizado As Boolean, codigo_inicial As String)
        InitializeComponent()
        abrir_form_maximizado = maximizado
        Me.codigo_inicial = codigo_inicial
    End Sub
    Private Sub CarregarGrelha()

        GridControl1.DataSource = Class_RstArmazem.getViewEstantes()
        For Each x As GridColumn In GridView1.Columns
            x.Name = x.FieldName
        Next

        ' Soft-deleted rows stay in the data source but are hidden; the strike-through style and
        ' the edit block below only show if the user clears this filter.
        GridView1.ActiveFilterString = "[col_eliminado] = false"

        'Captions
        GridView1.Columns("col_id").Caption = "ID"
        GridView1.Columns("col_codigo").Caption = "Código"
        GridView1.Columns("col_descricao").Caption = "Descrição"
        GridView1.Columns("col_data_registo").Caption = "Data Registo"
        GridView1.Columns("col_data_registo").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridView1.Columns("col_data_registo").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        GridView1.Columns("col_user_registo").Caption = "User Registo"
        GridView1.Columns("col_data_alteracao").Caption = "Data Alteração"
        GridView1.Columns("col_data_alteracao").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridView1.Columns("col_data_alteracao").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        GridView1.Columns("col_user_alteracao").Caption = "User Alteração"
        GridView1.Columns("col_eliminado").Caption = "Eliminado"
        GridView1.Columns("col_user_eliminado").Caption = "User Eliminado"
        GridView1.Columns("col_data_eliminado").Caption = "Data Eliminado"
        GridView1.Columns("col_data_eliminado").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridView1.Columns("col_data_eliminado").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"

        ' Column widths are fitted after captions and formats are set, so widths take account of
        ' them.
        GridView1.BestFitColumns()
        GridView1.RefreshData()


    End Sub
    ''' <summary>
    ''' Deleted rows are drawn grey and struck through; HighPriority lets this appearance win over
    ''' other row appearances.
    ''' </summary>
    Private Sub GridView1_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView1.RowStyle

        ' Negative handles are not data rows, for example group rows, so they keep the default
        ' look.
        If e.RowHandle < 0 Then
            Return
        End If


        ' A col_eliminado value that CBool cannot convert, such as DBNull, throws and is
        ' swallowed, so the row keeps the default look.
        Try

            If CBool(GridView1.GetRowCellValue(e.RowHandle, GridView1.Columns("col_eliminado"))) Then
                e.Appearance.ForeColor = Color.Gray
                e.Appearance.FontStyleDelta = FontStyle.Strikeout
                e.HighPriority = True
                Return
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Clears the binding before CarregarGrelha assigns fresh data and reapplies captions, formats
    ''' and the filter.
    ''' </summary>
    Private Sub AtualizarGrelha()
        GridControl1.DataSource = Nothing

        CarregarGrelha()

    End Sub
    ''' <summary>
    ''' Clearing txtId before unlocking leaves the code box editable, so the form ends in insert
    ''' mode.
    ''' </summary>
    Private Sub sbAtualizar_Click(sender As Object, e As EventArgs) Handles sbAtualizar.Click
        AtualizarGrelha()
        LimpaTextBoxs()
        DesbloquearControlos()
    End Sub

    ''' <summary>
    ''' Same insert-mode state as refresh, without reloading the grid.
    ''' </summary>
    Private Sub sbNovaLinha_Click(sender As Object, e As EventArgs) Handles sbNovaLinha.Click
        LimpaTextBoxs()
        DesbloquearControlos()
        txtCodigo.Focus()


    End Sub
    ''' <summary>
    ''' The column-header menu is suppressed, and only row menus get extra items. Both items act on
    ''' the focused row, which the right click leaves unchanged (see BeforeLeaveRow).
    ''' </summary>
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridView1.PopupMenuShowing


        If e.MenuType = GridMenuType.Column Then
            e.Allow = False
            Return
        ElseIf e.MenuType <> GridMenuType.Row Then
            Return
        End If

        Dim view As GridView = CType(sender, GridView)

        Dim t As New DXMenuHeaderItem()
        t.Caption = GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns("col_codigo"))

        ' The delete item is disabled for an already-deleted row, although EliminarLinha checks
        ' the flag again.
        Dim s As New DXMenuItem("Eliminar linha", (Sub() MenuContexto_Eliminar()))
        s.BeginGroup = True
        If CBool(GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns("col_eliminado"))) = True Then
            s.Enabled = False
        End If

        CType(e.Menu, DXSubMenuItem).Items.Add(t)
        CType(e.Menu, DXSubMenuItem).Items.Add(s)
    End Sub
    ''' <summary>
    ''' Shared by the context menu and the delete button. No focused row, for example after
    ''' LimpaTextBoxs calls FocusInvalidRow, gives a negative handle; the Throw jumps to the "select
    ''' a row" message.
    ''' </summary>
    Private Sub MenuContexto_Eliminar()
        Dim linha As Integer

        Try
            linha = GridView1.FocusedRowHandle
            If linha < 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_selec_linha, MsgBoxStyle.Critical, "BE TRACE")
            Return
        End Try

        EliminarLinha(linha)

    End Sub
    ''' <summary>
    ''' Soft delete: reads the id and code, asks for confirmation and sets bitEliminado, the server
    ''' time and the user instead of removing the row. The id comes from the cell's display text
    ''' through an implicit String-to-Integer conversion, so non-numeric text lands in the catch and
    ''' aborts.
    ''' </summary>
    Private Sub EliminarLinha(linha As Integer)
        Dim id As Integer
        Try
            id = (GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_id")))
        Catch ex As Exception
            MsgBox(msg_n_possivel_det_ID_estante, MsgBoxStyle.Critical, "BE TRACE")
            Return
        End Try
        ' If the flag cannot be read, the row is treated as not deleted and the process goes on.
        Dim eliminado As Boolean = False
        Try
            eliminado = CBool(GridView1.GetRowCellValue(linha, GridView1.Columns("col_eliminado")))
        Catch ex As Exception

        End Try

        If eliminado Then
            MsgBox(msg_estante_ja_eliminada, MsgBoxStyle.Exclamation, "BE TRACE")
            Return
        End If

        Dim codigo_estante As String
        Try
            codigo_estante = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_codigo"))
        Catch ex As Exception
            codigo_estante = String.Empty
        End Try
        ' For code E01, the prompt becomes "Deseja eliminar a estante(E01) ?".
        Dim msg As String = msg_eliminar_estante.Replace("[CODIGO]", codigo_estante)

        ' Any answer but Yes cancels with no database call.
        If Not MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "BE TRACE") = vbYes Then Return

        Dim sqlConnection As New SqlConnection(conecçao)
        Dim sqlCommand As New SqlCommand
        ' Tracks success, so controls are locked only when the UPDATE ran without error.
        Dim i As Boolean = True

        Try

            sqlConnection.Open()
            sqlCommand.Connection = sqlConnection
            sqlCommand.CommandText = "UPDATE [Tbl_Armazens_Estantes] Set [bitEliminado] = 1, [dtmDataEliminado] = GETDATE(), [strUserEliminado] = @user WHERE [intId] = @id"
            ' A Nothing user is sent as an empty string.
            sqlCommand.Parameters.AddWithValue("@user", If(GlobalUtilizador, ""))
            sqlCommand.Parameters.AddWithValue("@id", id)

            sqlCommand.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "BE TRACE")
            i = False
        Finally

            sqlConnection.Close()
            sqlCommand = Nothing
            sqlConnection = Nothing
        End Try

        ' The boxes still hold the deleted row's values, so locking keeps them from being saved or
        ' deleted again; the grid reloads whether or not the UPDATE succeeded.
        If i = True Then
            BloquearControlos()
        End If

        AtualizarGrelha()


    End Sub
    ''' <summary>
    ''' Blocks in-grid editing of deleted rows. A DBNull flag returns early and leaves editing
    ''' allowed, because the comparison below would otherwise meet DBNull.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor

        Dim view As GridView = CType(sender, GridView)
        Dim linha_eliminada = GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns("col_eliminado"))
        If IsDBNull(linha_eliminada) Then
            Return
        End If

        If linha_eliminada = True Then
            e.Cancel = True
            Return
        End If


    End Sub
    Private Sub sbFechar_Click(sender As Object, e As EventArgs) Handles sbFechar.Click
        Close()
    End Sub
    ''' <summary>
    ''' Ignores invalid handles; otherwise fills the boxes, then locks them for deleted rows and
    ''' unlocks them for live rows.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        If e.FocusedRowHandle < 0 Then
            Return
        End If
        PreencheTextBoxs(e.FocusedRowHandle)

        Dim eliminado As Boolean = False
        Try
            eliminado = CBool(GridView1.GetRowCellValue(e.FocusedRowHandle, GridView1.Columns("col_eliminado")))
        Catch ex As Exception

        End Try

        If eliminado = True Then
            BloquearControlos()
        Else
            DesbloquearControlos()
        End If

    End Sub
    Private Sub GridView1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridView1.MouseDown
        ' Hit-tests the press point, so only a left click on a data cell lets focus move.
        Dim hi As GridHitInfo = GridView1.CalcHitInfo(e.Location)
        ' The flag holds this value only while the button is down. MouseUp sets it back.
        If hi.InRowCell And e.Button = Windows.Forms.MouseButtons.Left Then
            podeMudarSelecao = True
        Else
            podeMudarSelecao = False
        End If
    End Sub
    Private Sub GridView1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridView1.MouseUp
        ' Restores True after any click, so keyboard navigation can still move the focused row.
        podeMudarSelecao = True
    End Sub
    Private podeMudarSelecao As Boolean = True
    ''' <summary>
    ''' During a mouse press, focus may leave a row only if it is a left click inside a cell. After a
    ''' right click the focused row stays put, so the context menu and Delete act on the row already
    ''' focused.
    ''' </summary>
    Private Sub GridView1_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles GridView1.BeforeLeaveRow
        e.Allow = podeMudarSelecao
    End Sub
    ''' <summary>
    ''' Sets both ReadOnly and Enabled, and disables Save and Delete, for rows that must not change.
    ''' </summary>
    Private Sub BloquearControlos()

        txtCodigo.ReadOnly = True
        txtDescricao.ReadOnly = True
        txtCodigo.Enabled = False
        txtDescricao.Enabled = False

        sbGravar.Enabled = False
        sbEliminar.Enabled = False

    End Sub
    ''' <summary>
    ''' The code box is editable only in insert mode (txtId empty); for an existing row it is
    ''' locked, though the UPDATE still writes the code from the box.
    ''' </summary>
    Private Sub DesbloquearControlos()

        If String.IsNullOrEmpty(txtId.Text) Then
            txtCodigo.ReadOnly = False
        Else
            txtCodigo.ReadOnly = True
        End If

        txtDescricao.ReadOnly = False
        If String.IsNullOrEmpty(txtId.Text) Then
            txtCodigo.Enabled = True
        Else
            txtCodigo.Enabled = False
        End If

        txtDescricao.Enabled = True
        sbGravar.Enabled = True
        sbEliminar.Enabled = True

    End Sub
    ''' <summary>
    ''' If the id cannot be converted, an error is shown and all three boxes keep their previous
    ''' values. A code or description that cannot be read becomes empty instead. The id is assigned
    ''' back to txtId as text.
    ''' </summary>
    Private Sub PreencheTextBoxs(linha As Integer)
        Dim id As Integer?
        Dim codigo As String
        Dim descricao As String

        Try
            id = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_id"))
        Catch ex As Exception
            id = Nothing
            MsgBox(msg_n_possivel_obter_dados_linha, MsgBoxStyle.Critical, "BE TRACE")
            Return
        End Try


        Try

            codigo = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_codigo"))
        Catch ex As Exception
            codigo = String.Empty
        End Try
        Try
            descricao = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_descricao"))
        Catch ex As Exception
            descricao = String.Empty
        End Try

        txtId.Text = id
        txtCodigo.Text = codigo
        txtDescricao.Text = descricao
    End Sub
    Private Sub LimpaTextBoxs()
        txtId.Text = ""
        txtCodigo.Text = ""
        txtDescricao.Text = ""
        ' Removing focus from every row means a later click on the same row still raises
        ' FocusedRowChanged, and delete then reports that no row is selected.
        GridView1.FocusInvalidRow()
    End Sub

    ''' <summary>
    ''' Saves the text boxes: txtId empty means INSERT, otherwise UPDATE of that id. Declining the
    ''' update prompt clears txtId, so the next Save with the same boxes inserts a new row.
    ''' </summary>
    Private Sub sbInserir_Click(sender As Object, e As EventArgs) Handles sbGravar.Click

        Dim filtrado As Boolean = False
        Dim novo As Boolean
        Dim id_estante As Integer? = Nothing
        Dim linha_atual As Integer


        If String.IsNullOrEmpty(txtId.Text) Then
            'Inserir
            novo = True
        Else
            novo = False
            id_estante = CInt(txtId.Text)
            ' Remembered so the same grid position can be refocused after the reload; it is the
            ' same record only if the reload keeps the row order.
            linha_atual = GridView1.FocusedRowHandle
        End If

        If novo = False Then
            ' For id 7, the prompt reads "Pretende alterar a linha com o ID (7) ?".
            Dim msg_atualizar_linha As String = msg_alterar_linha_ID.Replace("[ID]", id_estante.Value)
            If Not MsgBox(msg_atualizar_linha, MsgBoxStyle.YesNo, "BE TRACE") = MsgBoxResult.Yes Then
                txtId.Text = ""
                Return
            End If
        End If


        Dim codigo_estante As String

        Try
            codigo_estante = txtCodigo.Text
            ' Only an exactly empty string is rejected; text of only spaces passes here and is
            ' sent as DBNull below.
            If codigo_estante = "" Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_cod_estante_n_valido, MsgBoxStyle.Critical, "BE TRACE")
            txtCodigo.Focus()
            Return
        End Try

        Dim descricao_estante As String
        Try
            descricao_estante = txtDescricao.Text
            If descricao_estante = "" Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_descricao_n_valida, MsgBoxStyle.Critical, "BE TRACE")
            txtDescricao.Focus()
            Return
        End Try



        Dim sqlConnection As New SqlConnection(conecçao)
        Dim sqlCommand As New SqlCommand
        Try

            sqlConnection.Open()
            sqlCommand.Connection = sqlConnection


            If novo Then

                sqlCommand.CommandText = "INSERT INTO [Tbl_Armazens_Estantes] (strCodEstante, strDescricao, dtmDataRegisto, strUserRegisto) VALUES (@codigo, @descricao, GETDATE(), @user)"
            Else

                sqlCommand.CommandText = "UPDATE [Tbl_Armazens_Estantes] SET [strCodEstante] = @codigo, [strDescricao] = @descricao, [dtmDataAlteracao] = GETDATE(), [strUserAlteracao] = @user WHERE [intId] = @id"
                ' The update path always sets id_estante, so HasValue is True here.
                sqlCommand.Parameters.AddWithValue("@id", If(id_estante.HasValue, CObj(id_estante.GetValueOrDefault()), DBNull.Value))
            End If
            sqlCommand.Parameters.AddWithValue("@codigo", If(Not String.IsNullOrWhiteSpace(codigo_estante), CObj(codigo_estante), DBNull.Value))
            sqlCommand.Parameters.AddWithValue("@descricao", If(Not String.IsNullOrWhiteSpace(descricao_estante), CObj(descricao_estante), DBNull.Value))
            sqlCommand.Parameters.AddWithValue("@user", If(GlobalUtilizador, ""))

            sqlCommand.ExecuteNonQuery()

        Catch ex As Exception

            Dim msg As String = ex.Message
            If TypeOf ex Is SqlException Then
                ' SQL Server error 2627 is a unique-constraint or primary-key violation, reported
                ' here as a duplicate code.
                If CType(ex, SqlException).Number = 2627 Then
                    msg = msg_exist_estante_c_mesmo_codigo
                End If
            End If
            MsgBox("ERROR: " & msg & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "BE TRACE")

            ' On failure, the grid and boxes are left as they are, so the user can correct the
            ' input and save again.
            filtrado = True
        Finally

            sqlConnection.Close()
            sqlCommand = Nothing
            sqlConnection = Nothing
        End Try

        If filtrado = False Then
            AtualizarGrelha()
            LimpaTextBoxs()

            If novo = True Then
                ' After an insert, focus goes to the last visible row, which is the new row only
                ' if it sorts last.
                GridView1.MoveLastVisible()

            Else
                GridView1.FocusedRowHandle = linha_atual

            End If

        End If

    End Sub

    ''' <summary>
    ''' Uses the same path as the context menu, acting on the focused row.
    ''' </summary>
    Private Sub sbEliminar_Click(sender As Object, e As EventArgs) Handles sbEliminar.Click
        MenuContexto_Eliminar()
    End Sub
    Private Sub FormArmazensEstantes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub


    ''' <summary>
    ''' Maximizes only after the form is shown, when opened with maximizado True or through the
    ''' parameterless constructor.
    ''' </summary>
    Private Sub FormArmazensEstantes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If abrir_form_maximizado = True Then
            WindowState = FormWindowState.Maximized
        End If

    End Sub
    ''' <summary>
    ''' Runs on every rebind. If codigo_inicial is found, focusing that row raises FocusedRowChanged
    ''' to fill the boxes, and the field is cleared so this happens once. If it is not found, it is
    ''' tried again on the next reload.
    ''' </summary>
    Private Sub GridView1_DataSourceChanged(sender As Object, e As EventArgs) Handles GridView1.DataSourceChanged
        If Not String.IsNullOrWhiteSpace(codigo_inicial) Then
            Dim row_handle As Integer
            row_handle = GridView1.LocateByValue("col_codigo", codigo_inicial)

            If GridView1.IsValidRowHandle(row_handle) Then
                GridView1.FocusedRowHandle = row_handle
                codigo_inicial = String.Empty
            End If


        End If
    End Sub
    ''' <summary>
    ''' Message texts used in dialogs, assigned by bwDicionario_DoWork; fields it does not assign
    ''' keep their empty initial value.
    ''' </summary>
    Private msg_sem_perm_eliminar As String = String.Empty
    Private msg_selec_linha As String = String.Empty
    Private msg_n_possivel_det_ID_estante As String = String.Empty
    Private msg_estante_ja_eliminada As String = String.Empty
    Private msg_eliminar_estante As String = String.Empty
    Private msg_sem_perm_edicao As String = String.Empty
    Private msg_n_possivel_obter_dados_linha As String = String.Empty
    Private msg_sem_perm_criar As String = String.Empty
    Private msg_sem_perm_alterar As String = String.Empty
    Private msg_alterar_linha_ID As String = String.Empty
    Private msg_cod_estante_n_valido As String = String.Empty
    Private msg_descricao_n_valida As String = String.Empty
    Private msg_exist_estante_c_mesmo_codigo As String = String.Empty
    ''' <summary>
    ''' Runs on a background thread and only assigns constant strings; the [CODIGO] and [ID]
    ''' placeholders are replaced by EliminarLinha and the save handler.
    ''' </summary>
    Private Sub bwDicionario_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles bwDicionario.DoWork
        msg_selec_linha = "Selecione uma linha"
        msg_n_possivel_det_ID_estante = "Não foi possível determinar o id da estante"
        msg_estante_ja_eliminada = "A estante já se encontra eliminada"
        msg_eliminar_estante = "Deseja eliminar a estante([CODIGO]) ?"
        msg_n_possivel_obter_dados_linha = "Não foi possível obter os dados da linha selecionada"
        msg_alterar_linha_ID = "Pretende alterar a linha com o ID ([ID]) ?"
        msg_cod_estante_n_valido = "Código de Estante não válido"
        msg_descricao_n_valida = "Descrição não válida"
        msg_exist_estante_c_mesmo_codigo = "Já existe uma estante com o mesmo código"
    End Sub
End Class

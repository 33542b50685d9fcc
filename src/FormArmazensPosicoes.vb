' Shows warehouse positions in a DevExpress grid and lets the user create, edit and soft-delete
' them through three text boxes and a few buttons. Focusing a row copies its ID, code and
' description into the boxes, and txtId doubles as the mode flag: empty means Gravar inserts,
' filled means it updates that ID. Deletion never removes a row; it sets bitEliminado with user
' and time, and the grid filter then hides it. Every successful write rebuilds the grid through
' AtualizarGrelha, and the message texts used by dialogs are filled by a background worker started
' on Load.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.Data
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Public Class FormArmazensPosicoes
    ''' <summary>
    ''' Read only in the Shown handler; the default of True means the parameterless constructor also
    ''' opens maximized.
    ''' </summary>
    Private abrir_form_maximizado As Boolean = True

    ''' <summary>
    ''' Code of a row to focus once data is bound; DataSourceChanged clears it after the first match
    ''' so later reloads don't jump back to it.
    ''' </summary>
    Private codigo_inicial As String = String.Empty

    ''' <summary>
    ''' All message fields start empty and receive their text in bwDicionario_DoWork, so a dialog
    ''' raised before that worker has run shows an empty message.
    ''' </summary>
    Private msg_sem_perm_eliminar As String = String.Empty
    Private msg_selec_linha As String = String.Empty
    Private msg_n_possivel_det_ID_posicao As String = String.Empty
    Private msg_posicao_ja_eliminada As String = String.Empty
    Private msg_eliminar_posicao As String = String.Empty

    Private msg_sem_perm_edicao As String = String.Empty
    Private msg_n_possivel_obter_dados_linha As String = String.Empty

    Private msg_sem_perm_criar As String = String.Empty
    Private msg_sem_perm_alterar As String = String.Empty
    Private msg_alterar_linha_ID As String = String.Empty
    Private msg_cod_posicao_n_valido As String = String.Empty
    Private msg_descricao_n_valida As String = String.Empty
    Private msg_exist_posicao_c_mesmo_codigo As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(maximizado As Boolean, codigo_inicial As String)

        ' This call is required by the designer.
        InitializeComponent()
        abrir_form_maximizado = maximizado
        Me.codigo_inicial = codigo_inicial
        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' The worker is started but not awaited, so the grid loads in parallel with the message texts
    ''' being assigned.
    ''' </summary>
    Private Sub FormArmazensPosicoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bwDicionario.RunWorkerAsync()
        Me.CarregarGrelha()
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh position view and reapplies captions, date formats and the
    ''' deleted-row filter, since each new binding can regenerate the columns.
    ''' </summary>
    Private Sub CarregarGrelha()
        GridControl1.DataSource = Class_RstArmazem.getViewPosicoes()
        For Each _column As GridColumn In GridView1.Columns
            ' Gives each column a Name equal to its field name, so the string lookups below and in
            ' the other handlers reach the same column whichever identifier is used.
            _column.Name = _column.FieldName
        Next
        ' Soft-deleted rows stay in the data but are hidden; the grey strike-through style and the
        ' deleted-row locks only show if the user clears this filter.
        GridView1.ActiveFilterString = "[col_eliminado] = false"
        GridView1.Columns.Item("col_id").Caption = "ID"
        GridView1.Columns.Item("col_codigo").Caption = "Código"
        GridView1.Columns.Item("col_descricao").Caption = "Descrição"
        GridView1.Columns.Item("col_data_registo").Caption = "Data Registo"
        GridView1.Columns.Item("col_data_registo").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridView1.Columns.Item("col_data_registo").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        GridView1.Columns.Item("col_user_registo").Caption = "User Registo"
        GridView1.Columns.Item("col_data_alteracao").Caption = "Data Alteração"
        GridView1.Columns.Item("col_data_alteracao").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridView1.Columns.Item("col_data_alteracao").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        GridView1.Columns.Item("col_user_alteracao").Caption = "User Alteração"
        GridView1.Columns.Item("col_eliminado").Caption = "Eliminado"
        GridView1.Columns.Item("col_user_eliminado").Caption = "User Eliminado"
        GridView1.Columns.Item("col_data_eliminado").Caption = "Data Eliminado"
        GridView1.Columns.Item("col_data_eliminado").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridView1.Columns.Item("col_data_eliminado").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"

        ' Runs after the captions are set so column widths also fit the header text.
        GridView1.BestFitColumns()

        GridView1.RefreshData()
    End Sub

    ''' <summary>
    ''' Negative handles (group or special rows) are skipped, and a conversion error such as a
    ''' DBNull value is swallowed, leaving the default look; HighPriority lets this style win over
    ''' other row appearances.
    ''' </summary>
    Private Sub GridView1_RowStyle(sender As Object, e As RowStyleEventArgs) Handles GridView1.RowStyle
        If e.RowHandle >= 0 Then
            Try
                If CBool(GridView1.GetRowCellValue(e.RowHandle, GridView1.Columns.Item("col_eliminado"))) Then
                    e.Appearance.ForeColor = Color.Gray
                    e.Appearance.FontStyleDelta = FontStyle.Strikeout
                    e.HighPriority = True
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub AtualizarGrelha()
        ' Clearing the source first makes the reassignment a full rebind; DataSourceChanged fires
        ' on each assignment, which is where codigo_inicial gets another chance to match.
        GridControl1.DataSource = Nothing
        CarregarGrelha()
    End Sub

    ''' <summary>
    ''' Leaves the form in insert mode: fresh data, empty boxes and no focused row.
    ''' </summary>
    Private Sub sbAtualizar_Click(sender As Object, e As EventArgs) Handles sbAtualizar.Click
        Me.AtualizarGrelha()

        Me.LimpaTextBoxs()

        Me.DesbloquearControlos()
    End Sub

    ''' <summary>
    ''' Emptying txtId is what makes DesbloquearControlos enable the code box and makes the next
    ''' save an insert.
    ''' </summary>
    Private Sub sbNovaLinha_Click(sender As Object, e As EventArgs) Handles sbNovaLinha.Click
        Me.LimpaTextBoxs()
        Me.DesbloquearControlos()
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Column header menus are suppressed entirely; row menus act on the focused row, which
    ''' BeforeLeaveRow keeps unchanged on right click, so the header caption and the delete action
    ''' always refer to the same row.
    ''' </summary>
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridView1.PopupMenuShowing

        If e.MenuType = GridMenuType.Column Then
            e.Allow = False
            Exit Sub
        End If

        If e.MenuType = GridMenuType.Row Then

            Dim view As GridView = CType(sender, GridView)
            Dim itemLabel As DXMenuHeaderItem = New DXMenuHeaderItem()


            itemLabel.Caption = CStr(GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns.Item("col_codigo")))

            Dim menuEliminar As DXMenuItem = New DXMenuItem("Eliminar linha", Sub() MenuContexto_Eliminar())
            menuEliminar.BeginGroup = True


            ' A row already deleted still gets the menu, but with the delete item greyed out.
            If CBool(GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns.Item("col_eliminado"))) Then
                menuEliminar.Enabled = False
            End If


            e.Menu.Items.Add(itemLabel)
            e.Menu.Items.Add(menuEliminar)

        End If

    End Sub

    ''' <summary>
    ''' Shared entry point for the context menu and the Eliminar button; a negative handle, for
    ''' example after LimpaTextBoxs called FocusInvalidRow, is routed to the select-a-row message.
    ''' </summary>
    Private Sub MenuContexto_Eliminar()

        Dim linha As Integer
        Try
            linha = GridView1.FocusedRowHandle
            If linha < 0 Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_selec_linha, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BE TRACE")
            Exit Sub
        End Try

        Me.EliminarLinha(linha)

    End Sub

    ''' <summary>
    ''' The ID is parsed from the cell's display text, so a value that doesn't convert to Integer
    ''' aborts before any database work.
    ''' </summary>
    Private Sub EliminarLinha(linha As Integer)

        Dim _id As Integer

        Try
            _id = CInt(GridView1.GetRowCellDisplayText(linha, GridView1.Columns.Item("col_id")))
        Catch ex As Exception
            MsgBox(msg_n_possivel_det_ID_posicao, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BE TRACE")
            Exit Sub
        End Try


        Dim eliminado As Boolean = False
        Try
            eliminado = CBool(GridView1.GetRowCellValue(linha, GridView1.Columns.Item("col_eliminado")))
        Catch ex As Exception
        End Try

        If eliminado Then
            MsgBox(msg_posicao_ja_eliminada, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "BE TRACE")
        Else

            Dim _codigo As String
            Try
                _codigo = GridView1.GetRowCellDisplayText(linha, GridView1.Columns.Item("col_codigo"))
            Catch ex As Exception
                _codigo = String.Empty
            End Try

            ' For a row with code A01 the prompt becomes "Deseja eliminar a posição(A01) ?"; an
            ' unreadable code leaves empty parentheses.
            Dim msgEliminar = msg_eliminar_posicao.Replace("[CODIGO]", _codigo)

            If MsgBox(msgEliminar, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "BE TRACE") = MsgBoxResult.Yes Then

                Dim connString As SqlConnection = New SqlConnection(Class_RstGlobais.conecçao)
                Dim command As SqlCommand = New SqlCommand()

                Dim Continuar As Boolean = True

                Try

                    connString.Open()
                    command.Connection = connString

                    ' Soft delete: the row remains in the table with its deletion flag, time and
                    ' user set, and the grid filter hides it after the reload.
                    command.CommandText = "UPDATE [Tbl_Armazens_Posicoes] Set [bitEliminado] = 1, [dtmDataEliminado] = GETDATE(), [strUserEliminado] = @user WHERE [intId] = " & _id
                    command.Parameters.AddWithValue("@user", If(Class_RstGlobais.GlobalUtilizador, String.Empty))

                    command.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("ERROR: " & ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "BE TRACE")
                    Continuar = False
                Finally
                    connString.Close()
                    command = Nothing
                    connString = Nothing
                End Try

                ' The text boxes still hold the deleted row's values, so they are locked to stop
                ' them being saved back.
                If Continuar Then
                    Me.BloquearControlos()
                End If

                ' Runs after failures as well as successes, so the grid always reflects the
                ' database after a delete attempt.
                Me.AtualizarGrelha()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Blocks in-place grid editing of deleted rows; a DBNull flag is treated as not deleted.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles GridView1.ShowingEditor

        Dim view As GridView = CType(sender, GridView)

        Dim value As Object = GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns.Item("col_eliminado"))
        If Not IsDBNull(value) Then
            If value = True Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub sbFechar_Click(sender As Object, e As EventArgs) Handles sbFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only real data rows are handled, so moving focus to an invalid handle leaves the boxes as
    ''' they are.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged

        If e.FocusedRowHandle >= 0 Then
            Me.PreencheTextBoxs(e.FocusedRowHandle)

            Dim eliminado As Boolean = False
            Try
                eliminado = CBool(GridView1.GetRowCellValue(e.FocusedRowHandle, GridView1.Columns.Item("col_eliminado")))
            Catch ex As Exception
            End Try
            If eliminado Then
                Me.BloquearControlos()
            Else
                Me.DesbloquearControlos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set by MouseDown for the length of a mouse press and set back to True by MouseUp, so focus
    ''' moves made without the mouse are allowed.
    ''' </summary>
    Private podeMudarSelecao As Boolean = True
    ''' <summary>
    ''' CalcHitInfo reports what lies under the pointer; headers, the row indicator and empty space
    ''' are not InRowCell.
    ''' </summary>
    Private Sub GridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles GridView1.MouseDown
        Dim hit As GridHitInfo = GridView1.CalcHitInfo(e.Location)
        If hit.InRowCell And e.Button = Windows.Forms.MouseButtons.Left Then
            podeMudarSelecao = True
        Else
            podeMudarSelecao = False
        End If
    End Sub
    Private Sub GridView1_MouseUp(sender As Object, e As MouseEventArgs) Handles GridView1.MouseUp
        podeMudarSelecao = True
    End Sub
    Private Sub GridView1_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles GridView1.BeforeLeaveRow
        ' During a mouse press, focus may leave a row only for a left click inside a cell. Right
        ' clicks and clicks on headers or empty space keep the current row.
        e.Allow = podeMudarSelecao
    End Sub

    ''' <summary>
    ''' Read-only state used for deleted rows and right after a successful delete.
    ''' </summary>
    Private Sub BloquearControlos()
        txtCodigo.Enabled = False
        txtDescricao.Enabled = False

        sbGravar.Enabled = False
        sbEliminar.Enabled = False
    End Sub

    Private Sub DesbloquearControlos()
        ' The code can only be typed for a new row; while editing an existing one the box stays
        ' disabled, so the UPDATE writes back the code unchanged.
        txtCodigo.Enabled = (String.IsNullOrEmpty(txtId.Text))
        txtDescricao.Enabled = True

        sbGravar.Enabled = True
        sbEliminar.Enabled = True
    End Sub

    ''' <summary>
    ''' If the ID can't be read, a message is shown and all three boxes keep their previous values;
    ''' otherwise the code and description fall back to empty text individually.
    ''' </summary>
    Private Sub PreencheTextBoxs(linha As Integer)


        Dim _id As Nullable(Of Integer)

        Try
            _id = CInt(GridView1.GetRowCellDisplayText(linha, GridView1.Columns.Item("col_id")))
        Catch ex As Exception
            _id = Nothing
            MsgBox(msg_n_possivel_obter_dados_linha, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BE TRACE")
            Exit Sub
        End Try

        Dim _codigo As String
        Try
            _codigo = GridView1.GetRowCellDisplayText(linha, GridView1.Columns.Item("col_codigo"))
        Catch ex As Exception
            _codigo = String.Empty
        End Try

        Dim _descricao As String
        Try
            _descricao = GridView1.GetRowCellDisplayText(linha, GridView1.Columns.Item("col_descricao"))
        Catch ex As Exception
            _descricao = String.Empty
        End Try

        ' Reached only after the ID parsed, so the nullable always holds a value here.
        txtId.Text = CStr(_id.Value)
        txtCodigo.Text = _codigo
        txtDescricao.Text = _descricao


    End Sub

    Private Sub LimpaTextBoxs()
        txtId.Text = ""
        txtCodigo.Text = ""
        txtDescricao.Text = ""
        ' Removing focus keeps a later row-focus event from refilling the boxes and makes
        ' MenuContexto_Eliminar see no selected row.
        GridView1.FocusInvalidRow()
    End Sub


    ''' <summary>
    ''' Saves the boxes as a new row when txtId is empty, otherwise as an update of that ID, then
    ''' reloads and refocuses the grid.
    ''' </summary>
    Private Sub sbInserir_Click(sender As Object, e As EventArgs) Handles sbGravar.Click
        Dim Continuar As Boolean = True

        Dim Inserir As Boolean
        Dim _Id As Nullable(Of Integer) = Nothing
        Dim linha As Integer
        If String.IsNullOrEmpty(txtId.Text) Then
            Inserir = True
        Else
            Inserir = False
            _Id = CInt(txtId.Text)
            ' Row handles are view positions, and this one is reused after the reload to refocus
            ' the edited row.
            linha = GridView1.FocusedRowHandle
        End If

        If Not Inserir Then
            Dim msgConfirm = msg_alterar_linha_ID.Replace("[ID]", CStr(_Id.Value))

            ' Answering No also empties txtId, which switches the next save to insert mode.
            If MsgBox(msgConfirm, MsgBoxStyle.YesNo, "BE TRACE") = MsgBoxResult.No Then
                txtId.Text = ""
                Exit Sub
            End If
        End If


        Dim _Codigo As String
        Try
            _Codigo = txtCodigo.Text
            ' Only the empty string is rejected here; a whitespace-only code passes and is sent as
            ' DBNull by the parameter below.
            If _Codigo = "" Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_cod_posicao_n_valido, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BE TRACE")
            txtCodigo.Focus()
            Exit Sub
        End Try

        Dim _Descricao As String
        Try
            _Descricao = txtDescricao.Text
            If _Descricao = "" Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_descricao_n_valida, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "BE TRACE")
            txtDescricao.Focus()
            Exit Sub
        End Try

        Dim connString As SqlConnection = New SqlConnection(Class_RstGlobais.conecçao)
        Dim command As SqlCommand = New SqlCommand()

        Try

            connString.Open()
            command.Connection = connString

            If Inserir Then
                command.CommandText = "INSERT INTO [Tbl_Armazens_Posicoes] (strCodPosicao, strDescricao, dtmDataRegisto, strUserRegisto) " &
                    "VALUES (@codigo, @descricao, GETDATE(), @user)"
            Else
                command.CommandText = "UPDATE [Tbl_Armazens_Posicoes] SET " &
                    "[strCodPosicao] = @codigo, " &
                    "[strDescricao] = @descricao, " &
                    "[dtmDataAlteracao] = GETDATE(), " &
                    "[strUserAlteracao] = @user " &
                    "WHERE [intId] = " & _Id
            End If
            command.Parameters.AddWithValue("@codigo", If(Not String.IsNullOrWhiteSpace(_Codigo), CObj(_Codigo), DBNull.Value))
            command.Parameters.AddWithValue("@descricao", If(Not String.IsNullOrWhiteSpace(_Descricao), CObj(_Descricao), DBNull.Value))
            ' An unset current user is stored as an empty string.
            command.Parameters.AddWithValue("@user", If(Class_RstGlobais.GlobalUtilizador, String.Empty))

            command.ExecuteNonQuery()

        Catch ex As Exception
            Dim msg_cerror = ex.Message
            ' SQL Server error 2627 is a primary key or unique constraint violation, which here is
            ' reported as a duplicate position code; any other error shows its own message, both
            ' followed by the stack trace.
            If TypeOf ex Is SqlException Then
                If CType(ex, SqlException).Number = 2627 Then
                    msg_cerror = msg_exist_posicao_c_mesmo_codigo
                End If
            End If
            MsgBox("ERROR: " & msg_cerror & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "BE TRACE")
            Continuar = False
        Finally
            connString.Close()
            command = Nothing
            connString = Nothing
        End Try

        If Continuar Then
            Me.AtualizarGrelha()
            Me.LimpaTextBoxs()

            ' An insert focuses the last visible row; an update refocuses the same view position,
            ' which raises FocusedRowChanged and refills the boxes from the reloaded data.
            If Inserir Then
                GridView1.MoveLastVisible()
            Else
                GridView1.FocusedRowHandle = linha
            End If
        End If


    End Sub

    ''' <summary>
    ''' Follows the same path as the context menu, so it deletes the currently focused row.
    ''' </summary>
    Private Sub sbEliminar_Click(sender As Object, e As EventArgs) Handles sbEliminar.Click
        Me.MenuContexto_Eliminar()
    End Sub

    Private Sub FormArmazensPosicoes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Disposes the form during closing, so a closed instance can't be shown again.
        Me.Dispose()
    End Sub

    Private Sub FormArmazensPosicoes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Done on Shown so the window is already created when its state changes.
        If abrir_form_maximizado Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    ''' <summary>
    ''' If no row carries the code, LocateByValue gives an invalid handle and codigo_inicial is
    ''' kept, so a later rebind retries; a match is focused and cleared, which also fills the text
    ''' boxes.
    ''' </summary>
    Private Sub GridView1_DataSourceChanged(sender As Object, e As EventArgs) Handles GridView1.DataSourceChanged
        If Not String.IsNullOrWhiteSpace(codigo_inicial) Then
            Dim _index As Integer = GridView1.LocateByValue("col_codigo", codigo_inicial)
            If GridView1.IsValidRowHandle(_index) Then
                GridView1.FocusedRowHandle = _index
                codigo_inicial = String.Empty
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs on a worker thread and only assigns strings, touching no controls; the [CODIGO] and
    ''' [ID] placeholders are replaced when the delete and update prompts are built.
    ''' </summary>
    Private Sub bwDicionario_DoWork(sender As Object, e As DoWorkEventArgs) Handles bwDicionario.DoWork

        msg_selec_linha = "Selecione uma linha"
        msg_n_possivel_det_ID_posicao = "Não foi possível determinar o id da posição"
        msg_posicao_ja_eliminada = "A posição já se encontra eliminada"
        msg_eliminar_posicao = "Deseja eliminar a posição([CODIGO]) ?"
        msg_n_possivel_obter_dados_linha = "Não foi possível obter os dados da linha selecionada"
        msg_alterar_linha_ID = "Pretende alterar a linha com o ID ([ID]) ?"
        msg_cod_posicao_n_valido = "Código de posição não válido"
        msg_descricao_n_valida = "Descrição não válida"
        msg_exist_posicao_c_mesmo_codigo = "Já existe uma posição com o mesmo código"
    End Sub
End Class

' Shows warehouse locations in a grid and lets the user create, edit and soft-delete them through
' an edit panel and the database table Tbl_ArmazensLocalizacoes. Focusing a grid row fills the
' panel and locks or unlocks it according to the row's deleted flag. The save button inserts when
' txtId is empty and otherwise updates the row with that id. Deleting only sets the deleted flag,
' and the grid filter then hides the row. The warehouse, shelf and position lookups reload from
' the database every time their popup opens, and their values plus the level are joined to build
' the location code. A BackgroundWorker started on Load fills the message strings, which stay
' empty until it runs.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient

Public Class FormArmazensLocalizacoes
    ''' <summary>
    ''' Read only in the Shown handler; the parameterless constructor keeps True, so that form opens
    ''' maximized.
    ''' </summary>
    Private abrir_form_maximizado As Boolean = True
    ''' <summary>
    ''' Code of the location whose row should be focused once the grid gets data. DataSourceChanged
    ''' clears it after the first match, so later reloads don't jump back to it.
    ''' </summary>
    Private codigo_inicial As String = String.Empty
    Private msg_sem_perm_eliminar As String = String.Empty
    ''' <summary>
    ''' These message fields are assigned in bwDicionario_DoWork and shown with MsgBox; before that
    ''' runs they hold String.Empty. The [CODIGO] and [ID] placeholders are replaced just before
    ''' display.
    ''' </summary>
    Private msg_selec_linha As String = String.Empty
    Private msg_n_possivel_det_ID_localizacao As String = String.Empty
    Private msg_localizacao_ja_eliminada As String = String.Empty
    Private msg_eliminar_localizacao As String = String.Empty
    Private msg_sem_perm_edicao As String = String.Empty
    Private msg_n_possivel_obter_dados_linha As String = String.Empty
    Private msg_sem_perm_criar As String = String.Empty
    Private msg_sem_perm_alterar As String = String.Empty
    Private msg_alterar_linha_ID As String = String.Empty
    Private msg_cod_localizacao_n_valido As String = String.Empty
    Private msg_cod_armazem_n_valido As String = String.Empty
    Private msg_posicao_n_valida As String = String.Empty
    Private msg_estante_n_valida As String = String.Empty
    Private msg_nivel_n_valido As String = String.Empty
    Private msg_qtd_dim_n_valida As String = String.Empty
    Private msg_exist_loc_c_mesmo_codigo As String = String.Empty

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' maximizado decides the window state in the Shown handler. codigo_inicial is matched against
    ''' col_codigo whenever the grid's data source changes.
    ''' </summary>
    Public Sub New(ByVal maximizado As Boolean, ByVal codigo_inicial As String)
        Me.InitializeComponent()
        Me.abrir_form_maximizado = maximizado
        Me.codigo_inicial = codigo_inicial
    End Sub

    ''' <summary>
    ''' Lookups load before the grid, so their values exist when rows fill the panel. The grid load
    ''' raises DataSourceChanged, which applies codigo_inicial.
    ''' </summary>
    Private Sub FormArmazensLocalizacoes_Load(sender As Object, e As EventArgs) Handles Me.Load
        bwDicionario.RunWorkerAsync()
        CarregarArmazens()
        CarregarEstantes()
        CarregarPosicoes()
        CarregarGrelha()
    End Sub

    ''' <summary>
    ''' Columns are created from the data source's fields. AtualizarGrelha clears them first, so
    ''' captions and formats must be applied again on every load.
    ''' </summary>
    Private Sub CarregarGrelha()
        GridControl1.DataSource = Class_RstArmazem.getViewLocalizacoes()

        ' Making Name equal to FieldName lets each column be found by either one.
        For Each coluna As GridColumn In GridView1.Columns
            coluna.Name = coluna.FieldName
        Next

        ' Esconder linhas eliminadas
        GridView1.ActiveFilterString = "[col_eliminado] = False"

        ' Each lookup below expects the view to expose a field with exactly this name.
        GridView1.Columns("col_id").Caption = "ID"
        GridView1.Columns("col_codigo").Caption = "Código"
        GridView1.Columns("col_cod_armazem").Caption = "Código Armazém"
        GridView1.Columns("col_estante").Caption = "Estante"
        GridView1.Columns("col_posicao").Caption = "Posição"
        GridView1.Columns("col_nivel").Caption = "Nível"
        GridView1.Columns("col_qtd_dimensoes").Caption = "Qtd Dimoensões"
        GridView1.Columns("col_pushback").Caption = "Pushback"

        GridView1.Columns("col_data_registo").Caption = "Data Registo"
        ' The three audit dates show as day/month/year with 24-hour time and seconds.
        GridView1.Columns("col_data_registo").DisplayFormat.FormatType = FormatType.DateTime
        GridView1.Columns("col_data_registo").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        GridView1.Columns("col_user_registo").Caption = "User Registo"
        GridView1.Columns("col_data_alteracao").Caption = "Data Alteração"
        GridView1.Columns("col_data_alteracao").DisplayFormat.FormatType = FormatType.DateTime
        GridView1.Columns("col_data_alteracao").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        GridView1.Columns("col_user_alteracao").Caption = "User Alteração"
        GridView1.Columns("col_eliminado").Caption = "Eliminado"
        GridView1.Columns("col_user_eliminado").Caption = "User Eliminado"
        GridView1.Columns("col_data_eliminado").Caption = "Data Eliminado"
        GridView1.Columns("col_data_eliminado").DisplayFormat.FormatType = FormatType.DateTime
        GridView1.Columns("col_data_eliminado").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"

        ' Widths are fitted after captions are set, so the header text counts toward each width.
        GridView1.BestFitColumns()

        ' Força o refresh da grelha
        GridView1.RefreshData()
    End Sub

    ''' <summary>
    ''' Strikes through deleted rows in gray. HighPriority lets this style win over the focused and
    ''' selected appearance. Negative handles (group, filter or new-item rows) have no data and are
    ''' skipped. A value that doesn't convert to Boolean, such as DBNull, ends in the empty Catch
    ''' and the row keeps the default style. Because the active filter hides deleted rows, this only
    ''' shows after the user removes that filter.
    ''' </summary>
    Private Sub GridView1_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView1.RowStyle
        If e.RowHandle < 0 Then
            Return
        End If

        Try
            Dim eliminado As Boolean = GridView1.GetRowCellValue(e.RowHandle, GridView1.Columns("col_eliminado"))
            If eliminado Then
                e.Appearance.ForeColor = Color.Gray
                e.Appearance.FontStyleDelta = FontStyle.Strikeout
                e.HighPriority = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clearing the data source and the columns makes CarregarGrelha rebuild the columns from fresh
    ''' data. Setting the source to Nothing and then to new data raises DataSourceChanged twice.
    ''' </summary>
    Private Sub AtualizarGrelha()
        GridControl1.DataSource = Nothing
        GridView1.Columns.Clear()
        CarregarGrelha()
    End Sub

    ''' <summary>
    ''' Besides reloading, this resets the panel to the empty new-row state and re-enables the
    ''' editing controls, including after a deleted row locked them.
    ''' </summary>
    Private Sub sbAtualizar_Click(sender As Object, e As EventArgs) Handles sbAtualizar.Click
        AtualizarGrelha()
        LimpaTextBoxs()
        DesbloquearControlos()
    End Sub

    ''' <summary>
    ''' LimpaTextBoxs empties txtId, so the next save inserts. The four code pickers are re-enabled
    ''' here because PreencheTextBoxs disables them whenever a row is shown.
    ''' </summary>
    Private Sub sbNovaLinha_Click(sender As Object, e As EventArgs) Handles sbNovaLinha.Click
        LimpaTextBoxs()
        glueArmazens.Enabled = True
        glueEstantes.Enabled = True
        gluePosicoes.Enabled = True
        txtNivel.Enabled = True
        DesbloquearControlos()
        glueArmazens.Focus()
    End Sub

    ''' <summary>
    ''' Column header menus are suppressed. The row menu acts on the focused row, not the row under
    ''' the cursor. A right click can't move focus because MouseDown clears podeMudarSelecao, so the
    ''' menu targets the row last picked with a left click or the keyboard.
    ''' </summary>
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridView1.PopupMenuShowing
        If e.MenuType = GridMenuType.Column Then
            e.Allow = False

        ElseIf e.MenuType = GridMenuType.Row Then
            Dim view As GridView = CType(sender, GridView)

            Dim header As New DevExpress.Utils.Menu.DXMenuHeaderItem
            header.Caption = GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns("col_codigo"))

            ' Added after a group separator. It is disabled below for rows already deleted, and
            ' EliminarLinha checks this again.
            Dim item As DevExpress.Utils.Menu.DXMenuItem = New DevExpress.Utils.Menu.DXMenuItem("Eliminar linha", AddressOf MenuContexto_Eliminar)
            item.BeginGroup = True

            If CBool(GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns("col_eliminado"))) Then
                item.Enabled = False
            End If

            e.Menu.Items.Add(header)
            e.Menu.Items.Add(item)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the context menu and the delete button. After LimpaTextBoxs the focused handle is
    ''' invalid (negative). The thrown exception sends that case to the same "select a line" message
    ''' as a real failure.
    ''' </summary>
    Private Sub MenuContexto_Eliminar()
        ' Tentar obter a linha focada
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
    ''' Runs in this order: read the id, refuse already-deleted rows, ask for confirmation with the
    ''' code, soft-delete, then reload. Any failure before the database call shows a message and
    ''' returns without touching the database.
    ''' </summary>
    Private Sub EliminarLinha(ByVal linha As Integer)

        ' Tentar obter o id da linha
        Dim id As Integer
        Try
            ' The display text is converted to Integer implicitly. An empty or non-numeric text
            ' throws, and the Catch turns that into the id message.
            id = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_id"))
        Catch ex As Exception
            MsgBox(msg_n_possivel_det_ID_localizacao, MsgBoxStyle.Critical, "BE TRACE")
            Return
        End Try

        Dim eliminado As Boolean = False
        Try
            ' If the flag can't be read, it stays False and deletion goes ahead.
            eliminado = GridView1.GetRowCellValue(linha, GridView1.Columns("col_eliminado"))
        Catch ex As Exception

        End Try

        If eliminado = True Then
            MsgBox(msg_localizacao_ja_eliminada, MsgBoxStyle.Exclamation, "BE TRACE")
            Return
        End If

        ' Tentar obter o código
        Dim codigo As String
        Try
            codigo = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_codigo"))
        Catch ex As Exception
            codigo = String.Empty
        End Try

        ' Perguntar se pretende eliminar a localização
        Dim pergunta As String = msg_eliminar_localizacao.Replace("[CODIGO]", codigo)
        ' With a code such as "AE1P23", the question reads "Deseja eliminar a localização
        ' (AE1P23)?". Only No stops here, and a YesNo box offers no other way out.
        Dim resposta As MsgBoxResult = MsgBox(pergunta, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "BE TRACE")
        If resposta = MsgBoxResult.No Then
            Return
        End If

        ' Eliminar localização
        Dim SQLConexao As SqlConnection = New SqlConnection(Class_RstGlobais.conecçao)
        Dim SQLComando As SqlCommand = New SqlCommand
        Dim sucesso As Boolean = True

        Try
            SQLConexao.Open()
            SQLComando.Connection = SQLConexao
            ' Soft delete: the row stays in the table with the flag set, a server timestamp from
            ' GETDATE() and the current user. The grid filter then hides it.
            SQLComando.CommandText = "UPDATE [Tbl_ArmazensLocalizacoes] Set [bitEliminado] = 1, [dtmDataEliminado] = GETDATE(), [strUserEliminado] = @user WHERE [intId] = @id"
            ' A Nothing user is stored as an empty string, not NULL.
            SQLComando.Parameters.AddWithValue("@user", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            SQLComando.Parameters.AddWithValue("@id", id)
            SQLComando.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "BE TRACE")
            sucesso = False
        Finally
            ' Finally closes the connection whether or not the UPDATE succeeded.
            SQLConexao.Close()
            SQLComando = Nothing
            SQLConexao = Nothing
        End Try

        ' The panel still shows the deleted location's values, so saving and deleting are locked.
        ' The grid reloads on success and on failure alike.
        If sucesso = True Then
            BloquearControlos()
        End If

        AtualizarGrelha()

    End Sub

    ''' <summary>
    ''' Blocks in-grid editing for deleted rows. A DBNull flag counts as not deleted.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As CancelEventArgs) Handles GridView1.ShowingEditor
        Dim view As GridView = CType(sender, GridView)

        Dim o As Object = GridView1.GetRowCellValue(view.FocusedRowHandle, GridView1.Columns("col_eliminado"))
        If (Not IsDBNull(o)) Then
            If (o = True) Then e.Cancel = True
        End If
    End Sub

    Private Sub sbFechar_Click(sender As Object, e As EventArgs) Handles sbFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Negative handles, such as after FocusInvalidRow, leave the panel as it is. A valid row fills
    ''' the panel and then locks it when deleted or unlocks it otherwise.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        If e.FocusedRowHandle >= 0 Then
            PreencheTextBoxs(e.FocusedRowHandle)

            Dim eliminado As Boolean = False
            Try
                eliminado = GridView1.GetRowCellValue(e.FocusedRowHandle, GridView1.Columns("col_eliminado"))
            Catch ex As Exception
            End Try

            If eliminado = True Then
                BloquearControlos()
            Else
                DesbloquearControlos()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set by MouseDown and read by BeforeLeaveRow. During a mouse press it is True only for a left
    ''' click on a row cell. MouseUp sets it back.
    ''' </summary>
    Private podeMudarSelecao As Boolean = True

    ''' <summary>
    ''' Outside a mouse press, podeMudarSelecao stays True, so keyboard navigation between rows is
    ''' never blocked.
    ''' </summary>
    Private Sub GridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles GridView1.MouseDown
        Dim hInfo As GridHitInfo = GridView1.CalcHitInfo(e.Location)
        If hInfo.InRowCell And e.Button = MouseButtons.Left Then
            podeMudarSelecao = True
        Else
            podeMudarSelecao = False
        End If
    End Sub

    Private Sub GridView1_MouseUp(sender As Object, e As MouseEventArgs) Handles GridView1.MouseUp
        podeMudarSelecao = True
    End Sub

    Private Sub GridView1_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles GridView1.BeforeLeaveRow
        ' During a mouse press, focus may leave the current row only for a left click on a data
        ' cell. Right clicks keep the selected row and the fields filled from it.
        e.Allow = podeMudarSelecao
    End Sub

    ''' <summary>
    ''' Locks only dimensions, pushback, save and delete. The code pickers are handled separately by
    ''' PreencheTextBoxs and sbNovaLinha_Click, and Nova Linha or Atualizar unlocks these again.
    ''' </summary>
    Private Sub BloquearControlos()
        txtDimensoes.Enabled = False
        chkPushBack.Enabled = False
        sbGravar.Enabled = False
        sbEliminar.Enabled = False
    End Sub

    Private Sub DesbloquearControlos()
        txtDimensoes.Enabled = True
        chkPushBack.Enabled = True
        sbGravar.Enabled = True
        sbEliminar.Enabled = True
    End Sub

    ''' <summary>
    ''' Each cell is read as display text and converted implicitly. Only a failed id aborts the
    ''' fill, with a message. Code and component texts fall back to empty, numbers to Nothing (shown
    ''' as an empty box) and pushback to False. The pickers are assigned before the level, so the
    ''' level's TextChanged rebuilds txtCodigo from the row's components and can replace the stored
    ''' code just written. Disabling the four pickers at the end keeps an existing row's code
    ''' components out of panel edits.
    ''' </summary>
    Private Sub PreencheTextBoxs(ByVal linha As Integer)

        ' Obter os dados da linha
        Dim id As Integer?
        Dim codigo As String
        Dim codarmazem As String
        Dim estante As String
        Dim posicao As String
        Dim nivel As Integer?
        Dim qtd_dimensoes As Integer?
        Dim pushback As Boolean

        Try
            ' An empty id text fails the implicit conversion and lands in the Catch.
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
            codarmazem = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_cod_armazem"))
        Catch ex As Exception
            codarmazem = String.Empty
        End Try
        Try
            estante = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_estante"))
        Catch ex As Exception
            estante = String.Empty
        End Try
        Try
            posicao = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_posicao"))
        Catch ex As Exception
            posicao = String.Empty
        End Try
        Try
            ' A non-numeric level text fails conversion, leaving Nothing, so the level box shows
            ' empty.
            nivel = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_nivel"))
        Catch ex As Exception
            nivel = Nothing
        End Try
        Try
            qtd_dimensoes = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_qtd_dimensoes"))
        Catch ex As Exception
            qtd_dimensoes = Nothing
        End Try
        Try
            pushback = GridView1.GetRowCellValue(linha, GridView1.Columns("col_pushback"))
        Catch ex As Exception
            pushback = False
        End Try


        ' Preencher textbox com os dados da linha
        txtId.Text = id
        txtCodigo.Text = codigo
        glueArmazens.EditValue = codarmazem
        glueEstantes.EditValue = estante
        gluePosicoes.EditValue = posicao
        ' If returns Object here, so a Nothing level becomes an empty string and not "0".
        txtNivel.Text = If(nivel.HasValue, nivel, "")
        txtDimensoes.Text = If(qtd_dimensoes.HasValue, qtd_dimensoes, "")
        chkPushBack.Checked = pushback

        ' Bloquear alterações aos códigos
        glueArmazens.Enabled = False
        glueEstantes.Enabled = False
        gluePosicoes.Enabled = False
        txtNivel.Enabled = False
    End Sub

    ''' <summary>
    ''' Level 0 and dimensions 1 are the smallest values the save validation accepts. Setting
    ''' txtNivel raises TextChanged when the text actually changes. AtualizarCodigo then rebuilds
    ''' txtCodigo from the emptied pickers, leaving "0". FocusInvalidRow raises FocusedRowChanged
    ''' with a negative handle, which that handler ignores.
    ''' </summary>
    Private Sub LimpaTextBoxs()
        txtId.Text = ""
        txtCodigo.Text = ""
        glueArmazens.EditValue = ""
        glueEstantes.EditValue = ""
        gluePosicoes.EditValue = ""
        txtNivel.Text = "0"
        txtDimensoes.Text = "1"
        chkPushBack.Checked = False
        GridView1.FocusInvalidRow()
    End Sub

    ''' <summary>
    ''' Handles sbGravar. An empty txtId means insert; otherwise the row with that id is updated
    ''' after confirmation. Fields are validated in panel order, and the first failure shows its
    ''' message, focuses that control and returns.
    ''' </summary>
    Private Sub sbInserir_Click(sender As Object, e As EventArgs) Handles sbGravar.Click
        Dim erro As Boolean = False

        Dim novaLinha As Boolean
        Dim id As Integer? = Nothing
        Dim linha As Integer
        If String.IsNullOrEmpty(txtId.Text) Then
            novaLinha = True
        Else
            novaLinha = False
            ' The focused handle is kept so the same position can be focused again after the grid
            ' reloads.
            id = txtId.Text
            linha = GridView1.FocusedRowHandle
        End If

        If novaLinha = False Then
            ' For id 15 the question becomes "Pretende alterar a linha com o ID (15) ?".
            Dim pergunta As String = msg_alterar_linha_ID.Replace("[ID]", id)
            Dim resposta As MsgBoxResult = MsgBox(pergunta, MsgBoxStyle.YesNo, "BE TRACE")
            If resposta = MsgBoxResult.No Then
                ' Answering No empties txtId, so pressing save again inserts a new row with the
                ' current panel values.
                txtId.Text = ""
                Return
            End If
        End If

        ' Validar código da localização
        Dim codigo_localizacao As String
        Try
            codigo_localizacao = txtCodigo.Text
            ' txtCodigo is usually built by AtualizarCodigo but may be typed. Only an empty string
            ' is rejected here, not whitespace.
            If codigo_localizacao = "" Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_cod_localizacao_n_valido, MsgBoxStyle.Critical, "BE TRACE")
            txtCodigo.Focus()
            Return
        End Try

        ' Validar código do armazém
        Dim codigo_armazem As String
        Try
            ' EditValue is Nothing after the clear button. IsNullOrWhiteSpace rejects that as well
            ' as blank codes.
            codigo_armazem = glueArmazens.EditValue
            If String.IsNullOrWhiteSpace(codigo_armazem) Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_cod_armazem_n_valido, MsgBoxStyle.Critical, "BE TRACE")
            glueArmazens.Focus()
            Return
        End Try

        ' Validar estante
        Dim estante As String
        Try
            estante = glueEstantes.EditValue
            If String.IsNullOrWhiteSpace(estante) Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_estante_n_valida, MsgBoxStyle.Critical, "BE TRACE")
            glueEstantes.Focus()
            Return
        End Try

        ' Validar código de posição
        Dim posicao As String
        Try
            posicao = gluePosicoes.EditValue
            If String.IsNullOrWhiteSpace(posicao) Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_posicao_n_valida, MsgBoxStyle.Critical, "BE TRACE")
            gluePosicoes.Focus()
            Return
        End Try

        ' Validar nível
        Dim nivel As Integer
        Try
            ' Implicit conversion of the text: "" or non-numeric text throws and "-1" fails the
            ' check, so all of them show the level message. "0" passes.
            nivel = txtNivel.Text
            If nivel < 0 Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_nivel_n_valido, MsgBoxStyle.Critical, "BE TRACE")
            txtNivel.Focus()
            Return
        End Try

        ' Validar Qtd. Dimensões
        Dim dimensoes As Integer?
        Try
            ' "0" is rejected and "3" accepted. A non-numeric text throws into the same message.
            dimensoes = txtDimensoes.Text
            If dimensoes < 1 Then Throw New Exception
        Catch ex As Exception
            MsgBox(msg_qtd_dim_n_valida, MsgBoxStyle.Critical, "BE TRACE")
            txtDimensoes.Focus()
            Return
        End Try

        ' Validar Pushback
        Dim pushback As Boolean = chkPushBack.Checked

        Dim SQLConexao As SqlConnection = New SqlConnection(Class_RstGlobais.conecçao)
        Dim SQLComando As SqlCommand = New SqlCommand

        Try
            SQLConexao.Open()
            SQLComando.Connection = SQLConexao
            If novaLinha Then
                ' intId is not in the column list. Registration date and user are written only on
                ' insert, and the update sets the alteration pair instead.
                SQLComando.CommandText = "INSERT INTO [Tbl_ArmazensLocalizacoes](strCodigo, StrCodArmazem, StrEstante, StrPosicao, IntNivel, IntQtdDimensoes, BitPushBack, dtmDataRegisto, strUserRegisto) VALUES (" &
                                        "@codigo, @armazem, @estante, @posicao, @nivel, @dimensoes, @pushback, GETDATE(), @user)"
            Else
                SQLComando.CommandText = "UPDATE [Tbl_ArmazensLocalizacoes] SET " &
                    "strCodigo = @codigo, " &
                    "StrCodArmazem = @armazem, " &
                    "StrEstante = @estante, " &
                    "StrPosicao = @posicao, " &
                    "IntNivel = @nivel, " &
                    "IntQtdDimensoes = @dimensoes, " &
                    "BitPushBack = @pushback, " &
                    "[dtmDataAlteracao] = GETDATE(), " &
                    "[strUserAlteracao] = @user " &
                    "WHERE [intId] = @id"
                ' @id exists only in the UPDATE. After validation id always has a value, so DBNull
                ' is not reached in practice.
                SQLComando.Parameters.AddWithValue("@id", If(id.HasValue, CObj(id.Value), DBNull.Value))
            End If
            ' Blank values would go as DBNull, but the validation above already refuses blanks for
            ' these four.
            SQLComando.Parameters.AddWithValue("@codigo", If(Not String.IsNullOrWhiteSpace(codigo_localizacao), CObj(codigo_localizacao), DBNull.Value))
            SQLComando.Parameters.AddWithValue("@armazem", If(Not String.IsNullOrWhiteSpace(codigo_armazem), CObj(codigo_armazem), DBNull.Value))
            SQLComando.Parameters.AddWithValue("@estante", If(Not String.IsNullOrWhiteSpace(estante), CObj(estante), DBNull.Value))
            SQLComando.Parameters.AddWithValue("@posicao", If(Not String.IsNullOrWhiteSpace(posicao), CObj(posicao), DBNull.Value))
            SQLComando.Parameters.AddWithValue("@nivel", nivel)
            ' dimensoes always has a value here because validation assigned it, so the 0 fallback
            ' is never used.
            SQLComando.Parameters.AddWithValue("@dimensoes", If(dimensoes.HasValue, CObj(dimensoes.Value), 0))
            ' The checkbox state is sent as 1 or 0 for the bit column.
            SQLComando.Parameters.AddWithValue("@pushback", If(pushback = True, 1, 0))
            SQLComando.Parameters.AddWithValue("@user", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            SQLComando.ExecuteNonQuery()

        Catch ex As Exception
            Dim msgbox_text As String = ex.Message

            If TypeOf ex Is SqlClient.SqlException Then
                ' 2627 is SQL Server's unique or primary key violation number, reported here as a
                ' location with the same code.
                If DirectCast(ex, SqlClient.SqlException).Number = 2627 Then
                    msgbox_text = msg_exist_loc_c_mesmo_codigo
                End If
            End If

            MsgBox("ERROR: " & msgbox_text & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical, "BE TRACE")
            erro = True
        Finally
            SQLConexao.Close()
            SQLComando = Nothing
            SQLConexao = Nothing
        End Try

        ' After success the grid reloads and the panel clears. For an insert, focus goes to the
        ' last row in the current order. For an update, it goes back to the old handle, which is
        ' the same record only if the row order didn't change.
        If erro = False Then

            AtualizarGrelha()
            LimpaTextBoxs()

            If novaLinha Then
                GridView1.MoveLastVisible()
            Else
                GridView1.FocusedRowHandle = linha
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same path as the context menu: focused row, checks, confirmation.
    ''' </summary>
    Private Sub sbEliminar_Click(sender As Object, e As EventArgs) Handles sbEliminar.Click
        MenuContexto_Eliminar()
    End Sub

    ''' <summary>
    ''' Reloaded on every popup, so the list matches the database each time it opens.
    ''' </summary>
    Private Sub glueArmazens_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueArmazens.QueryPopUp
        CarregarArmazens()
    End Sub

    ''' <summary>
    ''' Clearing first keeps repeated calls from adding duplicate columns. Code and description
    ''' filter with Contains in the auto-filter row.
    ''' </summary>
    Private Sub InicializarGluevArmazens()
        LimparArmazens()

        ' GLUEV Codigo
        Dim column1 As Columns.GridColumn = gluevArmazens.Columns.AddField("codigo")
        column1.Caption = "Código"
        column1.VisibleIndex = 0
        column1.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        ' GLUEV Descricao
        Dim column2 As Columns.GridColumn = gluevArmazens.Columns.AddField("descricao")
        column2.Caption = "Descrição"
        column2.VisibleIndex = 1
        column2.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        ' GLUEV Receçao
        Dim column3 As Columns.GridColumn = gluevArmazens.Columns.AddField("rececao")
        column3.Caption = "Receção"
        column3.VisibleIndex = 2

        ' GLUEV Eliminado
        Dim column4 As Columns.GridColumn = gluevArmazens.Columns.AddField("eliminado")
        column4.Caption = "Inativo"
        column4.VisibleIndex = 3
    End Sub


    Private Sub CarregarArmazens()
        InicializarGluevArmazens()

        ' Display and value member are both "codigo", so EditValue holds the code string that
        ' AtualizarCodigo joins.
        glueArmazens.Properties.DataSource = New BindingSource(Class_RstArmazem.GetLista(False, True), Nothing)
        glueArmazens.Properties.DisplayMember = "codigo"
        glueArmazens.Properties.ValueMember = "codigo"

        gluevArmazens.BestFitColumns()
    End Sub

    Private Sub LimparArmazens()
        glueArmazens.Properties.DataSource = Nothing
        gluevArmazens.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Same layout as the warehouse lookup, without the reception column.
    ''' </summary>
    Private Sub InicializarGluevEstantes()
        LimparEstantes()

        ' GLUEV Codigo
        Dim column1 As Columns.GridColumn = gluevEstantes.Columns.AddField("codigo")
        column1.Caption = "Código"
        column1.VisibleIndex = 0
        column1.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        ' GLUEV Descricao
        Dim column2 As Columns.GridColumn = gluevEstantes.Columns.AddField("descricao")
        column2.Caption = "Descrição"
        column2.VisibleIndex = 1
        column2.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        ' GLUEV Eliminado
        Dim column3 As Columns.GridColumn = gluevEstantes.Columns.AddField("eliminado")
        column3.Caption = "Inativo"
        column3.VisibleIndex = 2
    End Sub

    Private Sub CarregarEstantes()
        InicializarGluevEstantes()

        ' The value is the shelf code, which becomes part of the location code.
        glueEstantes.Properties.DataSource = New BindingSource(Class_RstEstante.GetLista(True), Nothing)
        glueEstantes.Properties.DisplayMember = "codigo"
        glueEstantes.Properties.ValueMember = "codigo"

        gluevEstantes.BestFitColumns()
    End Sub

    Private Sub LimparEstantes()
        glueEstantes.Properties.DataSource = Nothing
        gluevEstantes.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Same layout as the shelf lookup.
    ''' </summary>
    Private Sub InicializarGluevPosicoes()
        LimparPosicoes()

        ' GLUEV Codigo
        Dim column1 As Columns.GridColumn = gluevPosicoes.Columns.AddField("codigo")
        column1.Caption = "Código"
        column1.VisibleIndex = 0
        column1.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        ' GLUEV Descricao
        Dim column2 As Columns.GridColumn = gluevPosicoes.Columns.AddField("descricao")
        column2.Caption = "Descrição"
        column2.VisibleIndex = 1
        column2.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        ' GLUEV Eliminado
        Dim column3 As Columns.GridColumn = gluevPosicoes.Columns.AddField("eliminado")
        column3.Caption = "Inativo"
        column3.VisibleIndex = 2
    End Sub

    Private Sub CarregarPosicoes()
        InicializarGluevPosicoes()

        ' The value is the position code, which becomes part of the location code.
        gluePosicoes.Properties.DataSource = New BindingSource(Class_RstPosicao.GetLista(True), Nothing)
        gluePosicoes.Properties.DisplayMember = "codigo"
        gluePosicoes.Properties.ValueMember = "codigo"

        gluevPosicoes.BestFitColumns()
    End Sub

    Private Sub LimparPosicoes()
        gluePosicoes.Properties.DataSource = Nothing
        gluevPosicoes.Columns.Clear()
    End Sub

    Private Sub gluePosicoes_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gluePosicoes.QueryPopUp
        CarregarPosicoes()
    End Sub

    ''' <summary>
    ''' Clicking the label toggles the checkbox, even when BloquearControlos has disabled it.
    ''' </summary>
    Private Sub lblPushBack_Click(sender As Object, e As EventArgs) Handles lblPushBack.Click
        chkPushBack.Checked = Not chkPushBack.Checked
    End Sub

    ''' <summary>
    ''' Only runs when the user is in the editor. Programmatic changes from PreencheTextBoxs and
    ''' LimpaTextBoxs don't rebuild the code through this path.
    ''' </summary>
    Private Sub glues_EditValueChanged(sender As GridLookUpEdit, e As EventArgs) Handles glueArmazens.EditValueChanged, glueEstantes.EditValueChanged, gluePosicoes.EditValueChanged
        If sender.Focused = True Then
            AtualizarCodigo()
        End If
    End Sub

    ''' <summary>
    ''' Concatenates with no separator, and Nothing adds nothing. Warehouse "A", shelf "E1",
    ''' position "P2" and level "3" give "AE1P23".
    ''' </summary>
    Private Sub AtualizarCodigo()
        txtCodigo.Text = glueArmazens.EditValue & glueEstantes.EditValue & gluePosicoes.EditValue & txtNivel.Text
    End Sub

    ''' <summary>
    ''' Unlike the lookups, this fires on programmatic changes too, so filling or clearing the panel
    ''' also rebuilds txtCodigo.
    ''' </summary>
    Private Sub IntNivelTextBox_TextChanged(sender As Object, e As EventArgs) Handles txtNivel.TextChanged
        AtualizarCodigo()
    End Sub

    ''' <summary>
    ''' Opens the shelf form as a modal dialog, not maximized, with the current shelf as its initial
    ''' code. The next popup reload picks up the database state.
    ''' </summary>
    Private Sub lblEstante_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblEstante.LinkClicked
        Dim FormMov As FormArmazensEstantes = New FormArmazensEstantes(False, glueEstantes.EditValue)
        FormMov.ShowDialog()
    End Sub

    Private Sub lblPosicao_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblPosicao.LinkClicked
        Dim FormMov As FormArmazensPosicoes = New FormArmazensPosicoes(False, gluePosicoes.EditValue)
        FormMov.ShowDialog()
    End Sub

    Private Sub lblCodArmazem_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblCodArmazem.LinkClicked
        Dim FormMov As FormArmazens = New FormArmazens(False, glueArmazens.EditValue)
        FormMov.ShowDialog()
    End Sub

    Private Sub glueEstantes_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueEstantes.QueryPopUp
        CarregarEstantes()
    End Sub

    ''' <summary>
    ''' Puts focus in the auto-filter cell of the display-member column and opens its editor, so
    ''' typing filters the list at once.
    ''' </summary>
    Private Sub glues_Popup(sender As GridLookUpEdit, e As EventArgs) Handles glueArmazens.Popup, glueEstantes.Popup, gluePosicoes.Popup
        CType(sender.Properties.View, GridView).FocusedRowHandle = GridControl.AutoFilterRowHandle
        CType(sender.Properties.View, GridView).FocusedColumn = CType(sender.Properties.View, GridView).Columns(sender.Properties.DisplayMember)
        sender.Properties.View.ShowEditor() ' Este comando permite começar a insirir o filtro automaticamente quando o popup aparece
    End Sub

    ''' <summary>
    ''' Button index 0 closes the popup and clears the value, which makes validation reject the
    ''' field. sender is Object, so these calls are resolved at run time.
    ''' </summary>
    Private Sub glues_Properties_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueArmazens.Properties.ButtonClick, glueEstantes.Properties.ButtonClick, gluePosicoes.Properties.ButtonClick
        ' Limpar texto do GLUE
        If e.Button.Index = 0 Then
            sender.ClosePopup()
            sender.EditValue = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Disposes the form as it closes.
    ''' </summary>
    Private Sub FormArmazensLocalizacoes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Maximizing happens on Shown, after the first layout.
    ''' </summary>
    Private Sub FormArmazensLocalizacoes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If abrir_form_maximizado = True Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    ''' <summary>
    ''' The Nothing source set by AtualizarGrelha also raises this; there LocateByValue finds no row
    ''' and nothing changes. codigo_inicial is cleared only on a match, so an unmatched code is
    ''' tried again on every later reload.
    ''' </summary>
    Private Sub GridView1_DataSourceChanged(sender As Object, e As EventArgs) Handles GridView1.DataSourceChanged
        'Se tiver sido definido inicialmente um código do qual se pretenda apresentar a linha
        If Not String.IsNullOrWhiteSpace(codigo_inicial) Then
            Dim rowindex As Integer = GridView1.LocateByValue("col_codigo", codigo_inicial)
            If GridView1.IsValidRowHandle(rowindex) = True Then
                GridView1.FocusedRowHandle = rowindex
                codigo_inicial = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread started in Load and fills the message fields. Until it finishes,
    ''' they hold String.Empty.
    ''' </summary>
    Private Sub bwDicionario_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwDicionario.DoWork
        msg_selec_linha = "Selecione uma linha"
        msg_n_possivel_det_ID_localizacao = "Não foi possível determinar o id da localização"
        msg_localizacao_ja_eliminada = "A localização já se encontra eliminada"
        msg_eliminar_localizacao = "Deseja eliminar a localização ([CODIGO])?"
        msg_n_possivel_obter_dados_linha = "Não foi possível obter os dados da linha selecionada"
        msg_alterar_linha_ID = "Pretende alterar a linha com o ID ([ID]) ?"
        msg_cod_localizacao_n_valido = "Código de Localização não válido"
        msg_cod_armazem_n_valido = "Código de Armazém não válido"
        msg_posicao_n_valida = "Posição não válida"
        msg_estante_n_valida = "Estante não válida"
        msg_nivel_n_valido = "Nível não válido"
        msg_qtd_dim_n_valida = "Qtd. Dimensões não válida"
        msg_exist_loc_c_mesmo_codigo = "Já existe uma localização com o mesmo código"
    End Sub

    Private Sub txtNivel_EditValueChanged(sender As Object, e As EventArgs) Handles txtNivel.EditValueChanged

    End Sub

    ''' <summary>
    ''' validaTextBoxsNumeric's result becomes Handled; True swallows the key before it reaches the
    ''' level or dimensions box.
    ''' </summary>
    Private Sub TXTs_NUM_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDimensoes.KeyPress, txtNivel.KeyPress
        e.Handled = Class_RstGlobais.validaTextBoxsNumeric(sender, e)
    End Sub
End Class

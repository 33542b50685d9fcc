' Maintains warehouse records: the grid lists the rows from Class_RstArmazem.getView with deleted
' ones filtered out, and focusing a row loads that warehouse into the shared armazem object and
' the edit controls. The Save button validates the controls, copies them into armazem and calls
' grava, while the Delete button and the row context menu call elimina on the same object. Whether
' a save creates or edits depends on txtId (empty or 0 means new), so LimpaTextBoxs and
' PreencheTextBoxs must keep txtId and armazem in step. The two lookup editors reload their lists
' each time a popup is requested, and a background worker started in Load fills the prompt texts.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class FormArmazens

#Region "Variaveis"

    ''' <summary>
    ''' Read only in the Shown handler; the two-argument constructor can set it to False to open in
    ''' normal window state.
    ''' </summary>
    Private abrir_form_maximizado As Boolean = True
    ''' <summary>
    ''' Code of a warehouse to focus once grid data arrives; GridView1_DataSourceChanged clears it
    ''' after it is found, so later reloads do not jump back to it.
    ''' </summary>
    Private codigo_inicial As String = String.Empty

    ''' <summary>
    ''' Current record behind the edit controls: PreencheTextBoxs loads it with Find, LimpaTextBoxs
    ''' replaces it with a blank instance, sbInserir_Click fills and saves it, and EliminarLinha
    ''' deletes it. An id of 0 means nothing is loaded.
    ''' </summary>
    Private armazem As New Class_RstArmazem
    ''' <summary>
    ''' Prompt texts for MsgBox. The ones the code shows are assigned in bwDicionario_DoWork, which
    ''' runs in the background from Load, so they stay empty until that worker has run. The
    ''' [COD_ARMAZEM] and [ID] placeholders are replaced before display.
    ''' </summary>
    Private msg_sem_perm_eliminar As String = String.Empty
    Private msg_selec_linha As String = String.Empty
    Private msg_selec_armazem As String = String.Empty
    Private msg_armazem_ja_eliminado As String = String.Empty
    Private msg_eliminar_armazem As String = String.Empty
    Private msg_sem_perm_edicao As String = String.Empty
    Private msg_sem_perm_criar As String = String.Empty
    Private msg_sem_perm_alterar As String = String.Empty
    Private msg_alterar_linha_ID As String = String.Empty
    Private msg_cod_armazem_n_valido As String = String.Empty
    Private msg_descricao_n_valida As String = String.Empty
    Private msg_cod_ERP_n_valido As String = String.Empty
    ''' <summary>
    ''' Captions passed to Columns.AddVisible when the location lookup columns are rebuilt;
    ''' CarregarLocalizacoes then sets the captions of those columns directly.
    ''' </summary>
    Private col_cod_armazem As String = String.Empty
    Private col_localizacao_armazem As String = String.Empty

    ''' <summary>
    ''' Captions used by InicializarGluevArmazemERP for its code and description columns.
    ''' </summary>
    Private col_cod_armazem2 As String = String.Empty
    Private col_desc_armazem As String = String.Empty

    ''' <summary>
    ''' Set by MouseDown and read by BeforeLeaveRow. It starts True, and MouseUp sets it back.
    ''' </summary>
    Private podeMudarSelecao As Boolean = True

#End Region

#Region "Construtores"

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A non-blank codigo_inicial makes the grid focus that warehouse as soon as its data source is
    ''' set.
    ''' </summary>
    Sub New(ByVal maximizado As Boolean, ByVal codigo_inicial As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        abrir_form_maximizado = maximizado
        Me.codigo_inicial = codigo_inicial
    End Sub

#End Region

#Region "Funções/Rotinas"

#Region "GLUES"

    ''' <summary>
    ''' Rebuilds the lookup columns first, then binds the location list for the given warehouse
    ''' code. Display and value member are both "codigo", so EditValue holds the location code as
    ''' text, which is what sbInserir_Click stores.
    ''' </summary>
    Private Sub CarregarLocalizacoes(Optional ByVal codArmazem As String = "")
        Dim dv As BindingSource
        InicializarGluevLocalizacoes()
        dv = New BindingSource(Class_RstLocalizacao.GetLista(codArmazem, False), Nothing)
        glueLocalizacoes.Properties.DataSource = dv
        glueLocalizacoes.Properties.DisplayMember = "codigo"
        glueLocalizacoes.Properties.ValueMember = "codigo"

        gluevLocalizacoes.Columns("codArmazem").Caption = "Código Armazém"
        gluevLocalizacoes.Columns("codigo").Caption = "Localização Armazém"
        gluevLocalizacoes.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Removing the columns as well as the data source keeps the next AddVisible calls from
    ''' creating duplicates.
    ''' </summary>
    Private Sub LimparGlueLocalizacoes()
        glueLocalizacoes.Properties.DataSource = Nothing
        gluevLocalizacoes.Columns.Clear()
    End Sub
    ''' <summary>
    ''' Binds the ERP warehouse list and lets PopulateViewColumns create one column per field of the
    ''' source, so the captions below can only be set once that has run.
    ''' </summary>
    Private Sub CarregarArmazensERP()
        glueCodigoERP.Properties.DataSource = Class_RstArmazem.getArmazens()
        glueCodigoERP.Properties.DisplayMember = "col_codigo"
        glueCodigoERP.Properties.ValueMember = "col_codigo"
        glueCodigoERP.Properties.PopulateViewColumns()

        ' If the source lacks either field, Columns(name) returns Nothing and setting Caption
        ' throws; the error is ignored so BestFitColumns still runs.
        Try
            gluevCodigoERP.Columns("col_codigo").Caption = "Código"
            gluevCodigoERP.Columns("col_descricao").Caption = "Descrição"
        Catch ex As Exception

        End Try

        gluevCodigoERP.BestFitColumns()

    End Sub
    Private Sub LimparGlueArmazensERP()
        glueCodigoERP.Properties.DataSource = Nothing
        gluevCodigoERP.Columns.Clear()
    End Sub
    ''' <summary>
    ''' Both columns use a Contains auto-filter, so text typed in the filter row matches anywhere in
    ''' the value. CarregarLocalizacoes depends on these field names when it sets captions.
    ''' </summary>
    Private Sub InicializarGluevLocalizacoes()
        LimparGlueLocalizacoes()
        gluevLocalizacoes.Columns.AddVisible("codArmazem", col_cod_armazem).OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
        gluevLocalizacoes.Columns.AddVisible("codigo", col_localizacao_armazem).OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
    End Sub
    Private Sub InicializarGluevArmazemERP()
        LimparGlueArmazensERP()
        gluevCodigoERP.Columns.AddVisible("codigo", col_cod_armazem2).OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
        gluevCodigoERP.Columns.AddVisible("descricao", col_desc_armazem).OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
    End Sub

#End Region

#Region "GridControl"

    ''' <summary>
    ''' Rebinds the grid to a fresh view and formats it. Every column looked up below must exist in
    ''' that view, because Columns(name) returns Nothing otherwise and the property access throws.
    ''' </summary>
    Private Sub CarregarGrelha()
        GridControl1.DataSource = Class_RstArmazem.getView()
        For Each coluna As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            coluna.Name = coluna.FieldName
        Next
        ' Deleted rows stay in the data but are hidden. RowStyle, ShowingEditor and the context
        ' menu still handle them in case the user clears this filter.
        GridView1.ActiveFilterString = "[col_eliminado] = false" 'Não mostrar registos eliminados

        GridView1.Columns("col_id").Caption = "ID"
        GridView1.Columns("col_codigo").Caption = "Código"
        GridView1.Columns("col_descricao").Caption = "Descrição"
        GridView1.Columns("col_rececao").Caption = "Receção"
        GridView1.Columns("col_localizacao").Caption = "Localização"
        GridView1.Columns("col_codigo_ERP").Caption = "Código ERP"
        GridView1.Columns("col_data_registo").Caption = "Data Registo"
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

        ' Fitting widths after the captions are set makes the headers fit too.
        GridView1.BestFitColumns()
        GridView1.RefreshData()

    End Sub

    ''' <summary>
    ''' Only data rows (handle &gt;= 0) are styled; group and filter rows have negative handles.
    ''' CBool on a DBNull value throws, so the Try leaves such rows unstyled, and HighPriority lets
    ''' the gray strikeout override other row appearances.
    ''' </summary>
    Private Sub GridView1_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView1.RowStyle
        If e.RowHandle >= 0 Then
            Try
                If CBool(GridView1.GetRowCellValue(e.RowHandle, GridView1.Columns("col_eliminado"))) Then
                    e.Appearance.ForeColor = Color.Gray
                    e.Appearance.FontStyleDelta = FontStyle.Strikeout
                    e.HighPriority = True
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Column header menus are suppressed, and other menu types are left as they are. The row menu
    ''' gets a header with the focused row's code and a delete item that is disabled when that row
    ''' is already deleted.
    ''' </summary>
    Private Sub GridView1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles GridView1.PopupMenuShowing
        If e.MenuType = GridMenuType.Column Then
            e.Allow = False
        Else
            If e.MenuType = GridMenuType.Row Then
                Dim view1 As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

                Dim menuH As New DXMenuHeaderItem
                menuH.Caption = GridView1.GetRowCellValue(view1.FocusedRowHandle, GridView1.Columns("col_codigo"))

                Dim menuItem4 As New DXMenuItem("Eliminar linha", AddressOf MenuContexto_Eliminar)
                menuItem4.BeginGroup = True

                If CBool(GridView1.GetRowCellValue(view1.FocusedRowHandle, GridView1.Columns("col_eliminado"))) Then
                    menuItem4.Enabled = False
                End If

                CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(menuH)
                CType(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(menuItem4)
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' A negative focused handle means no data row is focused; the thrown exception only routes
    ''' control to the message. The record deleted is whatever armazem holds, which
    ''' FocusedRowChanged loaded, not a value read from this row.
    ''' </summary>
    Private Sub MenuContexto_Eliminar()
        '1. Obter a linha da grelha que vamos eliminar
        Try
            Dim linha As Integer = GridView1.FocusedRowHandle
            If linha < 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_selec_linha, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "BE TRACE")
            Exit Sub
        End Try
        EliminarLinha()

    End Sub

    ''' <summary>
    ''' Guards run in order: no record loaded (id 0, e.g. right after LimpaTextBoxs), then an
    ''' already deleted record, then a confirmation. For example, code A01 gives the prompt "Deseja
    ''' eliminar o armazém(A01)?". The grid reloads whether or not the delete succeeds, so a deleted
    ''' row disappears under the active filter.
    ''' </summary>
    Private Sub EliminarLinha()
        If armazem.id = 0 Then
            MsgBox(msg_selec_armazem, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "BE TRACE")
            Exit Sub
        End If

        If armazem.eliminado Then
            MsgBox(msg_armazem_ja_eliminado, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "BE TRACE")
            Exit Sub
        End If

        Dim msg As String = msg_eliminar_armazem.Replace("[COD_ARMAZEM]", armazem.codigo)
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, "BE TRACE") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        'Eliminação
        Dim eliminou As Boolean = armazem.elimina()
        If eliminou Then
            BloquearControlos()
        Else
            MsgBox(armazem.message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "BE TRACE")
        End If

        AtualizarGrelha()
    End Sub

    ''' <summary>
    ''' Blocks in-place editing of deleted rows. The IsDBNull check comes first because comparing
    ''' DBNull with True would throw.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles GridView1.ShowingEditor
        Dim view1 As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' Check the data from the current cell.
        Dim eliminado As Object = GridView1.GetRowCellValue(view1.FocusedRowHandle, GridView1.Columns("col_eliminado"))
        If IsDBNull(eliminado) = False AndAlso eliminado = True Then
            e.Cancel = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Locks every input plus Save and Delete, but leaves txtId alone. It is used after a delete
    ''' and when a deleted row is focused.
    ''' </summary>
    Private Sub BloquearControlos()
        txtCodigo.Enabled = False
        txtDescricao.Enabled = False
        chkRececao.Enabled = False
        glueLocalizacoes.Enabled = False
        glueCodigoERP.Enabled = False
        sbGravar.Enabled = False
        sbEliminar.Enabled = False
    End Sub
    ''' <summary>
    ''' Looks the record up again by the code cell's display text rather than copying grid cells, so
    ''' the controls show the record as Find returns it. If the cell cannot be read, Find is called
    ''' with an empty code.
    ''' </summary>
    Private Sub PreencheTextBoxs(ByVal linha As Integer)

        'DADOS SISTEMA

        Dim codArmazem As String
        Try
            codArmazem = GridView1.GetRowCellDisplayText(linha, GridView1.Columns("col_codigo"))
        Catch ex As Exception
            codArmazem = String.Empty
        End Try

        armazem.Find(codArmazem)

        ' txtId.Text is read back by DesbloquearControlos and sbInserir_Click to decide between
        ' new and edit, so it must mirror armazem.id.
        txtId.Text = armazem.id
        txtCodigo.Text = armazem.codigo
        txtDescricao.Text = armazem.descricao
        chkRececao.Checked = armazem.rececao
        glueLocalizacoes.EditValue = armazem.localizacaoRececao
        glueCodigoERP.EditValue = armazem.codigoERP

    End Sub
    ''' <summary>
    ''' The fresh instance makes the next save a new record. FocusInvalidRow removes grid focus;
    ''' FocusedRowChanged ignores negative handles, so the blank fields stay, and clicking the
    ''' previous row again fires a real focus change.
    ''' </summary>
    Private Sub LimpaTextBoxs()
        armazem = New Class_RstArmazem

        txtId.Text = armazem.id
        txtCodigo.Text = armazem.codigo
        txtDescricao.Text = armazem.descricao
        chkRececao.Checked = armazem.rececao
        glueLocalizacoes.EditValue = armazem.localizacaoRececao
        glueCodigoERP.EditValue = armazem.codigoERP
        GridView1.FocusInvalidRow()
    End Sub
    ''' <summary>
    ''' Clearing the source first and then reloading raises DataSourceChanged twice, and each time
    ''' codigo_inicial gets another chance to be located.
    ''' </summary>
    Private Sub AtualizarGrelha()
        GridControl1.DataSource = Nothing
        CarregarGrelha()
    End Sub

    ''' <summary>
    ''' The code can only be typed for a new record (txtId empty or 0); an existing warehouse keeps
    ''' its code, which is the key PreencheTextBoxs uses with Find. CInt throws if txtId holds
    ''' non-numeric text.
    ''' </summary>
    Private Sub DesbloquearControlos()

        'Mudar para o EIDT do ID
        If String.IsNullOrEmpty(txtId.Text) OrElse CInt(txtId.Text) = 0 Then 'NOVO
            txtCodigo.Enabled = True
        Else 'EDICAO
            txtCodigo.Enabled = False
        End If


        txtDescricao.Enabled = True
        chkRececao.Enabled = True
        glueLocalizacoes.Enabled = True
        glueCodigoERP.Enabled = True
        sbGravar.Enabled = True
        sbEliminar.Enabled = True

    End Sub

#Region "BOTOES"
    ''' <summary>
    ''' Leaves the form blank and unlocked, ready for a new entry, with no row focused.
    ''' </summary>
    Private Sub sbAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAtualizar.Click
        AtualizarGrelha()
        LimpaTextBoxs()
        DesbloquearControlos()
    End Sub

    Private Sub sbNovaLinha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbNovaLinha.Click
        LimpaTextBoxs()
        DesbloquearControlos()
        txtCodigo.Focus()
    End Sub

    Private Sub sbFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Steps run in order: decide new or edit from txtId, confirm an edit, validate code,
    ''' description and ERP code, copy into armazem, save, then reload and refocus. For example,
    ''' txtId "7" asks "Pretende alterar a linha con o ID (7)?", and answering No clears txtId and
    ''' stops.
    ''' </summary>
    Private Sub sbInserir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbGravar.Click
        Dim insere As Boolean = False

        'EDITAR?
        Dim novo As Boolean
        Dim idLinha As Integer? = Nothing
        Dim linha As Integer
        If String.IsNullOrEmpty(txtId.Text) OrElse CInt(txtId.Text) = 0 Then
            novo = True
            idLinha = 0
        Else
            novo = False
            idLinha = CInt(txtId.Text)
            ' The row handle is kept so focus can return to the same position after the grid
            ' reloads.
            linha = GridView1.FocusedRowHandle
        End If

        If novo = False Then
            'PERGUNTAR SE DESEJA ALTERAR
            Dim msg As String = msg_alterar_linha_ID.Replace("[ID]", idLinha)
            If MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, "BE TRACE") <> MsgBoxResult.Yes Then
                txtId.Text = ""
                Exit Sub
            End If
        End If

        Dim cod_armazem As String
        Try
            cod_armazem = txtCodigo.Text
            If cod_armazem = "" Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_cod_armazem_n_valido, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "BE TRACE")
            txtCodigo.Focus()
            Exit Sub
        End Try

        Dim descricao As String
        Try
            descricao = txtDescricao.Text
            If descricao = "" Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_descricao_n_valida, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "BE TRACE")
            txtDescricao.Focus()
            Exit Sub
        End Try

        Dim rececao As Boolean
        rececao = chkRececao.Checked

        Dim localizacao_Rececao As String
        Try
            ' The location is optional: a cleared editor yields Nothing, and that or a failed
            ' conversion becomes an empty string instead of an error.
            localizacao_Rececao = glueLocalizacoes.EditValue
            If localizacao_Rececao Is Nothing Then
                Throw New Exception
            End If
        Catch ex As Exception
            localizacao_Rececao = ""
        End Try

        Dim codigoERP As String
        Try
            ' In VB a Nothing string equals "", so a cleared ERP editor is rejected here as well
            ' as an empty one.
            codigoERP = glueCodigoERP.EditValue
            If codigoERP = "" Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_cod_ERP_n_valido, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "BE TRACE")
            glueCodigoERP.Focus()
            Exit Sub
        End Try

        'PREPARAR OBJETO
        armazem.codigo = cod_armazem 'Unico
        armazem.descricao = descricao
        armazem.rececao = rececao
        armazem.localizacaoRececao = localizacao_Rececao
        armazem.codigoERP = codigoERP
        ' Both user fields are set to the current user on every save; which one is recorded is up
        ' to grava.
        armazem.registo_user = Class_RstGlobais.GlobalUtilizador
        armazem.alteracao_user = Class_RstGlobais.GlobalUtilizador

        insere = armazem.grava()
        If insere Then
            AtualizarGrelha()
            LimpaTextBoxs()
            If novo Then
                ' LimpaTextBoxs has just cleared the fields, and moving focus raises
                ' FocusedRowChanged, which loads the focused row back into them.
                GridView1.MoveLastVisible()
            Else
                GridView1.FocusedRowHandle = linha
            End If
        Else
            MsgBox(armazem.message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "BE TRACE")
        End If
    End Sub

    Private Sub sbEliminar_Click(sender As Object, e As EventArgs) Handles sbEliminar.Click
        MenuContexto_Eliminar()
    End Sub

#End Region

#End Region

#Region "EVENTOS"

    ''' <summary>
    ''' Reloading on every open filters the locations by the code currently typed, so a new
    ''' warehouse's code already narrows the list.
    ''' </summary>
    Private Sub glueLocalizacoes_QueryPopUp(ByVal sender As Object, ByVal e As CancelEventArgs) Handles glueLocalizacoes.QueryPopUp
        'DEVIDO AO CODIGO DE ARMAZEM PODE PERMITIR O PREENCHIMENTO AUTOMATICO
        CarregarLocalizacoes(txtCodigo.Text)
    End Sub
    Private Sub lblRececao_Click(sender As Object, e As EventArgs) Handles lblRececao.Click
        chkRececao.Checked = Not chkRececao.Checked
    End Sub

    ''' <summary>
    ''' Opens the locations form modally, not maximized, with the current location as its initial
    ''' code. The lookup list is refreshed on its next popup anyway.
    ''' </summary>
    Private Sub lblLocalizacao_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLocalizacao.LinkClicked
        Dim local As New FormArmazensLocalizacoes(False, glueLocalizacoes.EditValue)
        local.ShowDialog()
    End Sub

    ''' <summary>
    ''' Negative handles (no row, filter row, group rows) leave the edit fields as they are. If the
    ''' deleted flag cannot be read, eliminado stays False and the controls are unlocked.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        If e.FocusedRowHandle < 0 Then
            Exit Sub
        End If

        PreencheTextBoxs(e.FocusedRowHandle)

        Dim eliminado As Boolean = False
        Try
            eliminado = CBool(GridView1.GetRowCellValue(e.FocusedRowHandle, GridView1.Columns("col_eliminado")))
        Catch ex As Exception

        End Try
        If eliminado Then
            BloquearControlos()
        Else
            DesbloquearControlos()
        End If

    End Sub
    ''' <summary>
    ''' Pairs with BeforeLeaveRow through podeMudarSelecao: only a press on a row cell may move
    ''' focus off the current row.
    ''' </summary>
    Private Sub GridView1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridView1.MouseDown
        Dim hit As GridHitInfo = GridView1.CalcHitInfo(e.Location)
        If hit.InRowCell Then
            podeMudarSelecao = True
        Else
            podeMudarSelecao = False
        End If
    End Sub
    ''' <summary>
    ''' Resetting on release keeps keyboard and programmatic focus changes from being blocked after
    ''' a press outside the cells.
    ''' </summary>
    Private Sub GridView1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridView1.MouseUp
        podeMudarSelecao = True
    End Sub
    Private Sub GridView1_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles GridView1.BeforeLeaveRow
        ' During a mouse press, focus can only leave the current row when the press landed on a
        ' row cell. A press on a header, the filter row or empty space keeps the current row.
        e.Allow = podeMudarSelecao
    End Sub
    ''' <summary>
    ''' The ERP list is fetched again before every popup, so it reflects the current source data.
    ''' </summary>
    Private Sub glueCodigoERP_QueryPopUp(ByVal sender As Object, ByVal e As CancelEventArgs) Handles glueCodigoERP.QueryPopUp
        CarregarArmazensERP()
    End Sub
    ''' <summary>
    ''' Focuses the auto-filter cell of the display column and opens its editor, so typing filters
    ''' the list at once with the Contains condition.
    ''' </summary>
    Private Sub glueCodigoERP_Popup(sender As Object, e As EventArgs) Handles glueCodigoERP.Popup
        gluevCodigoERP.FocusedRowHandle = GridControl.AutoFilterRowHandle
        gluevCodigoERP.FocusedColumn = gluevCodigoERP.Columns(glueCodigoERP.Properties.DisplayMember)
        gluevCodigoERP.ShowEditor()
    End Sub
    Private Sub glueLocalizacoes_Popup(sender As Object, e As EventArgs) Handles glueLocalizacoes.Popup
        gluevLocalizacoes.FocusedRowHandle = GridControl.AutoFilterRowHandle
        gluevLocalizacoes.FocusedColumn = gluevLocalizacoes.Columns(glueLocalizacoes.Properties.DisplayMember)
        gluevLocalizacoes.ShowEditor()
    End Sub
    ''' <summary>
    ''' Shared by both lookups: button 0 closes the popup and clears the value. A cleared location
    ''' is saved as empty, and a cleared ERP code fails validation.
    ''' </summary>
    Private Sub glues_Properties_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles glueCodigoERP.Properties.ButtonClick, glueLocalizacoes.Properties.ButtonClick
        If e.Button.Index = 0 Then
            sender.ClosePopup()
            sender.EditValue = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The worker runs at the same time as the loads below, so the prompt texts may still be empty
    ''' for a moment. CarregarGrelha raises DataSourceChanged, which applies codigo_inicial.
    ''' </summary>
    Private Sub FormArmazens_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bwDicionario.RunWorkerAsync()
        CarregarLocalizacoes()
        CarregarArmazensERP()
        CarregarGrelha()
    End Sub
    Private Sub FormArmazens_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
    Private Sub FormArmazens_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If abrir_form_maximizado Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
    ''' <summary>
    ''' codigo_inicial is cleared only after a valid handle is found, so a failed attempt, such as
    ''' the Nothing step of AtualizarGrelha, is retried on the next data source change.
    ''' </summary>
    Private Sub GridView1_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DataSourceChanged
        If Not String.IsNullOrWhiteSpace(codigo_inicial) Then
            Dim singleArmazemHandle As Integer = GridView1.LocateByValue("col_codigo", codigo_inicial) 'Localiza o unico armazem da grid que vai editar.
            If GridView1.IsValidRowHandle(singleArmazemHandle) Then
                GridView1.FocusedRowHandle = singleArmazemHandle
                codigo_inicial = String.Empty
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs on a worker thread and only assigns strings, never touching controls. A prompt shown
    ''' before it finishes appears with empty text.
    ''' </summary>
    Private Sub bwDicionario_DoWork(sender As Object, e As DoWorkEventArgs) Handles bwDicionario.DoWork
        msg_selec_linha = "Selecione uma linha."
        msg_selec_armazem = "Selecione o armazém."
        msg_armazem_ja_eliminado = "O armazém já se encontra eliminado"
        msg_eliminar_armazem = "Deseja eliminar o armazém([COD_ARMAZEM])?"

        msg_alterar_linha_ID = "Pretende alterar a linha com o ID ([ID])?"

        msg_cod_armazem_n_valido = "Código de Armazém não válido."
        msg_descricao_n_valida = "Descrição não válida."
        msg_cod_ERP_n_valido = "Código ERP não válido."
    End Sub
End Class

' Lists location records from Tbl_LocalizacaoQuadros in a DevExpress grid, filtered by the date,
' client, text and production/samples controls on the form. CarregaTabela rebuilds the grid from
' GetTableData, which builds its WHERE clause through GetParametersForQueryTableData on the same
' SqlCommand. New and edit actions both open FormLocalizacaoQuadrosItemFocus as a dialog and
' reload the grid after it closes. The client code and name combos are filled once on load from
' View_Clientes and kept pointing at the same client through the shared code value.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class FormLocalizacaoQuadros
    ''' <summary>
    ''' Built once and given its single Remove item by ConstroiPopupMenu on load; gvDados_MouseDown
    ''' shows it over a right-clicked row.
    ''' </summary>
    Private popupMenu1 As New PopupMenu

    ''' <summary>
    ''' Iniciar formulário de adicionar novo registo.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnNovoRegisto_Click(sender As Object, e As EventArgs) Handles btnNovoRegisto.Click

        ' The dialog gets copies of this form's client items, so it offers the same list without
        ' querying again.
        Dim frm As New FormLocalizacaoQuadrosItemFocus
        frm.btnEliminar.Enabled = False
        frm.btnEliminar.BackColor = Color.LightGray

        For Each item In Me.cbCodigoCliente.Items
            frm.cbCodCliente.Items.Add(item)
        Next

        For Each item In Me.cbNomeCliente.Items
            frm.cbNomeCliente.Items.Add(item)
        Next

        frm.rbProducao.Checked = True
        'Adicionar
        frm.isAdicionar = True

        ' ShowDialog returns a DialogResult, converted to Boolean here, so the grid reloads for
        ' any nonzero result.
        If frm.ShowDialog() Then
            'Atualizar tabela
            CarregaTabela()
        End If
        frm.Dispose()

    End Sub

    Private Sub FormLocalizacaoQuadros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ConstroiPopupMenu()

        ' If the button was not already checked, this raises rbProducao_CheckedChanged, which
        ' loads the grid before the client combos below are filled.
        rbProducao.Checked = True

        dtData.Enabled = False

        'Inicia Combobox
        Dim dtClientes As New DataTable

        ' Code items use ClienteCodigo for both arguments and name items use ClienteNome with
        ' ClienteCodigo, so the second argument is the value both lists share.
        dtClientes = GetClientes("ClienteCodigo")

        For Each row As DataRow In dtClientes.Rows
            Dim item As New ComboboxItem(row.Item("ClienteCodigo"), row.Item("ClienteCodigo"))
            Me.cbCodigoCliente.Items.Add(item)
        Next

        dtClientes = GetClientes("ClienteNome")

        For Each row As DataRow In dtClientes.Rows
            Dim item As New ComboboxItem(row.Item("ClienteNome"), row.Item("ClienteCodigo"))
            Me.cbNomeCliente.Items.Add(item)
        Next

    End Sub

    Private Sub CarregaTabela()

        ' Columns are cleared and rebuilt from the new DataTable, so the captions below must be
        ' set again after every load.
        Me.gvDados.Columns.Clear()

        Me.gcDados.DataSource = Nothing

        Me.gvDados.RefreshData()

        Me.gcDados.DataSource = GetTableData()

        Me.gvDados.PopulateColumns()

        Me.gvDados.Appearance.Row.Font = New Font("Arial", 12, FontStyle.Regular)

        Me.gvDados.OptionsBehavior.Editable = False

        'Não permitir multi-selecção
        Me.gvDados.OptionsSelection.MultiSelect = False
        Me.gvDados.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

        ' An empty table returned after a query error has no columns, so this guard skips the
        ' captions; otherwise the indexes assume the table's column order of ID, date, name, code,
        ' drawing code, counts and the three bit flags.
        If Me.gvDados.Columns.Count > 0 Then
            Me.gvDados.Columns.Item(0).Caption = "ID"
            Me.gvDados.Columns.Item(0).Visible = False
            Me.gvDados.Columns.Item(1).Caption = "Data"
            Me.gvDados.Columns.Item(2).Caption = "Nome Cliente"
            Me.gvDados.Columns.Item(3).Caption = "Código Cliente"
            Me.gvDados.Columns.Item(4).Caption = "Código Desenho"
            Me.gvDados.Columns.Item(5).Caption = "Número Quadros"
            Me.gvDados.Columns.Item(6).Caption = "Número Estante"
            'Bit Produção
            Me.gvDados.Columns.Item(7).Caption = "Produção"
            Me.gvDados.Columns.Item(7).Visible = False
            'Bit Amostras
            Me.gvDados.Columns.Item(8).Caption = "Amostras"
            Me.gvDados.Columns.Item(8).Visible = False
            'Bit Eliminado
            Me.gvDados.Columns.Item(9).Visible = False
        End If

        Me.gvDados.RefreshData()

    End Sub

    Private Sub gvDados_MouseDown(sender As Object, e As MouseEventArgs) Handles gvDados.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Check row focus to see if it's a row or a group row.
            Dim senderView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' CalcHitInfo takes client coordinates, while ShowPopup below uses MousePosition,
            ' which is in screen coordinates.
            Dim hInfo As GridHitInfo = senderView.CalcHitInfo(e.Location)
            ' If the row is selected then show the popup menu.
            If hInfo.InRow Then
                ' Focusing the clicked row is what lets the Remove handler read the row through
                ' FocusedRowHandle.
                senderView.FocusedRowHandle = hInfo.RowHandle

                gvDados.Focus()
                popupMenu1.ShowPopup(MousePosition)
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If e.Clicks() = 2 Then

                Dim hInfo As GridHitInfo = Me.gvDados.CalcHitInfo(e.Location)

                If hInfo.InRow Then
                    Dim rowView = CType(Me.gvDados.GetRow(hInfo.RowHandle), DataRowView)

                    If Not rowView Is Nothing Then

                        'Abrir registo selecionado - focus
                        Dim frm As New FormLocalizacaoQuadrosItemFocus

                        ' The dialog's fields are filled by the same column indexes CarregaTabela
                        ' captions, so a change in the table's column order must be made in both
                        ' places.
                        frm.dtData.Value = rowView.Item(1)
                        frm.cbNomeCliente.Text = rowView.Item(2)
                        frm.cbCodCliente.Text = rowView.Item(3)
                        frm.txtCodDesenho.Text = rowView.Item(4)
                        frm.txtNumQuadros.Text = rowView.Item(5)
                        frm.txtNumEstante.Text = rowView.Item(6)

                        ' Column 7 is the production bit; any row without it is shown as samples.
                        If rowView.Item(7) = True Then
                            frm.rbProducao.Checked = True
                            frm.rbAmostras.Checked = False
                        Else
                            frm.rbAmostras.Checked = True
                            frm.rbProducao.Checked = False
                        End If

                        'adicionar = false
                        frm.isAdicionar = False

                        'id do registo em edição
                        frm.editId = rowView.Item(0)

                        For Each item In Me.cbCodigoCliente.Items
                            frm.cbCodCliente.Items.Add(item)
                        Next

                        For Each item In Me.cbNomeCliente.Items
                            frm.cbNomeCliente.Items.Add(item)
                        Next

                        If frm.ShowDialog() Then
                            'Atualizar tabela
                            Call CarregaTabela()
                        End If
                        frm.Dispose()

                    End If
                End If


            End If

        End If

    End Sub

    ''' <summary>
    ''' Recupera dados SQL
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTableData() As DataTable
        Dim cnn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim dtReader As SqlDataReader

        Dim dtDados As New DataTable
        cmd.Connection = cnn

        'Todos os parametros opcionais para filtrar os resultados
        Dim Parametros As String = GetParametersForQueryTableData(cmd)

        ' The trailing AND is always completed, because GetParametersForQueryTableData always ends
        ' with a BitProducao or BitAmostras clause; with only production selected the text becomes
        ' "... bitEliminado = 0 AND  BitProducao = 1  order by IntId desc".
        Dim cmdComText As String = "SELECT * FROM Tbl_LocalizacaoQuadros where bitEliminado = 0 AND "

        'Se existe parâmetros 
        If Parametros <> "" Then
            cmdComText += Parametros
        End If

        ' Highest IntId first.
        cmdComText += " order by IntId desc"

        cmd.CommandText = cmdComText

        Try
            cnn.Open()

            dtReader = cmd.ExecuteReader
            dtDados.Load(dtReader)

        Catch ex As Exception
            ' On failure the message is shown and the empty table is still returned, leaving the
            ' grid without columns.
            MsgBox(ex.Message)
        Finally
            cnn.Close()
        End Try

        Return dtDados
    End Function

    Private Function GetParametersForQueryTableData(cmd As SqlCommand) As String

        ' Each optional filter adds its clause ending in AND plus a matching parameter on cmd, so
        ' the caller must execute this same command.
        Dim strParam As String = ""


        'DATA
        If Me.chkData.Checked Then
            ' The date filter applies only while chkData is checked, and it matches any time on
            ' the picker's day.
            strParam = " dtmData >= @dtmData AND dtmData < DATEADD(day, 1, @dtmData) AND "
            cmd.Parameters.AddWithValue("@dtmData", Me.dtData.Value.Date)
        End If

        'Cod Cliente
        If Me.cbCodigoCliente.SelectedIndex <> -1 Then
            ' Exact match, added only when an item is selected; code text typed without a
            ' selection adds no filter.
            strParam += " strCodCliente = @strCodCliente AND "
            cmd.Parameters.AddWithValue("@strCodCliente", Me.cbCodigoCliente.Text.ToString)
        End If

        'Cod Desenho
        If Me.txtCodDesenho.Text <> "" Then
            ' Substring match: a drawing code of "12" also matches "A120".
            strParam += "strCodDesenho LIKE '%' + @strCodDesenho + '%' AND "
            cmd.Parameters.AddWithValue("@strCodDesenho", Me.txtCodDesenho.Text)
        End If

        'NumEstante
        If Me.txtNumEstante.Text <> "" Then
            strParam += "strNumEstante LIKE '%' + @strNumEstante + '%' AND "
            cmd.Parameters.AddWithValue("@strNumEstante", Me.txtNumEstante.Text)
        End If

        'NumQuadros
        If Me.txtNumQuadros.Text <> "" Then
            strParam += "strNumQuadros LIKE '%' + @strNumQuadros + '%' AND "
            cmd.Parameters.AddWithValue("@strNumQuadros", Me.txtNumQuadros.Text)
        End If

        'Verificar se é produção ou Amostra
        If Me.rbProducao.Checked Then
            ' Only one of the two bits is tested, chosen by which radio button is checked.
            strParam += " BitProducao = 1 "
        Else
            strParam += " BitAmostras = 1 "
        End If

        Return strParam
    End Function

    Private Sub ConstroiPopupMenu()

        Dim barButtonItem1 As New DevExpress.XtraBars.BarButtonItem
        barButtonItem1.Caption = "Remove"

        ' The handler is attached in code rather than with Handles because the item is created at
        ' run time.
        AddHandler barButtonItem1.ItemClick, AddressOf BarButtonItemRemove_ItemClick

        popupMenu1.AddItem(barButtonItem1)
    End Sub

    Private Sub BarButtonItemRemove_ItemClick(sender As Object, e As ItemClickEventArgs)

        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = gvDados

        If view IsNot Nothing Then
            Dim rowHandle As Integer = view.FocusedRowHandle

            ' Negative handles are not data rows, such as group rows, so nothing is read for them.
            If rowHandle >= 0 Then

                ' Column 0 is the hidden ID; its value is only shown in a message box.
                Dim value As Object =
                    view.GetRowCellValue(rowHandle, view.Columns(0))

                If value IsNot Nothing Then
                    MsgBox(value.ToString)
                End If
            End If
        End If
    End Sub

    Private Function GetClientes(orderBy As String) As DataTable
        Dim cnn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim dtReader As SqlDataReader

        Dim dtDados As New DataTable
        cmd.Connection = cnn
        ' orderBy is appended as-is into the SQL text; this form passes only ClienteCodigo or
        ' ClienteNome.
        cmd.CommandText = "SELECT ClienteCodigo, ClienteNome FROM View_Clientes ORDER BY " + orderBy

        ' On error the message is shown and an empty table is returned, which leaves the combos empty.
        Try
            cnn.Open()

            dtReader = cmd.ExecuteReader
            dtDados.Load(dtReader)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
        End Try

        Return dtDados
    End Function

    ''' <summary>
    ''' Also runs on Leave, so a code typed by hand selects the matching name when focus moves away.
    ''' </summary>
    Private Sub cbCodigoCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCodigoCliente.SelectedIndexChanged, cbCodigoCliente.Leave
        UpdateNameFromCode()
    End Sub

    Private Sub cbNomeCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbNomeCliente.SelectedIndexChanged
        UpdateCodeFromName()
    End Sub

    Private Sub UpdateNameFromCode()
        Try
            ' Text that is not a whole number throws here and the empty Catch leaves the name
            ' combo unchanged; for code text "105" the name item whose Id is 105 is selected.
            Dim id As Integer = Convert.ToInt32(cbCodigoCliente.Text)
            For Each cbCodeItem As ComboboxItem In cbNomeCliente.Items
                If cbCodeItem.Id = id Then
                    cbNomeCliente.SelectedItem = cbCodeItem
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub UpdateCodeFromName()
        ' Reads the shared code from the selected name item and selects the code item holding the
        ' same Id.
        Dim code As String = DirectCast(cbNomeCliente.SelectedItem, ComboboxItem).Id
        For Each cbCodeItem As ComboboxItem In cbCodigoCliente.Items
            If cbCodeItem.Id = code Then
                cbCodigoCliente.SelectedItem = cbCodeItem
                Exit Sub
            End If
        Next
    End Sub

    Private Sub btnProcurar_Click(sender As Object, e As EventArgs) Handles btnProcurar.Click
        CarregaTabela()
    End Sub

    ''' <summary>
    ''' Only enables the picker; the date filter itself is read from chkData when the next search
    ''' runs.
    ''' </summary>
    Private Sub chkData_CheckedChanged(sender As Object, e As EventArgs) Handles chkData.CheckedChanged
        If chkData.Checked Then
            dtData.Enabled = True
        Else
            dtData.Enabled = False
        End If
    End Sub

    Private Sub rbProducao_CheckedChanged(sender As Object, e As EventArgs) Handles rbProducao.CheckedChanged
        ' Switching options raises both handlers, but only the one becoming checked reloads, so
        ' each switch triggers one query.
        If rbProducao.Checked Then
            rbProducao.BackColor = Color.Yellow
            CarregaTabela()
        Else
            rbProducao.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub rbAmostras_CheckedChanged(sender As Object, e As EventArgs) Handles rbAmostras.CheckedChanged
        If rbAmostras.Checked Then
            rbAmostras.BackColor = Color.Yellow
            CarregaTabela()
        Else
            rbAmostras.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub cbCodigoCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles cbCodigoCliente.KeyDown
        ' Enter and Tab sync the name right away, before the Leave handler would run.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            UpdateNameFromCode()
        End If
    End Sub

End Class

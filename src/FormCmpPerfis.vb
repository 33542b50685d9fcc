''' <summary>
''' Edits import profiles for each supplier, with each profile's lines pairing a field name with a
''' column number. Selection flows down a chain: the supplier combo loads the profile grid, a
''' profile row fills the header panel and loads its lines, and a line row fills the line editor and
''' field combo. Each Limpa routine clears its own level and then calls the next level down, and
''' each Carrega routine clears first and then reloads from the data classes. The selected_ fields
''' hold the current choice at each level, and Nothing means nothing is chosen; that value also
''' decides which group boxes are enabled.
''' </summary>
Public Class FormCmpPerfis
    'Fornecedores
    Dim Fornecedores As New List(Of Class_CmpFornecedores)

    'Perfis Fornecedor
    Dim PerfisFornecedor As New List(Of Class_CmpPerfisImportacao)

    'Linhas Perfil
    Dim LinhasPerfil As New List(Of Class_CmpPerfisImportacao_Linhas)

    'Campos
    Dim Campos As New List(Of Class_CmpCampos)

    'Variaveis
    Dim selected_fornecedor As New Class_CmpFornecedores
    Dim selected_perfilFornecedor As New Class_CmpPerfisImportacao
    Dim selected_linhaPerfil As New Class_CmpPerfisImportacao_Linhas

    Dim selected_campo As New Class_CmpCampos

    ''' <summary>
    ''' The grid-building steps run first because their clear calls walk the whole chain, leaving
    ''' both group boxes disabled while no supplier is chosen. Fields load last; until then
    ''' ValidaCampo finds an empty Campos list and blanks the field combo.
    ''' </summary>
    Private Sub FormCmpPerfis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        selected_fornecedor = Nothing
        selected_perfilFornecedor = Nothing
        selected_linhaPerfil = Nothing
        selected_campo = Nothing

        'Pefis do fornecedor
        CarregaGrelhaPerfisFornecedor()

        'Linhas do perfil
        CarregaGrelhaLinhasPerfil()

        'Carrega Fornecedores
        CarregaFornecedores()

        'Campos
        CarregaCampos()
    End Sub

    'Fornecedor
    Private Sub LimpaFornecedores()
        selected_fornecedor = Nothing
        cbFornecedores.Text = ""
    End Sub
    ''' <summary>
    ''' The combo holds only supplier names, so ValidaFornecedor has to map the text back to this
    ''' list by name. If two suppliers share a name, the first one wins.
    ''' </summary>
    Private Sub CarregaFornecedores()
        cbFornecedores.Items.Clear()
        Dim cmpFornecedores As New Class_CmpFornecedores

        Fornecedores = cmpFornecedores.GetFornecedores

        For Each fornecedor As Class_CmpFornecedores In Fornecedores
            cbFornecedores.Items.Add(fornecedor.nomeFornecedor)
        Next
    End Sub
    Private Sub cbFornecedores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFornecedores.SelectedIndexChanged
        ValidaFornecedor()
    End Sub

    Private Sub cbFornecedores_Leave(sender As Object, e As EventArgs) Handles cbFornecedores.Leave
        ValidaFornecedor()
    End Sub

    ''' <summary>
    ''' Runs both on selection change and on leaving the combo, so typed text counts only if it
    ''' equals a name exactly. Profiles reload only when the supplier code differs from the previous
    ''' one. For example, if supplier 5 is selected and the user tabs out without changing it, the
    ''' chosen profile and its lines stay as they are.
    ''' </summary>
    Private Sub ValidaFornecedor()
        Dim Existe As Boolean = False

        Dim temp_fornecedor As New Class_CmpFornecedores
        temp_fornecedor = selected_fornecedor

        For Each fornecedor As Class_CmpFornecedores In Fornecedores
            If cbFornecedores.Text = fornecedor.nomeFornecedor Then
                selected_fornecedor = fornecedor
                Existe = True

                Exit For
            End If
        Next

        If Existe Then
            If Not temp_fornecedor Is Nothing Then
                'Se o fornecedor for diferente
                If temp_fornecedor.codFornecedor <> selected_fornecedor.codFornecedor Then
                    'Carrega os perfis para o fornecedor selecionado
                    CarregaPerfisFornecedor()
                End If
            Else
                'Carrega os perfis para o fornecedor selecionado
                CarregaPerfisFornecedor()
            End If
        Else
            ' Text that matches no supplier clears the supplier and, through
            ' LimpaPerfisFornecedor, the header and lines below it.
            cbFornecedores.Text = ""
            selected_fornecedor = Nothing

            LimpaPerfisFornecedor()
        End If

    End Sub


    'Perfil Fornecedor
    Private Sub CarregaGrelhaPerfisFornecedor()
        'define a grelha como apenas de leitura
        dgvPerfisFornecedor.ReadOnly = True

        'Adiciona e esconde a coluna do GUID
        dgvPerfisFornecedor.Columns.Add("guid", "GUID")
        ' The hidden guid column is the key that the click handlers and GravaCabecalho use to find
        ' a profile row.
        dgvPerfisFornecedor.Columns("guid").Visible = False

        'Adiciona a coluna Nome 
        dgvPerfisFornecedor.Columns.Add("nome", "Nome Perfil")
        dgvPerfisFornecedor.Columns("nome").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        'Adiciona a coluna Inativo
        Dim chkInativo As New DataGridViewCheckBoxColumn
        ' The Name is set before the column is looked up by "chkInativo" further down; moving that
        ' lookup above the Name assignment would fail to find the column.
        Me.dgvPerfisFornecedor.Columns.Add(chkInativo)
        chkInativo.HeaderText = "Inativo"
        chkInativo.Name = "chkInativo"
        dgvPerfisFornecedor.Columns("chkInativo").Width = 50


        'Limpa os perfis fornecedor
        LimpaPerfisFornecedor()

    End Sub
    ''' <summary>
    ''' The supplier selection is left as it is, so LimpaCabecalhoPerfil can still enable the header
    ''' panel when a supplier exists.
    ''' </summary>
    Private Sub LimpaPerfisFornecedor()
        dgvPerfisFornecedor.Rows.Clear()
        PerfisFornecedor.Clear()
        selected_perfilFornecedor = Nothing

        'Limpa Cabecalho Perfil
        LimpaCabecalhoPerfil()

    End Sub
    Private Sub CarregaPerfisFornecedor()
        'Limpa os perfis fornecedor
        LimpaPerfisFornecedor()

        'Carrega os perfis para o fornecedor
        Dim cmpPerfisFornecedor As New Class_CmpPerfisImportacao

        ' Relies on selected_fornecedor being set; ValidaFornecedor calls this only after a match.
        PerfisFornecedor = cmpPerfisFornecedor.GetPerfisFornecedor(selected_fornecedor.codFornecedor)

        For Each perfilFornecedor As Class_CmpPerfisImportacao In PerfisFornecedor
            ' The values follow the column order guid, nome, chkInativo.
            dgvPerfisFornecedor.Rows.Add(perfilFornecedor.GuidPerfil, perfilFornecedor.NomePerfil, perfilFornecedor.Inativo)
        Next
    End Sub
    Private Sub dgvPerfisFornecedor_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPerfisFornecedor.CellClick
        'Carrega combos se o index da row for maior que -1
        If e.RowIndex >= 0 Then
            CarregaCabecalhoPerfil(dgvPerfisFornecedor.Item("guid", e.RowIndex).Value)
        End If
    End Sub
    ''' <summary>
    ''' Also fires when rows are added or when GravaCabecalho sets CurrentCell, so the header
    ''' reloads without a click. A non-zero Count converts to True.
    ''' </summary>
    Private Sub dgvPerfisFornecedor_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPerfisFornecedor.SelectionChanged
        If dgvPerfisFornecedor.SelectedRows.Count Then
            'Carrega combos se o index da row for maior que -1
            If dgvPerfisFornecedor.SelectedRows(0).Index >= 0 Then
                CarregaCabecalhoPerfil(dgvPerfisFornecedor.Item("guid", dgvPerfisFornecedor.SelectedRows(0).Index).Value)
            End If
        End If
    End Sub
    'Funções do Cabecalho
    Private Sub LimpaCabecalhoPerfil()
        ' The header panel is usable only once a supplier is chosen. Clearing the header also
        ' clears the profile selection and, through LimpaLinhasPerfil, the lines.
        If selected_fornecedor Is Nothing Then
            gbPerfilCab.Enabled = False
        Else
            gbPerfilCab.Enabled = True
        End If

        selected_perfilFornecedor = Nothing
        lblGuidCab.Text = ""
        txtNomePerfil.Text = ""
        chkInativo.Checked = False

        LimpaLinhasPerfil()
    End Sub
    ''' <summary>
    ''' Searches the cached PerfisFornecedor rather than the grid. If no GUID matches, the header
    ''' stays cleared and no lines load.
    ''' </summary>
    Private Sub CarregaCabecalhoPerfil(guid As String)
        'Carrega os combos com os dados do perfil fornecedor
        LimpaCabecalhoPerfil()

        For Each perfil As Class_CmpPerfisImportacao In PerfisFornecedor
            'o Perfil
            If perfil.GuidPerfil = guid Then
                selected_perfilFornecedor = perfil
                lblGuidCab.Text = perfil.GuidPerfil
                txtNomePerfil.Text = perfil.NomePerfil
                chkInativo.Checked = perfil.Inativo
                'Carrega as linhas do perfil
                CarregaLinhasPerfil()

                Exit For
            End If
        Next
    End Sub
    Private Sub btnCabNovo_Click(sender As Object, e As EventArgs) Handles btnCabNovo.Click
        'Novo cabecalho, por limpar os campos do cabecalho
        LimpaCabecalhoPerfil()
    End Sub

    Private Sub btnCabGuardar_Click(sender As Object, e As EventArgs) Handles btnCabGuardar.Click
        'Guarda Perfil
        GravaCabecalho()
    End Sub
    ''' <summary>
    ''' The GUID comes from lblGuidCab, which is filled when a profile is selected and blanked by
    ''' Novo. After a successful save, the profiles reload and the row whose guid equals GuidPerfil
    ''' becomes current, which fires SelectionChanged and reloads the header.
    ''' </summary>
    Private Sub GravaCabecalho()
        'Valida o Perfil
        If txtNomePerfil.Text = "" Then
            MsgBox("Insira o nome do perfil.")
            Exit Sub
        End If

        Dim cmpPerfilFornecedor As New Class_CmpPerfisImportacao
        ' Reads the code of the selected supplier, so a supplier must be chosen.
        cmpPerfilFornecedor.codFornecedor = selected_fornecedor.codFornecedor
        cmpPerfilFornecedor.GuidPerfil = lblGuidCab.Text
        cmpPerfilFornecedor.NomePerfil = txtNomePerfil.Text
        cmpPerfilFornecedor.Inativo = chkInativo.Checked

        If cmpPerfilFornecedor.GravaPerfil Then
            'Recarrega os perfis para o fornecedor
            CarregaPerfisFornecedor()

            'Encontra o linha no dgv e carrega-o
            For Each row As DataGridViewRow In dgvPerfisFornecedor.Rows
                If row.Cells("guid").Value = cmpPerfilFornecedor.GuidPerfil Then
                    dgvPerfisFornecedor.CurrentCell = dgvPerfisFornecedor("nome", row.Index)
                    Exit For
                End If
            Next
        End If

        cmpPerfilFornecedor = Nothing
    End Sub


    'Perfil Linhas
    Private Sub CarregaGrelhaLinhasPerfil()
        'Adiciona e esconde a coluna do ID
        dgvLinhasPerfil.Columns.Add("id", "ID")
        dgvLinhasPerfil.Columns("id").Visible = False

        'Adiciona a coluna Nome 
        dgvLinhasPerfil.Columns.Add("nome", "Nome Campo")
        dgvLinhasPerfil.Columns("nome").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        'Adiciona a coluna Nr Coluna
        dgvLinhasPerfil.Columns.Add("ordem", "Nr Coluna")
        dgvLinhasPerfil.Columns("ordem").Width = 100

    End Sub
    Private Sub LimpaLinhasPerfil()

        ' Lines are editable only when a profile is selected and that profile is not inactive. An
        ' inactive profile shows its lines but locks the line editor.
        If selected_perfilFornecedor Is Nothing Then
            gbPerfilLin.Enabled = False
        Else
            If selected_perfilFornecedor.Inativo Then
                gbPerfilLin.Enabled = False
            Else
                gbPerfilLin.Enabled = True
            End If
        End If


        dgvLinhasPerfil.Rows.Clear()

        LinhasPerfil.Clear()

        limpaLinha()
    End Sub
    Private Sub CarregaLinhasPerfil()
        'Limpa as linhas do perfil
        LimpaLinhasPerfil()

        'Carrega as linhas do perfil
        Dim cmpLinhasPerfil As New Class_CmpPerfisImportacao_Linhas
        ' Lines flagged Eliminado stay in LinhasPerfil but get no grid row, so they cannot be
        ' clicked.
        LinhasPerfil = cmpLinhasPerfil.GetLinhasPerfil(selected_perfilFornecedor.GuidPerfil)

        For Each linhaPerfil As Class_CmpPerfisImportacao_Linhas In LinhasPerfil
            If Not linhaPerfil.Eliminado Then
                dgvLinhasPerfil.Rows.Add(linhaPerfil.Id, linhaPerfil.NomeCampo, linhaPerfil.Ordem)
            End If
        Next
    End Sub

    Private Sub dgvLinhasPerfil_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLinhasPerfil.CellClick
        'Carrega combos se o index da row for maior que -1
        If e.RowIndex >= 0 Then
            CarregaLinha(dgvLinhasPerfil.Item("id", e.RowIndex).Value)
        End If
    End Sub
    ''' <summary>
    ''' Resets the editor to a new-line state: no selected line, id label "0", and column 0, which
    ''' GravaLinha then refuses to save.
    ''' </summary>
    Private Sub limpaLinha()
        selected_linhaPerfil = Nothing
        lblIdLin.Text = "0"
        nudColuna.Value = 0

        'Limpar campo selecionado
        limpaCampos()
    End Sub
    ''' <summary>
    ''' The field name goes through the combo text, and ValidaCampo resolves it to selected_campo.
    ''' If the stored name is not in Campos, the field comes back blank.
    ''' </summary>
    Private Sub CarregaLinha(id As Integer)
        'Carrega os campos com os dados da linha do perfil
        limpaLinha()

        For Each linha As Class_CmpPerfisImportacao_Linhas In LinhasPerfil
            'a Linha
            If linha.Id = id Then
                selected_linhaPerfil = linha
                lblIdLin.Text = linha.Id

                cbCampos.Text = linha.NomeCampo
                ValidaCampo()

                nudColuna.Value = linha.Ordem

                Exit For
            End If
        Next
    End Sub
    Private Sub btnLinhaNovo_Click(sender As Object, e As EventArgs) Handles btnLinhaNovo.Click
        'Nova linha, por limpar os campos da linha
        limpaLinha()
    End Sub
    Private Sub btnLinhaGuardar_Click(sender As Object, e As EventArgs) Handles btnLinhaGuardar.Click
        'Guarda Linha
        GravaLinha()
    End Sub
    ''' <summary>
    ''' Saving needs a resolved field, non-empty combo text and a non-zero column. The id comes from
    ''' the label text, for example "0" after Novo, and is converted implicitly to the numeric Id.
    ''' The list reloads only when GravaLinha reports success.
    ''' </summary>
    Private Sub GravaLinha()
        'Valida a Linha
        If selected_campo Is Nothing Then
            MsgBox("Selecione o campo.")
            Exit Sub
        ElseIf cbCampos.Text = "" Then
            MsgBox("Selecione o campo.")
            Exit Sub
        End If

        If nudColuna.Value = 0 Then
            MsgBox("Selecione o número da coluna.")
            Exit Sub
        End If

        Dim cmpLinhaFornecedor As New Class_CmpPerfisImportacao_Linhas
        cmpLinhaFornecedor.GuidPerfil = lblGuidCab.Text
        cmpLinhaFornecedor.Id = lblIdLin.Text

        ' Uses the resolved field's name rather than the raw combo text.
        cmpLinhaFornecedor.NomeCampo = selected_campo.nomeCampo

        cmpLinhaFornecedor.Ordem = nudColuna.Value


        If cmpLinhaFornecedor.GravaLinha Then
            'Recarrega as linhas do perfil
            CarregaLinhasPerfil()
        End If
    End Sub


    'Campos
    Private Sub limpaCampos()
        selected_campo = Nothing
        cbCampos.Text = ""
        ValidaCampo()
    End Sub
    Private Sub CarregaCampos()
        limpaCampos()
        cbCampos.Items.Clear()

        Dim cmpCampos As New Class_CmpCampos
        Campos = cmpCampos.GetCampos

        ' The blank first entry lets the user clear the choice; ValidaCampo then finds no field
        ' and sets selected_campo to Nothing.
        cbCampos.Items.Add("")
        For Each campo As Class_CmpCampos In Campos
            cbCampos.Items.Add(campo.nomeCampo)
        Next
    End Sub
    Private Sub cbCampos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCampos.SelectedIndexChanged
        ValidaCampo()
    End Sub

    Private Sub cbCampos_Leave(sender As Object, e As EventArgs) Handles cbCampos.Leave
        ValidaCampo()
    End Sub

    ''' <summary>
    ''' Works like ValidaFornecedor but loads nothing below it. A match keeps selected_campo, and
    ''' any other text blanks both the combo and the selection.
    ''' </summary>
    Private Sub ValidaCampo()
        Dim Existe As Boolean = False

        For Each campo As Class_CmpCampos In Campos
            If cbCampos.Text = campo.nomeCampo Then
                selected_campo = campo
                Existe = True

                Exit For
            End If
        Next

        If Not Existe Then
            cbCampos.Text = ""
            selected_campo = Nothing
        End If

    End Sub


End Class

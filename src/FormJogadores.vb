' Edits one player record (code, name, team, shirt name and number, goalkeeper and inactive flags)
' together with one size per size family. carregar copies a Class_RstJogador into the controls,
' and gravar copies the controls and the size grid back into it before saving. Picking a team
' drives the rest of the form: it enables the editors and reloads the family lookup, the team's
' player list and the size grid. The player list also refills lst_navigation, which the first,
' previous, next and last buttons step through by code. The Enabled state of btnGuardar doubles as
' the unsaved-changes flag, checked on close and after a save.
Imports BETRACEDLL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Public Class FormJogadores

    ''' <summary>
    ''' The player currently loaded. carregar replaces it, gravar writes into it, and
    ''' txtCodigo_Leave compares its Codigo with the code box.
    ''' </summary>
    Private item As New Class_RstJogador
#Region "Empty Grid"
    ''' <summary>
    ''' Drawn centred in the size grid by gc_gvTamanhos_CustomDrawEmptyForeground when the grid has
    ''' no rows.
    ''' </summary>
    Private msg_empty_grid_formula As String = "Equipa de jogador sem equipamentos ou equipamentos ativos."
#End Region
#Region "Validações"

    ''' <summary>
    ''' Returns True when the close may go ahead: either nothing is pending (btnGuardar disabled) or
    ''' the user answers Yes. Any other answer returns False.
    ''' </summary>
    Private Function validaDadosPorGravar() As Boolean
        Dim res As Boolean = True
        If btnGuardar.Enabled Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?", vbYesNo) <> MsgBoxResult.Yes Then res = False
        End If
        Return res
    End Function
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Builds a Class_RstJogador from the code and copies its fields into the controls, leaving the
    ''' form marked as having nothing to save.
    ''' </summary>
    Private Sub carregar(codigo As String)

        item = New Class_RstJogador(codigo)
        txtCodigo.Text = item.Codigo
        txtNome.Text = item.Nome
        Dim equipaAnterior As String = CType(glueEquipa.EditValue, String)
        If Not String.IsNullOrWhiteSpace(item.Cod_Equipa) Then
            glueEquipa.EditValue = item.Cod_Equipa
        End If
        If Not String.IsNullOrWhiteSpace(equipaAnterior) AndAlso equipaAnterior = CType(glueEquipa.EditValue, String) Then
            CarregarGrelhaTamanhos()
        End If

        txtNomeCamisola.Text = item.Nome_Camisola
        txtNumeroCamisola.Text = item.Numero_Camisola
        chkGuardaRedes.Checked = item.Guarda_Redes
        chkInativo.Checked = item.Inativo

        If String.IsNullOrWhiteSpace(item.Codigo) Then
            Me.Text = "JOGADOR"
        Else
            Me.Text = "JOGADOR (" & item.Codigo & ")"
        End If

        txtCodigo.Focus()

        ' Done last because filling the text boxes above raises txts_TextChanged, which enables
        ' btnGuardar. Without this reset, every load would look like unsaved data.
        btnGuardar.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies the controls into item, merges the size grid into item.Tamanhos by family and saves.
    ''' On failure btnGuardar stays enabled, and btnGuardar_ItemClick relies on that.
    ''' </summary>
    Private Sub gravar()
        Try
            item.Codigo = txtCodigo.Text
            item.Nome = txtNome.Text
            item.Cod_Equipa = CType(glueEquipa.EditValue, String)
            item.Nome_Camisola = txtNomeCamisola.Text
            item.Numero_Camisola = txtNumeroCamisola.Text
            item.Guarda_Redes = chkGuardaRedes.Checked
            item.Inativo = chkInativo.Checked


            'Tratamento dos tamanhos
            Dim qtd_Registos As Integer = (gc_gvTamanhos.DataRowCount - 1)
            Dim codigo_Familia As String
            Dim codigo As String
            Dim descricao As String
            Dim brkFamilia As Boolean

            ' Walks every data row of the size grid, one family per row.
            For i As Integer = 0 To qtd_Registos

                codigo_Familia = gc_gvTamanhos.GetRowCellValue(i, "col_cod_familia")
                ' DBNull cells become empty strings so the size entries never hold DBNull.
                codigo = If(IsDBNull(gc_gvTamanhos.GetRowCellValue(i, "col_cod_tamanho")), String.Empty, gc_gvTamanhos.GetRowCellValue(i, "col_cod_tamanho"))
                descricao = If(IsDBNull(gc_gvTamanhos.GetRowCellValue(i, "col_desc_tamanho")), String.Empty, gc_gvTamanhos.GetRowCellValue(i, "col_desc_tamanho"))
                'Verifica se família já existe
                brkFamilia = False

                ' An entry already present for the same family is updated in place, so each family
                ' in the grid leads to one entry. Entries for families absent from the grid are
                ' left untouched.
                For Each tmnhs_a In item.Tamanhos
                    If tmnhs_a.CodFamilia = codigo_Familia Then
                        brkFamilia = True
                        tmnhs_a.Codigo = codigo
                        tmnhs_a.Descricao = descricao
                        tmnhs_a.UserAlteracao = Class_RstGlobais.GlobalUtilizador

                        Exit For
                    End If
                Next

                ' No entry for this family yet, so a new one is added with both the registering
                ' and the altering user set to the current user.
                If Not brkFamilia Then
                    Dim novoTamanho As New Class_RstJogador.tamanho
                    novoTamanho.CodJogador = item.Codigo
                    novoTamanho.CodFamilia = codigo_Familia
                    novoTamanho.Codigo = codigo
                    novoTamanho.Descricao = descricao
                    novoTamanho.UserRegisto = Class_RstGlobais.GlobalUtilizador
                    novoTamanho.UserAlteracao = Class_RstGlobais.GlobalUtilizador
                    item.Tamanhos.Add(novoTamanho)
                End If

            Next

            ' On success the list and the form reload from storage using the saved code, which
            ' also disables btnGuardar again.
            If item.gravar() Then
                btnGuardar.Enabled = False
                CarregarLista()
                carregar(item.Codigo)
            Else
                MsgBox(item.message, vbCritical)
            End If

        Catch ex As Exception
            ' An exception is only reported, and btnGuardar keeps its state, so the caller sees it
            ' as a failed save.
            MsgBox("ERROR: " & ex.Message, vbCritical)
        End Try

    End Sub

#End Region
#Region "Eventos TXT"
    ''' <summary>
    ''' Enter loads the typed code at once and moves the user on to the name.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            carregar(txtCodigo.Text)
            txtNome.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the code box reloads only when the text differs from the loaded player. Reloading
    ''' the same code would overwrite fields the user has just edited.
    ''' </summary>
    Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave

        If item Is Nothing Then Exit Sub
        If txtCodigo.Text <> item.Codigo Then
            carregar(txtCodigo.Text)
        End If

    End Sub

    ''' <summary>
    ''' One handler for every editable field, so any edit can enable saving.
    ''' </summary>
    Private Sub txts_TextChanged(sender As Object, e As EventArgs) Handles txtNome.TextChanged, txtNomeCamisola.TextChanged, txtNumeroCamisola.TextChanged, chkGuardaRedes.CheckedChanged, chkInativo.CheckedChanged, glueEquipa.EditValueChanged
        'Detectar sempre qualquer edição para activar a gravação.
        trataBotaoGuardar()
        ' The size group is enabled once both name and shirt name are filled. It is never disabled
        ' here.
        If Not String.IsNullOrWhiteSpace(CType(txtNome.EditValue, String)) Then
            If Not String.IsNullOrWhiteSpace(CType(txtNomeCamisola.EditValue, String)) Then
                gbTamanho.Enabled = True
            End If
        End If

        ' A team change enables all editors, loads that team's size families, assigns a new code
        ' only when the code box is empty, and then reloads the player list and the size grid for
        ' the team.
        If sender Is glueEquipa Then
            txtNome.Enabled = True
            txtNomeCamisola.Enabled = True
            txtNumeroCamisola.Enabled = True
            chkGuardaRedes.Enabled = True
            chkInativo.Enabled = True
            gbTamanho.Enabled = True
            carregarFamilia()

            If String.IsNullOrWhiteSpace(CType(txtCodigo.EditValue, String)) Then
                txtCodigo.EditValue = Class_RstJogador.getCodigo
            End If

            CarregarLista()
            CarregarGrelhaTamanhos()
        End If

        'Acerta o nome da camisola para o nome do jogador.
        If sender Is txtNome Then
            ' Overwrites any custom shirt name whenever the name changes. The assignment re-enters
            ' this handler with txtNomeCamisola as sender, which only rechecks the save button and
            ' the size group.
            txtNomeCamisola.EditValue = txtNome.EditValue
        End If


    End Sub

    ''' <summary>
    ''' The family lookup offers only the families that getFamiliaPorEquipa returns for the selected
    ''' team.
    ''' </summary>
    Private Sub carregarFamilia()

        'Carrega as famílias de tamanhos da equipa selecionada.
        Dim equipa As String = CType(glueEquipa.EditValue, String)
        glueFamilia.Properties.DataSource = Class_RstEquipa.getFamiliaPorEquipa(equipa)
        Class_RstGlobais.TratarGlue(glueFamilia, "col_desc_familia", "col_cod_familia",
                        New Dictionary(Of String, String) From {
                          {"col_cod_familia", "Código"},
                          {"col_desc_familia", "Descrição"}})


    End Sub

    ''' <summary>
    ''' Enables saving only while there is a code. It never disables; carregar and a successful
    ''' gravar do that.
    ''' </summary>
    Private Sub trataBotaoGuardar()
        If Not String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            btnGuardar.Enabled = True
        End If
    End Sub

#End Region
#Region "Eventos Form"
    ''' <summary>
    ''' The team lookup is filled before carregar, so the player's team can be assigned to a
    ''' populated lookup.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()
        CarregarGlues()

        ' Add qualquer inicialização após a chamada InitializeComponent().
        carregar("")

    End Sub

    ''' <summary>
    ''' codEquipa is applied after the player loads, so it overrides the player's own team.
    ''' Assigning it raises EditValueChanged, which enables editing and reloads the list and the
    ''' grid.
    ''' </summary>
    Public Sub New(codigo As String, Optional codEquipa As String = "")

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()
        CarregarGlues()

        ' Add qualquer inicialização após a chamada InitializeComponent().
        carregar(codigo)

        If Not String.IsNullOrWhiteSpace(codEquipa) Then
            Me.glueEquipa.EditValue = codEquipa
        End If


    End Sub

    Private Sub CarregarGlues()

        CarregarGlueEquipa()

    End Sub

    ''' <summary>
    ''' Fills the player list, and with it the navigation codes, once the form loads.
    ''' </summary>
    Private Sub FormJogadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarLista()
    End Sub

#Region "FormPrincipal"
    ''' <summary>
    ''' Passes this form's hash code and new caption to FormRst0Principal.RenomearSeparador whenever
    ''' the caption changes, including the changes made in carregar.
    ''' </summary>
    Private Sub FormModelos_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        FormRst0Principal.RenomearSeparador(Me.GetHashCode, Me.Text)
    End Sub
    Private Sub FormModelos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close, including one started by the MDI parent, goes ahead only if nothing is
        ' pending or the user agrees to discard.
        If Not validaDadosPorGravar() Then
            e.Cancel = True
        End If
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Rebuilds the size grid from getViewTamanhos for the code in the text box and the selected
    ''' team, so it reflects what is stored, not what is still unsaved in item.
    ''' </summary>
    Private Sub CarregarGrelhaTamanhos()

        Dim codJogador As String = txtCodigo.Text
        Dim codEquipa As String = CType(glueEquipa.EditValue, String)
        gcTamanhos.DataSource = Class_RstJogador.tamanho.getViewTamanhos(codJogador, codEquipa)

        ' If the returned table lacks one of these columns, the lookup throws and the remaining
        ' caption and visibility settings are skipped without notice.
        Try
            gc_gvTamanhos.Columns("col_desc_familia").Caption = "Descrição Família"
            gc_gvTamanhos.Columns("col_desc_tamanho").Caption = "Descrição Tamanho"

            gc_gvTamanhos.Columns("col_cod_familia").Visible = False
            gc_gvTamanhos.Columns("col_cod_tamanho").Visible = False
        Catch ex As Exception

        End Try

        gc_gvTamanhos.BestFitColumns()
        ' Editing in the size group box is allowed once a grid has been loaded.
        GroupControl1.Enabled = True
        gc_gvTamanhos.FocusInvalidRow()

    End Sub
#Region "Tamanhos"
    ''' <summary>
    ''' Paints msg_empty_grid_formula in the grid's empty area, only when the view has no rows.
    ''' </summary>
    Private Sub gc_gvTamanhos_CustomDrawEmptyForeground(sender As Object, e As CustomDrawEventArgs) Handles gc_gvTamanhos.CustomDrawEmptyForeground
        Dim view As GridView = TryCast(sender, GridView)
        If view.RowCount <> 0 Then
            Return
        End If

        Dim drawFormat As New StringFormat()
        drawFormat.LineAlignment = StringAlignment.Center
        ' Both alignments are centred, so the text sits in the middle of the bounds both ways.
        drawFormat.Alignment = drawFormat.LineAlignment
        e.Graphics.DrawString(msg_empty_grid_formula, e.Appearance.Font, SystemBrushes.ControlDark, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height), drawFormat)
    End Sub

    Private Sub gc_gvTamanhos_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gc_gvTamanhos.CellValueChanged
        ' Negative handles are not data rows, so only edits to real rows enable saving.
        If e.RowHandle < 0 Then Exit Sub
        trataBotaoGuardar()
    End Sub

    Private Sub btnNovoTamanho_Click(sender As Object, e As EventArgs)
        glueFamilia.EditValue = String.Empty
        glueTamanho.EditValue = String.Empty
    End Sub

    ''' <summary>
    ''' Loads the size choices for the focused family. The family's Grelha selects which size grid
    ''' getGrelhaTam returns, with "Código" as value and "Descrição" as display.
    ''' </summary>
    Private Sub gluevFamilia_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gluevFamilia.FocusedRowChanged

        If e.FocusedRowHandle < 0 Then Exit Sub
        Dim codFamilia As String = CType(glueFamilia.EditValue, String)
        Dim modelo As New Class_RstFamilia(codFamilia)
        glueTamanho.Properties.DataSource = Class_RstFamilia.getGrelhaTam(modelo.Grelha)
        Class_RstGlobais.TratarGlue(glueTamanho, "Descrição", "Código",
                         New Dictionary(Of String, String) From {
                           {"Código", "Código"},
                           {"Descrição", "Descrição"}})

    End Sub

    ''' <summary>
    ''' Adds or replaces the grid row for the chosen family. For example, with a row F1/M, choosing
    ''' F1 and L rewrites that row, while choosing F2 and S appends a new row. Changes reach storage
    ''' only through gravar.
    ''' </summary>
    Private Sub btnAlterarTamanho_Click(sender As Object, e As EventArgs) Handles btnAlterarTamanho.Click

        'Get Familia
        Dim cod_Familia As String = glueFamilia.EditValue
        Dim nome_Familia As String = glueFamilia.Properties.GetDisplayText(cod_Familia)
        Dim cod_Tamanho As String = glueTamanho.EditValue
        Dim nome_Tamanho As String = glueTamanho.Properties.GetDisplayText(cod_Tamanho)
        Dim gr_Source = CType(gcTamanhos.DataSource, DataTable)

        ' A new row is created up front, but it is added only when no row matches the family. A
        ' match replaces the variable with the existing row.
        Dim row As DataRow = gr_Source.NewRow
        Dim row_exists As Boolean = False

        ' A missing family or size is flagged in light coral and the step stops there. A filled
        ' value clears any earlier flag.
        If String.IsNullOrWhiteSpace(cod_Familia) Then
            glueFamilia.BackColor = Color.LightCoral
            Exit Sub
        Else
            glueFamilia.ResetBackColor()
        End If

        If String.IsNullOrWhiteSpace(cod_Tamanho) Then
            glueTamanho.BackColor = Color.LightCoral
            Exit Sub
        Else
            glueTamanho.ResetBackColor()
        End If

        'Procura linha com a mesma familia
        For i As Integer = 0 To gc_gvTamanhos.RowCount - 1
            Dim r_familia As String = gc_gvTamanhos.GetRowCellValue(i, "col_cod_familia")
            If r_familia = cod_Familia Then
                row = gc_gvTamanhos.GetDataRow(i)
                'Já existe. Alterar apenas o Tamanho
                row.Item("col_cod_tamanho") = cod_Tamanho
                row.Item("col_desc_tamanho") = nome_Tamanho
                row_exists = True
                Exit For
            End If
        Next

        'Se a linha for encontrada posso apenas adicionar a mesma e dar AceptChanges
        If row_exists Then
            ' Commits the edited values on the existing DataRow.
            row.AcceptChanges()
        Else
            'linha nova. Criar linha
            row.Item("col_cod_familia") = cod_Familia
            row.Item("col_desc_familia") = nome_Familia
            row.Item("col_cod_tamanho") = cod_Tamanho
            row.Item("col_desc_tamanho") = nome_Tamanho
            ' Appended to the table bound to gcTamanhos, so the new row shows in the grid at once.
            gr_Source.Rows.Add(row)
        End If

        ' Enabled directly rather than through trataBotaoGuardar, so a size change counts as
        ' pending even when the code box is empty.
        btnGuardar.Enabled = True

        ' Clearing both lookups readies them for the next family and size pair.
        glueFamilia.EditValue = String.Empty
        glueTamanho.EditValue = String.Empty
        gc_gvTamanhos.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Reloads the size choices whenever the family changes, including changes made by code from
    ''' gc_gvTamanhos_FocusedRowChanged and by the clears after an add.
    ''' </summary>
    Private Sub glueFamilia_EditValueChanged(sender As Object, e As EventArgs) Handles glueFamilia.EditValueChanged

        'Carrega o tamanho de acordo com a grelha da família.
        Dim codFamilia As String = CType(glueFamilia.EditValue, String)
        Dim modelo As New Class_RstFamilia(codFamilia)

        glueTamanho.Properties.DataSource = Class_RstFamilia.getGrelhaTam(modelo.Grelha)
        glueTamanho.Properties.DisplayMember = "Descrição"
        glueTamanho.Properties.ValueMember = "Código"
        glueTamanho.Properties.PopulateViewColumns()


    End Sub
#End Region
#Region "Navegação"
    ''' <summary>
    ''' The player codes in the list's row order, rebuilt by CarregarLista. The navigation buttons
    ''' move by position in this list.
    ''' </summary>
    Private lst_navigation As New List(Of String)

    ''' <summary>
    ''' With an empty code, this jumps to the last player. On the first player it does nothing.
    ''' Otherwise it loads the code just before the current one, so for A, B, C with C loaded, it
    ''' loads B. A code not in the list does nothing.
    ''' </summary>
    Private Sub btnAnterior_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnterior.ItemClick

        If lst_navigation.Count = 0 Then Exit Sub

        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            carregar(lst_navigation.Item(lst_navigation.Count - 1))
            Exit Sub
        End If

        If txtCodigo.Text <> lst_navigation.Item(0) Then
            For a As Integer = 0 To lst_navigation.Count - 1
                If txtCodigo.Text = lst_navigation.Item(a) Then
                    carregar(lst_navigation.Item(a - 1))
                    Exit For
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' The mirror of btnAnterior: an empty code goes to the first player, the last player stays
    ''' put, and otherwise the following code loads. For A, B, C with A loaded, it loads B.
    ''' </summary>
    Private Sub btnSeguinte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeguinte.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub

        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            carregar(lst_navigation.Item(0))
            Exit Sub
        End If

        If txtCodigo.Text <> lst_navigation.Item(lst_navigation.Count - 1) Then
            For a As Integer = 0 To lst_navigation.Count - 1
                If txtCodigo.Text = lst_navigation.Item(a) Then
                    carregar(lst_navigation.Item(a + 1))
                    Exit For
                End If
            Next

        End If

    End Sub
    Private Sub btnPrimeiro_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrimeiro.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation.Item(0))
    End Sub

    Private Sub btnUltimo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUltimo.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation.Item(lst_navigation.Count - 1))
    End Sub
#End Region
#Region "Barra de Ferramentas"

    ''' <summary>
    ''' Both branches clear the form and assign a fresh code. Without a team, the editors are also
    ''' disabled until one is chosen.
    ''' </summary>
    Private Sub btnNovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNovo.ItemClick
        If Not String.IsNullOrWhiteSpace(CType(glueEquipa.EditValue, String)) Then
            carregar("")
            glueFamilia.EditValue = Nothing
            glueTamanho.EditValue = Nothing
            CarregarGrelhaTamanhos()
            ' Assigned after carregar, because carregar writes the loaded (blank) code into the
            ' box. txtCodigo is not wired to txts_TextChanged, so this does not enable saving.
            txtCodigo.EditValue = Class_RstJogador.getCodigo
        Else
            txtNome.Enabled = False
            txtNomeCamisola.Enabled = False
            txtNumeroCamisola.Enabled = False
            chkGuardaRedes.Enabled = False
            gbTamanho.Enabled = False
            chkInativo.Enabled = False
            carregar("")
            glueFamilia.EditValue = Nothing
            glueTamanho.EditValue = Nothing
            CarregarGrelhaTamanhos()
            txtCodigo.EditValue = Class_RstJogador.getCodigo
        End If
    End Sub

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick
        ' After a successful save, the form moves to a blank player with a fresh code from getCodigo and
        ' keeps the selected team.
        gravar()
        ' gravar leaves btnGuardar enabled on a failed save or an exception, so the form keeps the
        ' user's data in that case.
        If btnGuardar.Enabled Then Exit Sub

        If Not String.IsNullOrWhiteSpace(CType(glueEquipa.EditValue, String)) Then
            carregar("")
            glueFamilia.EditValue = Nothing
            glueTamanho.EditValue = Nothing
            CarregarGrelhaTamanhos()
            txtCodigo.EditValue = Class_RstJogador.getCodigo
        Else
            txtNome.Enabled = False
            txtNomeCamisola.Enabled = False
            txtNumeroCamisola.Enabled = False
            chkGuardaRedes.Enabled = False
            gbTamanho.Enabled = False
            chkInativo.Enabled = False
            carregar("")
            glueFamilia.EditValue = Nothing
            glueTamanho.EditValue = Nothing
            CarregarGrelhaTamanhos()
            txtCodigo.EditValue = Class_RstJogador.getCodigo
        End If


    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        ' Goes through FormClosing, so pending changes still prompt.
        Me.Close()
    End Sub
#End Region
#Region "Equipas"
    ''' <summary>
    ''' Opens the team form for the current team as a sibling child of the same MDI parent.
    ''' </summary>
    Private Sub LblEquipa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblEquipa.Click

        'Com novas funcionalidades no form, é melhor tratar como um form normal.

        Dim frmEquipa As New FormEquipas(CType(glueEquipa.EditValue, String))
        With frmEquipa
            .MdiParent = Me.MdiParent
            .Show()
            .BringToFront()
        End With

    End Sub
    ''' <summary>
    ''' Rebuilds the team popup columns with contains-style auto filters on code and name and a
    ''' check box editor for Inativo.
    ''' </summary>
    Private Sub CarregarGluevEquipa()
        'Carrega grelha que se apresenta ao clique na Glue
        gluevEquipa.Columns.Clear()
        Dim col = gluevEquipa.Columns.AddVisible("Codigo", "Código")
        col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
        Dim col1 = gluevEquipa.Columns.AddVisible("Nome", "Nome")
        col1.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
        Dim col2 = gluevEquipa.Columns.AddVisible("Inativo", "Inativo")
        col2.ColumnEdit = New RepositoryItemCheckEdit()
    End Sub

    ''' <summary>
    ''' Reloads every team and shows "Nome" while storing "Código" as the value, then filters the
    ''' popup to active teams.
    ''' </summary>
    Private Sub CarregarGlueEquipa()
        'Carrega a Glue onde aparece o valor
        glueEquipa.Properties.DataSource = Class_RstEquipa.getLista(False)
        Class_RstGlobais.TratarGlue(glueEquipa, "Nome", "Código",
                                   New Dictionary(Of String, String) From {
                                       {"Código", "Código"},
                                       {"Nome", "Descrição"},
                                       {"Inativo", "Inativo"}
                                   })

        'Filtra inativos
        gluevEquipa.ActiveFilterString = "Inativo = False"
    End Sub

    ''' <summary>
    ''' The team list is refetched each time the popup opens, so teams changed in another form, such
    ''' as the one LblEquipa opens, appear.
    ''' </summary>
    Private Sub glueEquipa_QueryPopUp(sender As Object, e As ComponentModel.CancelEventArgs) Handles glueEquipa.QueryPopUp
        CarregarGlueEquipa()
    End Sub
    ''' <summary>
    ''' Button 0 clears the team. Clearing raises EditValueChanged, which enables every editor, so
    ''' the disabling has to come after the clear.
    ''' </summary>
    Private Sub glueEquipa_Properties_ButtonClick(sender As GridLookUpEdit, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueEquipa.Properties.ButtonClick

        If e.Button.Index = 0 Then
            sender.EditValue = Nothing
            txtNome.Enabled = False
            txtNomeCamisola.Enabled = False
            txtNumeroCamisola.Enabled = False
            chkGuardaRedes.Enabled = False
            gbTamanho.Enabled = False
            chkInativo.Enabled = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Loads the selected team's players, hides inactive ones through the filter, and then rebuilds
    ''' lst_navigation from the rows left.
    ''' </summary>
    Private Sub CarregarLista()

        Dim codEquipa As String = CType(glueEquipa.EditValue, String)

        gcLista.DataSource = Class_RstJogador.getViewLista(codEquipa)
        gc_gvLista.ActiveFilterString = "[col_inativo] = False"

        gc_gvLista.Columns("col_codigo").Caption = "Código"
        gc_gvLista.Columns("col_nome").Caption = "Nome"
        gc_gvLista.Columns("col_codigo_equipa").Caption = "Cód. Equipa"
        gc_gvLista.Columns("col_inativo").Caption = "Inativo"

        gc_gvLista.ActiveFilterString = "[col_inativo] = False"
        gc_gvLista.BestFitColumns()

        ' DataRowCount counts only the rows that pass the filter, so navigation skips inactive
        ' players. Each code is taken from the view's first column.
        lst_navigation.Clear()
        For a As Integer = 0 To gc_gvLista.DataRowCount - 1
            lst_navigation.Add(gc_gvLista.GetRowCellValue(a, gc_gvLista.Columns(0)))
        Next

    End Sub

    ''' <summary>
    ''' Refreshes both the list and the size grid from storage.
    ''' </summary>
    Private Sub btnAtualizar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAtualizar.ItemClick
        CarregarLista()
        CarregarGrelhaTamanhos()
    End Sub

    ''' <summary>
    ''' Copies the focused size row into the two lookups for editing with btnAlterarTamanho. Family
    ''' is set first so its change handler loads that family's sizes before the size is assigned.
    ''' </summary>
    Private Sub gc_gvTamanhos_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gc_gvTamanhos.FocusedRowChanged

        Dim rowclick As Integer = e.FocusedRowHandle
        glueFamilia.EditValue = gc_gvTamanhos.GetRowCellValue(rowclick, "col_cod_familia")
        glueTamanho.EditValue = gc_gvTamanhos.GetRowCellValue(rowclick, "col_cod_tamanho")

    End Sub


    ''' <summary>
    ''' Loads the clicked player unless it is already loaded, enables editing and reloads the size
    ''' grid even when carregar already did.
    ''' </summary>
    Private Sub gc_gvLista_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gc_gvLista.RowCellClick
        Dim codigo As String = gc_gvLista.GetRowCellValue(e.RowHandle, gc_gvLista.Columns("col_codigo"))
        If codigo <> txtCodigo.Text Then carregar(codigo)
        txtNome.Enabled = True
        txtNomeCamisola.Enabled = True
        txtNumeroCamisola.Enabled = True
        chkGuardaRedes.Enabled = True
        gbTamanho.Enabled = True
        chkInativo.Enabled = True
        CarregarGrelhaTamanhos()
    End Sub

    ''' <summary>
    ''' Inactive rows show grey and struck through. A focused inactive row first takes the
    ''' focused-row appearance so it still looks selected, and HighPriority makes these settings
    ''' win.
    ''' </summary>
    Private Sub gc_gvLista_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvLista.RowStyle
        Dim inativo As Boolean = gc_gvLista.GetRowCellValue(e.RowHandle, gc_gvLista.Columns("col_inativo"))
        If inativo Then
            If gc_gvLista.FocusedRowHandle = e.RowHandle Then
                e.Appearance.Assign(gc_gvLista.Appearance.FocusedRow)
            End If
            e.Appearance.ForeColor = Color.Gray
            e.Appearance.FontStyleDelta = FontStyle.Strikeout
            e.HighPriority = True
        End If
    End Sub

    Private Sub btnJogadoresSerie_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnJogadoresSerie.ItemClick
        Dim ofrm As New FormAdicionarJogadoresEmSerie()
        ' Modal, so this form waits until the series form closes.
        ofrm.ShowDialog()
    End Sub

    Private Sub btnImportJogadores_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnImportJogadores.ItemClick
        Dim codigoEquipa As String = CType(glueEquipa.EditValue, String)
        Dim importJogadoresForm As New FormImportJogadores()
        ' The team is passed only when one is set and its value is not the text "False".
        If Not String.IsNullOrWhiteSpace(codigoEquipa) And codigoEquipa <> "False" Then importJogadoresForm.CodEquipa = codigoEquipa
        importJogadoresForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Marks inactive teams in the popup the same way inactive players are marked in the list.
    ''' </summary>
    Private Sub gluevEquipa_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gluevEquipa.RowStyle
        Dim view As GridView = CType(sender, GridView)
        Dim inativo As Boolean = view.GetRowCellValue(e.RowHandle, "Inativo")
        If (inativo) Then
            e.Appearance.ForeColor = Color.Gray
            e.Appearance.FontStyleDelta = FontStyle.Strikeout
            e.HighPriority = True
        End If
    End Sub

    ''' <summary>
    ''' Refuses an inactive team only when the user picks it. Changes made while the lookup has no
    ''' focus, and clears to Nothing, pass unchecked.
    ''' </summary>
    Private Sub glueEquipa_EditValueChanging(sender As Object, e As Controls.ChangingEventArgs) Handles glueEquipa.EditValueChanging
        ' Garantir que quando é mudado o valor do Glue pela User
        Dim look As GridLookUpEdit = CType(sender, GridLookUpEdit)

        ' Impedir que faça override ao glue look up na inicialização dos dados
        If (Not look.ContainsFocus OrElse e.NewValue Is Nothing) Then
            Exit Sub
        End If

        ' Buscar o valor de acordo com o Index Value
        Dim rowView As DataRowView = CType(look.Properties.GetRowByKeyValue(e.NewValue), DataRowView)
        Dim inativo As Boolean = CType(rowView("Inativo"), Boolean)

        ' Impedir a change do valor se estiver inativo
        If inativo Then
            MsgBox("Não é possível selecionar valor inativo.", MsgBoxStyle.Exclamation, "BE TRACE")
            e.Cancel = True
        End If
    End Sub
End Class

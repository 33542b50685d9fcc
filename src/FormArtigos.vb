' Lets the user pick a team and then one of that team's equipment sets, and collects article lines
' for them. Choosing an equipment set loads the size grid, the line grid, the player lookup and
' the family lookup, and enables saving. Saving commits the grid editor and checks that every row
' with a player code has a size. It then calls gravarArtigosERP, sets Estado to OK and closes. On
' an OK close, FormClosing turns each row of gc_gvLinhas into an encomenda.modelo and appends it
' to LstArtigos, which the caller reads after the form has closed.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.ButtonEdit

Partial Public Class FormArtigos
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents lblFamilia As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNrJogador As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNomeJogador As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCodjogador As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueFamilia As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevFamilia As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtQtd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescCor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescModelo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtModelo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNrJogador As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNomeJogador As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glueTamanho As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevTamanho As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAdicionarLinha As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNovoIdEquipamento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblIdEquipamento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIdEquipamentos As DevExpress.XtraEditors.LabelControl

    Dim _Equipa As String    'Pode não ser a chave sequencial
    Public Property Equipa() As String
        Get
            Return _Equipa
        End Get
        Set(ByVal value As String)
            _Equipa = value
            ' Assigning the lookup raises glueEquipa_EditValueChanging and
            ' glueEquipa_EditValueChanged. A different team therefore clears glueEquipamento and
            ' reloads the equipment list. The getter still returns the stored field, not the
            ' lookup's current value.
            glueEquipa.EditValue = value
        End Set
    End Property

    Dim _Equipamento As String    'Pode não ser a chave sequencial
    Public Property Equipamento() As String
        Get
            Return _Equipamento
        End Get
        Set(ByVal value As String)
            _Equipamento = value
            ' Raises glueEquipamento_EditValueChanged, which loads the grids and enables saving.
            ' Callers must set Equipa before Equipamento, because a later change of team clears
            ' this lookup again through glueEquipa_EditValueChanging.
            glueEquipamento.EditValue = value
        End Set
    End Property


    ''' <summary>
    ''' Starts as Cancel, and only a successful save sets it to OK. FormClosing reads it to decide
    ''' whether to build LstArtigos or to treat the close as a discard.
    ''' </summary>
    Dim _Estado As DialogResult = System.Windows.Forms.DialogResult.Cancel
    Public Property Estado() As DialogResult
        Get
            Return _Estado
        End Get
        Set(ByVal value As DialogResult)
            _Estado = value
        End Set
    End Property

#Region "Novo Layout"

    ''' <summary>
    ''' Takes an enabled btnGuardar to mean unsaved data. btnGuardar is enabled as soon as an
    ''' equipment set is chosen, so the prompt appears even when nothing was edited. Returns False
    ''' when the user answers No. On Yes it empties LstArtigos, so the caller receives no articles.
    ''' </summary>
    Private Function validaDadosPorGravar() As Boolean
        If btnGuardar.Enabled = True Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Return False
            Else
                LstArtigos.Clear()
            End If
        End If
        Return True
    End Function

    Public Sub New()

        InitializeComponent()
        ' Only the team lookup is filled here; the equipment lookup is filled once a team is
        ' selected.
        CarregarGlues()
    End Sub

    Private Sub CarregarGlues()
        CarregarGlueEquipa()
    End Sub

    ''' <summary>
    ''' The main form identifies this form's tab by its hash code, so every title change is passed
    ''' on together with that hash.
    ''' </summary>
    Private Sub FormArtigos_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        'RENOMEAR SEPARADOR
        FormRst0Principal.RenomearSeparador(Me.GetHashCode, Me.Text)
    End Sub

    ''' <summary>
    ''' Filled only in FormClosing when Estado is OK; emptied when the user confirms leaving without
    ''' saving.
    ''' </summary>
    Public LstArtigos As New List(Of FormEncomendas.encomenda.modelo)

    Private Sub FormArtigos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Estado = System.Windows.Forms.DialogResult.OK Then

        Else
            ' Outside the OK path, a close started by the MDI parent is cancelled without any
            ' prompt, so this child stays open.
            If e.CloseReason = CloseReason.MdiFormClosing Then
                e.Cancel = True
                Exit Sub
            End If

            If validaDadosPorGravar() = False Then
                e.Cancel = True
                Exit Sub
            End If
            ' The non-OK path returns here, so LstArtigos is never filled unless the form was
            ' saved.
            Exit Sub
        End If

        ' One encomenda.modelo per grid row. The team and equipment codes come from the two
        ' lookups, so they are the same on every row.
        For i = 0 To gc_gvLinhas.RowCount - 1
            Dim obj As New FormEncomendas.encomenda.modelo
            With obj
                .Equipa_Codigo = glueEquipa.EditValue
                .Equipamento_Codigo = glueEquipamento.EditValue
                .Jogador_Codigo = gc_gvLinhas.GetRowCellValue(i, "col_jogador_codigo")
                .Jogador_Nome = gc_gvLinhas.GetRowCellValue(i, "col_jogador_nome")
                .Jogador_Nome_Camisola = gc_gvLinhas.GetRowCellValue(i, "col_jogador_nome_camisola")
                .Jogador_Numero = gc_gvLinhas.GetRowCellValue(i, "col_jogador_nr")
                .Jogador_GR = gc_gvLinhas.GetRowCellValue(i, "col_jogador_gr")
                .Modelo_Codigo = gc_gvLinhas.GetRowCellValue(i, "col_modelo")
                .Modelo_Descricao = gc_gvLinhas.GetRowCellValue(i, "col_modelo_descricao")
                .Modelo_Familia = gc_gvLinhas.GetRowCellValue(i, "col_familia")
                .Modelo_Cor_Codigo = gc_gvLinhas.GetRowCellValue(i, "col_cor")
                .Modelo_Cor_Descricao = gc_gvLinhas.GetRowCellValue(i, "col_cor_descricao")
                .Tamanho_Codigo = gc_gvLinhas.GetRowCellValue(i, "col_tamanho")
                ' The code is read from the cell value and the description from the cell's display
                ' text. The quantity below is likewise taken as the displayed text.
                .Tamanho_Descricao = gc_gvLinhas.GetRowCellDisplayText(i, "col_tamanho")
                .Quantidade = gc_gvLinhas.GetRowCellDisplayText(i, "col_quantidade")
                ' Joins model, colour and size with dots. For example, model "M1", colour "02" and
                ' size "L" give "M1.02.L", and a missing colour gives "M1..L".
                .Artigo_Codigo = .Modelo_Codigo & "." & .Modelo_Cor_Codigo & "." & .Tamanho_Codigo

            End With
            LstArtigos.Add(obj)
        Next
    End Sub


    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick

        ' Commits any cell still being edited, so ValidarLinhas and UpdateCurrentRow see the typed
        ' value.
        gc_gvLinhas.PostEditor()

        Dim linhasValidas As Boolean = ValidarLinhas()

        If linhasValidas Then
            ' If the current row fails the grid's own validation, nothing else happens: no save,
            ' no message, and the form stays open.
            If gc_gvLinhas.UpdateCurrentRow Then
                ' A failed ERP write leaves Estado unchanged and the form open.
                If Not gravarArtigosERP() Then
                    Exit Sub
                End If


                ' Must be set before Close so FormClosing takes the OK path and builds LstArtigos.
                Estado = DialogResult.OK
                Me.Close()
            End If
        Else
            MsgBox("Está tentando adicionar artigos sem tamanho por favor introduza um tamanho para os artigos em causa.", MsgBoxStyle.Information, "BE TRACE")
        End If

    End Sub

    ''' <summary>
    ''' A row fails only when it has a player code and a blank size; rows without a player code pass
    ''' whatever their size. For example, code "J7" with size "" returns False at once, while an
    ''' empty code with an empty size is accepted.
    ''' </summary>
    Private Function ValidarLinhas() As Boolean

        'validar se tem linhas sem tamanho...
        For i = 0 To gc_gvLinhas.RowCount - 1
            Dim codJogador As String = gc_gvLinhas.GetRowCellValue(i, "col_jogador_codigo")
            Dim Tamanho As String = gc_gvLinhas.GetRowCellValue(i, "col_tamanho")

            If (Not String.IsNullOrWhiteSpace(codJogador)) And (String.IsNullOrWhiteSpace(Tamanho)) Then
                Return False
            End If
        Next

        Return True

    End Function

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        ' Leaves Estado as Cancel, so FormClosing prompts when btnGuardar is enabled and otherwise
        ' closes without filling LstArtigos.
        Estado = DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shared by both lookups: button 0 clears the value. Clearing raises the EditValueChanged
    ''' handlers, which blank the description text, and for the equipment lookup they also disable
    ''' saving.
    ''' </summary>
    Private Sub glueEquipa_Properties_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueEquipamento.ButtonClick, glueEquipa.ButtonClick
        If e.Button.Index = 0 Then
            sender.EditValue = Nothing
        End If
    End Sub

    Private Sub LblEquipa_Click(sender As Object, e As EventArgs) Handles LblEquipa.Click
        ' Opens the team form for the current team code as a sibling child of the same MDI parent.
        Dim newMDIChild As Form = New FormEquipas(glueEquipa.EditValue)
        newMDIChild.MdiParent = Me.MdiParent
        newMDIChild.Show()
        newMDIChild.BringToFront()
    End Sub

#Region "Glue Equipa"

    ''' <summary>
    ''' Rebuilds the team view's columns from scratch. Code and name filter by substring, and the
    ''' inactive flag is shown as a check box.
    ''' </summary>
    Private Sub CarregarGluevEquipa()

        gluevEquipa.Columns.Clear()
        Dim col As DevExpress.XtraGrid.Columns.GridColumn

        col = gluevEquipa.Columns.AddField("Codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        col = gluevEquipa.Columns.AddField("Nome")
        col.Caption = "Nome"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        col = gluevEquipa.Columns.AddField("Inativo")
        col.Caption = "Inativo"
        col.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        col.VisibleIndex = 2

    End Sub

    Private Sub CarregarGlueEquipa()
        ' Runs again before every popup, so the list reflects current data. The active filter then
        ' hides inactive teams.
        glueEquipa.Properties.DataSource = Class_RstEquipa.getLista(False)
        glueEquipa.Properties.DisplayMember = "Nome"
        glueEquipa.Properties.ValueMember = "Código"
        gluevEquipa.ActiveFilterString = "Inativo = False"
        gluevEquipa.BestFitColumns()

    End Sub

    Private Sub glueEquipa_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueEquipa.QueryPopUp
        CarregarGlueEquipa()
    End Sub

    Private Sub glueEquipa_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles glueEquipa.EditValueChanging
        ' Equipment sets belong to a team, so any team change drops the chosen equipment before
        ' the new value is applied.
        If Not (e.NewValue = e.OldValue) Then
            glueEquipamento.EditValue = Nothing
        End If
    End Sub

    Private Sub glueEquipa_EditValueChanged(sender As Object, e As EventArgs) Handles glueEquipa.EditValueChanged
        If String.IsNullOrWhiteSpace(glueEquipa.EditValue) Then
            txtEquipa.Text = ""
        Else
            Dim rstEquipa As Class_RstEquipa = New Class_RstEquipa(glueEquipa.EditValue)
            ' Produces text such as "[12] FCX - Clube X" from code 12, abbreviation FCX and name
            ' Clube X.
            txtEquipa.Text = "[" & rstEquipa.Codigo & "] " & rstEquipa.Abreviatura & " - " & rstEquipa.Nome

            CarregarGlueEquipamento()

            ' When the equipment view has exactly one row, that row is selected automatically.
            ' This chains into glueEquipamento_EditValueChanged and loads the grids.
            If gluevEquipamento.RowCount = 1 Then
                glueEquipamento.EditValue = gluevEquipamento.GetRowCellValue(0, "Codigo")
            End If
        End If

    End Sub
#End Region

#Region "Glue Equipamento (Modelo)"

    Private Sub lblEquipamento_Click(sender As Object, e As EventArgs) Handles lblEquipamento.Click
        ' Opens the equipment form for the current equipment code as a sibling MDI child.
        Dim newMDIChild As Form = New FormEquipamentos(glueEquipamento.EditValue, "")
        newMDIChild.MdiParent = Me.MdiParent
        newMDIChild.Show()
        newMDIChild.BringToFront()
    End Sub

    Private Sub CarregarGluevEquipamento()

        ' Clearing first keeps repeated loads from duplicating the columns.
        gluevEquipamento.Columns.Clear()
        Dim col As DevExpress.XtraGrid.Columns.GridColumn

        col = gluevEquipamento.Columns.AddField("Codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        col = gluevEquipamento.Columns.AddField("Nome")
        col.Caption = "Nome"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        col = gluevEquipamento.Columns.AddField("Inativo")
        col.Caption = "Inativo"
        col.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        col.VisibleIndex = 2

    End Sub

    Private Sub CarregarGlueEquipamento()

        CarregarGluevEquipamento()

        Dim dtb As New DataTable
        ' The view's first three columns are renamed by position so they match the view columns
        ' and the DisplayMember and ValueMember set below. Any exception is swallowed; if getView
        ' itself fails, the lookup gets the empty new DataTable.
        Try
            dtb = Class_RstEquipamento.getView(glueEquipa.EditValue)
            dtb.Columns(0).ColumnName = "Codigo"
            dtb.Columns(1).ColumnName = "Nome"
            dtb.Columns(2).ColumnName = "Inativo"
        Catch ex As Exception

        End Try

        glueEquipamento.Properties.DataSource = New System.Windows.Forms.BindingSource(dtb, Nothing)

        glueEquipamento.Properties.DisplayMember = "Nome"
        glueEquipamento.Properties.ValueMember = "Codigo"

        ' Hides inactive equipment in the popup while keeping the rows in the data source.
        gluevEquipamento.ActiveFilterString = "Inativo = False"
        gluevEquipamento.BestFitColumns()

    End Sub

    Private Sub glueEquipamento_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueEquipamento.QueryPopUp
        CarregarGlueEquipamento()

    End Sub

    Private Sub glueEquipamento_EditValueChanged(sender As Object, e As EventArgs) Handles glueEquipamento.EditValueChanged
        ' With no equipment set, saving and the add-equipment group are disabled, so
        ' validaDadosPorGravar will not prompt on close.
        If String.IsNullOrWhiteSpace(glueEquipamento.EditValue) Then
            txtEquipamento.Text = ""
            btnGuardar.Enabled = False
            gbAdicionarEquipamento.Enabled = False
        Else
            Dim rstEquipamento As Class_RstEquipamento = New Class_RstEquipamento(glueEquipamento.EditValue)
            txtEquipamento.Text = "[" & rstEquipamento.Codigo & "] " & rstEquipamento.Descricao



            'CARREGAR A Grelha
            CarregarGrelhaJogadores()

            ' These run after the size grid and before the buttons are enabled. Enabling
            ' btnGuardar here makes any later close without saving ask for confirmation.
            CarregarLinhas()
            CarregarJogadores()
            CarregarFamilias()


            gbAdicionarEquipamento.Enabled = True
            btnGuardar.Enabled = True
            btnNovo.Enabled = True

        End If
    End Sub

#End Region


    Private Sub CarregarFamilias()
        ' The families offered depend on the chosen equipment set. The accented member names must
        ' match the columns returned by getFamiliaPorEquipamento.
        glueFamilia.Properties.DataSource = Class_RstFamilia.getFamiliaPorEquipamento(glueEquipamento.EditValue)
        glueFamilia.Properties.DisplayMember = "Descrição"
        glueFamilia.Properties.ValueMember = "Código"

    End Sub


    'CARREGAR JOGADORES
    Private Sub CarregarJogadores()
        Try

            ' Display and value member are both the code, so the editor shows the player code.
            ' PopulateViewColumns builds the popup columns from whatever the data source contains.
            ' Errors are swallowed and leave the previous data source in place.
            glueCodJogador.Properties.DataSource = Class_RstJogador.getView(glueEquipa.EditValue)
            glueCodJogador.Properties.DisplayMember = "Código"
            glueCodJogador.Properties.ValueMember = "Código"

            glueCodJogador.Properties.PopulateViewColumns()


        Catch ex As Exception

        End Try

    End Sub

    'CARREGAR GRELHA DE TAMANHO DE JOGADORES
    Private Sub CarregarGrelhaJogadores()
        ' Without an equipment set there is nothing to query, and the grid keeps its previous
        ' data.
        If String.IsNullOrWhiteSpace(glueEquipamento.EditValue) Then Exit Sub

        Dim dtb As DataTable = Class_RstJogador.tamanho.getViewTamanhosEquipa(glueEquipa.EditValue, glueEquipamento.EditValue)
        gcTamanhos.DataSource = dtb

        ' Groups the rows by shirt number, and ExpandAllGroups later shows every row. The captions
        ' below rely on the returned DataTable having exactly these field names.
        gc_gvTamanhos.Columns("col_num_camisola").GroupIndex = 0

        gc_gvTamanhos.Columns("col_nome_jogador").Caption = "Nome Jogador"
        gc_gvTamanhos.Columns("col_nome_camisola").Caption = "Nome Camisola"
        gc_gvTamanhos.Columns("col_cod_jogador").Caption = "Código Jogador"
        gc_gvTamanhos.Columns("col_num_camisola").Caption = "Número Jogador"
        gc_gvTamanhos.Columns("col_gr").Caption = "GR"
        gc_gvTamanhos.Columns("col_cod_familia").Caption = "Código Família"
        gc_gvTamanhos.Columns("col_desc_familia").Caption = "Descrição Família"
        gc_gvTamanhos.Columns("col_cod_modelo").Caption = "Código Modelo"
        gc_gvTamanhos.Columns("col_desc_modelo").Caption = "Descrição Modelo"
        gc_gvTamanhos.Columns("col_cod_tamanho").Caption = "Código Tamanho"
        gc_gvTamanhos.Columns("col_desc_tamanho").Caption = "Descrição Tamanho"
        gc_gvTamanhos.Columns("col_cod_cor").Caption = "Código Cor"
        gc_gvTamanhos.Columns("col_desc_cor").Caption = "Descrição Cor"

        gc_gvTamanhos.BestFitColumns()
        gc_gvTamanhos.ExpandAllGroups()

    End Sub

    Private Sub gc_gvTamanhos_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvTamanhos.RowStyle
        ' True.Equals is True only for a Boolean True cell, so DBNull, Nothing and False give no
        ' highlight and no cast error. HighPriority lets the pink background override the grid's
        ' other row appearances.
        Dim bGR As Boolean = True.Equals(gc_gvTamanhos.GetRowCellValue(e.RowHandle, "col_gr"))
        If bGR = True Then
            e.Appearance.BackColor = Color.LightPink
            e.HighPriority = True
        End If
    End Sub

#End Region

End Class

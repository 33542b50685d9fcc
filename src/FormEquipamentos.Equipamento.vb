' Edits one equipment record held in item. carregar builds a Class_RstEquipamento from a code and
' copies it into the header controls and the model grid. gravar copies the controls and every grid
' row back into it and saves. The enabled state of btnGuardar doubles as the unsaved-changes flag:
' edit events set it, carregar and a successful save clear it, and validaDadosPorGravar asks
' before any reload or close throws pending data away. The navigation buttons load the codes in
' lst_navigation in order, and the team and family dropdowns re-query their data each time they
' open.
Imports BETRACEDLL

Partial Public Class FormEquipamentos
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private editar As Boolean = False
    ''' <summary>
    ''' Record currently on screen. carregar replaces it, and gravar writes the screen values back
    ''' into this same instance before saving.
    ''' </summary>
    Private item As New Class_RstEquipamento
    ''' <summary>
    ''' Ordered codes that the first, previous, next and last buttons walk through. When it is
    ''' empty, every navigation button does nothing.
    ''' </summary>
    Private lst_navigation As New List(Of String)

#Region "PUBLIC"

    ''' <summary>
    ''' Passing an empty code to carregar opens the form on a blank record.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        CarregarGlues()
        carregar("")
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(codigo As String, Optional codEquipa As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        CarregarGlues()
        carregar(codigo)

        ' Setting the team fires txts_TextChanged, which only enables saving when carregar has
        ' left a non-blank code in txtCodigo.
        If Not String.IsNullOrWhiteSpace(codEquipa) Then
            glueEquipa.EditValue = codEquipa
            atualizarCodigo()
        End If

        ' PDF export is enabled when opened by code and disabled again by btnNovo.
        btnPDF.Enabled = True


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub CarregarGlues()
        CarregarGlueEquipa()
        CarregarGlueFamilia()
        CarregarGlueGrelha()
        CarregarGlueCor()
    End Sub

    Private Sub FormEquipamentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLista()
    End Sub

    Private Sub FormEquipamentos_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        FormRst0Principal.RenomearSeparador(Me.GetHashCode, Me.Text)

    End Sub

    Private Sub FormEquipamentos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing, also when the MDI parent is closing, is cancelled only when the user refuses to
        ' lose unsaved data.
        If Not validaDadosPorGravar() Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btnAnterior_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnterior.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            'CARREGA O ULTIMO DA LISTA
            carregar(lst_navigation(lst_navigation.Count - 1))
        Else

            ' Stepping back from the first code does nothing. A code that is not in the list
            ' matches no index, so nothing loads either.
            If txtCodigo.Text <> lst_navigation(0) Then
                'CARREGA O ANTERIOR A ESTE
                For x = 0 To lst_navigation.Count - 1
                    ' A match can't happen at x = 0 because the first code was excluded above, so
                    ' x - 1 is never negative. With {A, B, C} and B shown, A loads.
                    If txtCodigo.Text = lst_navigation(x) Then
                        carregar(lst_navigation(x - 1))
                        Exit For
                    End If
                Next
            End If

        End If
    End Sub

    Private Sub btnSeguinte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeguinte.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            'CARREGA O PRIMEIRO DA LISTA
            carregar(lst_navigation(0))
        Else
            ' Moving past the last code does nothing. Because the last code is excluded, x + 1
            ' always stays inside the list. With {A, B, C} and B shown, C loads.
            If txtCodigo.Text <> lst_navigation(lst_navigation.Count - 1) Then
                'CARREGA O SEGUINTE A ESTE
                For x = 0 To lst_navigation.Count - 1
                    If txtCodigo.Text = lst_navigation(x) Then
                        carregar(lst_navigation(x + 1))
                        Exit For
                    End If
                Next

            End If

        End If
    End Sub

    Private Sub btnPrimeiro_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrimeiro.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation(0))
    End Sub

    Private Sub btnUltimo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUltimo.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation(lst_navigation.Count - 1))

    End Sub

    Private Sub btnNovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNovo.ItemClick
        carregar("")
        btnPDF.Enabled = False
    End Sub

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick
        gravar()
    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()

    End Sub

#End Region

#Region "PRIVATE"

    ''' <summary>
    ''' Returns True when nothing is pending (btnGuardar disabled) or when the user agrees to
    ''' discard. Any other answer returns False, so callers abort the reload or close.
    ''' </summary>
    Private Function validaDadosPorGravar() As Boolean
        validaDadosPorGravar = True
        If btnGuardar.Enabled Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                validaDadosPorGravar = False
            End If
        End If
    End Function

    ''' <summary>
    ''' CARREGA OS DADOS DO EQUIPAMENTO NO ECRÃ
    ''' </summary>
    ''' <param name="codigo"></param>
    Private Sub carregar(codigo As String)
        ' If the user declines to discard edits, the screen and item stay as they were.
        If Not validaDadosPorGravar() Then
            Exit Sub
        End If
        ' The record is rebuilt from the code, so unsaved changes to the previous item are
        ' dropped.
        item = New Class_RstEquipamento(codigo)

        txtCodigo.Text = item.Codigo
        txtDescricao.Text = item.Descricao


        ' A blank team code clears the dropdown instead of looking up an empty value.
        If String.IsNullOrWhiteSpace(item.CodEquipa) Then
            glueEquipa.EditValue = Nothing
        Else
            glueEquipa.EditValue = item.CodEquipa
        End If

        chkInativo.Checked = item.Inativo
        chkAlternativo.Checked = item.Alternativo

        If String.IsNullOrWhiteSpace(item.Codigo) Then
            Me.Text = "EQUIPAMENTO"
        Else
            ' The code goes on a second line of the title. Changing Me.Text also renames the main
            ' window's tab through FormEquipamentos_TextChanged.
            Me.Text = "EQUIPAMENTO " & vbNewLine & "(" & item.Codigo & ")"
        End If

        ' Filling the controls above fires txts_TextChanged and can enable btnGuardar. The reset
        ' at the end of this method must therefore stay last, or a freshly loaded record would
        ' look unsaved.
        CarregarGrelhaModelos()


        'LIMPAR VLD. NOVOS TÚPLOS
        glueLinFamilia.EditValue = Nothing
        chkLinGuardaRedes.Checked = False
        txtCodigo.Focus()

        btnGuardar.Enabled = False
    End Sub

    Private Sub gravar()
        Try
            'ITEM MANTEM OS DADOS AO CARREGAR SERVE PARA IDENTIFICAR SE O CÓDIGO FOI ALTERADO OU SE É NOVO
            'CASO SE COM O CODIGO ALTERADO TEMOS DE VERIFICAR SE JÁ EXISTE NA BASE DE DADOS ANTES DE GUARDAR
            item.Codigo = txtCodigo.Text
            item.Descricao = txtDescricao.Text
            item.CodEquipa = glueEquipa.EditValue
            item.Inativo = chkInativo.Checked
            item.Alternativo = chkAlternativo.Checked

            ' Both the creator and the last-modifier fields get the current user. Whether the
            ' creator is kept for an existing record is left to item.gravar.
            item.UserRegisto = Class_RstGlobais.GlobalUtilizador
            item.UserAlteracao = Class_RstGlobais.GlobalUtilizador

            'ATUALIZAR VLD. ALTERAÇÂO
            Dim lin As Integer


            ' Each visible grid row is merged into item.Modelos. Models already in item that match
            ' no row are left untouched by this loop.
            For lin = 0 To gc_gvModelo.DataRowCount - 1
                Dim codFamilia As String = gc_gvModelo.GetRowCellValue(lin, "col_familia")
                Dim guarda_redes As Boolean = gc_gvModelo.GetRowCellValue(lin, "col_gr")
                Dim codModelo As String = gc_gvModelo.GetRowCellValue(lin, "col_modelo")
                Dim inativo As Boolean = gc_gvModelo.GetRowCellValue(lin, "col_inativo")
                Dim grelha_cor As String = String.Empty
                ' A missing or non-convertible colour-grid cell leaves grelha_cor empty instead of
                ' aborting the save.
                Try
                    grelha_cor = gc_gvModelo.GetRowCellValue(lin, "col_grelha_cor")
                Catch ex As Exception

                End Try

                Dim codCOR As String = String.Empty
                Dim descCOR As String = String.Empty
                ' If reading col_cor throws, the description read is skipped too, so both stay
                ' empty.
                Try
                    codCOR = gc_gvModelo.GetRowCellValue(lin, "col_cor")
                    descCOR = gc_gvModelo.GetRowCellValue(lin, "col_cor_descricao")
                Catch ex As Exception

                End Try




                Dim rst As Boolean = False
                For Each mod_item In item.Modelos
                    ' A row matches an existing model only when family, goalkeeper flag, model and
                    ' colour are all equal. For example, a row that differs from an existing model
                    ' only in the goalkeeper flag is added as a new model.
                    If mod_item.CodFamilia = codFamilia And
                        mod_item.GuardaRedes = guarda_redes And
                        mod_item.CodModelo = codModelo And
                        mod_item.Cor = codCOR Then
                        rst = True
                        mod_item.CodModelo = codModelo
                        mod_item.Inativo = inativo
                        mod_item.Grelha_Cor = grelha_cor
                        mod_item.Cor = codCOR
                        mod_item.Cor_Descricao = descCOR
                        mod_item.UserAlteracao = Class_RstGlobais.GlobalUtilizador

                        Exit For
                    End If
                Next
                'NOVO TÚPLO
                If Not rst Then
                    ' New models are linked to the equipment through the code currently typed in
                    ' txtCodigo.
                    Dim newRstModelo As New Class_RstEquipamento.Modelo

                    'FIXOS
                    newRstModelo.CodEquipamento = item.Codigo
                    newRstModelo.CodFamilia = codFamilia
                    newRstModelo.GuardaRedes = guarda_redes
                    newRstModelo.CodModelo = codModelo
                    newRstModelo.Inativo = inativo
                    newRstModelo.Grelha_Cor = grelha_cor
                    newRstModelo.Cor = codCOR
                    newRstModelo.Cor_Descricao = descCOR


                    newRstModelo.UserRegisto = Class_RstGlobais.GlobalUtilizador
                    newRstModelo.UserAlteracao = Class_RstGlobais.GlobalUtilizador
                    item.Modelos.Add(newRstModelo)
                End If

            Next

            'DADOS DO ECRÃ ALTERADOS
            'ATUALIZAR CABEÇALHO
            If item.gravar Then
                ' Saving is disabled before the reload, so carregar's unsaved-data check does not
                ' prompt. The record is then re-read from the saved code so the screen shows
                ' stored values.
                btnGuardar.Enabled = False

                'OBTER LISTA ATUALIZADA
                carregarLista()

                'RECARREGAR EQUIPAMENTO PARA ATUALIZAR VLD. ECRÃ
                carregar(item.Codigo)
            Else
                ' On failure btnGuardar stays enabled, so the edits still count as unsaved.
                MsgBox(item.message, vbCritical)
            End If

        Catch ex As Exception
            ' Any exception raised while reading the grid or saving ends here, and nothing is
            ' reloaded.
            MsgBox("ERROR: " & ex.Message, vbCritical)
        End Try

    End Sub
#End Region

#Region "TEXTCHANGED"
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter loads the typed code. Moving focus away afterwards raises txtCodigo_Leave, which
        ' reloads only if the text still differs from item.Codigo.
        If e.KeyCode = Keys.Enter Then
            carregar(txtCodigo.Text)
            txtDescricao.Focus()
        End If
    End Sub

    Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave

        ' Typing a different code and leaving the box switches to that record, with the usual
        ' prompt when edits are pending.
        If item IsNot Nothing Then
            If txtCodigo.Text <> item.Codigo Then
                'RECARREGAR ECRÃ
                carregar(txtCodigo.Text)
            End If
        End If
    End Sub

    Private Sub txts_TextChanged(sender As Object, e As EventArgs) Handles glueEquipa.EditValueChanged, txtDescricao.TextChanged, chkInativo.CheckedChanged, chkAlternativo.CheckedChanged
        ' Edits made while no code is shown are not flagged as unsaved.
        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            Exit Sub
        Else
            btnGuardar.Enabled = True

        End If
    End Sub
#End Region

#Region "GLUE_EDIT_VALUE_CHANGED"

    Private Sub CarregarGluevEquipa()
        ' Builds the team lookup columns by hand, with substring ("Contains") auto-filters on code
        ' and name and a checkbox editor for the inactive flag.
        gluevEquipa.Columns.Clear()
        ' Create columns.      
        Dim colCodigo As DevExpress.XtraGrid.Columns.GridColumn = gluevEquipa.Columns.AddField("Codigo")
        colCodigo.Caption = "Código"
        colCodigo.VisibleIndex = 0
        colCodigo.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        Dim colNome As DevExpress.XtraGrid.Columns.GridColumn = gluevEquipa.Columns.AddField("Nome")
        colNome.Caption = "Nome"
        colNome.VisibleIndex = 1
        colNome.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        Dim colInativo As DevExpress.XtraGrid.Columns.GridColumn = gluevEquipa.Columns.AddField("Inativo")
        colInativo.Caption = "Inativo"
        colInativo.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        colInativo.VisibleIndex = 2

        Dim colAbreviatura As DevExpress.XtraGrid.Columns.GridColumn = gluevEquipa.Columns.AddField("Abreviatura")
        colAbreviatura.Caption = "Abreviatura"
        colAbreviatura.VisibleIndex = 3


    End Sub

    ''' <summary>
    ''' Adds code, name and inactive as visible columns. Abreviatura is bound but hidden, so it
    ''' stays in the row data without being shown.
    ''' </summary>
    Private Sub InicializarGlueEquipa()
        gluevEquipa.Columns.Clear()
        ' Create columns.      
        Dim col_cod As DevExpress.XtraGrid.Columns.GridColumn = glueEquipa.Properties.View.Columns.AddVisible("Codigo", "Código")
        col_cod.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        Dim col_nome As DevExpress.XtraGrid.Columns.GridColumn = glueEquipa.Properties.View.Columns.AddVisible("Nome", "Nome")
        col_nome.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        Dim col_inativo As DevExpress.XtraGrid.Columns.GridColumn = glueEquipa.Properties.View.Columns.AddVisible("Inativo", "Inativo")
        Dim col_abrev As DevExpress.XtraGrid.Columns.GridColumn = glueEquipa.Properties.View.Columns.AddField("Abreviatura")
        col_abrev.Visible = False


    End Sub

    Private Sub CarregarGlueEquipa()

        Dim dst_equipa As DataTable

        ' Called on each popup, so teams created or changed in another window show up without
        ' reopening this form.
        dst_equipa = Class_RstEquipa.getLista(False)

        ' The dropdown shows the team name and stores the "Código" column as EditValue. That is
        ' the value compared against item.CodEquipa and saved back to it.
        glueEquipa.Properties.DataSource = dst_equipa
        glueEquipa.Properties.DisplayMember = "Nome"
        glueEquipa.Properties.ValueMember = "Código"

        gluevEquipa.BestFitColumns()
        ' Inactive teams are filtered out of the list but remain in the data source.
        gluevEquipa.ActiveFilterString = "[Inativo] = False"
    End Sub

    Private Sub glueEquipa_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueEquipa.QueryPopUp
        CarregarGlueEquipa()
    End Sub

    Private Sub LblEquipa_Click(sender As Object, e As EventArgs) Handles LblEquipa.Click
        ' The team form opens on the selected team, as a sibling window under the same MDI parent.
        Dim frm As New FormEquipas(glueEquipa.EditValue)
        With frm
            .MdiParent = Me.MdiParent
            .Show()
            .BringToFront()
        End With
    End Sub

    'FAMILIAS


    Private Sub lblFamilia_Click(sender As Object, e As EventArgs) Handles lblLinFamilia.Click
        ' The family form opens on the family selected in the new-row family dropdown.
        Dim frm As New FormFamilias(glueLinFamilia.EditValue)
        With frm
            .MdiParent = Me.MdiParent
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub CarregarGlueFamilia()
        Dim dst_familia As DataTable

        ' Family rows are shown by "Descrição" and stored by "Código". The data is re-fetched on
        ' every popup, and inactive families are hidden by the filter below.
        dst_familia = Class_RstFamilia.getView()

        glueLinFamilia.Properties.DataSource = dst_familia
        glueLinFamilia.Properties.DisplayMember = "Descrição"
        glueLinFamilia.Properties.ValueMember = "Código"

        gluevLinFamilia.ActiveFilterString = "[Inativo] = false"
        gluevLinFamilia.BestFitColumns()
    End Sub

    Private Sub glueLinFamilia_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueLinFamilia.QueryPopUp
        CarregarGlueFamilia()
    End Sub


    Private Sub lblModelo_Click(sender As Object, e As EventArgs) Handles lblLinModelo.Click
        ' The model form opens on the model currently selected in the new-row model dropdown.
        Dim frm As New FormModelos(glueLinModelo.EditValue)
        With frm
            .MdiParent = Me.MdiParent
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub CarregarGlueModelo()
        Dim dst_modelo As DataTable

        ' The model list is limited to the family currently selected in glueLinFamilia, so it must
        ' be reloaded after the family changes.
        dst_modelo = Class_RstModelo.getView(glueLinFamilia.EditValue)

        glueLinModelo.Properties.DataSource = dst_modelo

        ' Maps the raw query column names to the captions shown in the dropdown grid. Display and
        ' value members are set by TratarGlue to description and code.
        Dim mapeamento As New Dictionary(Of String, String) From {
            {"strCodigo", "Código"},
            {"strDescricao", "Descrição"},
            {"strGrelhaCor", "Grelha Cores"},
            {"bitInativo", "Inativo"}
        }
        Class_RstGlobais.TratarGlue(glueLinModelo, "strDescricao", "strCodigo", mapeamento)

        ' The filter uses the raw column name bitInativo, not its caption.
        gluevLinModelo.ActiveFilterString = "[bitInativo] = False"

    End Sub

    Private Sub glueLinModelo_EditValueChanged(sender As Object, e As EventArgs) Handles glueLinModelo.EditValueChanged
        ' Int32.MinValue is the grid's invalid row handle. When no model row is focused there is
        ' nothing to copy.
        If gluevLinModelo.FocusedRowHandle = Int32.MinValue Then
            Exit Sub
        End If

        ' Copies the chosen model's colour-grid text into the colour-grid field of the new row.
        glueLinGrelha.EditValue = gluevLinModelo.GetFocusedRowCellDisplayText("strGrelhaCor")
    End Sub
#End Region

End Class

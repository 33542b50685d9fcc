' Loads the map form's screen state: permission-driven visibility of panels, tabs, labels and
' buttons, plus the data behind the profiles, identifying-columns and filters grids. Permission
' checks compare the form-level number for GlobalIdPerfil against each control's required level
' from GetNivel, hiding the control when the form level is lower. The profiles and filters grids
' share one pattern: bind a view, hide its Selecionado flag column, then turn that flag into grid
' row selection. The filters grid is keyed by the view chosen in glueViews and the id in
' txtIdMapa, so both must be set before it loads.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstDicionario
Imports BETRACEDLL.Class_RstFamilias
Imports BETRACEDLL.Class_RstGlobais
Imports BETRACEDLL.Class_RstMapa
Imports BETRACEDLL.Class_RstParams

Partial Public Class FormMapas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each control is hidden when the form level is below its level; for example, form level 3 and
    ''' control level 5 hides it, while 5 and 5 keeps it.
    ''' </summary>
    Private Sub CarregarPermissoes(form As String)

        'CARREGA PERMISSÕES
        GetFormPermissions(GlobalIdPerfil, form, criar, alterar, eliminar, Nothing, Nothing)
        Dim PermissoesNivelForm = GetNivelFormulario(GlobalIdPerfil, form, Nothing, Nothing)
        Dim PermissaoNivel As Integer = 9

        'PERMISSAO PARA EDITAR MAPAS
        PermissaoNivel = GetNivel(form, dpCriarMapa.Name)

        ' Failing the dpCriarMapa level hides the whole left container and skips every check
        ' inside the Else, so those controls keep their current visibility.
        If PermissoesNivelForm < PermissaoNivel Then
            hideContainerLeft.Visible = False
        Else
            PermissaoNivel = GetNivel(form, lblFamilia.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                lblFamilia.ContentVisible = False
            End If

            PermissaoNivel = GetNivel(form, lblNomeMapa.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                lblNomeMapa.ContentVisible = False
            End If

            PermissaoNivel = GetNivel(form, lblIdMapa.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                lblIdMapa.ContentVisible = False
            End If

            PermissaoNivel = GetNivel(form, lblView.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                lblView.ContentVisible = False
            End If

            PermissaoNivel = GetNivel(form, tnpColunasIdent.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                tabColunasIdentificadoras.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

            PermissaoNivel = GetNivel(form, tnpGridFiltros.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                tabGridFiltros.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

            PermissaoNivel = GetNivel(form, tnpPermissoes.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                tabPermissoes.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

            PermissaoNivel = GetNivel(form, btnCriar.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                btnCriar.Visible = False
            End If

        End If

        ' The date-column label must be processed before gbFiltros, because the filter-group
        ' branch below reads its ContentVisible.
        PermissaoNivel = GetNivel(form, lblColunaData.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            lblColunaData.ContentVisible = False
        End If

        PermissaoNivel = GetNivel(form, lblDataInicio.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            lblDataInicio.ContentVisible = False
        End If

        PermissaoNivel = GetNivel(form, lblDataFim.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            lblDataFim.ContentVisible = False
        End If

        PermissaoNivel = GetNivel(form, gbFiltros.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            gbFiltros.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            ' The filters panel collapses only when the filter group and the date-column label are
            ' both denied; the split container then shows only Panel1.
            If (lblColunaData.ContentVisible = False) Then
                lcFiltros.Visible = False
                SplitContainerControl2.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
            End If
        Else
            PermissaoNivel = GetNivel(form, btnAplicarFiltros.Name)
            If PermissoesNivelForm < PermissaoNivel Then
                btnAplicarFiltros.Visible = False
            End If
        End If

        PermissaoNivel = GetNivel(form, btnAtualizar.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            btnAtualizar.Visible = False
        End If

        PermissaoNivel = GetNivel(form, btnExportar.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            btnExportar.Visible = False
        End If

        PermissaoNivel = GetNivel(form, btnGravar.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            btnGravar.Visible = False
        End If

        PermissaoNivel = GetNivel(form, btnSair.Name)
        If PermissoesNivelForm < PermissaoNivel Then
            btnSair.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Binds the profile permissions for ID, then uses each row's Selecionado value to select or
    ''' unselect that row. The flag and ID columns are hidden after PopulateColumns creates them.
    ''' </summary>
    Private Sub CarregarPerfis(ByVal ID As Integer)
        Permissoes = Permissao.GetView(ID)
        gcPerfis.DataSource = Permissoes
        gc_gvPerfis.PopulateColumns()
        gc_gvPerfis.Columns("Selecionado").Visible = False
        gc_gvPerfis.Columns("ID").Visible = False

        ' Row handles run from 0 to RowCount - 1, so every visible row is synchronised. An empty
        ' view skips the loop.
        For i As Integer = 0 To gc_gvPerfis.RowCount - 1
            If CBool(gc_gvPerfis.GetRowCellValue(i, "Selecionado")) Then
                gc_gvPerfis.SelectRow(i)
            Else
                gc_gvPerfis.UnselectRow(i)
            End If
        Next
        gc_gvPerfis.BestFitColumns()
    End Sub

    Private Sub CarregarColunasIdentificadoras(ByVal Familia As String, ByVal Mapa As String)

        Dim mapaid As Integer = 0
        ' mapaid starts at 0 and is handed to GetId with the family and map names. Whatever value
        ' it holds after that call selects the identifying columns.
        GetId(mapaid, Familia, Mapa)
        ColunasIdent = ColunaIdentificadora.GetColunasIdentificadorasView(mapaid)
        gcColunasIdentificadoras.DataSource = ColunasIdent

        gc_gvColunasIdentificadoras.BestFitColumns()


    End Sub

    Private Sub EliminarColunaIdentificadora()
        ' The focused row handle decides which row goes, so the row the user is on is the one
        ' removed from the grid's data.
        Dim f As Integer = gc_gvColunasIdentificadoras.FocusedRowHandle
        gc_gvColunasIdentificadoras.DeleteRow(f)
    End Sub


    Private Sub CarregarGrelhaFiltros()

        Dim NomeView As String = glueViews.EditValue
        ' The assignment converts the text to Integer implicitly, so txtIdMapa must hold a numeric
        ' id or the conversion throws.
        Dim mapaid As Integer = txtIdMapa.Text
        GridFiltros = GetFiltrosView(NomeView, mapaid)
        gcFiltros.DataSource = GridFiltros


        ' These columns are looked up by name, so the view returned by GetFiltrosView must expose
        ' Selecionado, Coluna, Tipo and Filtro.
        gc_gvFiltros.Columns("Selecionado").Visible = False

        gc_gvFiltros.Columns("Coluna").Caption = "Coluna"
        gc_gvFiltros.Columns("Tipo").Caption = "Tipo"
        gc_gvFiltros.Columns("Filtro").Caption = "Descrição"

        ' Coluna and Tipo become read-only, which leaves the description (Filtro) editable in the
        ' grid.
        gc_gvFiltros.Columns("Coluna").OptionsColumn.AllowEdit = False
        gc_gvFiltros.Columns("Tipo").OptionsColumn.AllowEdit = False

        ' Same flag-to-selection step as the profiles grid: rows whose Selecionado is true start
        ' selected.
        For i As Integer = 0 To gc_gvFiltros.RowCount - 1
            If CBool(gc_gvFiltros.GetRowCellValue(i, "Selecionado")) Then
                gc_gvFiltros.SelectRow(i)
            Else
                gc_gvFiltros.UnselectRow(i)
            End If
        Next
        gc_gvFiltros.BestFitColumns()

    End Sub

End Class

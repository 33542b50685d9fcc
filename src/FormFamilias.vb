' Edits one family record in a window. Controls are filled from a Class_RstFamilia loaded by its
' code, any edit enables the save button, and saving writes the control values back into that
' object and then reloads it. A list grid of families, filtered to active rows, supplies the
' ordered codes that the first, previous, next and last buttons walk through. Clicking a list row
' loads that family and its models into a second grid. The save button's Enabled state doubles as
' the unsaved-changes flag checked on close, and every caption change is passed to the main form
' so its tab follows the loaded code.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base

Public Class FormFamilias
    ''' <summary>
    ''' Currently loaded record: gravar copies control values into it, and txtCodigo_Leave compares
    ''' the typed code against its Codigo.
    ''' </summary>
    Private item As Class_RstFamilia = New Class_RstFamilia()
    ''' <summary>
    ''' Codes of the list grid rows left after its filter, in grid order, rebuilt by CarregarLista;
    ''' the navigation buttons index into it.
    ''' </summary>
    Private lst_navigation As List(Of String) = New List(Of String)()

    ''' <summary>
    ''' Nothing counts as pending while the save button is disabled; otherwise only a Yes answer
    ''' lets the caller proceed.
    ''' </summary>
    Private Function validaDadosPorGravar() As Boolean
        Dim resultado As Boolean = True

        If btnGuardar.Enabled Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                resultado = False
            End If
        End If

        Return resultado
    End Function

    Private Sub carregar(codigo As String)
        ' An empty code gives a blank record, which is how btnNovo starts a new family.
        item = New Class_RstFamilia(codigo)

        txtCodigo.Text = item.Codigo
        txtDescricao.Text = item.Descricao
        chkInativo.Checked = item.Inativo

        ' A blank grid value is shown as an empty lookup rather than as a lookup for a blank key.
        If String.IsNullOrWhiteSpace(item.Grelha) Then
            glueGrelha.EditValue = Nothing
        Else
            glueGrelha.EditValue = item.Grelha
        End If

        If String.IsNullOrWhiteSpace(item.Codigo) Then
            Text = "FAMILIA"
        Else
            Text = "FAMILIA (" + item.Codigo + ")"
        End If

        ' Rows are removed from the last one backwards so each deletion does not shift the rows
        ' still to be deleted; the models grid is filled again only by carregarModelos.
        For i As Integer = gc_gvModelos.RowCount - 1 To 0 Step -1
            gc_gvModelos.DeleteRow(i)
        Next

        txtCodigo.Focus()
        ' Filling the controls above fires txts_TextChanged, which enables saving, so it is
        ' disabled last to mark the freshly loaded record as unchanged.
        btnGuardar.Enabled = False
    End Sub

    Private Sub gravar()
        Try
            item.Codigo = txtCodigo.Text
            item.Descricao = txtDescricao.Text
            item.Grelha = CStr(glueGrelha.EditValue)
            item.Inativo = chkInativo.Checked
            If Not item.gravar() Then
                MsgBox(item.message, vbCritical)
            Else
                btnGuardar.Enabled = False
                ' The list is rebuilt before reloading so a newly saved code joins the navigation
                ' list and the list grid.
                CarregarLista()
                carregar(item.Codigo)
            End If
        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, vbCritical)
        End Try
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            carregar(txtCodigo.Text)
            txtDescricao.Focus()
        End If
    End Sub

    Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave

        If Not item Is Nothing Then
            ' Reloading only when the code differs keeps pending edits when focus leaves without a
            ' change to the code.
            If txtCodigo.Text <> item.Codigo Then
                carregar(txtCodigo.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' txtCodigo is not among the handled events, so typing only a code does not enable saving, and
    ''' edits to other fields count only once a code is present.
    ''' </summary>
    Private Sub txts_TextChanged(sender As Object, e As EventArgs) Handles txtDescricao.TextChanged, glueGrelha.EditValueChanged, chkInativo.CheckedChanged
        If Not String.IsNullOrWhiteSpace(txtCodigo.Text) Then

            btnGuardar.Enabled = True
        End If
    End Sub

    Public Sub New()
        'initializes the winforms designer
        InitializeComponent()

        CarregarGlues()
        carregar("")
    End Sub
    Public Sub New(codigo As String)
        'initializes the winforms designer
        InitializeComponent()

        CarregarGlues()
        carregar(codigo)
    End Sub

    Private Sub CarregarGlues()
        CarregarGlueGrelha()
    End Sub

    Private Sub FormFamilias_Load(sender As Object, e As EventArgs) Handles Me.Load
        CarregarLista()
    End Sub

    Private Sub FormFamilias_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' GetHashCode serves as this form's key when the main form renames its tab.
        FormRst0Principal.RenomearSeparador(GetHashCode, Me.Text)
    End Sub

    Private Sub FormFamilias_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close, including one started by the MDI parent, goes ahead only if nothing is
        ' pending or the user agrees to discard.
        If Not validaDadosPorGravar() Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' With no code loaded this jumps to the last entry, and at the first entry it does nothing;
    ''' otherwise it loads the entry before the match. For list A, B, C with B loaded, A is loaded.
    ''' A code that is not in the list leaves the form unchanged.
    ''' </summary>
    Private Sub btnAnterior_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnterior.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            carregar(lst_navigation(lst_navigation.Count - 1))
        Else
            If txtCodigo.Text <> lst_navigation(0) Then
                For i As Integer = 0 To lst_navigation.Count - 1
                    If txtCodigo.Text = lst_navigation(i) Then
                        carregar(lst_navigation(i - 1))
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' This mirrors btnAnterior: an empty code goes to the first entry and the last entry stays
    ''' put. For list A, B, C with A loaded, B is loaded.
    ''' </summary>
    Private Sub btnSeguinte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeguinte.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        If String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            carregar(lst_navigation(0))
        Else
            If txtCodigo.Text <> lst_navigation(lst_navigation.Count - 1) Then
                For i As Integer = 0 To lst_navigation.Count - 1
                    If txtCodigo.Text = lst_navigation(i) Then
                        carregar(lst_navigation(i + 1))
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
    End Sub

    Private Sub btnGuardar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGuardar.ItemClick
        gravar()
    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub

    Private Sub CarregarGluevGrelha()
        gluevGrelha.Columns.Clear()

        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gluevGrelha.Columns.AddField("Codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

        col = gluevGrelha.Columns.AddField("Descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Runs at construction and again before each popup, so grids added elsewhere appear without
    ''' reopening the form.
    ''' </summary>
    Private Sub CarregarGlueGrelha()
        glueGrelha.Properties.DataSource = Class_RstFamilia.getGrelhaTamanhos()
        glueGrelha.Properties.DisplayMember = "col_descricao"
        glueGrelha.Properties.ValueMember = "col_codigo"

        ' PopulateColumns builds columns from the new source, and if a caption column is missing
        ' the exception is dropped so BestFitColumns still runs.
        gluevGrelha.PopulateColumns()
        Try
            gluevGrelha.Columns("col_descricao").Caption = "Descrição"
            gluevGrelha.Columns("col_codigo").Caption = "Código"
        Catch ex As Exception

        End Try

        gluevGrelha.BestFitColumns()
    End Sub

    Private Sub glueGrelha_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueGrelha.QueryPopUp
        CarregarGlueGrelha()
    End Sub

    Private Sub CarregarLista()
        gcLista.DataSource = Class_RstFamilia.getView()
        ' The filter is set before reading rows because DataRowCount and row indexes then cover
        ' only the active families, which keeps inactive ones out of navigation.
        gc_gvLista.ActiveFilterString = "[Inativo] = False"
        gc_gvLista.BestFitColumns()

        lst_navigation.Clear()

        For i As Integer = 0 To gc_gvLista.DataRowCount() - 1
            ' The code is read from the first grid column, so that column must hold the family
            ' code.
            lst_navigation.Add(CStr(gc_gvLista.GetRowCellValue(i, gc_gvLista.Columns(0))))
        Next
    End Sub

    Private Sub gc_gvLista_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles gc_gvLista.RowCellClick
        ' Negative handles are not data rows, so those clicks are ignored. Clicking the row
        ' already loaded does nothing and keeps unsaved edits.
        If e.RowHandle < 0 Then Exit Sub
        Dim codigo As String = CStr(gc_gvLista.GetRowCellValue(e.RowHandle, "col_codigo"))
        If codigo <> txtCodigo.Text Then
            carregar(codigo)
            carregarModelos(codigo)
        End If
    End Sub

    Private Sub carregarModelos(codigo As String)
        gcModelos.DataSource = Class_RstModelo.getView(codigo)
        ' These column names come from the model view and must exist in it, or the caption
        ' assignment throws.
        gc_gvModelos.Columns("strCodigo").Caption = "Código"
        gc_gvModelos.Columns("strDescricao").Caption = "Descrição"
        gc_gvModelos.Columns("bitInativo").Caption = "Inativo"
        gc_gvModelos.Columns("strGrelhaCor").Caption = "Grelha Cor"
        gc_gvModelos.BestFitColumns()
    End Sub

    Private Sub gc_gvLista_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvLista.RowStyle
        Try
            ' Inactive rows are struck through. On the focused row the focused appearance is
            ' copied first so the strikeout sits on the highlight, and HighPriority makes this
            ' style win over the default focus painting.
            Dim inativo As Boolean = CBool(gc_gvLista.GetRowCellValue(e.RowHandle, gc_gvLista.Columns("col_inativo")))
            If inativo Then
                If gc_gvLista.FocusedRowHandle = e.RowHandle Then
                    e.Appearance.Assign(gc_gvLista.Appearance.FocusedRow)
                End If
                e.Appearance.FontStyleDelta = FontStyle.Strikeout
                e.HighPriority = True
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class

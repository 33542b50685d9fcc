' A WinForms screen for records that have a code, a description and an age, saved through
' Class_RstEscalao and listed in a DevExpress grid filled from Class_RstEscalao.getView. The grid
' is the only source the editors read from: carregar copies a row's cells into the text boxes, so
' the list must be loaded before any code can be shown. lst_navigation mirrors the grid's codes in
' row order for the first, previous, next and last buttons. The Enabled state of btnGuardar serves
' as the unsaved-changes flag: description edits set it, loading or saving clears it, and closing
' asks before discarding.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports BETRACEDLL
Public Class FormEscaloes

#Region "PROPRIEDADES"
    ''' <summary>
    ''' One record object reused for every save: its fields are overwritten just before each gravar
    ''' call. It is set to Nothing on close, which txtCodigo_Leave checks for.
    ''' </summary>
    Private item As New Class_RstEscalao
    ''' <summary>
    ''' Codes from col_codigo in the order the grid view returns its rows, rebuilt on every
    ''' CarregarLista call.
    ''' </summary>
    Private lst_navigation As New List(Of String)
#End Region

#Region "METODOS PRIVADOS"

    ''' <summary>
    ''' Returns True when nothing is pending or the user answers Yes. Any other answer keeps the
    ''' form open.
    ''' </summary>
    Private Function validaDadosPorGravar() As Boolean
        Dim sucesso As Boolean = True

        If btnGuardar.Enabled = True Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                sucesso = False
            End If
        End If

        Return sucesso
    End Function

    ''' <summary>
    ''' Copies the editors into item and saves it. On success it clears the dirty flag, reloads the
    ''' grid, then reloads the same code so the editors show the stored row. Failures and exceptions
    ''' are only shown in a message box and never rethrown.
    ''' </summary>
    Private Sub gravar()
        Try

            With item
                .Codigo = txtCodigo.Text
                .Descricao = txtDescricao.Text
                .Idade = txtIdade.EditValue
                If item.gravar Then
                    btnGuardar.Enabled = False
                    CarregarLista()
                    ' Has to follow CarregarLista, because carregar looks the code up in the
                    ' grid's rows.
                    carregar(.Codigo)
                Else
                    MsgBox(.message, MsgBoxStyle.Critical)
                End If
            End With

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical)
        End Try


    End Sub


    ''' <summary>
    ''' If no grid row has the typed code, the editors keep their current values.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown

        If e.KeyCode = Keys.Enter Then
            carregar(txtCodigo.Text)
            txtDescricao.Focus()
        End If

    End Sub

    Private Sub txtCodigo_Leave(sender As Object, e As EventArgs) Handles txtCodigo.Leave
        ' Leave can still fire after FormClosed has released item.
        If item Is Nothing Then Exit Sub
        ' item.Codigo is only assigned in gravar here, so the comparison is against the last saved
        ' code.
        If txtCodigo.Text <> item.Codigo Then
            carregar(txtCodigo.Text)

        End If
    End Sub

    ''' <summary>
    ''' Only description edits mark the form dirty, and only while a code is present. Editing the
    ''' code or age alone leaves saving disabled.
    ''' </summary>
    Private Sub txts_TextChanged(sender As Object, e As EventArgs) Handles txtDescricao.TextChanged
        If String.IsNullOrWhiteSpace(txtCodigo.Text) = False Then
            btnGuardar.Enabled = True
        End If
    End Sub
#End Region

#Region "METODOS PUBLICOS"

    Public Sub New()

        ' Esta chamada é solicitada pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada de InitializeComponent().


        carregar("")
    End Sub

    Public Sub New(ByVal codigo As String)

        ' Esta chamada é solicitada pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada de InitializeComponent().


        CarregarLista()
        ' CarregarLista runs first so the lookup has rows. Load reloads the list later without
        ' touching the editors.
        carregar(codigo)
    End Sub

#End Region

#Region "NAVEGAÇÃO"

    Private Sub FormEscaloes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarLista()
    End Sub

    Private Sub FormEscaloes_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        ' The parent's tab for this form is found by the form's hash code.
        FormRst0Principal.RenomearSeparador(Me.GetHashCode, Me.Text)

    End Sub

    Private Sub FormEscaloes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close, including one started by the MDI parent, goes ahead only when
        ' validaDadosPorGravar allows it.
        If Not validaDadosPorGravar() Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Released only once the close has gone ahead, so a close cancelled by another screen of the
    ''' MDI parent leaves this one usable.
    ''' </summary>
    Private Sub FormEscaloes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        item = Nothing
        lst_navigation = Nothing
        ' Errors while detaching the grid are ignored.
        Try
            gc_gvLista.Columns.Clear()
            gcLista.DataSource = Nothing

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Blank code loads the last entry, the first code does nothing, and an unknown code does
    ''' nothing. Example: list A,B,C with B shown gives i=1, so A is loaded. i-1 stays at zero or
    ''' above because index 0 is excluded first.
    ''' </summary>
    Private Sub btnAnterior_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAnterior.ItemClick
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
    ''' Mirror of previous: with A,B,C and B shown, i=1 loads C. The last code is excluded, so i+1
    ''' stays in range.
    ''' </summary>
    Private Sub btnSeguinte_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSeguinte.ItemClick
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

    Private Sub btnPrimeiro_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPrimeiro.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation(0))
    End Sub

    Private Sub btnUltimo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnUltimo.ItemClick
        If lst_navigation.Count = 0 Then Exit Sub
        carregar(lst_navigation(lst_navigation.Count - 1))
    End Sub

#End Region

#Region "COMANDOS"

    Private Sub btnNovo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnNovo.ItemClick
        limparFormulario()
    End Sub

    ''' <summary>
    ''' The code is cleared before the description, so the TextChanged that follows sees an empty
    ''' code and does not enable saving.
    ''' </summary>
    Private Sub limparFormulario()
        txtCodigo.EditValue = String.Empty
        txtDescricao.EditValue = String.Empty
        txtIdade.EditValue = String.Empty

    End Sub

    Private Sub btnGuardar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnGuardar.ItemClick

        ' gravar reloads the list on success. This extra reload also runs after a failed save.
        gravar()
        CarregarLista()

    End Sub

    Private Sub btnFechar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFechar.ItemClick
        Me.Close()
    End Sub

#End Region

#Region "GRELHAS"

    ''' <summary>
    ''' Binds an empty three-column table so the grid shows captions but no rows. Contains makes the
    ''' auto filter match substrings.
    ''' </summary>
    Private Sub CarregarViewLista()

        gc_gvLista.Columns.Clear()

        Dim dt_grelha As New Data.DataTable
        dt_grelha.Columns.Add("col_codigo")
        dt_grelha.Columns.Add("col_descricao")
        dt_grelha.Columns.Add("col_inativo", GetType(Boolean))

        gcLista.DataSource = dt_grelha

        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gc_gvLista.Columns("col_codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        col = gc_gvLista.Columns("col_descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

        col = gc_gvLista.Columns("col_inativo")
        col.Caption = "Inativo"
        col.VisibleIndex = 2

        gc_gvLista.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Assumes getView yields col_codigo, col_descricao and col_idade. A missing column makes the
    ''' indexer return Nothing, and setting Caption then throws.
    ''' </summary>
    Private Sub CarregarLista()
        gcLista.DataSource = Class_RstEscalao.getView

        gc_gvLista.Columns("col_codigo").Caption = "Código"
        gc_gvLista.Columns("col_descricao").Caption = "Escalão"
        gc_gvLista.Columns("col_idade").Caption = "Idade"
        gc_gvLista.BestFitColumns()

        lst_navigation.Clear()
        For i As Integer = 0 To gc_gvLista.RowCount - 1
            lst_navigation.Add(gc_gvLista.GetRowCellValue(i, "col_codigo"))
        Next

    End Sub

    Private Sub gc_gvLista_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gc_gvLista.RowCellClick
        ' Negative handles are not data rows.
        If e.RowHandle < 0 Then Exit Sub

        Dim codigo As String = gc_gvLista.GetRowCellValue(e.RowHandle, "col_codigo")
        ' Clicking the row already shown does not reload it, so pending edits are kept.
        If codigo <> txtCodigo.Text Then
            carregar(codigo)
        End If
    End Sub

    Private Sub gc_gvLista_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvLista.RowStyle
        Try

            ' Rows whose col_inativo is True are struck out. A missing column or an unconvertible
            ' value throws, and the row keeps its default style.
            Dim inativo As Boolean = gc_gvLista.GetRowCellValue(e.RowHandle, gc_gvLista.Columns("col_inativo"))
            If inativo Then
                ' The focused-row look is copied first so that HighPriority does not hide the
                ' focus highlight.
                If gc_gvLista.FocusedRowHandle = e.RowHandle Then e.Appearance.Assign(Me.gc_gvLista.Appearance.FocusedRow)
                e.Appearance.FontStyleDelta = FontStyle.Strikeout
                e.HighPriority = True
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "CARREGAR"

    ''' <summary>
    ''' Linear scan over the grid view's rows, so rows the view does not return cannot be loaded. If
    ''' several rows match, the last one wins. With no match the editors are left unchanged.
    ''' </summary>
    Private Sub carregar(codigo As String)
        For i As Integer = 0 To gc_gvLista.RowCount - 1
            Dim cod As String = gc_gvLista.GetRowCellValue(i, "col_codigo")
            If codigo = cod Then
                Me.txtCodigo.EditValue = gc_gvLista.GetRowCellValue(i, "col_codigo")
                Me.txtDescricao.EditValue = gc_gvLista.GetRowCellValue(i, "col_descricao")
                Me.txtIdade.EditValue = gc_gvLista.GetRowCellValue(i, "col_idade")
                ' Must come after the fields are set, because setting the description fires
                ' TextChanged and re-enables saving.
                btnGuardar.Enabled = False
            End If
        Next
    End Sub

#End Region

    Private Sub txtCodigo_MouseUp(sender As Object, e As MouseEventArgs) Handles txtCodigo.MouseUp
        ' The three MouseUp handlers make the same call, passing the clicked editor as sender.
        Class_RstGlobais.callTeclado(sender, False)
    End Sub
    Private Sub txtDescricao_MouseUp(sender As Object, e As MouseEventArgs) Handles txtDescricao.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub

    Private Sub txtIdade_MouseUp(sender As Object, e As MouseEventArgs) Handles txtIdade.MouseUp
        Class_RstGlobais.callTeclado(sender, False)
    End Sub
End Class

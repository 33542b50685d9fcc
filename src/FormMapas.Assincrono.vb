' Loads the parts of a map into this form on background workers and parses a saved filter clause
' back into the filter controls. Each DoWork handler fetches data through BETRACEDLL.Class_RstMapa
' into a form field, and the matching RunWorkerCompleted handler binds that field to its grid,
' sets up the columns and shows the tab page. A filter clause of the form "column BETWEEN 'start'
' AND 'end' AND name = 'value' …" is parsed the same way on the UI thread by CarregarFiltrosView
' and in the background by bwFiltros2. That parse gives a list of the date column, the start, the
' end (Nothing for GETDATE()) and optionally a dictionary of name/value pairs. bwFiltros and
' bwFiltros2 each switch to the filters tab only when the other worker is idle, so the page
' changes once, after whichever of them finishes last. Editors validate that values in the
' identifier and filter grids are unique.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.Helpers
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports BETRACEDLL.CamadaDados

Partial Public Class FormMapas
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Carregar Objetos Mapa - Assíncrono"

    ''' <summary>
    ''' Worker que carrega o objeto específico na listagem de colunas identificadoras. 
    ''' </summary>
    Private Sub bwGridColunasIdent_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwGridColunasIdent.DoWork
        ' e.Argument must hold an Integer map id passed to RunWorkerAsync; any other value makes
        ' CType throw inside the worker.
        Dim idMapa As Integer = CType(e.Argument, Integer)
        ' The result goes to a form field instead of e.Result, and the completed handler reads it
        ' from there.
        ColunasIdent = BETRACEDLL.Class_RstMapa.ColunaIdentificadora.GetColunasIdentificadorasView(idMapa)
    End Sub

    ''' <summary>
    ''' Worker para apresentar os resultados da pesquisa de colunas identificadoras. 
    ''' </summary>
    Private Sub bwGridColunasIdent_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwGridColunasIdent.RunWorkerCompleted
        ' RunWorkerCompleted runs after DoWork has returned, on the thread that started the
        ' worker, so the grid can be bound directly here.
        gcColunasIdentificadoras.DataSource = ColunasIdent
        gc_gvColunasIdentificadoras.BestFitColumns()
        tabColunasIdentificadoras.SelectedTabPage = tnpColunasIdent
    End Sub

    ''' <summary>
    ''' Worker que carrega os filtros aplicados ao mapa
    ''' </summary>
    Private Sub bwGridFiltros_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwGridFiltros.DoWork
        ' DoWork runs on a thread-pool thread, so the control values are read through Me.Invoke,
        ' which runs the lambda on the UI thread and waits for its result.
        Dim view As String = CType(Me.Invoke(New Func(Of Object)(Function() glueViews.EditValue)), String)
        ' The id comes from the text box as text; text that is not numeric makes CType throw an
        ' InvalidCastException in the worker.
        Dim idMapa As Integer = CType(Me.Invoke(New Func(Of Object)(Function() txtIdMapa.Text)), Integer)
        GridFiltros = BETRACEDLL.Class_RstMapa.GetFiltrosView(view, idMapa)
    End Sub
    ''' <summary>
    ''' Binds the filter grid, hides the Selecionado flag, sets the captions and makes Coluna and
    ''' Tipo read-only, so only the Descrição (Filtro) column can be edited.
    ''' </summary>
    Private Sub bwGridFiltros_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwGridFiltros.RunWorkerCompleted
        gcFiltros.DataSource = GridFiltros

        ' Selecionado is not shown as a column; its value drives the row selection set in the loop
        ' below.
        gc_gvFiltros.Columns("Selecionado").Visible = False

        gc_gvFiltros.Columns("Coluna").Caption = "Coluna"
        gc_gvFiltros.Columns("Tipo").Caption = "Tipo"
        gc_gvFiltros.Columns("Filtro").Caption = "Descrição"

        gc_gvFiltros.Columns("Coluna").OptionsColumn.AllowEdit = False
        gc_gvFiltros.Columns("Tipo").OptionsColumn.AllowEdit = False

        ' Each index from 0 to RowCount - 1 is used as a row handle: rows whose stored flag is
        ' True are selected and every other row is unselected.
        For i = 0 To gc_gvFiltros.RowCount - 1
            If CType(gc_gvFiltros.GetRowCellValue(i, "Selecionado"), Boolean) Then
                gc_gvFiltros.SelectRow(i)
            Else
                gc_gvFiltros.UnselectRow(i)
            End If
        Next

        ' Widths are fitted after the captions change, so the new header texts are measured.
        gc_gvFiltros.BestFitColumns()
        tabGridFiltros.SelectedTabPage = tnpGridFiltros
    End Sub

    ''' <summary>
    ''' Worker que carrega os perfis que têm permissões para visualizar o mapa
    ''' </summary>
    Private Sub bwGridPermissoes_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwGridPermissoes.DoWork
        Dim idMapa As Integer = CType(e.Argument, Integer)
        Permissoes = BETRACEDLL.Class_RstMapa.Permissao.GetView(idMapa)
    End Sub
    Private Sub bwGridPermissoes_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwGridPermissoes.RunWorkerCompleted
        gcPerfis.DataSource = Permissoes

        ' PopulateColumns rebuilds the columns from the new data source before Selecionado and ID
        ' are looked up by name and hidden.
        gc_gvPerfis.PopulateColumns()

        gc_gvPerfis.Columns("Selecionado").Visible = False
        gc_gvPerfis.Columns("ID").Visible = False

        ' Turns each row's Selecionado flag into grid selection, as in the filters grid.
        For i = 0 To gc_gvPerfis.RowCount - 1
            If CType(gc_gvPerfis.GetRowCellValue(i, "Selecionado"), Boolean) Then
                gc_gvPerfis.SelectRow(i)
            Else
                gc_gvPerfis.UnselectRow(i)
            End If
        Next

        gc_gvPerfis.BestFitColumns()
        tabPermissoes.SelectedTabPage = tnpPermissoes
    End Sub

    ''' <summary>
    ''' Synchronous version of the parse in bwFiltros2_DoWork, with the same result applied straight
    ''' to the controls.
    ''' </summary>
    Private Sub CarregarFiltrosView(ByVal filtrosAplicados As String)
        ' An empty or blank clause clears only the date column and the two date editors; the other
        ' controls in lcFiltros keep their values.
        If String.IsNullOrWhiteSpace(filtrosAplicados) Then
            ' Limpar controlos de Filtros
            glueColunaData.EditValue = Nothing
            dtpDataInicio.EditValue = Nothing
            dtpDataFim.EditValue = Nothing
            Return
        End If

        Dim filtrosTemp As New List(Of Object)

        ' The leading " WHERE " is removed, so the clause starts with the date column name.
        filtrosAplicados = filtrosAplicados.Replace(" WHERE ", "")

        ' A clause without " BETWEEN " is not parsed at all and leaves every control unchanged.
        If filtrosAplicados.Contains(" BETWEEN ") Then

            ' Filtros de data
            Dim filtroData As String
            ' The date column is the text before the first space.
            Dim firstSpace As Integer = filtrosAplicados.IndexOf(" ")
            filtroData = filtrosAplicados.Substring(0, firstSpace)

            filtrosTemp.Add(filtroData)

            ' Offsets below count from the B of BETWEEN, at index b: the start value is taken as
            ' the 19 characters from b+9, just after "BETWEEN '".
            firstSpace = filtrosAplicados.IndexOf("BETWEEN")

            ' Filtro com valor inicial
            Dim filtroDataInicio As String = filtrosAplicados.Substring(firstSpace + 9, 19)

            ' The list now holds the column and the start value; the end value or Nothing is
            ' always added next, so it has at least three items.
            filtrosTemp.Add(filtroDataInicio)

            ' Filtro com valor final, evitando o caso de uma data ser = GETDATE()
            Dim filtroDataFim As String = "GETDATE()"
            ' With the values quoted, "AND '" fills b+29 to b+34, so the end value starts at b+35
            ' and its closing quote is at b+54. b+55 is then the character right after it.
            If Not filtrosAplicados.Contains("GETDATE()") Then

                filtroDataFim = filtrosAplicados.Substring(firstSpace + 35, 19)
                filtrosTemp.Add(filtroDataFim)
                firstSpace += 55
            Else
                ' With GETDATE() the end date is stored as Nothing, and firstSpace moves to b+45,
                ' past the closing ")" of GETDATE().
                filtrosTemp.Add(Nothing)
                firstSpace += 45
            End If

            ' Guarda o indice antes de, na existencia de filtros adicionais, remover as datas
            ' Os filtros adicionais podem ser uma observacao e, nesse caso, constituir-se por uma ')'
            ' Neste caso, o Indexof(")") não devolvia o resultado pretendido

            Dim iStart As Integer = firstSpace

            ' In the GETDATE() case the ")" sits before b+45, so the cut restarts at ")". When
            ' there is no ")" at all, IndexOf gives -1 and the cut falls back to iStart. A ")"
            ' found after iStart, for example inside an extra value, is ignored.
            Dim firstBracket As Integer = filtrosAplicados.IndexOf(")")
            If firstBracket < firstSpace Then
                firstSpace = firstBracket
            End If

            If firstSpace < 0 Then
                filtrosAplicados = filtrosAplicados.Substring(iStart)
            Else
                filtrosAplicados = filtrosAplicados.Substring(firstSpace)
            End If

            Dim filtrosAdicioais As Dictionary(Of String, String) = New Dictionary(Of String, String)

            ' Example: the rest " AND txtX = 'a' AND chkY = 'True'" becomes "txtX = 'a' chkY =
            ' 'True'" after the first space is dropped and every "AND " is removed.
            If filtrosAplicados.Contains("AND") Then

                'Filtros adicionais
                firstSpace = filtrosAplicados.IndexOf(" ")
                filtrosAplicados = filtrosAplicados.Substring(firstSpace + 1)
                filtrosAplicados = filtrosAplicados.Replace("AND ", "")

                ' Each pass takes a name up to the first space and a value between the next two
                ' apostrophes. It then skips the closing quote and the space that follows. On the
                ' last pair, for example "True'", that skip would go past the end, so the cut
                ' starts after the last apostrophe and leaves an empty string, which ends the
                ' loop.
                While Not String.IsNullOrWhiteSpace(filtrosAplicados)
                    ' Nome da coluna/controlo
                    firstSpace = filtrosAplicados.IndexOf(" ")
                    Dim nomeControlo As String = filtrosAplicados.Substring(0, firstSpace)
                    filtrosAplicados = filtrosAplicados.Substring(firstSpace)

                    ' Valor a filtrar
                    Dim firstApostrophe As Integer = filtrosAplicados.IndexOf("'")
                    filtrosAplicados = filtrosAplicados.Substring(firstApostrophe + 1)

                    firstApostrophe = filtrosAplicados.IndexOf("'")

                    Dim valor As String = filtrosAplicados.Substring(0, firstApostrophe)
                    Dim lastApostrophe As Integer = filtrosAplicados.LastIndexOf("'")

                    ' Example: in "a' chkY = 'True'" the first apostrophe is at 1, so the cut
                    ' starts at 3 and leaves "chkY = 'True'".
                    filtrosAplicados = filtrosAplicados.Substring(If(firstApostrophe + 2 > lastApostrophe, lastApostrophe + 1, firstApostrophe + 2))

                    ' Adicionar ao Dicionário
                    filtrosAdicioais.Add(nomeControlo, valor)
                End While

                ' The dictionary is added only when the clause had an "AND" after the dates, which
                ' makes a fourth item.
                filtrosTemp.Add(filtrosAdicioais)
            End If

            ' There are four items when the clause held both the date range and at least one
            ' "AND" filter. A date range alone leaves three items and fills only the date
            ' controls.
            If Not filtrosTemp Is Nothing AndAlso filtrosTemp.Count >= 3 Then
                Dim colunaData As String = CType(filtrosTemp(0), String)
                Dim dataInicio As String = CType(filtrosTemp(1), String)
                Dim dataFim As String = CType(filtrosTemp(2), String)
                ' Without a fourth item an empty dictionary is used, so the loop below fills no
                ' control.
                Dim filtrosValores As Dictionary(Of String, String) = If(filtrosTemp.Count = 4, CType(filtrosTemp(3), Dictionary(Of String, String)), New Dictionary(Of String, String))

                ' The column name matches the lookup's ValueMember, strNomeColuna, set in
                ' bwFiltros_RunWorkerCompleted.
                glueColunaData.EditValue = colunaData
                dtpDataInicio.EditValue = dataInicio
                ' When the clause ended with GETDATE(), this sets the end date to Nothing.
                dtpDataFim.EditValue = dataFim

                ' A control in lcFiltros is filled only when its Name equals a name parsed from
                ' the clause.
                For i = 0 To lcFiltros.Controls.Count - 1
                    Dim strNome As String = lcFiltros.Controls(i).Name
                    If filtrosValores.ContainsKey(strNome) Then
                        If TypeOf (lcFiltros.Controls(i)) Is DevExpress.XtraEditors.CheckEdit Then
                            ' The text is converted with CBool, so a stored value CBool cannot
                            ' read throws here.
                            TryCast(lcFiltros.Controls(i), CheckEdit).Checked = CBool(filtrosValores(strNome))
                        Else
                            lcFiltros.Controls(i).Text = filtrosValores(strNome)
                        End If
                    End If
                Next
            Else
                ' Blanks the EditValue of every TextEdit in lcFiltros.
                For i = 0 To lcFiltros.Controls.Count - 1
                    If TypeOf (lcFiltros.Controls(i)) Is DevExpress.XtraEditors.TextEdit Then
                        TryCast(lcFiltros.Controls(i), DevExpress.XtraEditors.TextEdit).EditValue = ""
                    End If
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Worker que carrega os filtros que podem ser aplicados ao mapa
    ''' </summary>
    Private Sub bwFiltros_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwFiltros.DoWork
        Dim idMapa As Integer = CType(e.Argument, Integer)
        ' Two calls load both lists: all filters for the map, and the date filters that feed the
        ' date column lookup.
        Filtros = BETRACEDLL.Class_RstMapa.Filtro.getFiltros(idMapa)
        FiltrosData = BETRACEDLL.Class_RstMapa.Filtro.getFiltrosDate(idMapa)
    End Sub

    Private Sub bwFiltros_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwFiltros.RunWorkerCompleted

        ' The lookup shows strNomeFiltro but stores strNomeColuna, which is the name the clause
        ' parsers put in EditValue.
        glueColunaData.Properties.DataSource = FiltrosData
        glueColunaData.Properties.ValueMember = "strNomeColuna"
        glueColunaData.Properties.DisplayMember = "strNomeFiltro"

        ' adicionarFiltros is called once for each filter, in list order, with its type,
        ' description, column name and mandatory flag.
        For Each filtro In Filtros
            Dim tipo As String = filtro.TipoColuna
            Dim strDescricaoColuna As String = filtro.NomeFiltro
            Dim strNomeColuna As String = filtro.NomeColuna
            Dim obrigatorio As Boolean = filtro.Obrigatorio

            adicionarFiltros(tipo, strDescricaoColuna, strNomeColuna, obrigatorio)
        Next

        ' Both workers clear IsBusy before their completed handler runs, so whichever finishes
        ' second sees the other idle and shows the tab.
        If Not bwFiltros2.IsBusy Then
            tabFiltros.SelectedTabPage = tnpFiltros
        End If
    End Sub

    Private Sub bwFiltros2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwFiltros2.DoWork
        ' The argument is the saved clause text; a blank clause, or one without " BETWEEN ",
        ' leaves e.Result as Nothing.
        Dim filtrosAplicados = CType(e.Argument, String)
        If Not String.IsNullOrWhiteSpace(filtrosAplicados) Then
            Dim filtrosTemp As New List(Of Object)

            filtrosAplicados = filtrosAplicados.Replace(" WHERE ", "")

            If filtrosAplicados.Contains(" BETWEEN ") Then

                ' Filtros de data
                Dim filtroData As String
                Dim firstSpace As Integer = filtrosAplicados.IndexOf(" ")
                filtroData = filtrosAplicados.Substring(0, firstSpace)

                filtrosTemp.Add(filtroData)

                firstSpace = filtrosAplicados.IndexOf("BETWEEN")

                ' Filtro com valor inicial
                Dim filtroDataInicio As String = filtrosAplicados.Substring(firstSpace + 9, 19)

                filtrosTemp.Add(filtroDataInicio)

                ' Filtro com valor final, evitando o caso de uma data ser = GETDATE()
                Dim filtroDataFim As String = "GETDATE()"
                If Not filtrosAplicados.Contains("GETDATE()") Then

                    filtroDataFim = filtrosAplicados.Substring(firstSpace + 35, 19)
                    filtrosTemp.Add(filtroDataFim)
                    firstSpace += 55
                Else
                    filtrosTemp.Add(Nothing)
                    firstSpace += 45
                End If

                ' Guarda o indice antes de, na existencia de filtros adicionais, remover as datas
                ' Os filtros adicionais podem ser uma observacao e, nesse caso, constituir-se por uma ')'
                ' Neste caso, o Indexof(")") não devolvia o resultado pretendido

                Dim iStart As Integer = firstSpace

                Dim firstBracket As Integer = filtrosAplicados.IndexOf(")")
                If firstBracket < firstSpace Then
                    firstSpace = firstBracket
                End If

                If firstSpace < 0 Then
                    filtrosAplicados = filtrosAplicados.Substring(iStart)
                Else
                    filtrosAplicados = filtrosAplicados.Substring(firstSpace)
                End If

                Dim filtrosAdicioais As Dictionary(Of String, String) = New Dictionary(Of String, String)

                If filtrosAplicados.Contains("AND") Then

                    'Filtros adicionais
                    firstSpace = filtrosAplicados.IndexOf(" ")
                    filtrosAplicados = filtrosAplicados.Substring(firstSpace + 1)
                    filtrosAplicados = filtrosAplicados.Replace("AND ", "")

                    While Not String.IsNullOrWhiteSpace(filtrosAplicados)
                        ' Nome da coluna/controlo
                        firstSpace = filtrosAplicados.IndexOf(" ")
                        Dim nomeControlo As String = filtrosAplicados.Substring(0, firstSpace)
                        filtrosAplicados = filtrosAplicados.Substring(firstSpace)

                        ' Valor a filtrar
                        Dim firstApostrophe As Integer = filtrosAplicados.IndexOf("'")
                        filtrosAplicados = filtrosAplicados.Substring(firstApostrophe + 1)

                        firstApostrophe = filtrosAplicados.IndexOf("'")

                        Dim valor As String = filtrosAplicados.Substring(0, firstApostrophe)
                        Dim lastApostrophe As Integer = filtrosAplicados.LastIndexOf("'")

                        filtrosAplicados = filtrosAplicados.Substring(If(firstApostrophe + 2 > lastApostrophe, lastApostrophe + 1, firstApostrophe + 2))

                        ' Adicionar ao Dicionário
                        filtrosAdicioais.Add(nomeControlo, valor)
                    End While

                    filtrosTemp.Add(filtrosAdicioais)
                End If
                ' The list is returned through e.Result, so no control is touched off the UI
                ' thread.
                e.Result = filtrosTemp
            End If
        End If
    End Sub

    Private Sub bwFiltros2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwFiltros2.RunWorkerCompleted
        ' Reading e.Result after DoWork has thrown raises an exception, so Error and Cancelled are
        ' checked first and a failed or cancelled run counts as no result.
        Dim filtrosTemp = If(e.Error Is Nothing AndAlso Not e.Cancelled, CType(e.Result, List(Of Object)), Nothing)
        ' Three items mean a date range only and four mean a date range with extra filters; no
        ' result leads to the clearing branch below.
        If Not filtrosTemp Is Nothing AndAlso filtrosTemp.Count >= 3 Then
            Dim colunaData As String = CType(filtrosTemp(0), String)
            Dim dataInicio As String = CType(filtrosTemp(1), String)
            Dim dataFim As String = CType(filtrosTemp(2), String)
            Dim filtrosValores As Dictionary(Of String, String) = If(filtrosTemp.Count = 4, CType(filtrosTemp(3), Dictionary(Of String, String)), New Dictionary(Of String, String))

            glueColunaData.EditValue = colunaData
            dtpDataInicio.EditValue = dataInicio
            dtpDataFim.EditValue = dataFim

            For i = 0 To lcFiltros.Controls.Count - 1
                Dim strNome As String = lcFiltros.Controls(i).Name
                If filtrosValores.ContainsKey(strNome) Then
                    ' As in CarregarFiltrosView, a CheckEdit is set through Checked.
                    If TypeOf (lcFiltros.Controls(i)) Is DevExpress.XtraEditors.CheckEdit Then
                        TryCast(lcFiltros.Controls(i), CheckEdit).Checked = CBool(filtrosValores(strNome))
                    Else
                        lcFiltros.Controls(i).Text = filtrosValores(strNome)
                    End If
                End If
            Next

        Else
            ' With no parsed clause, every TextEdit in lcFiltros is blanked instead of keeping the
            ' values of the previous map.
            For i = 0 To lcFiltros.Controls.Count - 1
                If TypeOf (lcFiltros.Controls(i)) Is DevExpress.XtraEditors.TextEdit Then
                    TryCast(lcFiltros.Controls(i), DevExpress.XtraEditors.TextEdit).EditValue = ""
                End If
            Next
        End If

        ' Same rule as in bwFiltros_RunWorkerCompleted: the tab changes only when the other filter
        ' worker has finished.
        If Not bwFiltros.IsBusy Then
            tabFiltros.SelectedTabPage = tnpFiltros
        End If

    End Sub

#End Region


#Region "Carregar Dados"

    ''' <summary>
    ''' Carrega a grelha de filtros de uma View
    ''' </summary>
    Private Sub glueViews_EditValueChanged(sender As Object, e As EventArgs) Handles glueViews.EditValueChanged

        ' Changing the selected view reloads the filter grid for that view.
        CarregarGrelhaFiltros()

    End Sub

    ''' <summary>
    ''' Sempre que o utilizador muda um registo de uma das GridLookupEdit 
    ''' que formam a primary key, deve carregar todos os objetos do mapa
    ''' </summary>
    Private Sub PK_EditValueChanged(sender As Object, e As EventArgs) Handles glueFamilia.EditValueChanged, txtNomeMapa.EditValueChanged

        ' Either change of family or map name reloads both the map data and the filter grid, using
        ' the current values of both editors.
        Dim familia As String = CType(glueFamilia.EditValue, String)
        Dim mapa As String = CType(txtNomeMapa.EditValue, String)

        CarregarDadosMapa(familia, mapa)
        CarregarGrelhaFiltros()

    End Sub

#End Region

#Region "Tabela Colunas Identificadoras"

    Private Sub gc_gvColunasIdentificadoras_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles gc_gvColunasIdentificadoras.ValidatingEditor
        Dim View As ColumnView = CType(sender, ColumnView)
        ' The edited column comes from the Edit Form arguments when the grid edits through its
        ' Edit Form, and from the focused column otherwise.
        Dim column As GridColumn = If(TypeOf e Is EditFormValidateEditorEventArgs, CType(e, EditFormValidateEditorEventArgs).Column, View.FocusedColumn)
        e.Valid = True

        If column Is View.Columns("Coluna") Then

            ' Não aceita mais que uma coluna no grid das identificadoras
            Dim h As Integer = View.LocateByValue(column.FieldName, e.Value)
            If View.IsValidRowHandle(h) AndAlso h <> View.FocusedRowHandle Then
                e.ErrorText = "Já existe um formulário atribuído para esta coluna."

                e.Valid = False
            End If
        End If

    End Sub

    Private Sub gc_gvColunasIdentificadoras_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles gc_gvColunasIdentificadoras.ValidateRow

        ' DBNull becomes an empty string, so the blank check below catches cells that were never
        ' filled.
        Dim colunaReferencia As String = If(IsDBNull(e.Row("Coluna")), "", e.Row("Coluna"))
        Dim formularioAberturacao As String = If(IsDBNull(e.Row("Formulário")), "", e.Row("Formulário"))

        ' Both the column and the form must be filled before the row is accepted; the early exit
        ' skips refitting the columns.
        If String.IsNullOrWhiteSpace(colunaReferencia) OrElse String.IsNullOrWhiteSpace(formularioAberturacao) Then
            e.Valid = False
            e.ErrorText = "Preencha todos os campos."
            Exit Sub
        End If

        ' Column widths are refitted only after a row passes validation.
        gc_gvColunasIdentificadoras.BestFitColumns()

    End Sub


#End Region

#Region "Validações"

    Private Sub gc_gvFiltros_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles gc_gvFiltros.ValidatingEditor
        Dim View As ColumnView = CType(sender, ColumnView)
        Dim column As GridColumn = If(TypeOf e Is EditFormValidateEditorEventArgs, CType(e, EditFormValidateEditorEventArgs).Column, View.FocusedColumn)
        e.Valid = True

        If column Is View.Columns("Filtro") Then

            ' Same check as in the identifier grid: a description already used on another row is
            ' rejected, so every description in the Filtro column stays unique.
            Dim h As Integer = View.LocateByValue(column.FieldName, e.Value)
            If View.IsValidRowHandle(h) AndAlso h <> View.FocusedRowHandle Then
                e.ErrorText = "As descrições devem ser únicas."

                e.Valid = False
            End If
        End If

    End Sub

#End Region

End Class

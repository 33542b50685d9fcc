' Drives the models tab of the equipment form: lookup editors for family, model, colour grid and
' colour feed a line that is validated and appended to the DataTable behind gc_gvModelo, which
' also holds the lines loaded for the equipment in txtCodigo. CarregarViewModelos recreates that
' table, so it must run before rows are loaded or added, and CarregarGrelhaModelos calls it first.
' Grid and colour lookups are rebuilt on every popup, and a grid change reloads the colour list
' and clears the colour. Choosing a team generates a new equipment code, empties the models grid
' and reloads the equipment list, whose visible first-column values fill lst_navigation. Inactive
' lines are hidden in both grids, by a custom row filter in one and an active filter in the other.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Eticadata.ERP

Partial Public Class FormEquipamentos
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Columns are cleared before being added, so repeated popups never stack duplicate Codigo and
    ''' Descricao columns; both filter by substring, so typing part of a code or description in the
    ''' auto-filter row matches.
    ''' </summary>
    Private Sub CarregarGluevGrelha()
        gluevLinGrelha.Columns.Clear() : Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gluevLinGrelha.Columns.AddField("Codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevLinGrelha.Columns.AddField("Descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Rebuilt on every popup so newly created grids appear. The list's first column is taken as
    ''' the code; one column is appended and columns 0 and 1 are renamed Codigo and Descricao to
    ''' match the lookup's ValueMember and DisplayMember.
    ''' </summary>
    Private Sub CarregarGlueGrelha()
        CarregarGluevGrelha()
        Dim dt As New DataTable
        Try
            dt = Class_RstGlobais.myEtiApp.Tabelas.Grelhas.GetLista.ToTable
            dt.Columns.Add()
            dt.Columns(0).ColumnName = "Codigo" : dt.Columns(1).ColumnName = "Descricao"

            ' Each row's description is fetched separately by its code; a failed Find only leaves
            ' that row's description empty, and the row stays selectable.
            For i As Int32 = 0 To dt.Rows.Count - 1
                Try
                    Dim tmp As Grelha = Class_RstGlobais.myEtiApp.Tabelas.Grelhas.Find(dt.Rows(i)(0))
                    dt.Rows(i)(1) = tmp.Descricao
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
        End Try
        ' Binding sits outside the Try, so the lookup is rebound even when loading failed
        ' part-way, showing whatever rows were built.
        glueLinGrelha.Properties.DataSource = New BindingSource(dt, Nothing)
        glueLinGrelha.Properties.DisplayMember = "Descricao"
        glueLinGrelha.Properties.ValueMember = "Codigo"

        gluevLinGrelha.BestFitColumns()
    End Sub

    Private Sub glueGrelha_QueryPopUp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles glueLinGrelha.QueryPopUp
        CarregarGlueGrelha()
    End Sub

    ''' <summary>
    ''' The colour list depends on the chosen grid. When no family is chosen and a grid is, nothing
    ''' happens; otherwise the colour list is rebuilt and the colour cleared. Example: family empty,
    ''' grid G1 → no change; family F1, grid G1 → G1's colours loaded, colour emptied. Any colour
    ''' must therefore be set after the grid.
    ''' </summary>
    Private Sub glueLinGrelha_EditValueChanged(sender As Object, e As EventArgs) Handles glueLinGrelha.EditValueChanged
        If String.IsNullOrWhiteSpace(glueLinFamilia.EditValue) And Not (String.IsNullOrWhiteSpace(sender.EditValue)) Then
            Exit Sub
        End If

        CarregarGlueCor()
        glueLinCor.EditValue = Nothing
    End Sub

    Private Sub CarregarGluevCor()
        gluevLinCor.Columns.Clear() : Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gluevLinCor.Columns.AddField("Codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevLinCor.Columns.AddField("Descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' CountLin gives the number of lines of the grid selected in glueLinGrelha, and each index i
    ''' yields one row from CodGrelha(i) and DescricaoLinhaGrelha(i). With no grid selected or a
    ''' failed lookup, the table keeps its two named columns but no rows, so the lookup shows an
    ''' empty list.
    ''' </summary>
    Private Sub CarregarGlueCor()
        CarregarGluevCor()
        Dim dt As New DataTable
        dt.Columns.Add() : dt.Columns.Add()
        dt.Columns(0).ColumnName = "Codigo" : dt.Columns(1).ColumnName = "Descricao"

        Try
            Dim rstGrelha As Grelha = Class_RstGlobais.myEtiApp.Tabelas.Grelhas.Find(glueLinGrelha.EditValue)

            Dim cont As Int32 = rstGrelha.CountLin

            If cont <> 0 Then
                For i As Int32 = 0 To cont - 1
                    Dim codcor As String = rstGrelha.CodGrelha(i)
                    Dim descricao As String = rstGrelha.DescricaoLinhaGrelha(i)

                    dt.Rows.Add(codcor, descricao)
                Next
            End If

            rstGrelha = Nothing
        Catch ex As Exception

        End Try
        glueLinCor.Properties.DataSource = New BindingSource(dt, Nothing)

        glueLinCor.Properties.DisplayMember = "Descricao"
        glueLinCor.Properties.ValueMember = "Codigo"

        gluevLinCor.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Reloaded on each popup so the colours follow the grid chosen at that moment.
    ''' </summary>
    Private Sub glueLinCor_QueryPopUp(sender As Object, e As ComponentModel.CancelEventArgs) Handles glueLinCor.QueryPopUp
        CarregarGlueCor()
    End Sub

    ''' <summary>
    ''' Binds a new empty eight-column DataTable; with the columns cleared, the view creates one
    ''' grid column per table column, which are then captioned and ordered by field name. col_gr and
    ''' col_inativo are typed Boolean while the table has no rows, so they show as check boxes and
    ''' the row filter can test them. col_inativo is hidden, leaving VisibleIndex 4 unused. Rows of
    ''' the previous table are dropped, so lines must be reloaded or re-added afterwards.
    ''' </summary>
    Private Sub CarregarViewModelos()
        gc_gvModelo.Columns.Clear()

        Dim tbl As New DataTable
        tbl.Columns.Add("col_familia")
        tbl.Columns.Add("col_familia_desc")
        tbl.Columns.Add("col_gr")
        tbl.Columns(2).DataType = Type.GetType("System.Boolean")
        tbl.Columns.Add("col_modelo")
        tbl.Columns.Add("col_inativo")
        tbl.Columns(4).DataType = Type.GetType("System.Boolean")
        tbl.Columns.Add("col_grelha_cor")
        tbl.Columns.Add("col_cor")
        tbl.Columns.Add("col_cor_descricao")

        gcModelo.DataSource = tbl

        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gc_gvModelo.Columns("col_familia")
        col.Caption = "Familia"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gc_gvModelo.Columns("col_familia_desc")
        col.Caption = "Descrição Familia"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gc_gvModelo.Columns("col_gr")
        col.Caption = "Guarda Redes"
        col.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        col.VisibleIndex = 2
        col = gc_gvModelo.Columns("col_modelo")
        col.Caption = "Modelo"
        col.VisibleIndex = 3
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gc_gvModelo.Columns("col_inativo")
        col.Caption = "Inativo"
        col.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        col.Visible = False
        col = gc_gvModelo.Columns("col_grelha_cor")
        col.Caption = "Grelha Cor"
        col.VisibleIndex = 5
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gc_gvModelo.Columns("col_cor")
        col.Caption = "Cor"
        col.VisibleIndex = 6
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gc_gvModelo.Columns("col_cor_descricao")
        col.Caption = "Cor Descrição"
        col.VisibleIndex = 7
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate bracket the rebuild so the view repaints once. With an empty code
    ''' the grid stays empty; a failure while reading keeps the rows already added.
    ''' </summary>
    Private Sub CarregarGrelhaModelos()
        gc_gvModelo.BeginUpdate() : CarregarViewModelos()

        If Not String.IsNullOrWhiteSpace(txtCodigo.Text) Then
            Dim dt As New DataTable
            Try
                dt = Class_RstEquipamento.Modelo.getView(txtCodigo.Text)
                ' dtS is the table just bound by CarregarViewModelos, so rows added to it appear
                ' in the view directly.
                Dim dtS As DataTable = gcModelo.DataSource
                For Each line As DataRow In dt.Rows
                    Dim rstFam As Class_RstFamilia = Nothing
                    Dim descFam As String = String.Empty
                    Try
                        rstFam = New Class_RstFamilia(line(0))
                        descFam = rstFam.Descricao
                    Catch ex As Exception

                    End Try
                    ' Family description is looked up per row. getView supplies the family in
                    ' column 0 and, from column 1 to 6, goalkeeper flag, model, inactive flag,
                    ' grid, colour and colour description. A family whose lookup fails keeps its
                    ' row with an empty description.
                    dtS.Rows.Add(line(0), descFam, line(1), line(2), line(3), line(4), line(5), line(6))
                    rstFam = Nothing
                Next
            Catch ex As Exception

            End Try
        End If

        gc_gvModelo.BestFitColumns()
        gc_gvModelo.EndUpdate()

        gc_gvModelo.RefreshData()
    End Sub

    ''' <summary>
    ''' Runs for each data source row during filtering; a col_inativo value that is not a Boolean,
    ''' such as DBNull, counts as active.
    ''' </summary>
    Private Sub gc_gvModelo_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles gc_gvModelo.CustomRowFilter
        Dim valor As Object = gc_gvModelo.GetListSourceRowCellValue(e.ListSourceRow, "col_inativo")
        Dim inativo As Boolean = TypeOf valor Is Boolean AndAlso CBool(valor)
        e.Visible = Not inativo
        ' Only inactive lines are decided here; the rest stay subject to the auto-filter row.
        e.Handled = inativo
    End Sub

    ''' <summary>
    ''' A new family invalidates the chosen model and colour, so both are cleared after the model
    ''' lookup is reloaded.
    ''' </summary>
    Private Sub glueLinFamilia_EditValueChanged(sender As Object, e As EventArgs) Handles glueLinFamilia.EditValueChanged
        CarregarGlueModelo()

        glueLinCor.EditValue = Nothing
        glueLinModelo.EditValue = Nothing
    End Sub

#Region "Lista"
    Private Sub chkLinGuardaRedes_CheckedChanged(sender As Object, e As EventArgs) Handles chkLinGuardaRedes.CheckedChanged

    End Sub

    ''' <summary>
    ''' Fills the line editors for the chosen family and goalkeeper flag. All four editors are reset
    ''' first, so a combination without a match leaves them empty. item.Modelos is searched, then
    ''' the grid rows; the first match in each wins, and a grid match overrides the one from
    ''' item.Modelos.
    ''' </summary>
    Private Sub CarregarModelo()
        glueLinModelo.EditValue = Nothing
        chkLinInativo.Checked = False
        glueLinGrelha.EditValue = Nothing
        glueLinCor.EditValue = Nothing

        For Each itm As Class_RstEquipamento.Modelo In item.Modelos
            If itm.CodFamilia = glueLinFamilia.EditValue And
                itm.GuardaRedes = chkLinGuardaRedes.Checked Then

                glueLinModelo.EditValue = itm.CodModelo
                chkLinInativo.Checked = itm.Inativo
                ' Grid before colour: changing glueLinGrelha rebuilds the colour list and clears
                ' the colour, so a colour set first would be lost.
                glueLinGrelha.EditValue = itm.Grelha_Cor
                glueLinCor.EditValue = itm.Cor
                Exit For
            End If
        Next

        ' DataRowCount counts only rows passing the filter, so lines hidden as inactive are never
        ' matched. A col_gr that cannot be read skips the row; each other cell has its own Try, so
        ' a failed conversion leaves only that field at its default.
        For i As Int32 = 0 To gc_gvModelo.DataRowCount - 1
            Dim rstcodFam As String = String.Empty
            Dim rstgr As Boolean? = Nothing
            Try
                rstcodFam = gc_gvModelo.GetRowCellValue(i, "col_familia")
                rstgr = gc_gvModelo.GetRowCellValue(i, "col_gr")

                If rstcodFam = glueLinFamilia.EditValue And rstgr = chkLinGuardaRedes.Checked Then
                    Dim rstCodGrModelo As String = String.Empty
                    Dim rstInativo As Boolean = False
                    Dim rstGrelha As String = String.Empty
                    Dim rstCor As String = String.Empty

                    Try
                        rstCodGrModelo = gc_gvModelo.GetRowCellValue(i, "col_modelo")
                    Catch ex As Exception

                    End Try
                    Try
                        rstInativo = gc_gvModelo.GetRowCellValue(i, "col_inativo")
                    Catch ex As Exception

                    End Try
                    Try
                        rstGrelha = gc_gvModelo.GetRowCellValue(i, "col_grelha_cor")
                    Catch ex As Exception

                    End Try
                    Try
                        rstCor = gc_gvModelo.GetRowCellValue(i, "col_cor")
                    Catch ex As Exception

                    End Try

                    glueLinModelo.EditValue = rstCodGrModelo
                    chkLinInativo.Checked = rstInativo
                    glueLinGrelha.EditValue = rstGrelha
                    glueLinCor.EditValue = rstCor

                    Exit For
                End If
            Catch ex As Exception

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Equipment code, family, model and colour are required; the family must also load its
    ''' description, while the grid may be empty. The colour description is the lookup's display
    ''' text. Each failure shows a message and adds nothing.
    ''' </summary>
    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        Dim codigo As String = txtCodigo.Text
        If String.IsNullOrWhiteSpace(codigo) Then
            MsgBox("Código de equipamento inválido.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        Dim col_familia As String = String.Empty
        Dim col_familia_desc As String = String.Empty
        Try
            col_familia = glueLinFamilia.EditValue
            If String.IsNullOrWhiteSpace(col_familia) Then Throw New Exception("Família inválida.")
            Dim rstFam As New Class_RstFamilia(col_familia)
            col_familia_desc = rstFam.Descricao
        Catch ex As Exception
            MsgBox("Erro ao carregar família." + vbNewLine + _
                   "ERRO: " & ex.Message)
            Exit Sub
        End Try
        Dim col_gr As Boolean = chkLinGuardaRedes.Checked
        Dim col_modelo As String = String.Empty
        Try
            col_modelo = glueLinModelo.EditValue
            If String.IsNullOrWhiteSpace(col_modelo) Then Throw New Exception("Modelo inválido.")
        Catch ex As Exception
            MsgBox("Erro ao carregar modelo." + vbNewLine + _
                   "ERRO: " & ex.Message)
            Exit Sub
        End Try
        Dim col_inativo As Boolean = chkLinInativo.Checked
        Dim col_grelha_cor As String = String.Empty
        Try
            col_grelha_cor = glueLinGrelha.EditValue
        Catch ex As Exception
            MsgBox("Erro ao carregar grelha da cor." + vbNewLine + _
                   "ERRO: " & ex.Message)
            Exit Sub
        End Try
        Dim col_cor As String = String.Empty
        Dim col_cor_desc As String = String.Empty
        Try
            col_cor = glueLinCor.EditValue
            If String.IsNullOrWhiteSpace(col_cor) Then Throw New Exception("Cor inválido.")
            col_cor_desc = glueLinCor.Text
        Catch ex As Exception
            MsgBox("Erro ao carregar cor." + vbNewLine + _
                   "ERRO: " & ex.Message)
            Exit Sub
        End Try

        ' Rejects a line repeating the family, goalkeeper flag and inactive flag of a row in the
        ' view. RowCount covers only rows left by the filter, so inactive rows hidden by the
        ' custom filter are not compared. Example: a visible F1/False/False row blocks adding
        ' F1/False/False, while F1/True/False is accepted.
        For i As Int32 = 0 To gc_gvModelo.RowCount - 1
            Dim dtfamilia As String = gc_gvModelo.GetRowCellValue(i, "col_familia")
            Dim dtGr As Boolean = gc_gvModelo.GetRowCellValue(i, "col_gr")
            Dim dtInativo As Boolean = gc_gvModelo.GetRowCellValue(i, "col_inativo")

            If dtfamilia = col_familia And
                dtGr = col_gr And
                col_inativo = dtInativo Then

                MsgBox("Não pode existir no mesmo equipamento a família " & col_familia & " para o " & If(col_gr, "guarda-redes.", "jogador."), MsgBoxStyle.Exclamation, "BE TRACE")
                Exit Sub
            End If
        Next

        ' EndDataUpdate sits in Finally so the data update stays balanced even when adding the row
        ' throws.
        Try
            gc_gvModelo.BeginDataUpdate()

            Dim tbl As DataTable = gcModelo.DataSource
            Dim row As DataRow = tbl.NewRow
            row("col_familia") = col_familia
            row("col_familia_desc") = col_familia_desc
            row("col_gr") = col_gr
            row("col_modelo") = col_modelo
            row("col_inativo") = col_inativo
            row("col_grelha_cor") = col_grelha_cor
            row("col_cor") = col_cor
            row("col_cor_descricao") = col_cor_desc
            tbl.Rows.Add(row)

        Catch ex As Exception
            MsgBox("ERRO: " & ex.Message, MsgBoxStyle.Critical, "BE TRACE")
        Finally
            gc_gvModelo.EndDataUpdate()
        End Try
        gc_gvModelo.RefreshData()

        ' Adding a line leaves edit mode and enables saving; at this point the row lives only in
        ' the DataTable bound to gcModelo.
        editar = False : btnGuardar.Enabled = True
    End Sub

    ''' <summary>
    ''' Hides inactive entries through the active filter. lst_navigation is rebuilt from the
    ''' first-column value of each data row passing that filter, in the view's order at load time.
    ''' </summary>
    Private Sub CarregarLista()
        lst_navigation.Clear()
        Dim equipa As String = glueEquipa.EditValue

        gcLista.DataSource = Class_RstEquipamento.getView(equipa)

        gc_gvLista.ActiveFilterString = "[Inativo] = False"

        For Each clmn As DevExpress.XtraGrid.Columns.GridColumn In gc_gvLista.Columns
            clmn.Name = clmn.FieldName
        Next

        For i As Int32 = 0 To gc_gvLista.DataRowCount - 1
            lst_navigation.Add(gc_gvLista.GetRowCellValue(i, gc_gvLista.Columns(0)))
        Next

        gc_gvLista.BestFitColumns()
    End Sub

    ''' <summary>
    ''' carregar is called only when the clicked row's Código differs from txtCodigo, so clicking
    ''' the current equipment again does not reload it; PDF is enabled either way.
    ''' </summary>
    Private Sub gc_gvLista_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gc_gvLista.RowCellClick
        Dim codigo As String = gc_gvLista.GetRowCellValue(e.RowHandle, "Código")
        If codigo <> txtCodigo.Text Then
            carregar(codigo)
        End If

        btnPDF.Enabled = True
    End Sub

    ''' <summary>
    ''' Inactive rows, shown only once the user clears the "[Inativo] = False" filter, are drawn
    ''' grey with strikeout. For the focused row the focused appearance is copied in first so its
    ''' highlight stays, and HighPriority lets this style win over the view's focused-row
    ''' appearance.
    ''' </summary>
    Private Sub gc_gvLista_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvLista.RowStyle
        Dim inativo As Boolean = gc_gvLista.GetRowCellValue(e.RowHandle, gc_gvLista.Columns("Inativo"))
        If inativo Then
            If gc_gvLista.FocusedRowHandle = e.RowHandle Then
                e.Appearance.Assign(gc_gvLista.Appearance.FocusedRow)
            End If
            e.Appearance.ForeColor = Color.Gray : e.Appearance.FontStyleDelta = FontStyle.Strikeout

            e.HighPriority = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A team with no value empties the code; otherwise getNovoCodigo supplies a new code for that
    ''' team. PDF stays disabled until a list row is clicked again.
    ''' </summary>
    Private Sub atualizarCodigo()
        If String.IsNullOrWhiteSpace(glueEquipa.EditValue) Then txtCodigo.EditValue = String.Empty
        btnPDF.Enabled = False
        Dim equipa As String = glueEquipa.EditValue

        If Not String.IsNullOrWhiteSpace(equipa) Then txtCodigo.EditValue = Class_RstEquipamento.getNovoCodigo(equipa)
    End Sub

    ''' <summary>
    ''' Reacts only while glueEquipa has focus, so a value set from code while focus is elsewhere
    ''' neither regenerates the code nor empties the models grid. Order: new code, then an empty
    ''' models grid, then the list for the new team.
    ''' </summary>
    Private Sub TXTs_CODIGO_EditValueChanged(sender As Object, e As EventArgs) Handles glueEquipa.EditValueChanged
        If Not glueEquipa.ContainsFocus Then Exit Sub

        atualizarCodigo()
        CarregarViewModelos()
        CarregarLista()
    End Sub

    ''' <summary>
    ''' When a family was set, clearing it triggers its handler, which reloads the model lookup and
    ''' clears model and colour; those are cleared here as well.
    ''' </summary>
    Private Sub btnNovoModelo_Click(sender As Object, e As EventArgs) Handles btnNovoModelo.Click
        editar = False
        glueLinFamilia.EditValue = Nothing
        chkLinGuardaRedes.Checked = False
        glueLinModelo.EditValue = Nothing
        glueLinCor.EditValue = Nothing : glueLinGrelha.EditValue = Nothing
        chkLinInativo.Checked = False
    End Sub
End Class

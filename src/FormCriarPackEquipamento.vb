' Builds mixed packs of equipment from received articles, letting the user pick a client, then an
' order, a team and an equipment, each pick reloading the next tile view from Class_RstPacking.
' btnIntroduzirQtd_Click spreads a pack count over the article rows of one equipment by writing
' allocation, pack count and destination into the grid rows. btnCriarPacks_Click reads those grid
' values back, creates the pack SSCCs through gravarSSCC, saves header and lines through
' gravarDocumento, and prints a label for each pack. The grid rows are the only shared state
' between allocation and creation, and lblIdDoc holds the current document id for loading,
' browsing and saving.
Imports BETRACEDLL
Imports DevExpress.Utils.Win
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Tile
Imports System.Data.SqlClient

''' <summary>
''' Every loader reads the focused row of the views above it, so a level is only meaningful after
''' the levels above it have a focused row.
''' </summary>
Public Class FormCriarPackEquipamento
    ''' <summary>
    ''' Set on the first gravarDocumento call and never set back to False here, so only the first
    ''' save in the form's lifetime re-reads the document id into lblIdDoc.
    ''' </summary>
    Private saved As Boolean = False
    ''' <summary>
    ''' getIdDoc already writes lblIdDoc itself; the summary grid is then bound with the default id
    ''' 0, and adicionarLinhaResumo later casts that source to a DataTable and appends rows to it.
    ''' </summary>
    Private Sub FormCriarPackEquipamento_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblIdDoc.Text = ""
        Dim lastId As Integer = 0
        getIdDoc(lastId)
        lblIdDoc.Text = lastId

        carregarClientes()
        carregarTabelaResumo()
    End Sub
    ''' <summary>
    ''' Writes the id from Class_RstPacking.getIdDoc into lblIdDoc and hands it back through the
    ''' ByRef argument; CInt throws if the label text is not a number.
    ''' </summary>
    Private Sub getIdDoc(Optional ByRef lastId As Integer = 0)
        lblIdDoc.Text = Class_RstPacking.getIdDoc
        lastId = CInt(lblIdDoc.Text)
    End Sub
    ''' <summary>
    ''' Binds the client tiles and maps tile element 0 to the code and element 1 to the name;
    ''' Integer.MinValue is the grid's invalid row handle, so no client is focused until one is
    ''' clicked.
    ''' </summary>
    Private Sub carregarClientes()
        gcClientes.DataSource = Class_RstPacking.getClientes
        CType(gc_tvClientes.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvClientes.Columns("col_codigo")
        CType(gc_tvClientes.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvClientes.Columns("col_nome")
        gc_tvClientes.FocusedRowHandle = Integer.MinValue
    End Sub
    ''' <summary>
    ''' The order list depends on the focused client code; with no client focused the code passed on
    ''' is Nothing.
    ''' </summary>
    Private Sub carregarEncomendas()
        Dim codCliente As String = gc_tvClientes.GetFocusedRowCellValue("col_codigo")

        gcEncomendas.DataSource = Class_RstPacking.getEncomendas(codCliente)
        CType(gc_tvEncomendas.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvEncomendas.Columns("col_numero")
        gc_tvEncomendas.FocusedRowHandle = Integer.MinValue
    End Sub
    ''' <summary>
    ''' Filters teams by both the focused client and the focused order, so both views must have a
    ''' focused row first.
    ''' </summary>
    Private Sub carregarEquipas()
        Dim codCliente As String = gc_tvClientes.GetFocusedRowCellValue("col_codigo")
        Dim numEncomenda As String = gc_tvEncomendas.GetFocusedRowCellValue("col_numero")

        gcEquipa.DataSource = Class_RstPacking.getEquipas(codCliente, numEncomenda)
        CType(gc_tvEquipa.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvEquipa.Columns("col_codigo")
        CType(gc_tvEquipa.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvEquipa.Columns("col_nome")
        gc_tvEquipa.FocusedRowHandle = Integer.MinValue
    End Sub
    ''' <summary>
    ''' Filters equipment by client, order and team, read from the three views above.
    ''' </summary>
    Private Sub carregarEquipamentos()
        Dim codCliente As String = gc_tvClientes.GetFocusedRowCellValue("col_codigo")
        Dim numEncomenda As String = gc_tvEncomendas.GetFocusedRowCellValue("col_numero")
        Dim codEquipa As String = gc_tvEquipa.GetFocusedRowCellValue("col_codigo")

        gcEquipamentos.DataSource = Class_RstPacking.getEquipamentos(codCliente, numEncomenda, codEquipa)
        CType(gc_tvEquipamentos.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvEquipamentos.Columns("col_codigo")
        CType(gc_tvEquipamentos.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvEquipamentos.Columns("col_nome")
        gc_tvEquipamentos.FocusedRowHandle = Integer.MinValue
    End Sub
    ''' <summary>
    ''' Each call replaces the article data source, so any allocation typed into the grid but not
    ''' saved is lost; captions and visibility are set again after every bind.
    ''' </summary>
    Private Sub carregarArtigos()
        Dim codCliente As String = gc_tvClientes.GetFocusedRowCellValue("col_codigo")
        Dim numEncomenda As String = gc_tvEncomendas.GetFocusedRowCellValue("col_numero")
        Dim codEquipa As String = gc_tvEquipa.GetFocusedRowCellValue("col_codigo")
        Dim codEquipamento As String = gc_tvEquipamentos.GetFocusedRowCellValue("col_codigo")

        gcArtigos.DataSource = Class_RstPacking.getArtigos(codCliente, numEncomenda, codEquipa, codEquipamento)
        alterarTabela()
        gc_gvArtigos.BestFitColumns()
    End Sub
    ''' <summary>
    ''' The summary grid shows the stored lines of document idDoc.
    ''' </summary>
    Private Sub carregarTabelaResumo(Optional ByVal idDoc As Integer = 0)
        gcResumo.DataSource = Class_RstPacking.getLinhasDoc(idDoc)
        alterarTabelaResumo()
        gc_gvArtigos.BestFitColumns()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Makes every summary column read-only and drops any in-place editor before renaming the
    ''' captions.
    ''' </summary>
    Private Sub alterarTabelaResumo()
        For Each Col As GridColumn In gc_gvResumo.Columns
            Col.OptionsColumn.AllowEdit = False
            Col.ColumnEdit = Nothing
        Next

        gc_gvResumo.Columns.Item("col_nome_jogador").Caption = "Jogador"
        gc_gvResumo.Columns.Item("col_desc_familia").Caption = "Família"
        gc_gvResumo.Columns.Item("col_nome_modelo").Caption = "Modelo"
        gc_gvResumo.Columns.Item("col_desc_tamanho").Caption = "Tamanho"
        gc_gvResumo.Columns.Item("col_sscc_misto").Caption = "SSCC Pack"
        gc_gvResumo.Columns.Item("col_qtd_packs").Caption = "Nº. Packs"
        gc_gvResumo.Columns.Item("col_sscc_origem").Caption = "SSCC Artigo"

    End Sub
    ''' <summary>
    ''' Makes all article columns read-only, renames them, and hides the code columns that the merge
    ''' rules and gravarDocumento still read by field name.
    ''' </summary>
    Private Sub alterarTabela()
        For Each Col As GridColumn In gc_gvArtigos.Columns
            Col.OptionsColumn.AllowEdit = False
            Col.ColumnEdit = Nothing
        Next

        gc_gvArtigos.Columns.Item("col_nome_jogador").Caption = "Jogador"
        gc_gvArtigos.Columns.Item("col_desc_familia").Caption = "Família"
        gc_gvArtigos.Columns.Item("col_nome_modelo").Caption = "Modelo"
        gc_gvArtigos.Columns.Item("col_desc_tamanho").Caption = "Tamanho"
        gc_gvArtigos.Columns.Item("col_qtd_rececionada").Caption = "Qtd. Existente"
        gc_gvArtigos.Columns.Item("col_qtd_packs").Caption = "Nº. Packs"
        gc_gvArtigos.Columns.Item("col_sscc").Caption = "SSCC"
        gc_gvArtigos.Columns.Item("col_localizacao").Caption = "Localização"
        gc_gvArtigos.Columns.Item("col_id_equipamento").Caption = "Id Equipamento"
        gc_gvArtigos.Columns.Item("col_sscc_misto").Caption = "SSCC Pack"
        gc_gvArtigos.Columns.Item("col_qtd_utilizando").Caption = "Alocada a Pack"

        ' Hidden columns stay in the view, so GetRowCellValue by field name keeps working on them.
        gc_gvArtigos.Columns.Item("col_cod_jogador").Visible = False
        gc_gvArtigos.Columns.Item("col_cod_familia").Visible = False
        gc_gvArtigos.Columns.Item("col_cod_modelo").Visible = False
        gc_gvArtigos.Columns.Item("col_cod_tamanho").Visible = False
    End Sub

    ''' <summary>
    ''' An empty value is accepted; otherwise the value must convert to an Integer greater than
    ''' zero.
    ''' </summary>
    Private Sub gc_gvArtigos_ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs) Handles gc_gvArtigos.ValidatingEditor
        If e.Value = "" Then
            e.Valid = True
        Else
            Dim qtd As Integer

            Try
                ' CInt rounds a decimal string instead of failing, so "2.6" becomes 3 and passes.
                qtd = CInt(e.Value)
            Catch ex As Exception
                e.Valid = False
                e.ErrorText = "São só aceites valores numéricos inteiros para a quantidade."
                Exit Sub
            End Try

            If qtd <= 0 Then
                e.Valid = False
                e.ErrorText = "A quantidade não pode ser inferior ou igual a 0."
            Else
                If qtd > 0 Then e.Valid = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each tile click moves the selector to the next page and loads the level below the clicked
    ''' one.
    ''' </summary>
    Private Sub gc_tvClientes_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvClientes.ItemClick
        tpSelecionar.SelectedPage = tnpEncomendas
        carregarEncomendas()
    End Sub
    Private Sub gc_tvEncomendas_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvEncomendas.ItemClick
        tpSelecionar.SelectedPage = tnpEquipamentos
        carregarEquipas()
    End Sub
    ''' <summary>
    ''' Team and equipment tiles share a page, so a team click only reloads the equipment list.
    ''' </summary>
    Private Sub gc_tvEquipa_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvEquipa.ItemClick
        carregarEquipamentos()
    End Sub
    Private Sub gc_tvEquipamentos_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvEquipamentos.ItemClick
        carregarArtigos()
    End Sub
    ''' <summary>
    ''' Decides cell merging per column; setting e.Handled to True makes the grid use e.Merge as set
    ''' here, and any column not listed below is never merged.
    ''' </summary>
    Private Sub gc_gvArtigos_CellMerge(sender As Object, e As CellMergeEventArgs) Handles gc_gvArtigos.CellMerge
        e.Merge = False
        ' Pack count cells merge only when player code, equipment id and pack count all match, so
        ' packs of different equipment never join.
        If e.Column Is gc_gvArtigos.Columns("col_qtd_packs") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_cod_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_cod_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_id_equipamento").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_id_equipamento")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_qtd_packs").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_qtd_packs")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_nome_jogador") Then
            ' The player name merges on equal text alone, without checking the equipment.
            If e.CellValue1.Equals(e.CellValue2) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_id_equipamento") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_cod_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_cod_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_id_equipamento").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_id_equipamento")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_desc_familia") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_cod_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_cod_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_id_equipamento").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_id_equipamento")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_qtd_rececionada") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_cod_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_cod_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_id_equipamento").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_id_equipamento")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_qtd_rececionada").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_qtd_rececionada")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_tamanho")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_nome_modelo").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_nome_modelo")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_desc_tamanho") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_cod_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_cod_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_id_equipamento").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_id_equipamento")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_tamanho").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_tamanho")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_nome_modelo").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_nome_modelo")) Then
                e.Merge = True
            End If
        ElseIf e.Column Is gc_gvArtigos.Columns("col_nome_modelo") Then
            If gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_cod_jogador").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_cod_jogador")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_id_equipamento").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_id_equipamento")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_nome_modelo").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_nome_modelo")) AndAlso
                gc_gvArtigos.GetRowCellValue(e.RowHandle1, "col_desc_familia").Equals(gc_gvArtigos.GetRowCellValue(e.RowHandle2, "col_desc_familia")) Then
                e.Merge = True
            End If
        End If

        ' Without Handled the grid would apply its own value-based merge on top of these rules.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Hides those buttons of the quantity editor's popup whose position in the popup's control
    ''' collection is listed; every control in that collection is cast to SimpleButton.
    ''' </summary>
    Private Sub txtQtdRececionada_Popup(sender As Object, e As EventArgs) Handles txtQtdRececionada.Popup
        Dim buts As Control.ControlCollection = CType(sender, IPopupControl).PopupWindow.Controls
        Dim toHide As New List(Of Integer)
        toHide.AddRange({2, 3, 4, 5, 13, 17, 18, 19, 20, 21, 22, 23, 24, 25})

        ' Positions are checked against the list by index order of the collection, so any change
        ' in the popup's button layout changes which buttons are hidden.
        For i As Integer = 0 To buts.Count - 1
            Dim but As SimpleButton = CType(buts(i), SimpleButton)
            If toHide.Contains(i) Then
                but.Hide()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Allocates a pack count to the focused equipment: every family must have at least that many
    ''' units received in total, and each family then gives exactly that many units, taken from its
    ''' rows in grid order.
    ''' </summary>
    Private Sub btnIntroduzirQtd_Click(sender As Object, e As EventArgs) Handles btnIntroduzirQtd.Click
        Dim focusedRow As Integer = gc_gvArtigos.FocusedRowHandle
        Dim rowIdEquipamento As String = gc_gvArtigos.GetFocusedRowCellValue("col_id_equipamento")
        Dim familiaQtd As New Dictionary(Of String, Integer)
        Dim valorMinimo As Integer = 0
        Dim somaTotal As Integer = 0
        ' A Nothing EditValue converts to 0, which ends up clearing the equipment's allocation
        ' below.
        Dim qtdPack As Integer = CInt(txtQtdRececionada.EditValue)
        ' The three label parts are joined with no separator to form the destination location.
        Dim localDestino As String = lblArmazem.Text + lblEstante.Text + lblPosicaoNivel.Text

        If String.IsNullOrWhiteSpace(localDestino) Then
            MsgBox("Necessita de indicar uma localização de destino para o equipamento.")

            Exit Sub
        End If

        ' All rows of the focused equipment are reset before any check, so a rejected count still
        ' leaves them cleared, and qtd_utilizando is 0 for the steps below.
        For j As Integer = 0 To gc_gvArtigos.RowCount - 1
            Dim idEquipamento As String = gc_gvArtigos.GetRowCellValue(j, "col_id_equipamento")

            If (rowIdEquipamento = idEquipamento) Then
                gc_gvArtigos.SetRowCellValue(j, "col_qtd_packs", 0)
                gc_gvArtigos.SetRowCellValue(j, "col_qtd_utilizando", 0)
                gc_gvArtigos.SetRowCellValue(j, "col_localizacao", "")
            End If
        Next

        ' A count of 0 therefore just removes the equipment's current allocation.
        If qtdPack = 0 Then
            Exit Sub
        End If
        ' Sums received units per family code for the focused equipment; rows A 2 and A 4 with B 5
        ' give A 6 and B 5.
        For i As Integer = 0 To gc_gvArtigos.RowCount - 1
            Dim idEquipamento As String = gc_gvArtigos.GetRowCellValue(i, "col_id_equipamento")
            Dim codFamilia As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_familia")
            Dim qtdRececionada As Integer = gc_gvArtigos.GetRowCellValue(i, "col_qtd_rececionada")


            If rowIdEquipamento = idEquipamento Then


                If familiaQtd.ContainsKey(codFamilia) Then
                    familiaQtd(codFamilia) += qtdRececionada
                Else
                    somaTotal = qtdRececionada
                    familiaQtd.Add(codFamilia, somaTotal)
                End If

            End If

        Next
        ' Finds the smallest family total; with A 6 and B 5 it is 5. With no rows for the
        ' equipment it stays 0 and any positive count is refused.
        Dim first As Boolean = True
        For Each val As Integer In familiaQtd.Values
            If first Then
                first = False
                valorMinimo = val
            Else
                If val < valorMinimo Then
                    valorMinimo = val
                End If
            End If
        Next
        ' qtdAtribuida counts the units given so far to the family being filled and is shared across
        ' families, so rows of one family must follow each other in the grid for the count to stay
        ' per family.
        Dim qtdAtribuida As Integer = 0
        Dim familiasCompletas As New List(Of String)

        ' With the totals above, a count of 3 or 5 passes and 6 is refused.
        If valorMinimo >= qtdPack Then

            For i As Integer = 0 To gc_gvArtigos.RowCount - 1
                Dim idEquipamento As String = gc_gvArtigos.GetRowCellValue(i, "col_id_equipamento")
                Dim codFamilia As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_familia")

                ' A family in familiasCompletas has already reached qtdPack; its later rows keep 0
                ' allocated and 0 packs.
                If (rowIdEquipamento = idEquipamento) And (Not familiasCompletas.Contains(codFamilia)) Then
                    Dim qtdRececionadaArtigo As Integer = gc_gvArtigos.GetRowCellValue(i, "col_qtd_rececionada")
                    Dim qtdUtilizando As Integer = gc_gvArtigos.GetRowCellValue(i, "col_qtd_utilizando")
                    ' After the reset qtdUtilizando is 0, so qtdAdicionar is the whole received
                    ' quantity of the row.
                    Dim qtdAdicionar As Integer = qtdRececionadaArtigo - qtdUtilizando
                    ' A row with nothing received is skipped without being marked.
                    If qtdRececionadaArtigo = qtdUtilizando Then
                        Continue For
                    End If
                    ' With qtdPack 3, a row of 2 takes 2 (qtdAtribuida 2), the next row of 4 takes
                    ' only max = 1, qtdAtribuida reaches 3 and the family is closed.
                    Dim max As Integer = qtdPack - qtdAtribuida

                    If qtdAdicionar <= max Then
                        gc_gvArtigos.SetRowCellValue(i, "col_qtd_utilizando", qtdAdicionar)
                        gc_gvArtigos.SetRowCellValue(i, "col_qtd_packs", qtdPack)
                        gc_gvArtigos.SetRowCellValue(i, "col_localizacao", localDestino)
                        qtdAtribuida = qtdAtribuida + qtdAdicionar
                    Else
                        gc_gvArtigos.SetRowCellValue(i, "col_qtd_utilizando", max)
                        gc_gvArtigos.SetRowCellValue(i, "col_qtd_packs", qtdPack)
                        gc_gvArtigos.SetRowCellValue(i, "col_localizacao", localDestino)

                        qtdAtribuida = qtdAtribuida + max
                    End If

                    ' Reaching the count closes the family and restarts the counter for the next
                    ' one.
                    If qtdAtribuida = qtdPack Then
                        familiasCompletas.Add(codFamilia)
                        qtdAtribuida = 0
                    End If
                End If


            Next
        Else
            ' Nothing is allocated on this path, but the rows were already cleared above.
            MsgBox("Não pode introduzir esta quantidade porque uma das famílias não tem quantidade suficiente para responder à mesma.")
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Only tipo 0 does anything: it goes back to the client page, drops every lower-level data
    ''' source and empties the summary grid.
    ''' </summary>
    Private Sub limparInfo(tipo As Integer)
        If tipo = 0 Then
            tpSelecionar.SelectedPage = tnpCliente
            gc_tvClientes.FocusedRowHandle = Integer.MinValue
            gcEncomendas.DataSource = Nothing
            gcEquipa.DataSource = Nothing
            gcEquipamentos.DataSource = Nothing
            gcArtigos.DataSource = Nothing
            ' Rows are deleted from the last to the first so the remaining row handles stay valid
            ' while deleting.
            For j As Integer = gc_gvResumo.RowCount - 1 To 0 Step -1
                gc_gvResumo.DeleteRow(j)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Prepares a new document by clearing the screens and fetching a fresh id, and enables pack
    ''' creation again, which browsing disables.
    ''' </summary>
    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        limparInfo(0)
        Dim Id As Integer = 0
        getIdDoc(Id)
        lblIdDoc.Text = Id
        btnCriarPacks.Enabled = True
    End Sub

    ''' <summary>
    ''' Appends one line to the summary grid's DataTable; the columns must match those named in
    ''' alterarTabelaResumo, and qtdSSCCMisto is stored from its String form.
    ''' </summary>
    Private Sub adicionarLinhaResumo(nomeJogador As String, descFamilia As String, nomeModelo As String, desctamanho As String, ssccMisto As String, qtdSSCCMisto As String, ssccOrigem As String)
        ' The cast holds only while the summary grid is bound to a DataTable, as set by
        ' carregarTabelaResumo.
        Dim dt As DataTable = gcResumo.DataSource
        Dim row As DataRow

        row = dt.NewRow()
        row("col_nome_jogador") = nomeJogador
        row("col_desc_familia") = descFamilia
        row("col_nome_modelo") = nomeModelo
        row("col_desc_tamanho") = desctamanho
        row("col_sscc_misto") = ssccMisto
        row("col_qtd_packs") = qtdSSCCMisto
        row("col_sscc_origem") = ssccOrigem
        dt.Rows.Add(row)
    End Sub
    ''' <summary>
    ''' Saves the document header and one line for each article row already marked with the given
    ''' pack SSCC, all inside one transaction that commits together or rolls back together.
    ''' </summary>
    Private Sub gravarDocumento(sscc As String)
        ' On the first save of the form's lifetime getIdDoc refreshes lblIdDoc, which is then read
        ' as the document id below.
        If Not saved Then
            Dim lastId As Integer = 0
            getIdDoc(lastId)
            saved = True
        End If
        Dim ssccs As New List(Of String)
        Dim jogs As New List(Of String)
        Dim cab = New Class_RstPacking
        Dim lin = New Class_RstPacking.Linha
        ' Header and lines take their id from lblIdDoc and their client, order, team and equipment
        ' from the focused tiles, so focus must not change between allocation and saving.
        Dim idDoc As Integer = CInt(lblIdDoc.Text)
        Dim codCliente As String = gc_tvClientes.GetFocusedRowCellValue("col_codigo")
        Dim nomeCliente As String = gc_tvClientes.GetFocusedRowCellValue("col_nome")
        Dim numEncomenda As String = gc_tvEncomendas.GetFocusedRowCellValue("col_numero")
        Dim codEquipa As String = gc_tvEquipa.GetFocusedRowCellValue("col_codigo")
        Dim nomeEquipa As String = gc_tvEquipa.GetFocusedRowCellValue("col_nome")
        Dim codEquipamento As String = gc_tvEquipamentos.GetFocusedRowCellValue("col_codigo")
        Dim nomeEquipamento As String = gc_tvEquipamentos.GetFocusedRowCellValue("col_nome")
        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim sqlCmd As New SqlCommand
        Dim sqlTrans As SqlTransaction

        ' The connection and transaction are passed to each gravar call, which is what lets the
        ' rollback cover header and lines.
        conn.Open()
        sqlCmd.Connection = conn
        sqlTrans = conn.BeginTransaction

        Try
            cab.IdDocumento = idDoc
            cab.CodCliente = codCliente
            cab.NomeCliente = nomeCliente
            cab.ERPNumeroEncomenda = numEncomenda
            cab.CodEquipa = codEquipa
            cab.NomeEquipa = nomeEquipa
            cab.CodEquipamento = codEquipamento
            cab.NomeEquipamento = nomeEquipamento

            ' A False return is turned into an exception so that the Catch block rolls the whole
            ' transaction back.
            If Not cab.gravar(conn, sqlTrans) Then
                Throw New Exception
            End If

            ' Rows are matched by col_sscc_misto, which btnCriarPacks_Click writes just before
            ' calling this method; one Linha object is reused, with every field set again for each
            ' row.
            For j As Integer = 0 To gc_gvArtigos.RowCount - 1
                Dim sscces As String = gc_gvArtigos.GetRowCellValue(j, "col_sscc_misto")
                If sscc = sscces Then
                    Dim qtdUtilizandoLinha As Integer = gc_gvArtigos.GetRowCellValue(j, "col_qtd_utilizando")

                    ' Rows with no allocated quantity produce no line even when they carry the
                    ' pack SSCC.
                    If qtdUtilizandoLinha > 0 Then


                        lin.CodJogador = gc_gvArtigos.GetRowCellValue(j, "col_cod_jogador")
                        lin.NomeJogador = gc_gvArtigos.GetRowCellValue(j, "col_nome_jogador")
                        lin.CodFamilia = gc_gvArtigos.GetRowCellValue(j, "col_cod_familia")
                        lin.DescFamilia = gc_gvArtigos.GetRowCellValue(j, "col_desc_familia")
                        lin.CodModelo = gc_gvArtigos.GetRowCellValue(j, "col_cod_modelo")
                        lin.NomeModelo = gc_gvArtigos.GetRowCellValue(j, "col_nome_modelo")
                        lin.CodTamanho = gc_gvArtigos.GetRowCellValue(j, "col_cod_tamanho")
                        lin.DescTamanho = gc_gvArtigos.GetRowCellValue(j, "col_desc_tamanho")
                        lin.SSCCMisto = gc_gvArtigos.GetRowCellValue(j, "col_sscc_misto")
                        lin.IdDocumentoCab = CInt(lblIdDoc.Text)
                        ' With individual labels each line records one unit of pack and one unit
                        ' of source, matching the one-unit packs made in that mode.
                        If chkEtiquetaIndiviual.Checked Then
                            lin.QtdSSCCMisto = 1
                            lin.QtdSSCCOrigemAplicada = 1
                        Else
                            lin.QtdSSCCMisto = gc_gvArtigos.GetRowCellValue(j, "col_qtd_packs")
                            lin.QtdSSCCOrigemAplicada = qtdUtilizandoLinha
                        End If

                        lin.SSCCOrigem = gc_gvArtigos.GetRowCellValue(j, "col_sscc")


                        If Not lin.gravar(conn, sqlTrans) Then
                            Throw New Exception
                        End If
                    End If
                End If
            Next

            ' Any failure shows a message and rolls back; the caller is not told and goes on to
            ' print the label.
            sqlTrans.Commit()
        Catch ex As Exception
            MsgBox("Erro ao gravar documento de receção", MsgBoxStyle.Critical)
            sqlTrans.Rollback()
        Finally

            conn.Close()
            sqlCmd = Nothing
            sqlTrans = Nothing
            conn = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' With pack True creates a new pack SSCC for artigo and returns its code; with pack False
    ''' links artigo's source SSCC to ssccMisto and returns String.Empty. A failure in either case
    ''' shows a message and returns String.Empty.
    ''' </summary>
    Private Function gravarSSCC(artigo As Class_RstExpedicao.linha, pack As Boolean, Optional ByVal ssccMisto As String = "") As String

        Dim sscc As String = String.Empty
        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim sqlCmd As New SqlCommand
        Dim sqlTrans As SqlTransaction
        Dim mSSCC As New obj_RstMovSSCC
        conn.Open()
        sqlCmd.Connection = conn
        sqlTrans = conn.BeginTransaction
        Try
            ' Only updateLocalizacaoSSCC receives conn and sqlTrans here; NovoSSCC and NovoSSCCLin
            ' get no connection or transaction from this method.
            If pack Then
                Dim idNovoSSCC As Integer = 0
                Dim novoSSCC As String = String.Empty
                Dim local As String = lblArmazem.Text
                Dim nEnc As String = gc_tvEncomendas.GetFocusedRowCellValue("col_numero")
                Dim pal As String = ""
                Dim erro As String = String.Empty

                ' artigo.QtdRececionada is passed as the three quantity arguments and lblArmazem
                ' as the location; the value left in novoSSCC is what gets stored and returned.
                mSSCC.NovoSSCC(idNovoSSCC, novoSSCC, "", "", "", "", "", "", "", artigo.QtdRececionada, artigo.QtdRececionada, artigo.QtdRececionada, 0, Class_RstGlobais.GlobalUtilizador, "RECEÇÃO", True, local, "", "", "", erro, "", nEnc, "")
                ' Writes the new code as artigo's location inside the transaction before commit.
                artigo.updateLocalizacaoSSCC(conn, sqlTrans, novoSSCC)
                sqlTrans.Commit()
                Return novoSSCC
            Else
                Dim mSSCCLin As New obj_RstMovSSCC
                Dim idArtigo As Integer = 0
                Dim idLote As Integer = 0
                Dim idStock As Integer = 0
                Dim lese As String = String.Empty
                Dim res As String = String.Empty
                Dim sscc_1 As String = artigo.SSCC
                Dim qtd_1 As Integer
                ' Individual labels link one unit per call; otherwise the quantity set on artigo
                ' by the caller is linked.
                If chkEtiquetaIndiviual.Checked Then
                    qtd_1 = 1
                Else
                    qtd_1 = CInt(artigo.QtdRececionada)

                End If
                ' The sscc variable is never set on this path, so callers receive String.Empty and
                ' ignore it.
                mSSCCLin.NovoSSCCLin(0, 0, ssccMisto, 0, sscc_1, qtd_1, Class_RstGlobais.GlobalUtilizador, 0, res)

                sqlTrans.Commit()
            End If
        Catch ex As Exception
            MsgBox("Erro ao atualizar armazéns.", MsgBoxStyle.Critical)
            sqlTrans.Rollback()
        Finally
            conn.Close()
            sqlCmd = Nothing
            sqlTrans = Nothing
            conn = Nothing
        End Try

        ' Reached on the pack False path and after an exception, both giving String.Empty.
        Return sscc
    End Function
    ''' <summary>
    ''' Opens the location picker with the current location and keeps the old labels unless
    ''' warehouse, shelf, position and level all come back non-empty.
    ''' </summary>
    Private Sub btnArmazem_Click(sender As Object, e As EventArgs) Handles btnArmazem.Click
        Dim form = New FormSelecionaLocalizacao(lblArmazem.Text + lblEstante.Text + lblPosicaoNivel.Text, True)
        form.ShowDialog()
        If form.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Position and level are joined into one label, which btnIntroduzirQtd_Click and
            ' btnCriarPacks_Click append after warehouse and shelf.
            If Not form.codArmazem = "" AndAlso Not form.codEstante = "" AndAlso Not form.codPosicao = "" AndAlso Not form.codNivel = "" Then
                lblArmazem.Text = form.codArmazem
                lblEstante.Text = form.codEstante
                lblPosicaoNivel.Text = form.codPosicao + form.codNivel
            End If
        End If

    End Sub

    ''' <summary>
    ''' Steps back one document id, stopping at 0, shows it on the summary page and disables pack
    ''' creation while browsing.
    ''' </summary>
    Private Sub btnAnterior_Click(sender As Object, e As EventArgs) Handles btnAnterior.Click
        Dim docID As Integer = CInt(lblIdDoc.Text)

        If docID > 0 Then
            docID = docID - 1
        End If
        lblIdDoc.Text = docID
        carregarDoc()
        tpSelecionar.SelectedPage = tnpResumo
        btnCriarPacks.Enabled = False
    End Sub

    ''' <summary>
    ''' Steps forward only while the next id does not pass the id from getIdDoc; with 7 shown and 9
    ''' returned it moves to 8, with 7 shown and 7 returned it stays at 7.
    ''' </summary>
    Private Sub btnSeguinte_Click(sender As Object, e As EventArgs) Handles btnSeguinte.Click
        Dim docID As Integer = CInt(lblIdDoc.Text)
        Dim lastID As Integer = 0

        getIdDoc(lastID)
        ' getIdDoc also overwrites lblIdDoc, which is why docID is written back to the label
        ' afterwards.
        If lastID >= docID + 1 Then
            docID = docID + 1
        Else
            docID = docID
        End If

        lblIdDoc.Text = docID
        carregarDoc()
        tpSelecionar.SelectedPage = tnpResumo
        btnCriarPacks.Enabled = False
    End Sub
    ''' <summary>
    ''' Rebuilds the whole selection chain for a stored document and then loads its summary lines.
    ''' </summary>
    Private Sub carregarDoc()
        Dim id As Integer = CInt(lblIdDoc.Text)
        Dim cliente As String = String.Empty
        Dim enc As String = String.Empty
        Dim equipa As String = String.Empty
        Dim equipamento As String = String.Empty

        ' The header values come back through the arguments and drive the focus of each level
        ' below.
        Class_RstPacking.getCabDoc(cliente, enc, equipa, equipamento, id)

        ' Each level is focused before the next loader runs because the loaders read the focused
        ' rows; if a value is not found LocateByValue gives the invalid handle and the levels
        ' below load with a Nothing key.
        Dim locateCliente As Integer = gc_tvClientes.LocateByValue("col_codigo", cliente)
        gc_tvClientes.FocusedRowHandle = locateCliente
        carregarEncomendas()
        Dim locateEnc As Integer = gc_tvEncomendas.LocateByValue("col_numero", enc)
        gc_tvEncomendas.FocusedRowHandle = locateEnc
        carregarEquipas()
        Dim locateEquipa As Integer = gc_tvEquipa.LocateByValue("col_codigo", equipa)
        gc_tvEquipa.FocusedRowHandle = locateEquipa
        carregarEquipamentos()
        Dim locateEquipamento As Integer = gc_tvEquipamentos.LocateByValue("col_codigo", equipamento)
        gc_tvEquipamentos.FocusedRowHandle = locateEquipamento
        carregarArtigos()
        carregarTabelaResumo(id)
    End Sub
    ''' <summary>
    ''' Only shows the clicked row's equipment id; btnIntroduzirQtd_Click reads the focused grid
    ''' row, not this label.
    ''' </summary>
    Private Sub gc_gvArtigos_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gc_gvArtigos.RowCellClick
        lblIdEquipamento.Text = gc_gvArtigos.GetRowCellValue(e.RowHandle, "col_id_equipamento")
    End Sub
    ''' <summary>
    ''' Creates packs for each equipment that has allocated rows, handling each equipment once, and
    ''' awaits label printing after each pack so the UI stays responsive while labels print.
    ''' </summary>
    Private Async Sub btnCriarPacks_Click(sender As Object, e As EventArgs) Handles btnCriarPacks.Click
        Dim artigosEquipamentos As New List(Of Integer)
        Dim ssccMisto As String = String.Empty
        Dim qtdSSCCMisto As Integer = 0

        Dim ssccs As New List(Of String)

        ' The first row of an equipment with a pack count above 0 triggers the whole equipment;
        ' later rows of that equipment are skipped through artigosEquipamentos.
        For i As Integer = 0 To gc_gvArtigos.RowCount - 1
            Dim qtdSSCCMistoPack As Integer = gc_gvArtigos.GetRowCellValue(i, "col_qtd_packs")
            Dim idEquipamento As String = gc_gvArtigos.GetRowCellValue(i, "col_id_equipamento")

            ' Pack counts are written by btnIntroduzirQtd_Click, so rows never allocated are
            ' ignored.
            If qtdSSCCMistoPack > 0 Then
                Dim artigo = New Class_RstExpedicao.linha
                artigo.SSCC = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
                artigo.QtdRececionada = qtdSSCCMistoPack
                artigo.Localizacao = lblArmazem.Text + lblEstante.Text + lblPosicaoNivel.Text
                ' Individual labels make one pack SSCC per unit of the pack count, each holding
                ' one unit from every allocated row of the equipment; otherwise one pack SSCC
                ' holds all allocated units.
                If chkEtiquetaIndiviual.Checked Then
                    artigo.QtdRececionada = 1



                    If Not artigosEquipamentos.Contains(idEquipamento) Then

                        ' With a pack count of 3 this creates, saves and prints three separate
                        ' pack SSCCs.
                        For z As Integer = 1 To qtdSSCCMistoPack
                            Dim ssccPrevisto As String = String.Empty

                            ' On failure gravarSSCC returns an empty string, and pack creation
                            ' stops here.
                            ssccMisto = gravarSSCC(artigo, True)
                            If String.IsNullOrEmpty(ssccMisto) Then Exit Sub
                            artigosEquipamentos.Add(idEquipamento)

                            ' Goes through all rows and acts only on rows of the current equipment
                            ' with an allocation.
                            For j As Integer = 0 To gc_gvArtigos.RowCount - 1
                                Dim idEquipamentoLoop As String = gc_gvArtigos.GetRowCellValue(j, "col_id_equipamento")
                                Dim qtdArtigoUtilizando As Integer = gc_gvArtigos.GetRowCellValue(j, "col_qtd_utilizando")
                                Dim qtdMaximaArtigo As Integer = gc_gvArtigos.GetRowCellValue(j, "col_qtd_rececionada")
                                ssccPrevisto = gc_gvArtigos.GetRowCellValue(j, "col_sscc")

                                ' A partly used source SSCC is divided so that only the allocated
                                ' part goes into the pack, here one unit per pass; a fully used
                                ' source is linked whole.
                                If idEquipamento = idEquipamentoLoop AndAlso qtdArtigoUtilizando > 0 AndAlso qtdArtigoUtilizando < qtdMaximaArtigo Then
                                    Dim pSSCC As String = String.Empty
                                    Dim msgErro As String = String.Empty
                                    ' DivideSSCC puts the new code in pSSCC, which replaces
                                    ' artigo.SSCC before linking.
                                    Class_RstSSCC.DivideSSCC(ssccPrevisto, artigo.QtdRececionada, pSSCC, Class_RstGlobais.GlobalUtilizador, lblArmazem.Text, artigo.Localizacao, 0, 0, 0, msgErro, Nothing, Nothing)
                                    artigo.SSCC = pSSCC
                                ElseIf qtdArtigoUtilizando = qtdMaximaArtigo Then
                                    artigo.SSCC = ssccPrevisto
                                End If

                                ' The summary line records the original grid SSCC as source, even
                                ' when a divided code was linked.
                                If idEquipamento = idEquipamentoLoop And qtdArtigoUtilizando > 0 Then
                                    gravarSSCC(artigo, False, ssccMisto)
                                    Dim nomeJogador As String = gc_gvArtigos.GetRowCellValue(j, "col_nome_jogador")
                                    Dim descFamilia As String = gc_gvArtigos.GetRowCellValue(j, "col_desc_familia")
                                    Dim nomeModelo As String = gc_gvArtigos.GetRowCellValue(j, "col_nome_modelo")
                                    Dim descTamanho As String = gc_gvArtigos.GetRowCellValue(j, "col_desc_tamanho")
                                    Dim ssccOrigem As String = gc_gvArtigos.GetRowCellValue(j, "col_sscc")

                                    adicionarLinhaResumo(nomeJogador, descFamilia, nomeModelo, descTamanho, ssccMisto, artigo.QtdRececionada, ssccOrigem)
                                    ' Marking the grid row with the pack SSCC is what lets
                                    ' gravarDocumento find the rows of this pack, so it must run
                                    ' before that call.
                                    gc_gvArtigos.SetRowCellValue(j, "col_sscc_misto", ssccMisto)
                                End If

                            Next
                            ' Header and lines are saved before the label is printed for the same
                            ' pack SSCC.
                            gravarDocumento(ssccMisto)
                            Await Class_RstPacking.imprimirEtiqueta(ssccMisto)
                        Next

                    End If


                Else
                    ' Here the pack SSCC was created with artigo.QtdRececionada equal to the row's
                    ' pack count.
                    If Not artigosEquipamentos.Contains(idEquipamento) Then
                        ssccMisto = gravarSSCC(artigo, True)
                        If String.IsNullOrEmpty(ssccMisto) Then Exit Sub
                        Dim ssccPrevisto As String = String.Empty
                        artigosEquipamentos.Add(idEquipamento)

                        For j As Integer = 0 To gc_gvArtigos.RowCount - 1
                            Dim idEquipamentoLoop As String = gc_gvArtigos.GetRowCellValue(j, "col_id_equipamento")
                            Dim qtdArtigoUtilizando As Integer = gc_gvArtigos.GetRowCellValue(j, "col_qtd_utilizando")
                            Dim qtdMaximaArtigo As Integer = gc_gvArtigos.GetRowCellValue(j, "col_qtd_rececionada")
                            ssccPrevisto = gc_gvArtigos.GetRowCellValue(j, "col_sscc")

                            ' A row received as 5 with 3 allocated is divided by 3 and the new
                            ' code is linked; a row received as 2 with 2 allocated links its
                            ' source SSCC directly.
                            If idEquipamento = idEquipamentoLoop AndAlso qtdArtigoUtilizando > 0 AndAlso qtdArtigoUtilizando < qtdMaximaArtigo Then
                                Dim ssccMovSSCC As New obj_RstMovSSCC
                                Dim pSSCC As String = String.Empty
                                Dim msgErro As String = String.Empty
                                ' Unlike the individual branch, the split here passes empty
                                ' location text and the row's full allocated quantity.
                                Class_RstSSCC.DivideSSCC(ssccPrevisto, qtdArtigoUtilizando, pSSCC, Class_RstGlobais.GlobalUtilizador, "", "", 0, 0, "", msgErro, Nothing, Nothing)
                                artigo.SSCC = pSSCC
                            ElseIf qtdArtigoUtilizando = qtdMaximaArtigo Then
                                artigo.SSCC = ssccPrevisto
                            End If
                            ' The linked quantity becomes the row's allocation, so each source
                            ' contributes what btnIntroduzirQtd_Click assigned to it.
                            artigo.QtdRececionada = qtdArtigoUtilizando
                            If idEquipamento = idEquipamentoLoop And qtdArtigoUtilizando > 0 Then
                                gravarSSCC(artigo, False, ssccMisto)
                                Dim nomeJogador As String = gc_gvArtigos.GetRowCellValue(j, "col_nome_jogador")
                                Dim descFamilia As String = gc_gvArtigos.GetRowCellValue(j, "col_desc_familia")
                                Dim nomeModelo As String = gc_gvArtigos.GetRowCellValue(j, "col_nome_modelo")
                                Dim descTamanho As String = gc_gvArtigos.GetRowCellValue(j, "col_desc_tamanho")
                                Dim ssccOrigem As String = gc_gvArtigos.GetRowCellValue(j, "col_sscc")

                                adicionarLinhaResumo(nomeJogador, descFamilia, nomeModelo, descTamanho, ssccMisto, qtdArtigoUtilizando, ssccOrigem)
                                gc_gvArtigos.SetRowCellValue(j, "col_sscc_misto", ssccMisto)
                            End If

                        Next
                        ' One save and one label per equipment on this path.
                        gravarDocumento(ssccMisto)
                        Await Class_RstPacking.imprimirEtiqueta(ssccMisto)
                    End If

                End If


            End If

        Next

        ' Reloads the articles from the data source, which replaces the allocation and pack marks
        ' written into the grid by this form.
        carregarArtigos()
        tpSelecionar.SelectedPage = tnpResumo

    End Sub


End Class

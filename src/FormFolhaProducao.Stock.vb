' Turns quantities typed into a colour-by-size stock grid into production-sheet lines for a stock
' work order. addLinhasStock walks the stock grid cells. For each positive quantity,
' gravarArtigoERP builds and saves an article whose code joins model, colour code and size column.
' addLinhaStock then appends or updates a row in the DataTable behind the production grid, and the
' stock cell is blanked. validarEntrada checks that family, model and at least one quantity are
' filled in. Other handlers cover tab switching, resets through limparInfo's numbered cases,
' integer-only cell input, barcode PNG export and an empty-grid message.
Imports Neodynamic.WinControls.BarcodeProfessional
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FormFolhaProducao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each stock row is a colour and every column except the two colour columns is a size, so one
    ''' cell is one colour/size pair. A cell is blanked only after its article was saved and its
    ''' line added, so a failed save leaves the quantity in the grid for another attempt.
    ''' </summary>
    Private Function addLinhasStock()
        For i As Integer = 0 To gc_gvArtigosStock.RowCount - 1
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In gc_gvArtigosStock.Columns
                If col.Name = "colcol_cod_cor" Or col.Name = "colcol_desc_cor" Then
                    Continue For
                End If
                ' DBNull and blank cells count as 0 and are skipped. For example, a cell holding
                ' "3" gives 3 and is processed, while an empty cell gives 0.
                Dim qtd As Double = If(IsDBNull(gc_gvArtigosStock.GetRowCellValue(i, col.FieldName)) OrElse String.IsNullOrWhiteSpace(gc_gvArtigosStock.GetRowCellValue(i, col.FieldName)), 0, gc_gvArtigosStock.GetRowCellValue(i, col.FieldName))
                If qtd > 0 Then
                    Dim articleID As Class_ERP.Artigo
                    articleID = gravarArtigoERP(i, col)

                    If Not IsNothing(articleID) Then
                        addLinhaStock(articleID, i, col)
                        gc_gvArtigosStock.SetRowCellValue(i, col.FieldName, "")
                    End If
                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' Builds the article code as model.colour.sizeField, uppercased. For example, model "m1",
    ''' colour "02" and size field "xl" give "M1.02.XL". The description is built from the model
    ''' text, colour description and size caption. Returns Nothing when the model lookup or the save
    ''' fails, and addLinhasStock treats that as "skip this cell".
    ''' </summary>
    Private Function gravarArtigoERP(row As Integer, col As DevExpress.XtraGrid.Columns.GridColumn) As Class_ERP.Artigo
        Dim artigo As New Class_ERP.Artigo
        Dim colorID As String = gc_gvArtigosStock.GetRowCellValue(row, "col_cod_cor")
        Dim colorDesc As String = gc_gvArtigosStock.GetRowCellValue(row, "col_desc_cor")
        Dim tamanhoCol As String = col.FieldName
        Dim tamanhoDesc As String = col.GetCaption


        artigo.Codigo = UCase(glueLinModelo.EditValue & "." & colorID & "." & tamanhoCol)
        artigo.Descricao = UCase(glueLinModelo.Text & " - " & "Cor " & colorDesc & " - " & "Tamanho " & tamanhoDesc)

        Dim linModelo As String = glueLinModelo.EditValue
        ' Category, sale VAT code, sale unit and family are handed to getDadosArtigo with the
        ' model. A False result shows a message and stops before any save.
        If Not Class_RstArtigo.getDadosArtigo(artigo.Categoria, artigo.IvaVenda_Codigo, artigo.UnidadeVenda, artigo.Familia, linModelo) Then
            MsgBox("Não foi possível encontrar artigo.", , "ERP")
            Return Nothing
        End If

        ' Takes the category description from the row whose first column equals artigo.Categoria,
        ' stopping at the first match. It stays empty when no row matches.
        Dim lstcategorias As DataView = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias
        Dim desccat As String = String.Empty
        For i As Integer = 0 To lstcategorias.Count - 1
            If lstcategorias.Table.Rows(i)(0) = artigo.Categoria Then
                desccat = lstcategorias.Table.Rows(i)(1).ToString
                Exit For
            End If
        Next


        ' A failed save turns the result into Nothing, so the caller neither adds a production
        ' line nor clears the stock cell.
        If Not artigo.gravar(Nothing, "", "", "", "") Then
            artigo = Nothing
        End If

        Return artigo
    End Function

    ''' <summary>
    ''' Both lookups are reset to their normal colour first, so a highlight from an earlier failed
    ''' attempt disappears. The method stops at the first missing field. validate stays True only
    ''' while every quantity cell is empty or DBNull, so one filled cell is enough to pass.
    ''' Positivity is left to the cell validator.
    ''' </summary>
    Private Function validarEntrada() As Boolean
        Dim validate As Boolean = True

        glueFamilia.ResetBackColor()
        glueLinModelo.ResetBackColor()

        If String.IsNullOrWhiteSpace(glueFamilia.EditValue) Then
            glueFamilia.BackColor = Color.LightCoral

            Return False
        End If

        If String.IsNullOrWhiteSpace(glueLinModelo.EditValue) Then
            glueLinModelo.BackColor = Color.LightCoral

            Return False
        End If

        For i As Integer = 0 To gc_gvArtigosStock.RowCount - 1
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In gc_gvArtigosStock.Columns
                If col.Name = "colcol_cod_cor" Or col.Name = "colcol_desc_cor" Then
                    Continue For
                End If
                If Not IsDBNull(gc_gvArtigosStock.GetRowCellValue(i, col.FieldName)) AndAlso Not String.IsNullOrWhiteSpace(gc_gvArtigosStock.GetRowCellValue(i, col.FieldName)) Then
                    validate = False
                End If
            Next
        Next

        If validate Then
            MsgBox("Está a tentar adicionar linhas à folha de produção sem definir quantidades.")

            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Scans the production grid for a line with the same colour code and size field before adding
    ''' anything. A deleted line of the same model is revived instead of duplicated. A match taken
    ''' by the second branch asks whether to overwrite its quantity and then leaves the method, so
    ''' nothing is added, sections are not reloaded and Gravar is not enabled.
    ''' </summary>
    Private Sub addLinhaStock(artigo As Class_ERP.Artigo, row As Integer, col As DevExpress.XtraGrid.Columns.GridColumn)
        Dim bool As Boolean = False
        Dim boolExiste As Boolean = False
        Dim msg As String = ""
        Dim totalLinhasOF As Integer = gc_gvArtigosProducao.RowCount - 1

        'Codigo para verificar codigo o artigo
        Dim selectedRow() As Integer = gc_gvArtigosEncomenda.GetSelectedRows
        Dim linModelo As String = glueLinModelo.EditValue
        ' The cell already passed the integer validator, so this conversion yields the whole
        ' quantity typed.
        Dim qtd As Integer = gc_gvArtigosStock.GetRowCellValue(row, col.FieldName)

        Dim desctam As String = col.FieldName ' Tamanho
        Dim descart As String = gc_gvArtigosStock.GetRowCellValue(row, "col_cod_cor") 'codigo cor


        'Parte para validar
        If gc_gvArtigosProducao.RowCount <> 0 Then
            For i As Integer = 0 To gc_gvArtigosProducao.RowCount - 1
                ' A production row whose cells fail to convert, for example a DBNull read into
                ' Boolean or Integer, raises an exception that is swallowed. That row is then
                ' ignored and the scan goes on.
                Try
                    Dim colmodelo As String = gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_modelo")
                    Dim colqtd As Integer = gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd")
                    Dim bitelim As Boolean = gc_gvArtigosProducao.GetRowCellValue(i, "bitEliminado")
                    Dim codtam As String = gc_gvArtigosProducao.GetRowCellValue(i, "strCodtamanho")
                    Dim codcor As String = gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_cor")

                    ' A deleted line of the same model, colour and size is undeleted. It keeps its
                    ' stored quantity, and boolExiste then stops a new line
                    ' being added.
                    If linModelo = colmodelo And bitelim And descart = codcor And desctam = codtam Then
                        'is deleted
                        If gc_gvArtigosProducao.GetRowCellValue(i, "bitEliminado") Then
                            gc_gvArtigosProducao.SetRowCellValue(i, "bitEliminado", False)

                            Dim atualqtd As Object = gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd")
                            boolExiste = True


                        End If
                    ElseIf descart = codcor And desctam = codtam Then
                        ' The second branch compares only colour and size, so a live line with the
                        ' same colour and size reaches it. Yes writes the new quantity over
                        ' col_qtd; No leaves it unchanged. Either answer ends the method.
                        If MsgBox("O modelo que está a tentar introduzir já existe pretende alterar para a nova quantidade?", MsgBoxStyle.YesNo, "BE TRACE") = MsgBoxResult.Yes Then
                            gc_gvArtigosProducao.SetRowCellValue(i, "col_qtd", qtd)
                        End If
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
            Next
        End If

        'fim da parte de validação

        If Not boolExiste Then
            ' The row is written straight into the DataTable bound to the production grid, so the
            ' grid's DataSource must be a DataTable here. Fixed placeholders ("INDIF" player,
            ' number 999, order number 0, empty hashes) fill the order fields. col_num takes the
            ' stock order code shown in lblOfStock.
            Dim dt As DataTable = DirectCast(gcArtigosProducao.DataSource, DataTable)
            Dim row2 As DataRow = dt.NewRow()
            row2.Item("col_cod_artigo") = artigo.Codigo
            row2.Item("col_desc_artigo") = artigo.Descricao
            row2.Item("col_cod_equipamento") = ""
            row2.Item("col_descricao_equipamento") = ""
            row2.Item("col_cod_jogador") = "INDIF"
            row2.Item("col_nome_jogador") = "INDIF"
            row2.Item("col_num_jogador") = 999
            row2.Item("col_qtd") = qtd
            row2.Item("col_qtd_produzida") = 0
            row2.Item("col_cod_modelo") = linModelo
            row2.Item("col_num_cab_encomenda") = 0
            row2.Item("col_hash_cab_encomenda") = ""
            row2.Item("col_num") = lblOfStock.Text
            row2.Item("col_hash") = ""
            row2.Item("HashLin") = ""
            row2.Item("col_completo") = 0
            row2.Item("bitEliminado") = 0
            row2.Item("strSeccao") = ""
            row2.Item("strExercicio") = ""
            row2.Item("strTipoDoc") = ""
            row2.Item("col_cod_cor") = gc_gvArtigosStock.GetRowCellValue(row, "col_cod_cor")
            row2.Item("strDescCor") = gc_gvArtigosStock.GetRowCellValue(row, "col_desc_cor")
            row2.Item("strCodtamanho") = col.FieldName
            row2.Item("strDescTamanho") = col.GetCaption
            dt.Rows.Add(row2)
        End If

        ' Runs after an add or a revival. Sections are reloaded, saving is enabled, and
        ' LayoutChanged forces the grid to repaint with the new or revived row.
        carregarSeccoes()
        btnGravar.Enabled = True

        gc_gvArtigosProducao.LayoutChanged()

    End Sub

    ''' <summary>
    ''' Builds the next stock order code as "PSTOCK-" plus one more than the number getNumeroCodigo
    ''' returns for the "PSTOCK" prefix. For example, 41 gives "PSTOCK-42".
    ''' </summary>
    Private Function gerarCodOfStock() As String
        Dim codOf As String = ""
        codOf = "PSTOCK"

        Dim codNum As String = Class_RstFolhaProducao.getNumeroCodigo(codOf) + 1

        codOf += "-" & codNum

        Return codOf
    End Function

#Region "Alterar de Painel"
    ''' <summary>
    ''' Matches the exact page caption, so renaming that tab changes which branch runs. The stock
    ''' page gets a full reset (case 0) and shows the stock order label. Any other page clears that
    ''' label and the production grid (case 6).
    ''' </summary>
    Private Sub tabPane_SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles tabPane.SelectedPageChanged
        Dim select1 As String = e.Page.Caption

        If select1 = "O.F. Para Stock" Then
            limparInfo()
            lblOfStock.Visible = True
        Else
            limparInfo(6)
            lblOfStock.Visible = False
        End If
    End Sub
#End Region

#Region "Funções do Tratamento de Serviço"

    ''' <summary>
    ''' Only while no production order is chosen, a section change clears everything below it in the
    ''' chain (case 1) and reloads the order list.
    ''' </summary>
    Private Sub glueSeccao_EditValueChanged(sender As Object, e As EventArgs) Handles glueSeccao.EditValueChanged
        'limpamos os campos que precisam de ser resseted.

        If String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            limparInfo(1)
            CarregarOFs()
        End If

    End Sub

    ''' <summary>
    ''' Same as the section handler, one level down: case 2 keeps the exercise and clears document
    ''' type, order number and grids.
    ''' </summary>
    Private Sub glueExercicio_EditValueChanged(sender As Object, e As EventArgs) Handles glueExercicio.EditValueChanged
        'limpamos os campos que precisam de ser resseted.
        If String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            limparInfo(2)
            CarregarOFs()
        End If

    End Sub

    ''' <summary>
    ''' Cases 7 and 8 of limparInfo are empty, so these two handlers only clear lblNumOf.
    ''' </summary>
    Private Sub glueTamanho_EditValueChanged(sender As Object, e As EventArgs)
        limparInfo(7)
    End Sub

    Private Sub glueLinCor_EditValueChanged(sender As Object, e As EventArgs)
        limparInfo(8)
    End Sub

    ''' <summary>
    ''' Clears the customer and order summary fields.
    ''' </summary>
    Private Sub limparDados()
        txtCliente.EditValue = Nothing
        txtNomeCliente.EditValue = Nothing
        txtData.EditValue = Nothing
        txtInfoEncomenda.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Higher numbers 1–4 clear less of the section → exercise → document type → order number
    ''' chain. Each of them empties both grids and calls carregarArtigosProd. 5 and 9 reset the
    ''' model and family lookups, and 6 clears the stock order. Unknown values clear nothing but
    ''' lblNumOf.
    ''' </summary>
    Private Sub limparInfo(Optional tipo As Integer = 0)
        'Seleciona as opções a limpar
        Select Case tipo
            ' Full reset. glueOF is emptied before section and exercise get the active defaults.
            ' Assigning those defaults can fire the EditValueChanged handlers above, which then
            ' see an empty glueOF and run limparInfo(1) or (2) plus CarregarOFs.
            Case 0
                glueSeccao.EditValue = String.Empty
                glueExercicio.EditValue = String.Empty
                glueTipoDoc.EditValue = String.Empty
                txtNumEnc.EditValue = Nothing
                txtObservacoes.EditValue = Nothing
                gcArtigosEncomenda.DataSource = Nothing
                gcArtigosProducao.DataSource = Nothing
                gcSeccoes.DataSource = Nothing
                glueOF.EditValue = Nothing
                carregarArtigosProd()

                'Para os dados por default

                glueSeccao.EditValue = Class_RstGlobais.myEtiApp.ActiveSeccao.Codigo
                glueExercicio.EditValue = Class_RstGlobais.myEtiApp.ActiveExercicio.Codigo

            Case 1
                glueExercicio.EditValue = String.Empty
                glueTipoDoc.EditValue = String.Empty
                txtNumEnc.EditValue = String.Empty

                gcArtigosEncomenda.DataSource = Nothing
                gcArtigosProducao.DataSource = Nothing
                carregarArtigosProd()

            Case 2
                glueTipoDoc.EditValue = String.Empty
                txtNumEnc.EditValue = String.Empty

                gcArtigosEncomenda.DataSource = Nothing
                gcArtigosProducao.DataSource = Nothing
                carregarArtigosProd()

            Case 3
                txtNumEnc.EditValue = String.Empty
                gcArtigosEncomenda.DataSource = Nothing
                gcArtigosProducao.DataSource = Nothing
                carregarArtigosProd()

            Case 4
                gcArtigosEncomenda.DataSource = Nothing
                gcArtigosProducao.DataSource = Nothing
                carregarArtigosProd()

            Case 5
                glueLinModelo.EditValue = String.Empty

            Case 6
                lblOfStock.Text = String.Empty
                gcArtigosProducao.DataSource = Nothing
                carregarArtigosProd()

            Case 7

            Case 8


            Case 9
                glueFamilia.EditValue = String.Empty
                glueLinModelo.EditValue = String.Empty
        End Select
        ' Runs for every tipo, including the empty cases.
        lblNumOf.Text = ""
    End Sub

    ''' <summary>
    ''' Loads the order's articles, then asks for existing production orders by order number and
    ''' hash. With none, a new number from criarNumeroProducao is fed through a one-row source so
    ''' the lookup can show and select it. Otherwise the first existing order is selected and its
    ''' production lines and sections are loaded. Editing is then enabled in both cases.
    ''' </summary>
    Private Sub txtNumEnc_Leave(sender As Object, e As EventArgs) Handles txtNumEnc.Leave

        Dim codigoEncomenda As String = txtNumEnc.EditValue
        carregarArtigos()
        Dim numHash As String = txtHash.EditValue
        glueOF.Properties.DataSource = Class_RstFolhaProducao.getOrdemProducao(codigoEncomenda, numHash)

        If gluevOF.RowCount = 0 Then
            Dim nomeCliente As String = txtNomeCliente.EditValue
            Dim codigoOF As String = criarNumeroProducao()
            glueOF.Properties.DataSource = Class_RstFolhaProducao.getFicitonalData(codigoEncomenda, codigoOF, nomeCliente)
            glueOF.Properties.ValueMember = "col_numero"
            glueOF.Properties.DisplayMember = "col_numero"

            glueOF.Properties.PopulateViewColumns()
            glueOF.EditValue = codigoOF
        Else
            Dim codigoOF As String = gluevOF.GetRowCellValue(0, "col_numero")
            glueOF.EditValue = codigoOF
            carregarArtigosProd()
            carregarSeccoes()
        End If


        allowEdit = True
        controlEdit()
    End Sub

#End Region

#Region "Validar Coluna"
    ''' <summary>
    ''' An empty value is accepted so a quantity can be erased. Text that cannot convert to Integer,
    ''' such as "abc", is rejected as non-numeric. "0" or "-3" is rejected with the not-positive
    ''' message, and "4" is accepted.
    ''' </summary>
    Private Sub gc_gvArtigosStock_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gc_gvArtigosStock.ValidatingEditor
        If e.Value = "" Then
            e.Valid = True
            Exit Sub
        End If

        Dim qtd As Integer
        Try
            qtd = e.Value
        Catch ex As Exception
            e.Valid = False
            e.ErrorText = "São só aceites valores numéricos inteiros para a quantidade."
            Exit Sub
        End Try

        If Not qtd > 0 Then
            e.Valid = False
            e.ErrorText = "A quantidade não pode ser inferior ou igual a 0."
        End If

        If qtd > 0 Then
            e.Valid = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Hides the colour description column from the edit form, so only colour code and size
    ''' quantities show there.
    ''' </summary>
    Private Sub gc_gvArtigosStock_EditFormShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.EditFormShowingEventArgs) Handles gc_gvArtigosStock.EditFormShowing
        Dim index As Integer = e.RowHandle()

        For Each column As DevExpress.XtraGrid.Columns.GridColumn In gc_gvArtigosStock.Columns
            If column.FieldName = "col_desc_cor" Then
                column.OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.False

            End If
        Next
    End Sub

#Region "Função de Alterar Layout"
#Region "BestFitDataGridView"

    Private Sub gc_gvArtigosProducao_RowCountChanged(sender As Object, e As EventArgs) Handles gc_gvArtigosProducao.RowCountChanged

        If gc_gvArtigosProducao.RowCount = 0 Then

        End If
    End Sub

#End Region
#End Region

#Region "Codigo de Barras"
    ''' <summary>
    ''' The toolbar button only delegates to exportarBarcode.
    ''' </summary>
    Private Sub btnExportarEtiqueta_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExportarEtiqueta.ItemClick
        exportarBarcode()
    End Sub

    ''' <summary>
    ''' Uses the chosen production order as the barcode text. With none chosen, it falls back to the
    ''' stock order label. Checksum and start/stop characters are off, so the image shows just the
    ''' code. Cancelling the dialog ends without writing a file; otherwise a PNG goes to the chosen
    ''' path.
    ''' </summary>
    Private Sub exportarBarcode()
        Dim barcode As New BarcodeProfessional
        Dim strCodeOf As String = String.Empty

        If String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            strCodeOf = lblOfStock.Text
        Else
            strCodeOf = glueOF.EditValue
        End If

        strCodeOf.Replace("-", ".")

        barcode.Code = strCodeOf
        barcode.Name = strCodeOf
        barcode.DisplayStartStopChar = False
        barcode.AddChecksum = False
        barcode.AutoSize = True
        barcode.Text = strCodeOf

        Dim saveFileDialog1 As New SaveFileDialog

        saveFileDialog1.FileName = strCodeOf

        saveFileDialog1.Filter = "PNG | *.png"

        ' Show the SaveFileDialog.
        Dim resultado As DialogResult = saveFileDialog1.ShowDialog()
        If resultado = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        If saveFileDialog1.ValidateNames Then
            barcode.Save(saveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
            barcode.BringToFront()
            barcode.Show()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Setting Handled to True swallows the key, so the filter's True result means "reject this
    ''' character".
    ''' </summary>
    Public Shared Sub TXTs_DEC_KeyPress(sender As Object, e As KeyPressEventArgs)
        e.Handled = validaTextBoxsDecimais(sender, e)
    End Sub

    ''' <summary>
    ''' Each time a stock cell enters editing, a fresh text editor with the key filter replaces the
    ''' default one, and the columns are refitted to their content.
    ''' </summary>
    Private Sub gc_gvArtigosStock_CustomRowCellEditForEditing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gc_gvArtigosStock.CustomRowCellEditForEditing


        Dim repoItem As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        AddHandler repoItem.KeyPress, AddressOf TXTs_DEC_KeyPress

        e.RepositoryItem = repoItem

        gc_gvArtigosStock.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Control characters, backspace included, always pass. And binds tighter than Or, so digits
    ''' pass, and a "." or "," passes only while the text has no separator yet. For example, typing
    ''' "," into "12" is allowed, "." into "1,5" is blocked, and a letter is always blocked.
    ''' </summary>
    Public Shared Function validaTextBoxsDecimais(sender As Object, e As KeyPressEventArgs) As Boolean
        Dim bool As Boolean = False


        If Not Char.IsControl(e.KeyChar) Then bool = Not (Char.IsDigit(e.KeyChar) Or (Asc(e.KeyChar) = 8) Or ((e.KeyChar = ".") Or (e.KeyChar = ",")) And ((sender.Text.IndexOf(".") = -1) And (sender.Text.IndexOf(",") = -1)))

        Return bool
    End Function

    ''' <summary>
    ''' Only when the stock grid has no rows, a centred grey message is drawn across the empty area.
    ''' </summary>
    Private Sub gc_gvArtigosStock_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gc_gvArtigosStock.CustomDrawEmptyForeground
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)


        If view.RowCount = 0 Then
            Dim text As String = "Não existem cores ou tamanhos para este modelo ou nenhum modelo está selecionado."
            Using sf As New StringFormat()
                sf.LineAlignment = StringAlignment.Center
                sf.Alignment = sf.LineAlignment
                e.Graphics.DrawString(text, e.Appearance.Font, SystemBrushes.ControlDark, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height), sf)
            End Using
        End If

    End Sub

    ''' <summary>
    ''' An unset or empty document type counts as Nothing here. Typing into the order number box
    ''' then disables it and the production order lookup.
    ''' </summary>
    Private Sub txtNumEnc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumEnc.KeyPress
        If glueTipoDoc.EditValue = Nothing Then
            txtNumEnc.Enabled = False
            glueOF.Enabled = False

        End If
    End Sub
End Class

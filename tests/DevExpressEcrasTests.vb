Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Tile

''' <summary>
''' The warehouse, stock and map screens built on the grid, tile and tree controls, opened as the
''' main window opens them and used through their own controls.
''' </summary>
Public Class DevExpressEcrasTests

    ''' <summary>
    ''' Opens a new connection to Class_RstGlobais.conexao for each call and disposes it afterwards.
    ''' With no explicit transaction, each seeding statement is committed before the screen under
    ''' test reads the data.
    ''' </summary>
    Private Shared Sub Sql(comando As String)
        Using cn As New SqlConnection(Class_RstGlobais.conexao), cmd As New SqlCommand(comando, cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same per-call connection and returns the first column of the first row.
    ''' ExecuteScalar gives Nothing when there are no rows and DBNull when the value is NULL.
    ''' </summary>
    Private Shared Function Valor(consulta As String) As Object
        Using cn As New SqlConnection(Class_RstGlobais.conexao), cmd As New SqlCommand(consulta, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Shows the form modelessly, then pumps the message queue once so that messages queued by
    ''' showing it are handled before the test touches its controls.
    ''' </summary>
    Private Shared Function Abre(f As Form) As Form
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Controlo(f As Form, nome As String) As Object
        ' Searches the whole control tree by Name, and Single throws unless exactly one control
        ' matches. The result is typed Object, so callers either CType it or use its members
        ' late-bound, as with glue.Focus and EditValue.
        Return f.Controls.Find(nome, True).Single()
    End Function

    Private Shared Function Vista(f As Form, grelha As String) As ColumnView
        ' ColumnView is the base of both grid and tile views, so callers can cast the result
        ' further to TileView or GridView.
        Return CType(CType(Controlo(f, grelha), GridControl).MainView, ColumnView)
    End Function

    ''' <summary>Lets the screen's background loads finish and their results reach the controls.</summary>
    Private Shared Sub Espera(condicao As Func(Of Boolean))
        ' Polls every 20 ms for up to 20 seconds, pumping messages so that results posted back to
        ' the UI thread reach the controls. The condition is evaluated once more after the loop,
        ' so the assertion reports the final state.
        Dim limite = Now.AddSeconds(20)
        While Not condicao() AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(condicao(), "the screen did not finish loading")
    End Sub

    ''' <summary>A left click on the tile of a row, where the tiles are laid out.</summary>
    Private Shared Sub ClicaTile(v As TileView, linha As Integer)
        Dim o = v.OptionsTiles, painel = v.ViewControl
        ' Tiles per row is the fixed ColumnCount when one is set; otherwise it is how many tiles
        ' fit in the panel width. Adding one indent accounts for n tiles having n-1 gaps. For
        ' example, width 500, horizontal padding 20, indent 10 and tile width 150 give
        ' (500-20+10)\160 = 3. Math.Max keeps the result at least 1, so the Mod below never
        ' divides by zero.
        Dim porLinha = If(o.ColumnCount > 0, o.ColumnCount, Math.Max(1, (painel.ClientSize.Width - o.Padding.Horizontal + o.IndentBetweenItems) \ (o.ItemSize.Width + o.IndentBetweenItems)))
        ' Tiles are placed row by row, so with 3 per row, index 4 falls at column 1, row 1.
        Dim col = linha Mod porLinha, lin = linha \ porLinha
        ' A horizontal layout with a fixed RowCount fills columns first instead, so with RowCount
        ' 2, index 3 falls at column 1, row 1.
        If o.Orientation = Orientation.Horizontal AndAlso o.RowCount > 0 Then col = linha \ o.RowCount : lin = linha Mod o.RowCount
        ' The click lands 5 px inside the top-left corner of the tile's slot, after the padding.
        Clica(painel, New Point(o.Padding.Left + col * (o.ItemSize.Width + o.IndentBetweenItems) + 5, o.Padding.Top + lin * (o.ItemSize.Height + o.IndentBetweenItems) + 5))
    End Sub

    ''' <summary>A click (left unless told) on the first cell of a row of a grid.</summary>
    Private Shared Sub ClicaLinha(v As ColumnView, linha As Integer, Optional cliques As Integer = 1, Optional botao As MouseButtons = MouseButtons.Left)
        ' Single throws unless the view's control hosts exactly one DataGridView.
        Dim grelha = v.ViewControl.Controls.OfType(Of DataGridView).Single()
        ' The cell is taken from the first visible column. GetCellDisplayRectangle returns an
        ' empty rectangle for a row that is not displayed, and the click would then land near the
        ' origin.
        Dim r = grelha.GetCellDisplayRectangle(grelha.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index, linha, False)
        Clica(grelha, New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2), cliques, botao)
    End Sub

    ''' <summary>
    ''' Calls the protected OnMouseDown and then OnMouseUp through reflection, passing the same
    ''' arguments to both. Invoke dispatches virtually, so a derived control's overrides and
    ''' handlers run without the cursor moving. The cliques value becomes Clicks, so 2 gives a
    ''' double click.
    ''' </summary>
    Private Shared Sub Clica(c As Control, p As Point, Optional cliques As Integer = 1, Optional botao As MouseButtons = MouseButtons.Left)
        Dim e As New MouseEventArgs(botao, cliques, p.X, p.Y, 0)
        For Each nome In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
        Next
        ' Pumping afterwards lets any work the click posted finish before the caller asserts.
        Application.DoEvents()
    End Sub

    Private Shared Function Coluna(v As ColumnView, campo As String) As List(Of String)
        ' Reads the field for row handles 0 to DataRowCount-1 in the view's current order. Callers
        ' sort the result wherever the order is not under test.
        Return Enumerable.Range(0, v.DataRowCount).Select(Function(h) CStr(v.GetRowCellValue(h, campo))).ToList()
    End Function

    <Fact>
    Public Sub StockQueryShowsWarehouseTilesAndATileClickListsItsLocationsAndSSCCs()
        Sessao.Inicia()
        ' Warehouse DEA1 holds 5 and 3 in active SSCCs plus 4 in one flagged as eliminated, and
        ' DEA2 holds 7.
        Sql("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strCodArmazem, fltQtdActual, bitEliminado) VALUES " &
            "('DES0001', 'DES-A1', 'DEA1', 5, 0), ('DES0002', 'DES-A1', 'DEA1', 3, 0), ('DES0003', 'DES-A1', 'DEA2', 7, 0), ('DES0004', 'DES-A1', 'DEA1', 4, 1)")
        Sql("INSERT INTO Mov_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strCodArmazem, strLocalizacao, fltQtdActual, bitEliminado) VALUES " &
            "('DES0001', 'DES-A1', 'DEA1', 'DEA1L1', 5, 0), ('DES0002', 'DES-A1', 'DEA1', 'DEA1L2', 3, 0), " &
            "('DES0003', 'DES-A1', 'DEA2', 'DEA2L1', 7, 0), ('DES0004', 'DES-A1', 'DEA1', 'DEA1L1', 4, 1)")
        Dim f = Abre(New FormConsultaStock)
        Try
            ' The code is put in the lookup after it takes focus. Clicking its button at index 2
            ' then runs the query.
            Dim glue = Controlo(f, "glueArtigos")
            glue.Focus()
            glue.EditValue = "DES-A1"
            glue.PerformClick(glue.Properties.Buttons(2))

            Dim armazens = CType(Vista(f, "gcArmazens"), TileView)
            Assert.Equal({"DEA1", "DEA2"}, Coluna(armazens, "Código"))
            ' 8 is 5 + 3, so the eliminated SSCC's 4 must not be counted in DEA1's total.
            Assert.Equal(8.0, CDbl(armazens.GetRowCellValue(0, "StockTotal")))

            ' Clicking tile 0 (DEA1) lists its locations. They are sorted because their order is
            ' not asserted.
            ClicaTile(armazens, 0)
            Dim localizacoes = CType(Vista(f, "gcLocalizacoes"), TileView)
            Assert.Equal({"DEA1L1", "DEA1L2"}, Coluna(localizacoes, "Código").OrderBy(Function(x) x))

            ' DEA1L1 holds DES0001 and the eliminated DES0004, so only DES0001 may be listed.
            ClicaTile(localizacoes, localizacoes.LocateByValue("Código", "DEA1L1"))
            Assert.Equal({"DES0001"}, Coluna(Vista(f, "gcSSCC"), "SSCC"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InkControlShowsTheMachinesAndAMachineTileClickListsItsOpenInks()
        Sessao.Inicia()
        Sql("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao) VALUES ('DET1', 'Máquina DET')")
        ' The movement's BitConcluida is NULL, and its id is read back through Valor to link the
        ' order and the inks.
        Sql("INSERT INTO M04_MovimentosMaquina (StrCodMaquina, StrCodDesenho, BitConcluida, DtmInicio) VALUES ('DET1', 'DED1', NULL, GETDATE())")
        Dim mov = Valor("SELECT MAX(IntId) FROM M04_MovimentosMaquina WHERE StrCodMaquina = 'DET1'")
        Sql("INSERT INTO M01_PLN_OrdensFabrico_Cab (intNumero, strNumero, strCodDesenho, intIdMovimentoProd) VALUES (9101, 'DEOF1', 'DED1', " & mov & ")")
        Sql("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoDescricao) VALUES ('DETS1', 'Tinta azul DET'), ('DETS2', 'Tinta gasta DET')")
        ' DETS1 is open (bitConcluido NULL), while DETS2 has bitConcluido 1 and must not be
        ' listed.
        Sql("INSERT INTO M03_TintasProducao (strSSCC, strMaquina, intIdMovimentoMaq, fltQtdEntrada, fltQtdAtual, bitConcluido, dtmDataRegisto) VALUES " &
            "('DETS1', 'Maq DET1', " & mov & ", 2.5, NULL, NULL, GETDATE()), ('DETS2', 'Maq DET1', " & mov & ", 1, NULL, 1, GETDATE())")
        Dim f = Abre(New FormControloTintasProd)
        Try
            Dim maquinas = CType(Vista(f, "gcMaquinas"), TileView)
            Dim linha = maquinas.LocateByValue("Maquina", "DET1")
            ' Trim makes the comparison ignore surrounding spaces in the order number.
            Assert.Equal("9101", CStr(maquinas.GetRowCellValue(linha, "Ordem")).Trim)
            ' The in-machine group stays disabled until a machine tile is clicked.
            Assert.False(CType(Controlo(f, "gpSSCCEmMaquina"), Control).Enabled)

            ClicaTile(maquinas, linha)
            Assert.True(CType(Controlo(f, "gpSSCCEmMaquina"), Control).Enabled)
            Dim tintas = Vista(f, "gcSSCCEmMaquina")
            Assert.Equal({"DETS1"}, Coluna(tintas, "SSCC"))
            ' The Camada column is expected to show the SSCC's article description.
            Assert.Equal("Tinta azul DET", tintas.GetRowCellValue(0, "Camada"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WarehouseScreenAddsSavesAndDeletesAWarehouseThroughItsButtons()
        Sessao.Inicia()
        ' A warehouse with ERP code A1 already exists before the screen opens.
        Sql("INSERT INTO Tbl_Armazens (StrCodigo, StrDescricao, strCodigoERP, bitEliminado) VALUES ('DEW0', 'Armazém DEW0', 'A1', 0)")
        Dim f = Abre(New FormArmazens)
        Try
            Dim grelha = Vista(f, "GridControl1")
            Dim clica = Sub(botao As String) CType(Controlo(f, botao), Button).PerformClick()
            clica("sbNovaLinha")
            Controlo(f, "txtCodigo").Text = "DEW1"
            Controlo(f, "txtDescricao").Text = "Armazém DEW"
            Controlo(f, "glueCodigoERP").EditValue = "A1"
            ' Saving must raise no dialog at all.
            Assert.Empty(Dialogos.Corre(Sub() clica("sbGravar")))

            Dim linha = grelha.LocateByValue("col_codigo", "DEW1")
            Assert.Equal("A1", grelha.GetRowCellValue(linha, "col_codigo_ERP"))
            ' Clicking the new row loads it into the editors, and an id other than "0" shows the
            ' record was stored.
            ClicaLinha(grelha, linha)
            Assert.Equal("Armazém DEW", Controlo(f, "txtDescricao").Text)
            Assert.NotEqual("0", Controlo(f, "txtId").Text)

            ' Deleting raises one dialog naming DEW1, which is answered Yes. The row leaves the
            ' grid, but the record stays with bitEliminado set.
            Dim textos = Dialogos.Corre(Sub() clica("sbEliminar"), Function(d) DialogResult.Yes)
            Assert.Contains("DEW1", Assert.Single(textos))
            Assert.DoesNotContain("DEW1", Coluna(grelha, "col_codigo"))
            Assert.True(CBool(Valor("SELECT bitEliminado FROM Tbl_Armazens WHERE StrCodigo = 'DEW1'")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WarehouseScreenRefusesToSaveWithoutAnErpWarehouse()
        Sessao.Inicia()
        Dim f = Abre(New FormArmazens)
        Try
            CType(Controlo(f, "sbNovaLinha"), Button).PerformClick()
            Controlo(f, "txtCodigo").Text = "DEW9"
            Controlo(f, "txtDescricao").Text = "Sem ERP"
            ' With no ERP code chosen, saving shows exactly one message, and the count of 0 shows
            ' no row was written.
            Dim textos = Dialogos.Corre(Sub() CType(Controlo(f, "sbGravar"), Button).PerformClick())
            Assert.Contains("Código ERP não válido.", Assert.Single(textos))
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Tbl_Armazens WHERE StrCodigo = 'DEW9'")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LoadedWarehouseSavedWithANewCodeIsRenamedNotCopied()
        Sessao.Inicia()
        Sql("INSERT INTO Tbl_Armazens (StrCodigo, StrDescricao, strCodigoERP, bitEliminado) VALUES ('DEW5', 'Armazém DEW5', 'A1', 0)")
        ' Drives Class_RstArmazem directly, without a form. Find loads DEW5, the id is kept, and
        ' the code is changed before grava.
        Dim armazem As New Class_RstArmazem
        armazem.Find("DEW5")
        Dim id = armazem.id
        armazem.codigo = "DEW6"
        ' grava must return True, and the class's message is reported if it does not.
        Assert.True(armazem.grava(), armazem.message)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Tbl_Armazens WHERE StrCodigo = 'DEW5'")))
        ' The old code is gone and the new code carries the same intId, so the save updated the
        ' row instead of inserting one.
        Assert.Equal(id, CInt(Valor("SELECT intId FROM Tbl_Armazens WHERE StrCodigo = 'DEW6'")))
    End Sub

    <Fact>
    Public Sub RollPickerClosesOnCancelarWithNoRoll()
        Sessao.Inicia()
        Using f As New FormAssociarRolo
            Dim resultado As DialogResult
            ' The picker is answered by its own Cancelar button; a form left open is closed with Abort.
            Dialogos.Corre(Sub() resultado = f.ShowDialog(),
                           Function(d)
                               CType(Controlo(d, "btnCancelar"), Button).PerformClick()
                               Return If(d.DialogResult = DialogResult.None, DialogResult.Abort, d.DialogResult)
                           End Function)
            ' Cancel rather than Abort shows the Cancelar button itself set the result, and IDRolo
            ' stays 0.
            Assert.Equal(DialogResult.Cancel, resultado)
            Assert.Equal(0, f.IDRolo)
        End Using
    End Sub

    ''' <summary>Géneros: a new gender takes a free code, also when the saved codes have a gap, and the gender holding the code the count gives is kept.</summary>
    <Fact>
    Public Sub GenderScreenGivesANewGenderACodeNoOtherGenderHolds()
        Sessao.Inicia()
        ' With n genders saved, this one takes code n + 2, the code a count of n + 1 rows gives.
        Dim ocupado = CStr(CInt(Valor("SELECT COUNT(*) FROM Tbl_Genero")) + 2)
        ' With 5 genders saved, the count is 5, so the seeded row takes code "7", which is the
        ' code a count of 6 rows would give the new gender.
        Sql("INSERT INTO Tbl_Genero (strCodigo, strDescricao, bitEliminado) VALUES ('" & ocupado & "', 'DEG Existente', 0)")
        Dim f = Abre(New FormGeneros)
        Try
            Controlo(f, "txtDescricaoGenero").EditValue = "DEG Novo"
            Assert.Empty(Dialogos.Corre(Sub() CType(Controlo(f, "btnAdicionar"), Button).PerformClick()))
            ' The existing gender keeps its description, and the new one must have a different
            ' code.
            Assert.Equal("DEG Existente", Valor("SELECT strDescricao FROM Tbl_Genero WHERE strCodigo = '" & ocupado & "'"))
            Assert.NotEqual(ocupado, CStr(Valor("SELECT strCodigo FROM Tbl_Genero WHERE strDescricao = 'DEG Novo'")))
        Finally
            ' Any prompt raised while the form closes is answered Yes.
            Dialogos.Corre(Sub() f.Close(), Function(d) DialogResult.Yes)
        End Try
    End Sub

    <Fact>
    Public Sub ModelScreenOpenedOnAModelTicksItsSectionsSoASaveKeepsThem()
        Sessao.Inicia()
        Sql("INSERT INTO Tbl_Seccoes (strCodigo, strDescricao, intOrdem, bitEliminado) VALUES ('DSM', 'DSM Secção', 99, 0)")
        Sql("INSERT INTO Tbl_Modelo (strCodigo, strDescricao, bitInativo, intCodIVA, strCodTipoArtigo, strCodUnidade) VALUES ('DSM-M', 'DSM Modelo', 0, 23, 'DSM', 'UN')")
        ' Links section DSM to model DSM-M, so opening the screen on that model must select
        ' exactly that section's row.
        Sql("INSERT INTO Tbl_Modelo_Seccao (strCodModelo, strCodSeccao) VALUES ('DSM-M', 'DSM')")
        Dim f = Abre(New FormModelos("DSM-M"))
        Try
            Dim v = Vista(f, "gcSeccoes")
            Assert.Equal({"DSM"}, v.GetSelectedRows().Select(Function(h) CStr(v.GetRowCellValue(h, "col_codigo"))))
        Finally
            Dialogos.Corre(Sub() f.Close(), Function(d) DialogResult.Yes)
        End Try
    End Sub

    ''' <summary>Seeds a map of the family DEM over the SSCC view, open to the admin's profile.</summary>
    Private Shared Sub SemeiaMapa()
        Sql("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strCodArmazem, fltQtdActual, bitEliminado) VALUES ('DEM0001', 'DEM-A1', 'DEMA', 2, 0)")
        Sql("INSERT INTO Mov_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strCodArmazem, strLocalizacao, fltQtdActual, bitEliminado) VALUES ('DEM0001', 'DEM-A1', 'DEMA', 'DEMAL1', 2, 0)")
        ' The map and its profile link are inserted only when the family is absent, so calling
        ' this twice does not duplicate them.
        If Valor("SELECT COUNT(*) FROM Tbl_Mapas WHERE strFamilia = 'DEM Família'") = 0 Then
            Sql("INSERT INTO Tbl_Mapas (strFamilia, strNome, strView, bitEliminado) VALUES ('DEM Família', 'DEM Stock', 'USR_RST3_VIEW_SSCCs', 0)")
            ' The link uses Class_RstGlobais.GlobalIdPerfil, which makes the map belong to the
            ' current profile.
            Sql("INSERT INTO Tbl_Mapas_Perfis (intIdMapa, intIdPerfil) SELECT intId, " & Class_RstGlobais.GlobalIdPerfil & " FROM Tbl_Mapas WHERE strFamilia = 'DEM Família'")
        End If
    End Sub

    ''' <summary>Opens the maps screen, picks the seeded map in the tree and runs it.</summary>
    Private Shared Function AbreMapa() As Form
        SemeiaMapa()
        Dim f = Abre(New FormMapas)
        Dim arvore = CType(Controlo(f, "tlMapas"), DevExpress.XtraTreeList.TreeList)
        ' The tree fills after the form opens, so the test waits until the map node exists.
        Espera(Function() arvore.FindNodeByFieldValue("col_mapa", "DEM Stock") IsNot Nothing)
        Dim familia = arvore.FindNodeByFieldValue("col_mapa", "DEM Família")
        ' The family must be a root node, and its only child, the map, is focused before the
        ' filters are applied.
        Assert.Equal(0, familia.Level)
        arvore.FocusedNode = familia.Nodes.Single()
        CType(Controlo(f, "btnAplicarFiltros"), Button).PerformClick()
        Dim mapa = Vista(f, "gcMapa")
        ' The method returns only once the map has rows.
        Espera(Function() mapa.DataRowCount > 0)
        Return f
    End Function

    <Fact>
    Public Sub MapsScreenShowsTheProfileMapsAsATreeAndAMapRowsInTheGrid()
        Sessao.Inicia()
        Dim f = AbreMapa()
        Try
            Dim mapa = Vista(f, "gcMapa")
            Assert.Contains("DEM0001", Coluna(mapa, "strIA_00_SSCC"))
            ' The group caption shows the path as family > map.
            Assert.Equal("DEM Família > DEM Stock", CType(Controlo(f, "gbCaminhoMapa"), Control).Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MapExportWritesTheShownRowsToTheWorkbookTheScreenNames()
        Sessao.Inicia()
        Dim pasta = IO.Path.Combine(IO.Path.GetTempPath(), "dem-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(pasta)
        Dim f = AbreMapa()
        Try
            ' The save dialog keeps the name the screen gives; only the folder is chosen.
            Dialogos.Corre(Sub() CType(Controlo(f, "btnExportar"), Button).PerformClick(),
                           Function(d)
                               ' The suggested name starts with "Mapa - ". Only the folder is put
                               ' in front of it, so the name the screen gives is kept.
                               Dim nome = AllControls(d).OfType(Of ComboBox).First(Function(c) c.Text.StartsWith("Mapa - "))
                               nome.Text = IO.Path.Combine(pasta, nome.Text)
                               AllControls(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                               Return DialogResult.OK
                           End Function)
            ' Exactly one .xlsx file with that prefix must exist in the test's folder.
            Dim ficheiro = Assert.Single(IO.Directory.GetFiles(pasta, "Mapa - *.xlsx"))
            Using livro As New ClosedXML.Excel.XLWorkbook(ficheiro)
                Dim folha = livro.Worksheet(1)
                ' The first header cell is the view's SSCC field, and the seeded SSCC appears
                ' below it.
                Assert.Equal("strIA_00_SSCC", folha.Cell(1, 1).GetString())
                Assert.Contains("DEM0001", folha.Column(1).CellsUsed().Select(Function(c) c.GetString()))
            End Using
        Finally
            f.Close()
            IO.Directory.Delete(pasta, True)
        End Try
    End Sub

    ''' <summary>Answers the location dialog as a user fills it (client 9611, drawing DEL-D1, 4 frames, the shelf) and then presses the button, which closes it; other dialogs get Yes.</summary>
    Private Shared Function Localizacao(estante As String, botao As String) As Func(Of Form, DialogResult)
        Return Function(d)
                   ' Only the location dialog is filled in, and every other dialog is answered
                   ' Yes.
                   If TypeOf d IsNot FormLocalizacaoQuadrosItemFocus Then Return DialogResult.Yes
                   Dim codigo = CType(Controlo(d, "cbCodCliente"), ComboBox)
                   ' First throws unless client 9611 is among the combo's items, which is why the
                   ' test seeds it.
                   codigo.SelectedItem = codigo.Items.Cast(Of Object).First(Function(x) x.ToString = "9611")
                   Controlo(d, "txtCodDesenho").Text = "DEL-D1"
                   Controlo(d, "txtNumQuadros").Text = "4"
                   Controlo(d, "txtNumEstante").Text = estante
                   Dim b = CType(Controlo(d, botao), Button)
                   ' BeginInvoke posts the button click so that it runs after the callback
                   ' returns. Returning None leaves the dialog's result to that button.
                   d.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
                   Return DialogResult.None
               End Function
    End Function

    ''' <summary>Localização Quadros: a location is added, shown under its captions, edited (double click) and deleted.</summary>
    <Fact>
    Public Sub FrameLocationIsAddedShownEditedAndDeleted()
        Sessao.Inicia()
        ' Seeds the client that Localizacao selects in the dialog's client list.
        Sql("INSERT INTO Emp_CYDARO.dbo.Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (9611, 'Cliente DEL', 0)")
        Dim f = Abre(New FormLocalizacaoQuadros)
        Try
            Dim grelha = Vista(f, "gcDados")
            ' The texts of every dialog are joined with "|", so the success message is found among
            ' them whatever order they come in.
            Assert.Contains("Registo adicionado com sucesso", String.Join("|", Dialogos.Corre(Sub() CType(Controlo(f, "btnNovoRegisto"), Button).PerformClick(), Localizacao("B12", "btnGuardar"))))
            ' A search by today's date finds the location added a moment ago.
            CType(Controlo(f, "chkData"), DevExpress.XtraEditors.CheckEdit).Checked = True
            CType(Controlo(f, "btnProcurar"), Button).PerformClick()
            Assert.Contains("DEL-D1", Coluna(grelha, "strCodDesenho"))
            Dim linha = grelha.LocateByValue("strCodDesenho", "DEL-D1")
            Assert.Equal({"Data", "Nome Cliente", "Código Cliente", "Código Desenho", "Número Quadros", "Número Estante"},
                         {"dtmData", "strCliente", "strCodCliente", "strCodDesenho", "strNumQuadros", "strNumEstante"}.Select(Function(c) grelha.Columns(c).Caption))
            Assert.Equal({"Cliente DEL", "9611", "4", "B12"}, {"strCliente", "strCodCliente", "strNumQuadros", "strNumEstante"}.Select(Function(c) CStr(grelha.GetRowCellValue(linha, c))))

            ' A double click (cliques 2) on the row opens the dialog again, and the shelf is
            ' changed to C7.
            Assert.Contains("Registo alterado com sucesso", String.Join("|", Dialogos.Corre(Sub() ClicaLinha(grelha, linha, 2), Localizacao("C7", "btnGuardar"))))
            ' The row is located again after the edit instead of reusing the earlier handle.
            linha = grelha.LocateByValue("strCodDesenho", "DEL-D1")
            Assert.Equal("C7", grelha.GetRowCellValue(linha, "strNumEstante"))

            ' Deleting removes the row from the grid, but the database row stays with bitEliminado
            ' set.
            Assert.Contains("Registo eliminado com sucesso", String.Join("|", Dialogos.Corre(Sub() ClicaLinha(grelha, linha, 2), Localizacao("C7", "btnEliminar"))))
            Assert.DoesNotContain("DEL-D1", Coluna(grelha, "strCodDesenho"))
            Assert.True(CBool(Valor("SELECT bitEliminado FROM Tbl_LocalizacaoQuadros WHERE strCodDesenho = 'DEL-D1'")))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Motivos: a reason deleted from its row menu is stored as deleted.</summary>
    <Fact>
    Public Sub ReasonDeletedFromTheRowMenuIsStored()
        Sessao.Inicia()
        Sql("INSERT INTO Tbl_Motivos (strCod, strDescricao, bitInterrupcao, bitQuebra, bitEliminado) VALUES ('Q-DEL', 'Motivo DEL', 0, 1, 0)")
        Dim f = Abre(New FormMotivos)
        Try
            Dim grelha = CType(Vista(f, "gcMotivos"), DevExpress.XtraGrid.Views.Grid.GridView)
            ' The menu's Eliminar is clicked as the menu opens.
            AddHandler grelha.PopupMenuShowing, Sub(s, e)
                                                    e.Allow = False
                                                    e.Menu.Items.First(Function(i) i.Caption = "Eliminar").PerformClick()
                                                End Sub
            ' A left click focuses the row first, and the right click then raises the menu on that
            ' row.
            ClicaLinha(grelha, grelha.LocateByValue("col_cod", "Q-DEL"))
            ClicaLinha(grelha, grelha.LocateByValue("col_cod", "Q-DEL"), botao:=MouseButtons.Right)
            Assert.True(CBool(Valor("SELECT bitEliminado FROM Tbl_Motivos WHERE strCod = 'Q-DEL'")))
        Finally
            Dialogos.Corre(Sub() f.Close(), Function(d) DialogResult.Yes)
        End Try
    End Sub

#Region "Receiving from the workshop"

    ''' <summary>
    ''' A client's production order shipped to the workshop: one line per (SSCC, player, quantity,
    ''' family), the player's family reached through the order line's model.
    ''' </summary>
    Private Shared Sub ExpedicaoConfecao(cliente As String, numOf As String, expedicao As String, ParamArray linhas()() As Object)
        ' Each entry of linhas is {SSCC, player, quantity, family}, and the order line's model
        ' code is "M" followed by the family. For example, {"GRS01", "GRJ1", 10, "GRF1"} gives
        ' model MGRF1 in family GRF1.
        Sql("INSERT INTO Mov_OrdemProducao_Cab (strNumero, strCodCliente, strNomeCliente) VALUES ('" & numOf & "', '" & cliente & "', 'Cliente " & cliente & "')")
        Sql("INSERT INTO Mov_Expedicao_Cab (strNumero, strNumeroOf, bitCompleto, bitEliminado) VALUES ('" & expedicao & "', '" & numOf & "', 0, 0)")
        For Each l In linhas
            Sql("INSERT INTO Mov_Expedicao_Lin (strNumExpedicao, strSSCC, strCodArtigo, strCodJogador, fltQtd, strTamanho, bitEliminado) VALUES ('" &
                expedicao & "', '" & l(0) & "', 'GRART', '" & l(1) & "', " & l(2) & ", 'M', 0)")
            Sql("INSERT INTO Mov_OrdemProducao_Lin (strNumOfCab, strCodArtigo, strCodJogador, strCodModelo) VALUES ('" & numOf & "', 'GRART', '" & l(1) & "', 'M" & l(3) & "')")
            ' The model and family are inserted only when the family is absent, so lines that
            ' share a family add them once.
            If CInt(Valor("SELECT COUNT(*) FROM Tbl_Familia WHERE strCodigo = '" & l(3) & "'")) = 0 Then
                Sql("INSERT INTO Tbl_Modelo (strCodigo, strCodFamilia) VALUES ('M" & l(3) & "', '" & l(3) & "')")
                Sql("INSERT INTO Tbl_Familia (strCodigo, strDescricao) VALUES ('" & l(3) & "', 'Família " & l(3) & "')")
            End If
        Next
    End Sub

    Private Shared Sub Rececionado(sscc As String, ssccRececionado As String, qtd As Integer)
        ' Records a receipt under document 9901 of qtd units of the shipped SSCC as the received
        ' SSCC.
        Sql("INSERT INTO Mov_Recessao_Confecao_Lin (strNumDocumento, strSSCC, strSSCCRececionado, fltQtdRececionada) VALUES ('9901', '" &
            sscc & "', '" & ssccRececionado & "', " & qtd & ")")
    End Sub

    ''' <summary>Opens the receiving screen on the client's order: its client tile, then its order tile.</summary>
    Private Shared Function AbreRececao(cliente As String, numOf As String) As Form
        Dim f = Abre(New FormExpedicaoRececao)
        Dim clientes = CType(Vista(f, "gcClientes"), TileView)
        ' The client tile is clicked before the order tile, and each tile is found by its code
        ' column.
        ClicaTile(clientes, clientes.LocateByValue("col_codigo", cliente))
        Dim ordens = CType(Vista(f, "gcOF"), TileView)
        ClicaTile(ordens, ordens.LocateByValue("col_numero", numOf))
        Return f
    End Function

    <Fact>
    Public Sub ScanningAPalletTicksEveryRowOfItAndEmptiesTheField()
        Sessao.Inicia()
        ExpedicaoConfecao("GRC1", "GROF1", "GREXP1", {"GRS01", "GRJ1", 10, "GRF1"}, {"GRS02", "GRJ2", 4, "GRF1"})
        ' Two partial receipts of the first pallet show it on two rows.
        Rececionado("GRS01", "GRS01A", 3)
        Rececionado("GRS01", "GRS01B", 2)
        Dim f = AbreRececao("GRC1", "GROF1")
        Try
            Dim artigos = Vista(f, "gcArtigos")
            ' GRS01 appears twice because it has two receipts, while GRS02 appears once.
            Assert.Equal({"GRS01", "GRS01", "GRS02"}, Coluna(artigos, "col_sscc").OrderBy(Function(x) x))

            Dim sscc = CType(Controlo(f, "txtSSCC"), Control)
            sscc.Text = "GRS01"
            ' The SSCC editor hosts an inner TextBox. Enter is raised on it through reflection, as
            ' a scanner ending its read would.
            Dim caixa = sscc.Controls.OfType(Of TextBox).Single()
            Assert.Empty(Dialogos.Corre(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caixa, {New KeyEventArgs(Keys.Enter)})))

            For h = 0 To artigos.DataRowCount - 1
                ' Each row is ticked exactly when its SSCC is GRS01, so both GRS01 rows are ticked
                ' and GRS02 is not.
                Assert.Equal(CStr(artigos.GetRowCellValue(h, "col_sscc")) = "GRS01", CBool(artigos.GetRowCellValue(h, "col_check")))
            Next
            Assert.Equal("", sscc.Text)
        Finally
            Dialogos.Corre(Sub() f.Close(), Function(d) DialogResult.Yes)
        End Try
    End Sub

    <Fact>
    Public Sub ShipmentWithPendingRowsOutsideTheFamilyShownIsNotMarkedComplete()
        Sessao.Inicia()
        ' The two SSCCs are in different families, and GRS03 is fully received (5 of 5).
        ExpedicaoConfecao("GRC2", "GROF2", "GREXP2", {"GRS03", "GRJ3", 5, "GRF2"}, {"GRS04", "GRJ4", 6, "GRF3"})
        Rececionado("GRS03", "GRS03A", 5)
        Dim f = AbreRececao("GRC2", "GROF2")
        Try
            Dim familias = CType(Vista(f, "gcFamilias"), TileView)
            ' Picking family GRF2 narrows the list to GRS03.
            ClicaTile(familias, familias.LocateByValue("col_cod_familia", "GRF2"))
            Assert.Equal({"GRS03"}, Coluna(Vista(f, "gcArtigos"), "col_sscc"))

            Dialogos.Corre(Sub() CType(Controlo(f, "btnAdicionarLinha"), Button).PerformClick())
            ' GRS04, in family GRF3, is still pending, so adding the shown family's lines must
            ' leave the shipment's bitCompleto false.
            Assert.False(CBool(Valor("SELECT bitCompleto FROM Mov_Expedicao_Cab WHERE strNumero = 'GREXP2'")))
        Finally
            Dialogos.Corre(Sub() f.Close(), Function(d) DialogResult.Yes)
        End Try
    End Sub

#End Region

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        ' Walks the tree depth-first, yielding each control before its descendants. The save
        ' dialogs' inner combos and buttons are found this way.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

End Class

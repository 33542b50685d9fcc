''' <summary>
''' The history of Produção Amostras, exported from its grid to the workbook the user names.
''' </summary>
Partial Public Class DevExpressEcrasTests

    ''' <summary>
    ''' Seeds two SSCCs of lot L-DEH for client 94201, and for each one a sample header with its own
    ''' line, then exports the history grid and checks that both SSCCs are in the saved workbook.
    ''' </summary>
    <Fact>
    Public Sub SampleHistoryIsExportedToTheWorkbookTheUserNames()
        Sessao.Inicia()
        For Each sscc In {"356094201000000011", "356094201000000028"}
            Sql("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strIA_10_Lote, fltQuantidadeInicial, bitEliminado) VALUES ('" & sscc & "', 'L-DEH', 2, 0)")
            Sql("INSERT INTO M16_AmostrasCab (strCodCliente, strCodDesenho, dtmDataRegisto) VALUES ('94201', 'DEH-01', GETDATE())")
            ' MAX(c.intId) picks the header with the highest id for drawing DEH-01, which is the
            ' one inserted just above. MAX(s.intIdCabSSCC) picks this iteration's SSCC, so each
            ' pass links its own pair.
            Sql("INSERT INTO M17_AmostrasLin (intIdCab, intIdSSCCAmostra, dtmRegisto) SELECT MAX(c.intId), MAX(s.intIdCabSSCC), GETDATE() " &
                "FROM M16_AmostrasCab c, M01_SSCC_Cab s WHERE c.strCodDesenho = 'DEH-01' AND s.strIA_00_SSCC = '" & sscc & "'")
        Next
        ' A GUID in N format gives a folder no other run shares. The Finally block deletes it
        ' together with the workbook (recursive True).
        Dim pasta = IO.Path.Combine(IO.Path.GetTempPath(), "deh-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(pasta)
        Dim f = Abre(New FormProdAmostras)
        Try
            CType(Controlo(f, "ComboBoxCodCliente"), ComboBox).Text = "94201"
            ' The tab is chosen before BtnRefresh is clicked. After the refresh, gcHistorico must
            ' hold exactly the two seeded lines.
            CType(Controlo(f, "TabControl1"), TabControl).SelectedIndex = 4
            CType(Controlo(f, "BtnRefresh"), Button).PerformClick()
            Assert.Equal(2, Vista(f, "gcHistorico").DataRowCount)
            ' The user names the workbook in the save dialog.
            Dim ficheiro = IO.Path.Combine(pasta, "historico.xls")
            ' The export click runs inside Dialogos.Corre, whose callback receives the save
            ' dialog. The callback finds the file-name combo by the prefix of the suggested name
            ' and replaces it with the full path. It then presses Save, matching the button text
            ' with "&" stripped so a mnemonic ampersand does not break the match.
            Dialogos.Corre(Sub() CType(Controlo(f, "btnExportar"), Button).PerformClick(),
                           Function(d)
                               AllControls(d).OfType(Of ComboBox).First(Function(c) c.Text.StartsWith("Historico Amostras - ")).Text = ficheiro
                               AllControls(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                               Return DialogResult.OK
                           End Function)
            Using ler = IO.File.OpenRead(ficheiro), livro As New ClosedXML.Excel.XLWorkbook(ler)
                Dim folha = livro.Worksheet(1)
                ' The SSCC column is found by its header text in row 1, not by position. Skip(1)
                ' drops that header, and the values are sorted because the test does not fix the
                ' row order of the export.
                Dim coluna = folha.Row(1).CellsUsed().First(Function(c) c.GetString() = "strIA_00_SSCC").Address.ColumnNumber
                Assert.Equal({"356094201000000011", "356094201000000028"}, folha.Column(coluna).CellsUsed().Skip(1).Select(Function(c) c.GetString()).OrderBy(Function(s) s).ToArray())
            End Using
        Finally
            ' The form is closed before the folder is deleted.
            f.Close()
            IO.Directory.Delete(pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub OrderHistoryShowsTheCancelledAndCompletedFlagsAsSimOrNao()
        Sessao.Inicia()
        ' Order 98101 is cancelled and not completed, and order 98102 is the reverse, so each flag
        ' column must show both values.
        Sql("INSERT INTO Tbl_EncomendasLight (intNumero, strNomeCliente, dtmDataRegisto, bitAnulado, bitConcluida) VALUES (98101, 'DEH Cliente', GETDATE(), 1, 0), (98102, 'DEH Cliente', GETDATE(), 0, 1)")
        Dim f = Abre(New FormHistoricoEncomendas)
        Try
            Dim v = Vista(f, "gcHistorico")
            ' Each order number is located through the "Numero Encomenda" column, and its two flag
            ' cells are joined with "/". The expected pairs mean 98101 gives "Sim/Não" and 98102
            ' gives "Não/Sim".
            Dim flags = {98101, 98102}.Select(Function(n) v.LocateByValue("Numero Encomenda", n)).Select(Function(h) CStr(v.GetRowCellValue(h, "Anulada")) & "/" & CStr(v.GetRowCellValue(h, "Concluída"))).ToArray()
            Assert.Equal({"Sim/Não", "Não/Sim"}, flags)
        Finally
            f.Close()
        End Try
    End Sub

End Class

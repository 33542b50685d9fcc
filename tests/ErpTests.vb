Imports System.Reflection
Imports Eticadata.ERP

''' <summary>
''' The jobs that post to the ERP: the supplier goods receipt as a purchase document, the ink kitchen's stock
''' documents, and the references and articles made for a piece. The ERP session is opened as the program's
''' start opens it; the master data each job needs is put into the ERP and its catalog first.
''' </summary>
Public Class ErpTests

    ''' <summary>Logs in and opens the ERP session with the settings, as the start does.</summary>
    Private Shared Function Inicia() As EtiAplicacao
        ' The screens read and write dates and numbers the way the print floor's machines show them.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-PT")
        Sessao.Inicia()
        Class_RstGlobais.ERPLigado = Class_RstGlobais.myEtiApp.Login(Class_RstGlobais.GlobalUtilizadoreticadata, Class_RstGlobais.GlobalPassEticadata,
            Class_RstGlobais.BDados, Class_RstGlobais.Exercicio, Class_RstGlobais.secçao, Class_RstGlobais.Sistema, Class_RstGlobais.ErpURL,
            "Data Source=" & Class_RstGlobais.Server & ";User ID=" & Class_RstGlobais.usersql & ";Password=" & Class_RstGlobais.Pass)
        Assert.True(Class_RstGlobais.ERPLigado)
        Return Class_RstGlobais.myEtiApp
    End Function

    ' The screens keep their controls and handlers to themselves: these reach them as the designer named them.
    Private Shared Function Ctl(f As Form, nome As String) As Object
        Return f.GetType.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f)
    End Function

    Private Shared Function Chama(f As Form, metodo As String, ParamArray args() As Object) As Object
        Return f.GetType.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, args)
    End Function

    Private Shared Function Linha(sql As String, ParamArray pares() As Object) As DataRow
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, Class_RstGlobais.conexao)
            For i = 0 To pares.Length - 1 Step 2
                da.SelectCommand.Parameters.AddWithValue(CStr(pares(i)), pares(i + 1))
            Next
            da.Fill(dt)
        End Using
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    ''' <summary>The ERP company catalog, where the ERP keeps what its API saves and the program's SQL reads it.</summary>
    Private Shared ReadOnly Property Erp As String
        Get
            Return "Data Source=" & Class_RstGlobais.Server & ";Initial Catalog=" & Class_RstGlobais.BDados &
                ";User ID=" & Class_RstGlobais.usersql & ";Password=" & Class_RstGlobais.Pass
        End Get
    End Property

    Private Shared Function LinhaErp(sql As String, ParamArray pares() As Object) As DataRow
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, Erp)
            For i = 0 To pares.Length - 1 Step 2
                da.SelectCommand.Parameters.AddWithValue(CStr(pares(i)), pares(i + 1))
            Next
            da.Fill(dt)
        End Using
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    Private Shared Sub Executa(ligacao As String, sql As String, ParamArray pares() As Object)
        Using cn As New SqlConnection(ligacao), cmd As New SqlCommand(sql, cn)
            For i = 0 To pares.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(pares(i)), pares(i + 1))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Answers No to the first dialog and OK to the others.</summary>
    Private Shared Function PrimeiroNao() As Func(Of Form, DialogResult)
        Dim n As Integer = 0
        Return Function(d)
                   n += 1
                   Return If(n = 1, DialogResult.No, DialogResult.OK)
               End Function
    End Function

    Private Shared Sub Grava(Of T As {EntidadeERP, New})(tabela As TabelaBD(Of T), registo As T)
        tabela.Update(registo)
        Assert.Equal("", registo.EtiErrorDescription)
    End Sub

#Region "Supplier goods receipt"

    ''' <summary>
    ''' Supplier, article with lots and warehouse in the ERP, and an ENCFO order of 100 at 2.5 in its catalog as the
    ''' ERP holds it; the supplier is typed on the receipt screen, the order picked from its list, its line picked,
    ''' and one SSCC of 40 received and labelled. Returns the open screen.
    ''' </summary>
    Private Shared Function RecebeSSCC(app As EtiAplicacao, artigo As String, numDoc As String, numero As Integer) As FormRst2EntradaForn
        Dim forn = app.Tabelas.Fornecedores.Find(9151)
        forn.Nome = "Fornecedor ERP" : forn.Descricao = forn.Nome
        If forn.IsNew Then Grava(app.Tabelas.Fornecedores, forn)
        Dim arm = app.Tabelas.Armazens.Find("ERM1")
        arm.Descricao = "Armazém MP"
        If arm.IsNew Then Grava(app.Tabelas.Armazens, arm)
        Dim art = app.Tabelas.Artigos.GetNew()
        art.Codigo = artigo : art.Descricao = "Tinta base " & artigo : art.Lotes = True
        Grava(app.Tabelas.Artigos, art)

        Dim chave() As Object = {"@s", Class_RstGlobais.secçao, "@e", Class_RstGlobais.Exercicio, "@n", numero}
        Executa(Erp, "INSERT INTO Mov_Encomenda_Cab (strCodSeccao, strAbrevTpDoc, strCodExercicio, intNumero, strNumero, intCodEntidade, bitAnulado) " &
                "VALUES (@s, 'ENCFO', @e, @n, @str, 9151, 0)", chave.Concat({"@str", "ENCFO " & numero}).ToArray())
        Executa(Erp, "INSERT INTO Mov_Encomenda_Lin (strCodSeccao, strAbrevTpDoc, strCodExercicio, intNumero, intNumLinha, strCodArtigo, strDescArtigo, strCodArmazem, fltQuantidade, fltQuantidadeSatisfeita, fltPrecoUnitario) " &
                "VALUES (@s, 'ENCFO', @e, @n, 1, @a, 'Tinta base', 'ERM1', 100, 0, 2.5)", chave.Concat({"@a", artigo}).ToArray())

        Dim f As New FormRst2EntradaForn
        f.Show()
        Dim textos = Dialogos.Corre(
            Sub()
                Ctl(f, "TextBoxRstFornecedor").Text = "9151"
                Chama(f, "TextBoxRstFornecedor_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                Dim ordem As Control = CType(Ctl(f, "FlowLayoutPanelEncomendas"), Control).Controls.Cast(Of Control).Single(Function(b) CStr(b.Tag) = CStr(numero))
                Chama(f, "respondebotoesEncomenda", ordem, EventArgs.Empty)
                Dim botao As Control = CType(Ctl(f, "FlowLayoutPanelRstLinhasEncomenda"), Control).Controls(0)
                Assert.Contains("100 de 100", botao.Text)
                Chama(f, "respondebotoes", botao, EventArgs.Empty)
                Ctl(f, "TextBoxRstLoteForn").Text = "L" & artigo
                Ctl(f, "DateTimePickerRstDataValidade").Value = Date.Today.AddDays(60)
                Ctl(f, "TextBoxRstQtdSSCC").Text = "40"
                Ctl(f, "ComboBoxRstTiposDocumento").Text = "GR"
                Ctl(f, "TextBoxRstNumDoc").Text = numDoc
                Chama(f, "Button3_Click", Nothing, EventArgs.Empty)
                Dim timer As Timer = Ctl(f, "TimerEtiquetasMultiplas")
                Dim limite = Date.Now.AddSeconds(20)
                While timer.Enabled AndAlso Date.Now < limite
                    Application.DoEvents()
                End While
            End Sub)
        Assert.Empty(textos)
        For Each etiqueta In Application.OpenForms.OfType(Of FormEtiqueta1).ToList()
            etiqueta.Close()
        Next
        Return f
    End Function

    <Fact>
    Public Sub ReceiptIsPostedAsPurchaseDocumentAndMarkedIntegrated()
        Dim app = Inicia()
        Dim f = RecebeSSCC(app, "ERA1", "ER-GR1", 91511)
        Dim idCab = CInt(Ctl(f, "LabelRstIdCab").Text)
        Assert.NotEqual(0, idCab)

        ' "Any nonconformity?" No: saves without the checklist.
        Dim textos = Dialogos.Corre(Sub() Chama(f, "Button7_Click", Nothing, EventArgs.Empty),
                                    PrimeiroNao())
        Assert.Contains(textos, Function(t) t.Contains("Documento inserido com sucesso"))
        f.Close()

        Dim gef = app.Movimentos.MovCompras.FindNumExterno("GEF", "ER-GR1", Class_RstGlobais.secçao)
        Assert.False(gef.IsNew)
        Assert.Equal(9151, gef.Cabecalho.CodEntidade)
        Assert.Equal(1, gef.Lines.Count)
        Assert.Equal("ERA1", gef.Lines(1).CodArtigo)
        Assert.Equal("ERM1", gef.Lines(1).CodArmazem)
        Assert.Equal("LERA1", gef.Lines(1).Lote)
        Assert.Equal(40.0, gef.Lines(1).Quantidade)
        Assert.Equal(2.5, gef.Lines(1).PrecoUnitario)
        ' The order's received and open quantities and the receipt, in the ERP catalog.
        Dim lin = LinhaErp("SELECT fltQuantidadeSatisfeita, fltQuantidade - fltQuantidadeSatisfeita AS fltAberta FROM Mov_Encomenda_Lin WHERE strAbrevTpDoc = 'ENCFO' AND intNumero = 91511")
        Assert.Equal(40.0, CDbl(lin("fltQuantidadeSatisfeita")))
        Assert.Equal(60.0, CDbl(lin("fltAberta")))
        Assert.Equal(40.0, CDbl(LinhaErp("SELECT l.fltQuantidade FROM Mov_Compra_Cab c JOIN Mov_Compra_Lin l ON l.strAbrevTpDoc = c.strAbrevTpDoc AND l.strCodExercicio = c.strCodExercicio " &
                                         "AND l.strCodSeccao = c.strCodSeccao AND l.intNumero = c.intNumero WHERE c.strAbrevTpDoc = 'GEF' AND c.strNumExterno = 'ER-GR1' AND l.strCodArtigo = 'ERA1'")(0)))

        Assert.True(CBool(Linha("select bitIntegrado from M07_MovimentosEntrada_Lin where intIdMovimentoCab=@c", "@c", idCab)(0)))
        Assert.True(CBool(Linha("select bitIntegradoEti from M06_MovimentosEntrada_Cab where intId=@c", "@c", idCab)(0)))
    End Sub

    <Fact>
    Public Sub ReceiptTheErpRefusesIsReportedAndStaysNotIntegrated()
        Dim app = Inicia()
        Dim f = RecebeSSCC(app, "ERA2", "ER-GR2", 91512)
        Dim idCab = CInt(Ctl(f, "LabelRstIdCab").Text)
        ' The article is gone from the ERP before the receipt is posted.
        Dim art = app.Tabelas.Artigos.Find("ERA2")
        app.Tabelas.Artigos.Delete(art)
        Assert.Equal("", art.EtiErrorDescription)

        Dim textos = Dialogos.Corre(Sub() Chama(f, "Button7_Click", Nothing, EventArgs.Empty),
                                    PrimeiroNao())
        f.Close()
        Assert.Contains(textos, Function(t) t.Contains("Erro no documento de recepção") AndAlso t.Contains("ERA2"))
        Assert.True(app.Movimentos.MovCompras.FindNumExterno("GEF", "ER-GR2", Class_RstGlobais.secçao).IsNew)
        Assert.Equal(0.0, CDbl(LinhaErp("SELECT fltQuantidadeSatisfeita FROM Mov_Encomenda_Lin WHERE strAbrevTpDoc = 'ENCFO' AND intNumero = 91512")(0)))
        Assert.False(CBool(Linha("select bitIntegrado from M07_MovimentosEntrada_Lin where intIdMovimentoCab=@c", "@c", idCab)(0)))
        Assert.False(CBool(Linha("select bitIntegradoEti from M06_MovimentosEntrada_Cab where intId=@c", "@c", idCab)(0)))
    End Sub

#End Region

#Region "Ink kitchen"

    ''' <summary>
    ''' A test bucket of 3 of ink ERC1 (lot LERC1, from a component SSCC in COR01) is saved: the components are issued
    ''' (SAI_S), the test article received (ENT_S) and written off again (SAI_S), and the document numbers kept.
    ''' </summary>
    <Fact>
    Public Sub TestBucketIsPostedAsStockIssueReceiptAndWriteOff()
        Dim app = Inicia()
        For Each codigo In {"ERC1", "ERT1"}
            Dim art = app.Tabelas.Artigos.GetNew()
            art.Codigo = codigo : art.Descricao = "Artigo " & codigo
            Grava(app.Tabelas.Artigos, art)
        Next
        Dim sscc As String = "ERBALDE0001"
        Executa(Class_RstGlobais.conexao, "INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strIA_10_Lote, fltQtdActual, strCodArmazem) VALUES (@s, @a, @l, @q, 'COR01')",
                "@s", "ERCOMP0001", "@a", "ERC1", "@l", "LERC1", "@q", 7.0)
        Executa(Class_RstGlobais.conexao, "INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strIA_10_Lote, fltQtdActual, strCodArmazem) VALUES (@s, @a, '', @q, 'COR01')",
                "@s", sscc, "@a", "ERT1", "@q", 3.0)
        Executa(Class_RstGlobais.conexao, "INSERT INTO M02_SSCC_Lin (strM2003SSCCCab, strM2004SSCCOrigem, strM2004CodArtigo, strM2004Lote, fltM2004Quantidade, strM2004User) " &
                "VALUES (@s, 'ERCOMP0001', 'ERC1', 'LERC1', 3, @u)", "@s", sscc, "@u", Class_RstGlobais.GlobalUtilizador)

        Dim f As New FormRst3CozinhaCores
        Dim textos = Dialogos.Corre(
            Sub()
                f.Show()
                Ctl(f, "LabelSSCCTeste").Text = sscc
                Chama(f, "ButtonGravaTeste_Click", Nothing, EventArgs.Empty)
            End Sub)
        f.Close()
        Assert.Empty(textos)

        Dim cab = Linha("select StrM2003DocumentoSAP, bitM2003Eliminado from USR_Rst2_M2003_SSCC_Cab where strM2003IA_00_SSCC=@s", "@s", sscc)
        Assert.True(CBool(cab("bitM2003Eliminado")))
        Dim numSaida = CInt(Linha("select strM2004DocumentoSAP from USR_Rst2_M2004_SSCC_Lin where strM2003SSCCCab=@s", "@s", sscc)(0))
        Dim ex As String = Class_RstGlobais.Exercicio, sec As String = Class_RstGlobais.secçao
        Dim saida = app.Movimentos.MovStocks.Find("SAI_S", ex, numSaida, sec)
        Assert.False(saida.IsNew)
        Assert.Equal("ERC1", saida.Lines(1).CodArtigo)
        Assert.Equal("LERC1", saida.Lines(1).Lote)
        Assert.Equal("COR01", saida.Lines(1).CodArmazem)
        Assert.Equal(3.0, saida.Lines(1).Quantidade)
        Dim entrada = app.Movimentos.MovStocks.Find("ENT_S", ex, CInt(cab("StrM2003DocumentoSAP")), sec)
        Assert.False(entrada.IsNew)
        Assert.Equal("ERT1", entrada.Lines(1).CodArtigo)
        Assert.Equal(3.0, entrada.Lines(1).Quantidade)
        Dim baixa = app.Movimentos.MovStocks.Find("SAI_S", ex, numSaida + 1, sec)
        Assert.False(baixa.IsNew)
        Assert.Equal("ERT1", baixa.Lines(1).CodArtigo)
        Assert.Equal(3.0, baixa.Lines(1).Quantidade)
    End Sub

#End Region

#Region "Pieces"

    ''' <summary>
    ''' Drawing ERD1 (price 5) as a piece with the front of the PEÇAS grid in sizes S and M of grid ERTAM, both grids
    ''' in the ERP catalog as the ERP holds them: the ERP gets reference ERD1 and articles ERD1.01.S and ERD1.01.M,
    ''' its catalog their grid links and the reference's configuration, and the app the piece's size rows.
    ''' </summary>
    <Fact>
    Public Sub PieceMakesErpReferenceAndArticlesPerSize()
        Dim app = Inicia()
        Executa(Erp, "INSERT INTO Tbl_Gce_Grelhas (strCodigo, strDescricao) SELECT 'PEÇAS', 'PEÇAS' WHERE NOT EXISTS (SELECT 1 FROM Tbl_Gce_Grelhas WHERE strCodigo = 'PEÇAS')")
        Executa(Erp, "INSERT INTO Tbl_Gce_GrelhasLinhas (strCodGrelha, strCodigo, strDescricao, intOrdem) SELECT 'PEÇAS', '01', 'FRENTE', 0 " &
                "WHERE NOT EXISTS (SELECT 1 FROM Tbl_Gce_GrelhasLinhas WHERE strCodGrelha = 'PEÇAS')")
        Executa(Erp, "INSERT INTO Tbl_Gce_Grelhas (strCodigo, strDescricao, intTipo) VALUES ('ERTAM', 'TAMANHO ER', 1)")
        Executa(Erp, "INSERT INTO Tbl_Gce_GrelhasLinhas (strCodGrelha, strCodigo, strDescricao, intOrdem) VALUES ('ERTAM', 'S', 'Pequeno', 0)")
        Executa(Erp, "INSERT INTO Tbl_Gce_GrelhasLinhas (strCodGrelha, strCodigo, strDescricao, intOrdem) VALUES ('ERTAM', 'M', 'Medio', 1)")
        Dim desenho = app.Tabelas.Artigos.GetNew()
        desenho.Codigo = "ERD1" : desenho.Descricao = "Desenho ERD1"
        desenho.PrecosVenda.GetNewPriceLine(1).Preco = 5
        Grava(app.Tabelas.Artigos, desenho)

        Dim f As New FormRst3Pecas
        Dim textos = Dialogos.Corre(
            Sub()
                f.Show()
                Assert.Contains("ERTAM", CType(Ctl(f, "ComboBoxTpTamanhos"), ComboBox).Items.Cast(Of String)())
                Ctl(f, "ComboBoxTpTamanhos").SelectedItem = "ERTAM"
                Ctl(f, "ComboBoxCodDesenho").Text = "ERD1"
                Ctl(f, "LabelRstCodDesenho").Text = "ERD1"
                Ctl(f, "TextBoxDescDesenho").Text = "Estampa"
                Ctl(f, "LabelCodPeca").Text = "ERP1"
                Ctl(f, "ComboBox_ArtigoCodigo").Text = "ERART"
                Ctl(f, "ComboBoxRefCli").Text = "ERREF"
                Dim grelha As DataGridView = Ctl(f, "DataGridViewTamanhos")
                Dim col = grelha.Columns("01").Index
                grelha.Rows(0).Cells(col).Value = True
                grelha.Rows(1).Cells(col).Value = True
                Chama(f, "Button11_Click", Nothing, EventArgs.Empty)
            End Sub)
        f.Close()
        Assert.Empty(textos)

        Dim ref = app.Tabelas.Referencias.Find("ERD1")
        Assert.False(ref.IsNew)
        Assert.Equal("PEÇAS", ref.CodigoGrelhaHor)
        Assert.Equal("ERTAM", ref.CodigoGrelhaVer)
        Dim art = app.Tabelas.Artigos.Find("ERD1.01.M")
        Assert.False(art.IsNew)
        Assert.Equal("ESTAMPA - FRENTE - MEDIO", art.Descricao)
        Assert.Equal(5.0, art.Preco(0))
        Assert.False(app.Tabelas.Artigos.Find("ERD1.01.S").IsNew)

        Dim dt As New DataTable
        Using da As New SqlDataAdapter("select strCodArtigo, strCodGrelhaHorLin, strCodGrelhaVerLin from Tbl_Gce_ArtigosReferencias where strCodReferencia='ERD1' order by strCodArtigo", Erp)
            da.Fill(dt)
        End Using
        Assert.Equal({"ERD1.01.M|01|M", "ERD1.01.S|01|S"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        Using cn As New SqlConnection(Erp), cmd As New SqlCommand("select count(*) from Tbl_Gce_ReferenciasConfiguracao where strCodReferencia='ERD1'", cn)
            cn.Open()
            Assert.Equal(58, CInt(cmd.ExecuteScalar()))
        End Using
        ' The articles are where the program's SQL looks them up, and the app has the piece's sizes.
        Assert.Equal("ESTAMPA - FRENTE - PEQUENO", Linha("SELECT strDescricao FROM View_ERP_Artigos WHERE strCodigo = 'ERD1.01.S'")(0))
        Assert.Equal(2, CInt(Linha("SELECT COUNT(*) FROM T99_0204_SubArtTam WHERE StrCodArtigo = 'ERART' AND StrCodSubArtigo IN ('ERP1.01.S', 'ERP1.01.M')")(0)))
    End Sub

#End Region

End Class

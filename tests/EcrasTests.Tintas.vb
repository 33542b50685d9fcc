Imports Eticadata.ERP

''' <summary>
''' The ink kitchen (Criar Fórmulas) and the ink control at the machines (Controlo de Tintas em Produção), run as
''' the main window opens them: a layer's formula, the sample, paste and test buckets weighed on the scale and
''' posted to the ERP with their labels, and the buckets' leftovers, split and label at the machines. Codes start
''' with "TK" (numeric codes with 941).
''' </summary>
Partial Public Class EcrasTests

#Region "Ink kitchen"

    ''' <summary>A weight read by the scale, as the kitchen's timer shows it.</summary>
    Private Shared Sub Pesa(f As Form, kg As Double)
        Principal.LeTrama(String.Format(Globalization.CultureInfo.InvariantCulture, "ST,GS,+{0:0000.000}kg", kg))
        Chama(f, "TimerBalanca_Tick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>In the tab whose controls end in aba, the empty bucket weighed (tara) and then artigo added up to bruto on the scale.</summary>
    Private Shared Sub PesaBaldeEComponente(f As Form, aba As String, tara As Double, artigo As String, bruto As Double)
        Pesa(f, tara)
        Assert.Empty(Clica(f, "ButtonBalde" & aba & "_Click"))
        Ctl(f, "TextBoxCodArtigo" & aba).Text = artigo
        Pesa(f, bruto)
        Assert.Empty(Clica(f, "ButtonAdicionar" & aba & "_Click"))
    End Sub

    Private Shared Function Linhas(grelha As Control, ParamArray colunas() As String) As String()
        Return CType(grelha, DataGridView).Rows.Cast(Of DataGridViewRow).
            Select(Function(r) String.Join(";", colunas.Select(Function(c) CStr(r.Cells(c).Value)))).ToArray
    End Function

    Private Shared Function Etiquetas() As Integer
        Return IO.Directory.GetFiles(Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")).Length
    End Function

    ''' <summary>The labels printed since there were antes, once the label form has printed itself.</summary>
    Private Shared Function Impressas(antes As Integer) As Integer
        For i = 1 To 100
            If Etiquetas() > antes Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Return Etiquetas() - antes
    End Function

    ''' <summary>A component bucket of artigo received into warehouse A1 (the kitchen's stock), its lot valid for 200 days.</summary>
    Private Shared Sub Componente(sscc As String, artigo As String, lote As String, kg As Double)
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQtdActual, fltPeso, strCodArmazem, bitEliminado, [StrPeça]) " &
            "VALUES (@s, @a, @d, @l, @q, 0, 'A1', 0, '')", "@s", sscc, "@a", artigo, "@d", "Componente " & artigo, "@l", lote, "@q", kg)
        Rst("INSERT INTO Mov_Lotes (strLote, StrCodArtigo, dtmDataValidadeMin, dtmDataValidadeMax) VALUES (@l, @a, @v, @v)", "@l", lote, "@a", artigo, "@v", Today.AddDays(200))
    End Sub

    ''' <summary>The client's sample, its drawing at 100% and the sample's version picked, as the screen shows them.</summary>
    Private Shared Sub EscolheAmostra(f As Form, cliente As String, amostra As String, variante As String)
        Assert.Empty(Dialogos.Corre(Sub() CType(Botao(Ctl(f, "FlowLayoutPanelClientes"), cliente), Button).PerformClick()))
        Assert.Empty(Dialogos.Corre(Sub() Chama(f, "RespondeBotoesAmostra", Botao(Ctl(f, "FlowLayoutPanelAmostras"), amostra), EventArgs.Empty)))
        Assert.Empty(Dialogos.Corre(Sub() Chama(f, "RespondeBotoesAmostraPercentagem", Botao(Ctl(f, "FlowLayoutDesenhosPercentagem"), variante), EventArgs.Empty)))
        Assert.Empty(Dialogos.Corre(Sub() CType(Ctl(f, "FlowLayoutPanelVersoes").Controls(0), Button).PerformClick()))
    End Sub

    ''' <summary>The kitchen's warehouse A1 listed as a production warehouse, and the articles in the ERP's catalog.</summary>
    Private Shared Sub Cozinha(ParamArray artigos() As String)
        LigaErp()
        Sql(Erp, "UPDATE Tbl_Gce_Armazens SET CA_TPROD = 1 WHERE strCodigo = 'A1'")
        For Each codigo In artigos
            Sql(Erp, "INSERT INTO Tbl_Gce_Artigos (strCodigo, strDescricao, bitInactivo) SELECT @c, @d, 0 WHERE NOT EXISTS (SELECT 1 FROM Tbl_Gce_Artigos WHERE strCodigo = @c)",
                "@c", codigo, "@d", "Artigo " & codigo)
        Next
    End Sub

    ''' <summary>
    ''' A layer whose formula is already made shows the formula's components: the share of each in the formula's
    ''' bucket, and for an ordered drawing the quantity of each for the planned kilos.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenLayerWithAFormulaShowsItsComponentsForThePlannedQuantity()
        Sessao.Inicia()
        Cliente(94121, "TK Cliente Fórmulas")
        Dim desenho As String = Class_RstGlobais.ScrCharEmp & (Now.Year Mod 100).ToString("00") & "94121"
        Const balde As String = "356000000009412105"
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, BitFechado, bitAmostra, BitEliminado, StrDesenhoPai) VALUES ('94121', @d, 'TK desenho', 1, 0, 0, @d)", "@d", desenho)
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, BitVersaoEncomendada) SELECT IntIdDesenho, 'A', 1, 'TK v1', 1 FROM T030_DesenhosCab WHERE StrCodDesenho = @d", "@d", desenho)
        Rst("INSERT INTO T034_TintasFormulas (StrCodArtigo, StrSSCC, StrCamada, BitEliminado) VALUES ('T2694121.1', @s, 'AZUL', 0)", "@s", balde)
        Dim formula = Rst("SELECT IntIdFormula FROM T034_TintasFormulas WHERE StrSSCC = @s", "@s", balde).Rows(0)(0)
        Rst("INSERT INTO T032_DesenhosProcesso (IntIdVersao, IntNumOrdem, StrCamada, IntIdFormula) SELECT v.IntIdVersao, 1, 'AZUL', @f FROM T031_DesenhosVersoes v " &
            "JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho WHERE d.StrCodDesenho = @d", "@f", formula, "@d", desenho)
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, fltQtdActual, fltPeso, strCodArmazem, bitEliminado) VALUES (@s, 'T2694121.1', 4, 0.5, 'COR01', 0)", "@s", balde)
        Rst("INSERT INTO M02_SSCC_Lin (strM2003SSCCCab, strM2004SSCCOrigem, strM2004CodArtigo, strM2004Lote, fltM2004Quantidade) VALUES (@s, 'TKC1', 'TK.01.0001', 'TKL1', 3), (@s, 'TKC2', 'TK.02.0001', 'TKL2', 1)", "@s", balde)
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            ' The client has no sample: its drawings list says so.
            Assert.Single(Dialogos.Corre(Sub() CType(Botao(Ctl(f, "FlowLayoutPanelClientes"), "94121"), Button).PerformClick()))
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "RespondeBotoesDesenhoProd", Botao(Ctl(f, "FlowLayoutPanelDesenhosAprv"), desenho), EventArgs.Empty)))
            Dim camada = CType(Ctl(f, "FlowLayoutPanelCamadas").Controls(0), Button)
            Assert.Equal("AZUL", camada.Text)
            Assert.Empty(Dialogos.Corre(Sub() camada.PerformClick()))
            Assert.Equal(CStr(formula), Ctl(f, "LabelFormula").Text)
            Assert.Equal({"TK.01.0001;0,7500", "TK.02.0001;0,2500"}, Linhas(Ctl(f, "DataGridViewFormula"), "Art", "Percentagem").OrderBy(Function(x) x))

            Ctl(f, "TextBoxQtdPlaneada").Text = "8"
            Assert.Empty(Clica(f, "ButtonValidaQtdPlaneada_Click"))
            Assert.Equal({"TK.01.0001;6,0000", "TK.02.0001;2,0000"}, Linhas(Ctl(f, "DataGridViewFormula"), "Art", "Quantidade").OrderBy(Function(x) x))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A sample's layer gets its ink: the empty bucket and each component are weighed on the scale, the formula is
    ''' saved to the ERP as a production of the new ink article, the bucket goes to the ink warehouse with its label,
    ''' and the layer then shows the formula, its components and the ERP document.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenSampleBucketIsWeighedSavedToTheErpAndLabelled()
        Sessao.Inicia()
        Cozinha("TK.01.0002", "TK.02.0002")
        Cliente(94122, "TK Cliente Amostras")
        Dim ano = (Now.Year Mod 100).ToString("00")
        Dim amostra As String = Class_RstGlobais.ScrCharEmp & ano & "94122", variante As String = Class_RstGlobais.ScrCharEmp & ano & "94123"
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, BitFechado, bitAmostra, BitEliminado, StrDesenhoPai, FltPercentagem) VALUES ('94122', @d, 'TK amostra', 1, 1, 0, @d, 100)", "@d", amostra)
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, BitFechado, bitAmostra, BitEliminado, StrDesenhoPai, FltPercentagem) VALUES ('94122', @d, 'TK 100%', 1, 1, 0, @p, 100)",
            "@d", variante, "@p", amostra)
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, BitVersaoAprovada) SELECT IntIdDesenho, 'A', 1, 'TK v1', 1 FROM T030_DesenhosCab WHERE StrCodDesenho = @d", "@d", amostra)
        Rst("INSERT INTO T000_CoresPantone (StrCodigoPantone, StrRGB, StrWebCode) VALUES ('TK 2728 C', '(000,071,187)', '#0047BB')")
        Rst("INSERT INTO T032_DesenhosProcesso (IntIdVersao, IntNumOrdem, StrCamada, StrPantone) SELECT v.IntIdVersao, 1, 'AZUL', 'TK 2728 C' FROM T031_DesenhosVersoes v " &
            "JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho WHERE d.StrCodDesenho = @d", "@d", amostra)
        Componente("TKC0002", "TK.01.0002", "TKL3", 5)
        Componente("TKC0003", "TK.02.0002", "TKL4", 5)
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            EscolheAmostra(f, "94122", amostra, variante)
            Dim camada = CType(Ctl(f, "FlowLayoutPanelCamadas").Controls(0), Button)
            Assert.Empty(Dialogos.Corre(Sub() camada.PerformClick()))

            Dim antes = 0
            Pesa(f, 0.45)
            Assert.Empty(Clica(f, "ButtonBalde_Click"))
            Assert.Equal("0,4500", Ctl(f, "LabelRstPesoBalde").Text)
            Ctl(f, "TextBoxCodArtigo").Text = "TK.01.0002"
            Pesa(f, 1.65)
            Assert.Empty(Clica(f, "ButtonAdicionar_Click"))
            Ctl(f, "TextBoxCodArtigo").Text = "TK.02.0002"
            Pesa(f, 2.45)
            Assert.Empty(Clica(f, "ButtonAdicionar_Click"))
            Assert.Equal({"TK.01.0002;1,2;TKC0002", "TK.02.0002;0,8;TKC0003"}, Linhas(Ctl(f, "DataGridViewConsumos"), "Artigo", "Qtd", "SSCC").OrderBy(Function(x) x))

            antes = Etiquetas()
            Assert.Empty(Clica(f, "ButtonGrava_Click"))
            Dim sscc = Ctl(f, "LabelSSCC").Text
            Dim documento = Ctl(f, "LabelDocEti").Text
            Assert.Equal(1, Impressas(antes))
            Assert.Equal("COR01", Rst("SELECT strCodArmazem FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc).Rows(0)(0))
            Dim producao = Class_RstGlobais.myEtiApp.Movimentos.MovProducoes.FindFormat("PROD", documento, Class_RstGlobais.secçao)
            Assert.False(producao.IsNew)
            Assert.Equal(Ctl(f, "LabelArtigo").Text, producao.Lines(1).CodArtigo)
            Assert.Equal(2.0, producao.Lines(1).Quantidade, 3)
            Assert.Equal(2, producao.Lines(1).Composition.Count)

            Assert.Empty(Dialogos.Corre(Sub() CType(Ctl(f, "FlowLayoutPanelCamadas").Controls(0), Button).PerformClick()))
            Assert.Equal(documento, Ctl(f, "LabelDocEti").Text)
            Assert.Equal({"TK.01.0002;0,6000", "TK.02.0002;0,4000"}, Linhas(Ctl(f, "DataGridViewFormula"), "Art", "Percentagem").OrderBy(Function(x) x))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A paste (Produção tab) is made by an operator: its components weighed into a new bucket, posted to the ERP as a
    ''' production of the paste article, and its label printed. The ERP takes the operator's login as its number.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenPasteBucketIsWeighedPostedToTheErpAndLabelled()
        Sql(Class_RstGlobais.conexaolog, "INSERT INTO USR_RST2_T1001Utilizadores (IntT1001IdPerfil, StrT1001Login, StrT1001Password, StrT1001Utilizador, Bln1001Formulas) " &
            "SELECT 1, '94124', '94124', 'TK operador', 1 WHERE NOT EXISTS (SELECT 1 FROM USR_RST2_T1001Utilizadores WHERE StrT1001Login = '94124')")
        Sessao.Inicia("94124", "94124")
        Cozinha("MP.02.9972", "TK.01.0005")
        Componente("TKC0005", "TK.01.0005", "TKL5", 4)
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            Campo(Of TabControl)(f, "TabControl1").SelectedTab = Campo(Of TabPage)(f, "TabPage9")
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "TabPage9_Enter", Nothing, EventArgs.Empty)))
            Assert.Empty(Dialogos.Corre(Sub() CType(Botao(Ctl(f, "FlowLayoutPanelArtigos"), "MP.02.9972"), Button).PerformClick()))
            Dim antes = 0
            PesaBaldeEComponente(f, "Prod", 0.6, "TK.01.0005", 2.1)
            Assert.Equal({"TK.01.0005;TKC0005;1,5;TKL5"}, Linhas(Ctl(f, "DataGridViewProdInterna"), "ArtigoProd", "SSCCProd", "QtdProd", "LoteProd"))
            antes = Etiquetas()
            Dim textos = Clica(f, "ButtonGravaProd_Click")
            Assert.Single(textos)
            Assert.Contains("Produção Nº: PROD", textos(0))
            Assert.Equal(1, Impressas(antes))
            Assert.True(Ctl(f, "ButtonImprimeProd").Enabled)
            Dim sscc = Ctl(f, "LabelSSCCProd").Text
            Assert.Equal("MP.02.9972", Rst("SELECT strArtigoCodigo FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc).Rows(0)(0))
        Finally
            f.Close()
            Sessao.Inicia()
        End Try
    End Sub

    ''' <summary>
    ''' A test bucket (Testes tab) is weighed, posted to the ERP (components out, the test in and written off) and
    ''' then its label printed.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenTestBucketIsWeighedPostedAndLabelled()
        Sessao.Inicia()
        Cozinha("TESTE", "TK.01.0006")
        Componente("TKC0006", "TK.01.0006", "TKL6", 4)
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            Campo(Of TabControl)(f, "TabControl1").SelectedTab = Campo(Of TabPage)(f, "TabPage12")
            Chama(f, "TabPage12_Enter", Nothing, EventArgs.Empty)
            Assert.False(Ctl(f, "ButtonImprimeTeste").Enabled)
            PesaBaldeEComponente(f, "Teste", 0.4, "TK.01.0006", 0.7)
            Assert.Equal({"TK.01.0006;TKC0006;0,3;TKL6"}, Linhas(Ctl(f, "DataGridViewTeste"), "Artigo", "SSCC", "Quantidade", "Lote"))
            Assert.Empty(Clica(f, "ButtonGravaTeste_Click"))
            Assert.True(Ctl(f, "ButtonImprimeTeste").Enabled)
            Dim antes = Etiquetas()
            Assert.Empty(Clica(f, "ButtonImprimeTeste_Click"))
            Assert.Equal(1, Impressas(antes))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The test bucket written off in the ERP is written off in BeTrace: its SSCC is marked deleted and keeps the number
    ''' of the ERP receipt that took it into stock.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenTestBucketWrittenOffInTheErpIsDeletedInBeTrace()
        Sessao.Inicia()
        Cozinha("TESTE", "TK.01.0010")
        Const balde As String = "356000000009413005"
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, fltQtdActual, fltPeso, strCodArmazem, bitEliminado) VALUES (@s, 'TESTE', 0.3, 0.4, 'A1', 0)", "@s", balde)
        Rst("INSERT INTO M02_SSCC_Lin (strM2003SSCCCab, strM2004SSCCOrigem, strM2004CodArtigo, strM2004Lote, fltM2004Quantidade, strM2004User) VALUES (@s, 'TKC0010', 'TK.01.0010', 'TKL10', 0.3, @u)",
            "@s", balde, "@u", Class_RstGlobais.GlobalUtilizador)
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            Ctl(f, "LabelSSCCTeste").Text = balde
            Assert.Empty(Clica(f, "ButtonGravaTeste_Click"))
            Dim cab = Rst("SELECT bitEliminado, StrDocumentoERP FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", balde).Rows(0)
            Assert.True(CBool(cab("bitEliminado")))
            Dim entrada = Class_RstGlobais.myEtiApp.Movimentos.MovStocks.Find("ENT_S", Class_RstGlobais.Exercicio, CInt(cab("StrDocumentoERP")), Class_RstGlobais.secçao)
            Assert.Equal("TESTE", entrada.Lines(1).CodArtigo)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A saved sample bucket reopened with "Editar Fórmula" is listed in "Baldes em Aberto", also once the screen is
    ''' opened again, and a saved one is not; picked from the list it is loaded and weighed on, and saved again it leaves
    ''' the list.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenReopenedBucketIsListedOpenUntilSavedAgain()
        Sessao.Inicia()
        Cozinha("TK.01.0026")
        Componente("TKC0026", "TK.01.0026", "TKL26", 4)
        Cliente(94126, "TK Cliente Baldes")
        Dim ano = (Now.Year Mod 100).ToString("00")
        Dim desenho As String = Class_RstGlobais.ScrCharEmp & ano & "94126", variante As String = Class_RstGlobais.ScrCharEmp & ano & "94127"
        Const balde As String = "356000000009412604", guardado As String = "356000000009412611"
        For Each d In {desenho, variante}
            Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, BitFechado, bitAmostra, BitEliminado, StrDesenhoPai, FltPercentagem) VALUES ('94126', @d, 1, 1, 0, @p, 100)", "@d", d, "@p", desenho)
        Next
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, BitVersaoAprovada) SELECT IntIdDesenho, 'A', 1, 1 FROM T030_DesenhosCab WHERE StrCodDesenho = @d", "@d", desenho)
        Rst("INSERT INTO T000_CoresPantone (StrCodigoPantone, StrRGB, StrWebCode) VALUES ('TK 485 C', '(218,041,028)', '#DA291C')")
        Rst("INSERT INTO Mov_Lotes (strLote, StrCodArtigo, dtmDataValidadeMin, dtmDataValidadeMax) VALUES ('TKL26', 'T2694126.1', @v, @v)", "@v", Today.AddDays(30))
        For Each b In {balde, guardado}
            Rst("INSERT INTO T034_TintasFormulas (StrCodArtigo, StrDescricao, StrSSCC, StrCamada, BitEliminado) VALUES ('T2694126.1', 'TK tinta', @s, @s, 0)", "@s", b)
            Rst("INSERT INTO T032_DesenhosProcesso (IntIdVersao, IntNumOrdem, StrCamada, StrPantone, IntIdFormula) SELECT v.IntIdVersao, 1, @s, 'TK 485 C', f.IntIdFormula FROM T031_DesenhosVersoes v " &
                "JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho, T034_TintasFormulas f WHERE d.StrCodDesenho = @d AND f.StrSSCC = @s", "@s", b, "@d", desenho)
            Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQtdActual, fltPeso, strCodArmazem, bitEliminado) VALUES (@s, 'T2694126.1', 'TK tinta', 'TKL26', 2, 0.5, 'COR01', 0)", "@s", b)
        Next
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            EscolheAmostra(f, "94126", desenho, variante)
            Assert.Empty(Dialogos.Corre(Sub() CType(Botao(Ctl(f, "FlowLayoutPanelCamadas"), Rst("SELECT IntIdProcesso FROM T032_DesenhosProcesso WHERE StrCamada = @s", "@s", balde).Rows(0)(0)), Button).PerformClick()))
            Assert.Single(Clica(f, "ButtonEditarFormula_Click", Function(d) DialogResult.Yes))
            Assert.Empty(Clica(f, "ButtonCarregaBaldesAbertos_Click"))
            Assert.NotNull(Botao(Ctl(f, "FlowLayoutPanelBaldesEmAberto"), balde))
        Finally
            f.Close()
        End Try
        f = Abre(New FormRst3CozinhaCores)
        Try
            Assert.Null(Botao(Ctl(f, "FlowLayoutPanelBaldesEmAberto"), guardado))
            Assert.Empty(Clica(f, "ButtonAtivaBalanca_Click"))
            Pesa(f, 2.5)
            Dialogos.Corre(Sub() Chama(f, "RespondeBotoesBaldesEmAbertos", Botao(Ctl(f, "FlowLayoutPanelBaldesEmAberto"), balde), EventArgs.Empty))
            Assert.Equal({"94126", desenho, "A1", balde, balde, "2,0000"}, {"LabelCodCliente", "LabelCodDesenho", "LabelVersao", "LabelCamada", "LabelSSCC", "LabelTotalBalanca"}.Select(Function(n) Ctl(f, n).Text))
            Ctl(f, "TextBoxCodArtigo").Text = "TK.01.0026"
            Pesa(f, 3)
            Assert.Empty(Clica(f, "ButtonAdicionar_Click"))
            Assert.Empty(Clica(f, "ButtonGrava_Click"))
            Assert.Null(Botao(Ctl(f, "FlowLayoutPanelBaldesEmAberto"), balde))
            Assert.Equal("COR01", Rst("SELECT strCodArmazem FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", balde).Rows(0)(0))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A sample's layer with no bucket yet is open for weighing also after a layer whose bucket is saved (and so
    ''' locked) was picked, and its remove button, with nothing weighed, does nothing.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenLayerWithNoBucketIsOpenAfterASavedOne()
        Sessao.Inicia()
        Cliente(94131, "TK Cliente Camadas")
        Dim ano = (Now.Year Mod 100).ToString("00")
        Dim amostra As String = Class_RstGlobais.ScrCharEmp & ano & "94131", variante As String = Class_RstGlobais.ScrCharEmp & ano & "94132"
        For Each d In {amostra, variante}
            Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, BitFechado, bitAmostra, BitEliminado, StrDesenhoPai, FltPercentagem) VALUES ('94131', @d, 1, 1, 0, @p, 100)", "@d", d, "@p", amostra)
        Next
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, BitVersaoAprovada) SELECT IntIdDesenho, 'A', 1, 1 FROM T030_DesenhosCab WHERE StrCodDesenho = @d", "@d", amostra)
        Rst("INSERT INTO T034_TintasFormulas (StrCodArtigo, StrSSCC, StrCamada, BitEliminado) VALUES ('T2694131.1', '356000000009413103', 'AZUL', 0)")
        Rst("INSERT INTO T032_DesenhosProcesso (IntIdVersao, IntNumOrdem, StrCamada, IntIdFormula, StrNumEti) SELECT v.IntIdVersao, 1, 'AZUL', f.IntIdFormula, 'PROD 94131' FROM T031_DesenhosVersoes v " &
            "JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho, T034_TintasFormulas f WHERE d.StrCodDesenho = @d AND f.StrSSCC = '356000000009413103'", "@d", amostra)
        Rst("INSERT INTO T032_DesenhosProcesso (IntIdVersao, IntNumOrdem, StrCamada) SELECT v.IntIdVersao, 2, 'VERDE' FROM T031_DesenhosVersoes v " &
            "JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho WHERE d.StrCodDesenho = @d", "@d", amostra)
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            EscolheAmostra(f, "94131", amostra, variante)
            For Each nome In {"AZUL", "VERDE"}
                Assert.Empty(Dialogos.Corre(Sub() CType(Ctl(f, "FlowLayoutPanelCamadas").Controls.Cast(Of Control).First(Function(c) c.Text = nome), Button).PerformClick()))
                Assert.Equal(nome = "VERDE", Ctl(f, "GroupBox5").Enabled)
            Next
            Assert.Empty(Clica(f, "ButtonEliminaSSCC_Click"))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The screen keeps the id of the last bucket when another layer, with no bucket, is picked: that layer's formula
    ''' still gets a bucket of its own.
    ''' </summary>
    <Fact>
    Public Sub InkFormulaOfALayerWithNoBucketShownGetsItsOwnBucket()
        Sessao.Inicia()
        Dim idFormula As Object = 0, idBalde As Object = 999999, balde As Object = "", erro = ""
        Call New Obj_RstDesenho().NovaFormulaCab(idFormula, "VERDE", "", "", "admin", idBalde, balde, "T2694129.1", "TK tinta", 0, 0.4, "TKL29", Today.ToString("yyMMdd"), "A1", erro)
        Assert.Equal("", erro)
        Assert.Equal(balde, Rst("SELECT StrSSCC FROM T034_TintasFormulas WHERE IntIdFormula = @f", "@f", idFormula).Rows(0)(0))
        Assert.Equal({CStr(idBalde), "A1"}, Rst("SELECT intIdCabSSCC, strCodArmazem FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", balde).Rows(0).ItemArray.Select(Function(x) CStr(x)))
    End Sub

    ''' <summary>
    ''' A production formula follows what was weighed: three weighings of 6 kg of a component planned at 10 kg of
    ''' 100 kg take the plan to 180 kg, in proportion to the 18 kg consumed.
    ''' </summary>
    <Fact>
    Public Sub InkFormulaPlanFollowsTheWholeConsumption()
        Sessao.Inicia()
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            Ctl(f, "LabelQtdPlaneada").Text = "100,0000"
            Ctl(f, "LabelFormula").Tag = 0
            Ctl(f, "LabelCamada").Tag = 0
            CType(Ctl(f, "DataGridViewFormula"), DataGridView).Rows.Add("TK.01.0031", "", "10,0000")
            For i = 1 To 3
                CType(Ctl(f, "DataGridViewConsumos"), DataGridView).Rows.Add("TK.01.0031", "", "TKC0031", "6", "TKL31")
            Next
            Dialogos.Corre(Sub() Chama(f, "RecalculaFormula", "TK.01.0031"))
            Assert.Equal(180.0, CDbl(Ctl(f, "LabelQtdPlaneada").Text), 3)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>The up button of a test bucket's components picks the row above, and that row is the one removed.</summary>
    <Fact>
    Public Sub InkTestBucketRemovesTheComponentPickedWithTheUpButton()
        Sessao.Inicia()
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            Campo(Of TabControl)(f, "TabControl1").SelectedTab = Campo(Of TabPage)(f, "TabPage12")
            Dim grelha = CType(Ctl(f, "DataGridViewTeste"), DataGridView)
            grelha.Rows.Add(1, "TK.01.0032", "TKC0032", 1, "TKL32")
            grelha.Rows.Add(2, "TK.01.0033", "TKC0033", 1, "TKL33")
            grelha.CurrentCell = grelha.Rows(1).Cells("SSCC")
            Ctl(f, "LabelTotalBalancaTeste").Text = "2"
            Assert.Empty(Clica(f, "BtnUpTeste_Click"))
            Dim textos = Clica(f, "BtnEliminaSSCCTeste_Click", Function(d) DialogResult.No)
            Assert.Contains("TKC0032", Assert.Single(textos))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>The up button of the kitchen's consumptions picks the row above, and that row is the one removed.</summary>
    <Fact>
    Public Sub InkKitchenRemovesTheComponentPickedWithTheUpButton()
        Sessao.Inicia()
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            Dim grelha = CType(Ctl(f, "DataGridViewConsumos"), DataGridView)
            grelha.Rows.Add("TK.01.0034", "TK", "TKC0034", 1, "TKL34")
            grelha.Rows.Add("TK.01.0035", "TK", "TKC0035", 1, "TKL35")
            grelha.CurrentCell = grelha.Rows(1).Cells("SSCC")
            Assert.Empty(Clica(f, "BtnUp_Click"))
            Assert.Contains("TKC0034", Assert.Single(Clica(f, "ButtonEliminaSSCC_Click", Function(d) DialogResult.No)))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' An ordered drawing of client n whose layer's formula is 3 kg of TK.01.00nn and 1 kg of TK.02.00nn (nn the last
    ''' two digits of n), both components with a 2% tolerance, picked in a kitchen opened then with 8 kg planned (6 and 2 kg).
    ''' </summary>
    Private Shared Function CamadaPlaneada(n As Integer) As Form
        Cliente(n, "TK Cliente " & n)
        Dim desenho As String = Class_RstGlobais.ScrCharEmp & (Now.Year Mod 100).ToString("00") & n, balde As String = "35600000000" & n & "05"
        For Each tipo In {"C", "P"}
            Rst("INSERT INTO Tbl_TintasFormulas_Tolerancias (fltPesoMin, fltTolerancia, strTipo) SELECT 0, 0.02, @t WHERE NOT EXISTS (SELECT 1 FROM Tbl_TintasFormulas_Tolerancias WHERE strTipo = @t)", "@t", tipo)
        Next
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, BitFechado, bitAmostra, BitEliminado, StrDesenhoPai) VALUES (@c, @d, 'TK desenho', 1, 0, 0, @d)", "@c", CStr(n), "@d", desenho)
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, BitVersaoEncomendada) SELECT IntIdDesenho, 'A', 1, 'TK v1', 1 FROM T030_DesenhosCab WHERE StrCodDesenho = @d", "@d", desenho)
        Rst("INSERT INTO T034_TintasFormulas (StrCodArtigo, StrSSCC, StrCamada, BitEliminado) VALUES (@a, @s, 'AZUL', 0)", "@a", "T26" & n & ".1", "@s", balde)
        Rst("INSERT INTO T032_DesenhosProcesso (IntIdVersao, IntNumOrdem, StrCamada, IntIdFormula) SELECT v.IntIdVersao, 1, 'AZUL', f.IntIdFormula FROM T031_DesenhosVersoes v " &
            "JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho, T034_TintasFormulas f WHERE d.StrCodDesenho = @d AND f.StrSSCC = @s", "@d", desenho, "@s", balde)
        Rst("INSERT INTO M02_SSCC_Lin (strM2003SSCCCab, strM2004SSCCOrigem, strM2004CodArtigo, strM2004Lote, fltM2004Quantidade) VALUES (@s, 'TKC1', @a1, 'TKL1', 3), (@s, 'TKC2', @a2, 'TKL2', 1)",
            "@s", balde, "@a1", "TK.01.00" & n Mod 100, "@a2", "TK.02.00" & n Mod 100)
        Dim f = Abre(New FormRst3CozinhaCores)
        Assert.Single(Dialogos.Corre(Sub() CType(Botao(Ctl(f, "FlowLayoutPanelClientes"), CStr(n)), Button).PerformClick()))
        Assert.Empty(Dialogos.Corre(Sub() Chama(f, "RespondeBotoesDesenhoProd", Botao(Ctl(f, "FlowLayoutPanelDesenhosAprv"), desenho), EventArgs.Empty)))
        Assert.Empty(Dialogos.Corre(Sub() CType(Ctl(f, "FlowLayoutPanelCamadas").Controls(0), Button).PerformClick()))
        Ctl(f, "TextBoxQtdPlaneada").Text = "8"
        Assert.Empty(Clica(f, "ButtonValidaQtdPlaneada_Click"))
        Return f
    End Function

    ''' <summary>A production bucket weighed to its plan, 6 kg and 2 kg of the two components, is within their tolerances.</summary>
    <Fact>
    Public Sub InkKitchenBucketWeighedToThePlanIsWithinTolerance()
        Sessao.Inicia()
        Dim f = CamadaPlaneada(94141)
        Try
            Dim grelha = CType(Ctl(f, "DataGridViewConsumos"), DataGridView)
            grelha.Rows.Add("TK.01.0041", "TK", "TKC0041", 6, "TKL41")
            grelha.Rows.Add("TK.02.0041", "TK", "TKC0042", 2, "TKL42")
            Dim valida As Boolean = False
            Assert.Empty(Dialogos.Corre(Sub() valida = CBool(Chama(f, "ValidaTolerancias"))))
            Assert.True(valida)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A production bucket saved short of its plan, with one component weighed in two goes, tells what is still
    ''' missing of that component, and a No stops the save.
    ''' </summary>
    <Fact>
    Public Sub InkKitchenBucketShortOfThePlanTellsWhatIsMissingOfEachComponent()
        Sessao.Inicia()
        Dim f = CamadaPlaneada(94142)
        Try
            Dim grelha = CType(Ctl(f, "DataGridViewConsumos"), DataGridView)
            grelha.Rows.Add("TK.01.0042", "TK", "TKC0043", 3, "TKL43")
            grelha.Rows.Add("TK.01.0042", "TK", "TKC0044", 2, "TKL44")
            grelha.Rows.Add("TK.02.0042", "TK", "TKC0045", 2, "TKL45")
            Ctl(f, "LabelTotalBalanca").Text = "7,0000"
            Dim textos = Clica(f, "ButtonGrava_Click", Function(d) If(d.Text = "Alerta", DialogResult.Yes, DialogResult.No))
            Assert.Equal(2, textos.Count)
            Assert.Contains("Falta inserir 1,0000g do Artigo 'TK.01.0042'", textos(1))
        Finally
            f.Close()
        End Try
    End Sub

#End Region

#Region "Ink control at the machines"

    ''' <summary>
    ''' Answers the screen's SSCC input boxes in turn with the codes given, and its other dialogs with OK (a machine
    ''' whose drawing has no image says so when it is focused).
    ''' </summary>
    Private Shared Function Le(ParamArray codigos() As String) As Func(Of Form, DialogResult)
        Dim n As Integer = 0
        Return Function(d)
                   Dim campo = d.Controls.Cast(Of Control).FirstOrDefault(Function(c) c.GetType.Name = "TextEdit")
                   If campo IsNot Nothing Then
                       campo.Text = codigos(n)
                       n += 1
                   End If
                   Return DialogResult.OK
               End Function
    End Function

    ''' <summary>
    ''' A bucket back from the machine (10 kg, 0,5 kg empty, weighing 8 kg) takes the leftovers of another bucket
    ''' (2 kg): it keeps what it weighs, the other is emptied, and the movements of both are booked.
    ''' </summary>
    <Fact>
    Public Sub InkControlTakesLeftoversOfAnotherBucket()
        Sessao.Inicia()
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, fltQtdActual, fltPeso, strCodArmazem, bitEliminado) VALUES " &
            "('356000000009412507', 'T2694125.1', 10, 0.5, 'COR01', 0), ('356000000009412602', 'T2694125.1', 2, 0.4, 'COR01', 0)")
        Dim f As Form = Nothing
        Try
            Dialogos.Corre(Sub()
                               f = Abre(New FormControloTintasProd)
                               CType(Ctl(f, "BtnScanSSCC"), Button).PerformClick()
                               Assert.Equal("356000000009412507", Ctl(f, "lblSSCC").Text)
                               Pesa(f, 8)
                               CType(Ctl(f, "BtnTransferirSobras"), Button).PerformClick()
                           End Sub, Le("356000000009412507", "356000000009412602"))
            Assert.Equal(7.5, CDbl(Rst("SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = '356000000009412507'").Rows(0)(0)), 3)
            Assert.Equal(0.0, CDbl(Rst("SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = '356000000009412602'").Rows(0)(0)))
            Assert.Equal({"941250;6", "941260;7", "941260;8"}, Rst("SELECT intIdSSCC_Cab, intIdTipoConsumo FROM M03_TintasProducao_Consumos WHERE intIdSSCC_Cab IN (941250, 941260)").
                Rows.Cast(Of DataRow).Select(Function(r) r(0) & ";" & r(1)).OrderBy(Function(x) x))
            Assert.Equal("", Ctl(f, "lblSSCC").Text)
        Finally
            f?.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Part of a bucket is poured into a new bucket on the scale: its empty weight taken, the paint weighed, the new
    ''' bucket made with the paint taken off the old one, and labelled.
    ''' </summary>
    <Fact>
    Public Sub InkControlSplitsABucketIntoANewOneAndLabelsIt()
        Sessao.Inicia()
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQtdActual, fltPeso, strCodArmazem, bitEliminado) " &
            "VALUES ('356000000009412701', 'T2694127.1', 'TK tinta', 'TKL7', 6, 0.5, 'COR01', 0)")
        Dim f As Form = Nothing
        Dim antes = Etiquetas()
        Try
            Dim textos = Dialogos.Corre(Sub()
                                            f = Abre(New FormControloTintasProd)
                                            CType(Ctl(f, "btnDividir"), Button).PerformClick()
                                            Pesa(f, 0.4)
                                            CType(Ctl(f, "btnBalde"), Button).PerformClick()
                                            Pesa(f, 2.9)
                                            CType(Ctl(f, "btnConfirm"), Button).PerformClick()
                                        End Sub, Le("356000000009412701"))
            Assert.Single(textos.Where(Function(t) t.Contains("modo de divisão")))
            Assert.Equal(1, Impressas(antes))
            Dim novo = Rst("SELECT strArtigoCodigo, strIA_10_Lote, fltQtdActual, fltPeso FROM M01_SSCC_Cab WHERE strObs LIKE '%356000000009412701%'").Rows(0)
            Assert.Equal("T2694127.1", novo("strArtigoCodigo"))
            Assert.Equal("TKL7", novo("strIA_10_Lote"))
            Assert.Equal(2.5, CDbl(novo("fltQtdActual")), 3)
            Assert.Equal(0.4, CDbl(novo("fltPeso")), 3)
            Assert.Equal(3.5, CDbl(Rst("SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = '356000000009412701'").Rows(0)(0)), 3)
        Finally
            f?.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InkControlPrintsAScannedBucketsLabel()
        Sessao.Inicia()
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, fltQtdActual, fltPeso, strCodArmazem, bitEliminado) VALUES ('356000000009412800', 'T2694128.1', 3, 0.5, 'COR01', 0)")
        Dim f As Form = Nothing
        Dim antes = Etiquetas()
        Try
            Dialogos.Corre(Sub()
                               f = Abre(New FormControloTintasProd)
                               CType(Ctl(f, "BtnScanSSCC"), Button).PerformClick()
                               CType(Ctl(f, "BtnImprimir"), Button).PerformClick()
                           End Sub, Le("356000000009412800"))
            Assert.Equal(1, Impressas(antes))
        Finally
            f?.Close()
        End Try
    End Sub

#End Region

End Class

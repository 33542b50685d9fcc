Imports System.Reflection

''' <summary>
''' Receiving customer pieces (client, order, article, piece, size: an SSCC with its label) and
''' creating a sample drawing whose version is then approved, through their screens as the main
''' window opens them. Codes start with "AE".
''' </summary>
Public Class AmostrasEntradasTests

    Public Sub New()
        ' xUnit creates a new instance for each test, so every test runs under the pt-PT culture.
        ' Numbers then use a decimal comma, which the frame height typed as "45,5" and the
        ' FormatNumber comparisons of weights depend on.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-PT")
    End Sub

#Region "Screen helpers"

    ''' <summary>
    ''' Static and NonPublic are included so that private handlers, private controls and the shared
    ''' Forms property of MyProject can all be reached by reflection.
    ''' </summary>
    Private Const Membros As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>Opens the screen as a child of the main window, as its menu does.</summary>
    Private Shared Function Abre(Of T As Form)(ecra As T) As T
        ' MyProject is found by name in the application's assembly, and its Forms property returns
        ' the main window's default instance, so every screen of every test shares one main window
        ' rather than getting a new one.
        Dim projeto = GetType(FormRst0Principal).Assembly.GetType("BeTrace.My.MyProject")
        Dim forms = projeto.GetProperty("Forms", Membros).GetValue(Nothing)
        Dim principal = CType(forms.GetType.GetProperty("FormRst0Principal", Membros).GetValue(forms), Form)
        ' The main window is shown only the first time; later calls find it visible and just
        ' attach the screen to it.
        If Not principal.Visible Then Dialogos.Corre(Sub() principal.Show())
        ecra.MdiParent = principal
        ecra.Tag = "Teste"
        ' Show raises the screen's Load inside Corre, so dialogs opened while loading are
        ' answered. DoEvents then processes the messages queued by loading before the test touches
        ' any control.
        Dialogos.Corre(Sub()
                           ecra.Show()
                           Application.DoEvents()
                       End Sub)
        Return ecra
    End Function

    ''' <summary>A control (or any field) of the screen, by its name.</summary>
    Private Shared Function Campo(Of T)(ecra As Object, nome As String) As T
        Dim tipo = ecra.GetType
        ' Walks from the screen's own type to its base types one level at a time, because
        ' reflection on a derived type does not return private members declared in a base type.
        ' DeclaredOnly limits each lookup to that level, and at each level a property is preferred
        ' to a field of the same name.
        Do While tipo IsNot Nothing
            Dim p = tipo.GetProperty(nome, Membros Or BindingFlags.DeclaredOnly)
            ' CType fails if the member holds something not convertible to T, for example a label
            ' asked for as a DataGridView.
            If p IsNot Nothing Then Return CType(p.GetValue(ecra), T)
            Dim f = tipo.GetField(nome, Membros Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(ecra), T)
            tipo = tipo.BaseType
        Loop
        ' A name found at no level fails the test with the screen's type and the missing name.
        Throw New MissingMemberException(ecra.GetType.Name, nome)
    End Function

    Private Shared Function Texto(ecra As Object, nome As String) As String
        Return Campo(Of Control)(ecra, nome).Text
    End Function

    Private Shared Sub Escreve(ecra As Object, nome As String, valor As String)
        Campo(Of Control)(ecra, nome).Text = valor
    End Sub

    ''' <summary>Runs one of the screen's handlers, answering the dialogs it opens; returns their texts.</summary>
    Private Shared Function Chama(ecra As Object, metodo As String, sender As Object, Optional resposta As Func(Of Form, DialogResult) = Nothing) As List(Of String)
        ' The handler is found by name alone. A name with several overloads makes GetMethod throw
        ' AmbiguousMatchException, and a handler whose second parameter is a specific EventArgs
        ' type fails on the EventArgs.Empty argument.
        Dim m = ecra.GetType.GetMethod(metodo, Membros)
        If m Is Nothing Then Throw New MissingMethodException(ecra.GetType.Name, metodo)
        ' Callers check the list of dialog texts that Corre returns: Assert.Empty on it means the
        ' step opened no dialog.
        Return Dialogos.Corre(Sub()
                                  Try
                                      m.Invoke(ecra, {sender, EventArgs.Empty})
                                  Catch ex As TargetInvocationException
                                      ' Rethrows the handler's own exception in place of the
                                      ' reflection wrapper, so a failing handler shows its real
                                      ' error in the test result.
                                      Throw ex.InnerException
                                  End Try
                              End Sub, resposta)
    End Function

    ''' <summary>Clicks the button of the panel whose tag (or its text, for tags that are objects) is given, as its AddHandler does.</summary>
    Private Shared Function Escolhe(ecra As Object, painel As String, chave As String, handler As String) As List(Of String)
        ' Buttons are matched on their Tag when it is a string and on their Text otherwise. Single
        ' makes a missing or repeated key fail the test. Pieces, for example, are matched by "FR",
        ' a line break and "AZ", their type and colour on two lines.
        Dim b = Campo(Of Control)(ecra, painel).Controls.OfType(Of Button).Single(Function(x) If(TypeOf x.Tag Is String, CStr(x.Tag), x.Text) = chave)
        Return Chama(ecra, handler, b)
    End Function

    Private Shared Function Sql(bd As String, comando As String, ParamArray p() As Object) As DataTable
        Dim dt As New DataTable
        ' The adapter opens and closes its own connection from the string. Fill also executes
        ' INSERT and UPDATE statements, which return no rows, so Rst and Erp are used for seeding
        ' as well as for reading.
        Using da As New SqlDataAdapter(comando, bd)
            ' Parameters come as name/value pairs. ("@c", 9201, "@n", "Cliente AE1") gives
            ' p.Length 4 and i = 0, 2, so two parameters are added. A trailing name without a
            ' value is skipped because the loop stops at Length - 2.
            For i = 0 To p.Length - 2 Step 2
                da.SelectCommand.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Shared Function Rst(comando As String, ParamArray p() As Object) As DataTable
        Return Sql(Class_RstGlobais.conexao, comando, p)
    End Function

    Private Shared Function Erp(comando As String, ParamArray p() As Object) As DataTable
        ' The ERP database is reached with the trace database's connection string, with every
        ' occurrence of BdRst's text replaced by BDados. This points at the right database only if
        ' that text appears in the string just as the database name.
        Return Sql(Class_RstGlobais.conexao.Replace(Class_RstGlobais.BdRst, Class_RstGlobais.BDados), comando, p)
    End Function

    Private Shared Function Linha(comando As String, ParamArray p() As Object) As DataRow
        Dim dt = Rst(comando, p)
        ' A lookup that finds no row or several fails here, so the codes each test seeds must be
        ' unique in the database.
        Assert.Equal(1, dt.Rows.Count)
        Return dt.Rows(0)
    End Function

    Private Shared Function Etiquetas() As Integer
        ' Each printed label is counted as one file in the folder named by LABEL_SPOOL_DIR, and
        ' tests compare the count before and after. With the variable unset, GetFiles gets Nothing
        ' and throws.
        Return IO.Directory.GetFiles(Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")).Length
    End Function

#End Region

#Region "Customer receipt"

    ''' <summary>
    ''' Client 92nn with one open order AEnn of article AEARTnn, whose piece AEPnn (type FR, colour AZ)
    ''' comes in size M (sub-article AEPnnT02); the article's production type needs no weighing.
    ''' </summary>
    Private Shared Sub SeedEncomenda(n As Integer)
        ' Everything is keyed on n. For n = 1 this gives client 9201 named "Cliente AE1", order
        ' 9201 numbered "AE1", article AEART1, piece AEP1 and size sub-article AEP1T02. Client and
        ' order go to the ERP database, and the article data to the trace database.
        Dim art = "AEART" & n, peca = "AEP" & n
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (@c, @n, 0)", "@c", 9200 + n, "@n", "Cliente AE" & n)
        ' The fiscal year is added only when missing, so repeated seeding in one database does not
        ' duplicate it. The same guard on production type AETP lets every n share it.
        Erp("INSERT INTO Tbl_Exercicios (strCodigo) SELECT @e WHERE NOT EXISTS (SELECT 1 FROM Tbl_Exercicios WHERE strCodigo = @e)", "@e", Class_RstGlobais.Exercicio)
        Erp("INSERT INTO Mov_Encomenda_Cab (strCodSeccao, strAbrevTpDoc, strCodExercicio, intNumero, strNumero, intCodEntidade, strNumRequisicao, bitAnulado) " &
            "VALUES ('1', 'ENCCL', @e, @num, @str, @c, 'REQ', 0)", "@e", Class_RstGlobais.Exercicio, "@num", 9200 + n, "@str", "AE" & n, "@c", 9200 + n)
        ' The order line asks for 100 units of the article with none satisfied yet.
        Erp("INSERT INTO Mov_Encomenda_Lin (strCodSeccao, strAbrevTpDoc, strCodExercicio, intNumero, intNumLinha, strCodArtigo, fltQuantidade, fltQuantidadeSatisfeita) " &
            "VALUES ('1', 'ENCCL', @e, @num, 1, @a, 100, 0)", "@e", Class_RstGlobais.Exercicio, "@num", 9200 + n, "@a", art)
        ' The article's client is stored as the text "9201", while the ERP client key is the
        ' integer 9201.
        Rst("INSERT INTO T01_Artigos (StrCodigo, StrDescricao, StrCodCliente, strTipo, BitEliminado) VALUES (@a, @d, @c, 'AETP', 0)",
            "@a", art, "@d", "Artigo AE" & n, "@c", CStr(9200 + n))
        Rst("INSERT INTO T02_SubArtigos (StrCodArtigoPai, StrCodArtigoFilho, StrCodTipoPeca, StrCodCor) VALUES (@a, @p, 'FR', 'AZ')", "@a", art, "@p", peca)
        Rst("INSERT INTO T99_0204_SubArtTam (StrCodArtigo, StrCodSubArtigo, StrCodTamanho, StrCodTpPeca, fltPesoReferencia, BitEliminado) VALUES (@a, @s, 'M', 'FR', 0.2, 0)",
            "@a", art, "@s", peca & "T02")
        Rst("INSERT INTO T19_TiposProducao (strCodigo, bitNecessitaPesagem) SELECT 'AETP', 0 WHERE NOT EXISTS (SELECT 1 FROM T19_TiposProducao WHERE strCodigo = 'AETP')")
    End Sub

    ''' <summary>Opens the receipt screen and picks client, order, article and piece of SeedEncomenda(n).</summary>
    Private Shared Function AbreRececao(n As Integer) As Form2Entradas
        ' The choices follow the screen's order: client, order, article, piece. Each must open no
        ' dialog, and the name boxes are checked after the client and after the article.
        Dim f = Abre(New Form2Entradas)
        Assert.Empty(Escolhe(f, "FlowLayoutPanelClientes", CStr(9200 + n), "RespondeBotoesClientes"))
        Assert.Equal("Cliente AE" & n, Texto(f, "ComboBoxNomeCliente"))
        Assert.Empty(Escolhe(f, "FlowLayoutPanelEncomendas", "AE" & n, "RespondeBotoesEncomendas"))
        Assert.Empty(Escolhe(f, "FlowLayoutPanelArtigos", "AEART" & n, "RespondeBotoesArtigos"))
        Assert.Equal("Artigo AE" & n, Texto(f, "TextBoxNomeArtigo"))
        Assert.Empty(Escolhe(f, "FlowLayoutPanelPecas", "FR" & vbCrLf & "AZ", "RespondeBotoesPecas"))
        Assert.Equal("AEP" & n, Texto(f, "TextBoxCodPeca"))
        ' These texts come back in the saved rows: for n = 1, the document GR-AE1, trolley C1, lot
        ' LAE1 and batch PAE1.
        Escreve(f, "TextBoxDocEntrada", "GR-AE" & n)
        Escreve(f, "TextBoxCarro", "C" & n)
        Escreve(f, "TextBoxLote", "LAE" & n)
        Escreve(f, "TextBoxPartida", "PAE" & n)
        ' Button22_Click and Button28_Click run without a check on their dialogs. After them the
        ' quantity must read 50, which the first test then finds as the SSCC's initial and current
        ' quantity.
        Chama(f, "Button22_Click", Nothing)
        Chama(f, "Button28_Click", Nothing)
        Assert.Equal("50", Texto(f, "TextBoxQtd"))
        Return f
    End Function

    <Fact>
    Public Sub CustomerPiecesAreReceivedAsAnSsccWithItsLabel()
        Sessao.Inicia()
        SeedEncomenda(1)
        Dim f = AbreRececao(1)
        ' The save needs a chosen size; the next test shows that saving without one is refused.
        Assert.Empty(Escolhe(f, "FlowLayoutPanelTamanhos", "M", "RespondeBotoesTamanhos"))
        Assert.Equal("M", Texto(f, "LabelTamanho"))
        Dim antes = Etiquetas()

        ' Button12_Click saves the receipt. The label may be written after it returns, so the
        ' spool folder is polled up to 100 times, 20 ms apart and pumping messages (about two
        ' seconds in all), stopping as soon as a new file appears.
        Assert.Empty(Chama(f, "Button12_Click", Nothing))
        For i = 1 To 100
            If Etiquetas() > antes Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next

        Dim grelha = Campo(Of DataGridView)(f, "DataGridView2")
        ' The new SSCC number is read from the first row of the screen's grid and then used to
        ' find its rows in the database.
        Dim sscc = CStr(grelha.Rows(0).Cells("SSCC").Value)
        Dim r = Linha("SELECT strDocEntradaERP, strArtigoCodigo, StrPeça, StrTamanho, fltQuantidadeInicial, fltQtdActual, strIA_10_Lote, StrCarro, strPartidaCliente " &
                      "FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)
        ' strDocEntradaERP holds the order's number AE1 and StrPeça holds the size sub-article
        ' AEP1T02. The typed document GR-AE1 is kept on the receipt header instead.
        Assert.Equal("AE1", r("strDocEntradaERP"))
        Assert.Equal("AEART1", r("strArtigoCodigo"))
        Assert.Equal("AEP1T02", r("StrPeça"))
        Assert.Equal("M", r("StrTamanho"))
        Assert.Equal(50.0, CDbl(r("fltQuantidadeInicial")))
        Assert.Equal(50.0, CDbl(r("fltQtdActual")))
        Assert.Equal("LAE1", r("strIA_10_Lote"))
        Assert.Equal("C1", r("StrCarro"))
        Assert.Equal("PAE1", r("strPartidaCliente"))
        Dim doc = Linha("SELECT c.strCodCliente, c.strDocumento, l.strNumEncomenda FROM M05_EntradasCliente_Lin l JOIN M05_EntradasCliente_Cab c ON c.intId = l.intIdCab WHERE l.strSSCC = @s", "@s", sscc)
        Assert.Equal("9201", doc("strCodCliente"))
        Assert.Equal("GR-AE1", doc("strDocumento"))
        Assert.Equal("AE1", doc("strNumEncomenda"))
        ' Exactly one label was printed for the one SSCC.
        Assert.Equal(antes + 1, Etiquetas())
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceiptWithoutASizeIsRefused()
        Sessao.Inicia()
        SeedEncomenda(2)
        Dim f = AbreRececao(2)
        ' With no size chosen, the save must answer with a "Preencha o Tamanho" dialog and write
        ' no SSCC. Lot LAE2 is used only by this test, so any row with it would come from this
        ' save.
        Dim textos = Chama(f, "Button12_Click", Nothing)
        Assert.Contains(textos, Function(t) t.Contains("Preencha o Tamanho"))
        Assert.Equal(0, Rst("SELECT * FROM M01_SSCC_Cab WHERE strIA_10_Lote = 'LAE2'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub TrolleyIsWeighedFromItsBaseAndItsSsccKeepsTheWeight()
        Sessao.Inicia()
        SeedEncomenda(3)
        ' Moves article AEART3 to production type AEPES, which needs weighing, so after the size
        ' is chosen LabelNecessarioPesagem shows 1.
        Rst("UPDATE T01_Artigos SET strTipo = 'AEPES' WHERE StrCodigo = 'AEART3'")
        Rst("INSERT INTO T19_TiposProducao (strCodigo, bitNecessitaPesagem) VALUES ('AEPES', 1)")
        Dim f = AbreRececao(3)
        ' The scale is read through the main window. LeTrama feeds it a frame in the scale's
        ' format, and each direct call to TimerBalanca_Tick takes the reading a timer tick would
        ' take.
        Dim balanca = Application.OpenForms.OfType(Of FormRst0Principal).First
        Assert.Empty(Escolhe(f, "FlowLayoutPanelTamanhos", "M", "RespondeBotoesTamanhos"))
        Assert.Equal("1", Texto(f, "LabelNecessarioPesagem"))
        Try
            ' The loaded trolley is on the scale; "Carro" shows its weight from the base, not yet taken.
            balanca.LeTrama("ST,GS,+0120.500kg")
            Assert.Empty(Chama(f, "btnCarro_Click", Nothing))
            Assert.Empty(Chama(f, "TimerBalanca_Tick", Nothing))
            ' No base weight has been taken yet, so saving is refused with "Peso inválido".
            Assert.Contains(Chama(f, "Button12_Click", Nothing), Function(t) t.Contains("Peso inválido"))

            ' "Peso Base" takes the reading; the pieces taken off the trolley are the drop from it.
            Assert.Empty(Chama(f, "LabelPesoBase_Click", Nothing))
            balanca.LeTrama("ST,GS,+0080.500kg")
            Assert.Empty(Chama(f, "TimerBalanca_Tick", Nothing))
            ' The net weight is the drop from the base: 120.5 - 80.5 = 40, shown with four
            ' decimals in pt-PT as "40,0000".
            Assert.Equal(FormatNumber(40, 4), Texto(f, "TextBoxPeso"))
            Assert.Empty(Chama(f, "Button12_Click", Nothing))
            Dim sscc = CStr(Campo(Of DataGridView)(f, "DataGridView2").Rows(0).Cells("SSCC").Value)
            ' The SSCC keeps the 40 kg. The base then moves to the last reading, 80.5, so the next
            ' pieces taken off are weighed from there.
            Assert.Equal(40.0, CDbl(Linha("SELECT fltPeso FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)(0)))
            Assert.Equal(FormatNumber(80.5, 4), Texto(f, "TextBoxPesoBase"))
        Finally
            ' Runs even when an assertion fails: the scale is set back to zero so that no later
            ' test starts with this weight, and the screen is closed.
            balanca.LeTrama("ST,GS,+0000.000kg")
            f.Close()
        End Try
    End Sub

#End Region

#Region "Sample drawings"

    Private Shared Function Controlos(c As Control) As IEnumerable(Of Control)
        ' Flattens the control tree depth first: each child is followed by all its own
        ' descendants, so a control nested in panels is still found.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controlos(x)))
    End Function

    ''' <summary>Picks the file in an open-file dialog as a user would (types its name, presses Open); other dialogs get Yes.</summary>
    Private Shared Function EscolheFicheiro(ficheiro As String) As Func(Of Form, DialogResult)
        ' The file name box is taken to be the dialog's first editable combo (DropDown style); a
        ' dialog without one, such as a message box, is answered Yes. The dialog's AcceptButton
        ' must be set, or PerformClick fails.
        Return Function(d)
                   Dim nome = Controlos(d).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If nome Is Nothing Then Return DialogResult.Yes
                   nome.Text = ficheiro
                   d.AcceptButton.PerformClick()
                   Return DialogResult.OK
               End Function
    End Function

    ''' <summary>Chooses the item of a combo the user has clicked into (its handlers act only then).</summary>
    Private Shared Function Seleciona(ecra As Form, combo As String, item As String) As List(Of String)
        ' Activates the form, focuses the combo, then runs up to 20 rounds of DoEvents 20 ms apart
        ' (about 400 ms) for the focus to land; the test fails if it does not. The item is then
        ' set inside Corre, so dialogs raised by the selection handlers are answered and returned.
        Dim c = Campo(Of ComboBox)(ecra, combo)
        ecra.Activate()
        c.Focus()
        For i = 1 To 20
            Application.DoEvents()
            If c.Focused Then Exit For
            Threading.Thread.Sleep(20)
        Next
        Assert.True(c.Focused)
        Return Dialogos.Corre(Sub() c.SelectedItem = item)
    End Function

    ''' <summary>Opens the drawing of client cliente in the evaluation screen and clicks its only version.</summary>
    Private Shared Function AbreVersao(cliente As Integer, desenho As String) As FormRst3AvaliaAmostras
        Dim f = Abre(New FormRst3AvaliaAmostras)
        Assert.Empty(Seleciona(f, "ComboBoxRstCodCli", CStr(cliente)))
        Assert.Empty(Seleciona(f, "ComboBoxRstCodDesenho", desenho))
        ' The drawing must have exactly one version button.
        Dim versao = Campo(Of Control)(f, "FlowLayoutPanelVersoes").Controls.OfType(Of Button).Single()
        Assert.Empty(Chama(f, "RespondeBotoesVersoes", versao))
        Return f
    End Function

    ''' <summary>
    ''' A drawing of this year for client n (named "Cliente AE" and n's last two digits), made as the samples screen
    ''' makes it, whose version has the one layer camada at position 1; returns the drawing's code.
    ''' </summary>
    Private Shared Function DesenhoComCamada(n As Integer, camada As String) As String
        ' The code is the company prefix, the year's last two digits, the client number and the
        ' first sequence 00001. n = 9216 gives the client name "Cliente AE16" and the reference
        ' REFAE16.
        Dim codigo = Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2) & "." & n & ".00001"
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (@n, @nome, 0)", "@n", n, "@nome", "Cliente AE" & (n - 9200))
        Dim erro As String = Nothing
        Call New Obj_RstDesenho().NovoDesenhoCab(CStr(n), codigo, "REFAE" & (n - 9200), "Sol AE", "", "admin", "", "Costas", "+ 3", "", 0, True, codigo, 100, "", "", erro)
        ' The layer is joined through the drawing's code, so it goes onto every version of that
        ' drawing; right after creation there is only the first.
        Rst("INSERT INTO T032_DesenhosProcesso (IntIdVersao, StrCamada, IntNumOrdem, StrUserCamada) SELECT v.IntIdVersao, @camada, 1, 'admin' " &
            "FROM T031_DesenhosVersoes v JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho WHERE d.StrCodDesenho = @c", "@c", codigo, "@camada", camada)
        Return codigo
    End Function

    ''' <summary>Atribuir Quadros: opens the drawing's only version, then its only layer.</summary>
    Private Shared Sub AbreCamada(f As Form)
        ' The dialog opened by the version click is answered No. The version and the layer must
        ' each be the only button of their panel.
        Chama(f, "RespondeBotoesVersoes", Campo(Of Control)(f, "FlowLayoutPanelRstVersoes").Controls.OfType(Of Button).Single(), Function(d) DialogResult.No)
        Chama(f, "RespondeBotoesCamadas", Campo(Of Control)(f, "FlowLayoutPanelRstCamadas").Controls.OfType(Of Button).Single())
    End Sub

    <Fact>
    Public Sub SampleDrawingIsCreatedAndItsVersionApproved()
        Sessao.Inicia()
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (9211, 'Cliente AE11', 0)")
        Rst("INSERT INTO T039_TiposRegrasControloQualidade (strRegra) SELECT 'Regra AE' WHERE NOT EXISTS (SELECT 1 FROM T039_TiposRegrasControloQualidade)")
        ' An 80 by 60 JPEG is written to the temp folder, to be picked as the drawing's picture.
        Dim imagem = IO.Path.Combine(IO.Path.GetTempPath(), "ae11.jpg")
        Using b As New Bitmap(80, 60)
            b.Save(imagem, Imaging.ImageFormat.Jpeg)
        End Using
        Dim ano = Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2)
        ' Client 9210 already has drawing .00001, yet the code expected for 9211 is also .00001:
        ' the sequence is counted per client.
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, BitEliminado, bitAmostra) VALUES ('9210', @c, 0, 1)", "@c", ano & ".9210.00001")
        Dim codigo = ano & ".9211.00001"

        Dim f = Abre(New FormRst2EntradaAmostras)
        Assert.Empty(Seleciona(f, "ComboBoxRstCodCli", "9211"))
        Assert.Equal(codigo, Texto(f, "TextBoxRstCodDesenho"))
        Escreve(f, "TextBoxRstRefCli", "REFAE11")
        Escreve(f, "TextBoxRstDescDesenho", "Flor AE")
        Escreve(f, "TextBoxRstLocal", "Peito")
        Escreve(f, "TextBoxRstRespCliente", "Ana")
        Campo(Of ComboBox)(f, "ComboBoxRstIdade").SelectedIndex = 1
        ' The save opens exactly one dialog, the picture prompt, which is answered by picking the
        ' JPEG. The description is then stored in upper case with the client reference appended:
        ' "FLOR AE REF. CLI.: REFAE11".
        Dim textos = Chama(f, "Button2_Click", Nothing, EscolheFicheiro(imagem))
        Assert.StartsWith("Guardar Imagem do Desenho", Assert.Single(textos))
        Dim cab = Linha("SELECT IntIdDesenho, StrCodCliente, StrCodDesenhoCliente, StrDescricaoDesenho, bitAmostra FROM T030_DesenhosCab WHERE StrCodDesenho = @c", "@c", codigo)
        Assert.Equal("9211", cab("StrCodCliente"))
        Assert.Equal("REFAE11", cab("StrCodDesenhoCliente"))
        Assert.Equal("FLOR AE REF. CLI.: REFAE11", cab("StrDescricaoDesenho"))
        Assert.True(CBool(cab("bitAmostra")))
        ' Saving also places the picture where getImageLocation points, and makes the article
        ' known both to the label application and to the ERP view.
        Assert.True(IO.File.Exists(Class_RstGlobais.getImageLocation(codigo)))
        Assert.False(Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(codigo).IsNew)
        Assert.Equal("FLOR AE REF. CLI.: REFAE11", Linha("SELECT strDescricao FROM View_ERP_Artigos WHERE strCodigo = @c", "@c", codigo)(0))
        ' The client's tile list holds this one drawing, tagged with its code.
        Assert.Equal({codigo}, Campo(Of Control)(f, "FlowLayoutPanelRstDesenhosCliente").Controls.Cast(Of Control).Select(Function(t) CStr(t.Tag)))
        f.Close()

        Dim a = AbreVersao(9211, codigo)
        ' The version button shows the letter and number, A1, followed by the description.
        Assert.Equal("A1 - FLOR AE REF. CLI.: REFAE11", Campo(Of Control)(a, "FlowLayoutPanelVersoes").Controls(0).Text)
        ' Button6_Click runs before the approval, which the approval test below shows is refused
        ' for a version that is not finished.
        Assert.Empty(Chama(a, "Button6_Click", Nothing))
        Assert.Empty(Chama(a, "CrystalClearButton1_Click", Nothing))
        ' The drawing's single version is number 1 and is approved by the logged-in user. The
        ' drawing header is closed, and the version button turns GreenYellow.
        Dim v = Linha("SELECT IntNumVersao, BitVersaoFinalizada, BitVersaoAprovada, StrUserAprovada FROM T031_DesenhosVersoes WHERE IntIdDesenho = @d", "@d", cab("IntIdDesenho"))
        Assert.Equal(1, CInt(v("IntNumVersao")))
        Assert.True(CBool(v("BitVersaoAprovada")))
        Assert.Equal(Class_RstGlobais.GlobalUtilizador, v("StrUserAprovada"))
        Assert.True(CBool(Linha("SELECT BitFechado FROM T030_DesenhosCab WHERE IntIdDesenho = @d", "@d", cab("IntIdDesenho"))(0)))
        Assert.Equal(Color.GreenYellow, Campo(Of Control)(a, "FlowLayoutPanelVersoes").Controls.OfType(Of Button).Single().BackColor)
        a.Close()
    End Sub

    ''' <summary>Amostras: the chosen file is no picture; the user goes on without it, and the article and the drawing are still made.</summary>
    <Fact>
    Public Sub SampleDrawingIsSavedWithoutAnImageWhenTheUserGoesOn()
        Sessao.Inicia()
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (9218, 'Cliente AE18', 0)")
        Rst("INSERT INTO T039_TiposRegrasControloQualidade (strRegra) SELECT 'Regra AE' WHERE NOT EXISTS (SELECT 1 FROM T039_TiposRegrasControloQualidade)")
        Dim ficheiro = IO.Path.Combine(IO.Path.GetTempPath(), "ae18.jpg")
        ' A text file with a .jpg name cannot be loaded as a picture, which leads to the "Não será
        ' gravada a imagem" dialog. EscolheFicheiro answers it with Yes, as it does any dialog
        ' without a file box.
        IO.File.WriteAllText(ficheiro, "sem imagem")
        Dim codigo = Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2) & ".9218.00001"

        Dim f = Abre(New FormRst2EntradaAmostras)
        Seleciona(f, "ComboBoxRstCodCli", "9218")
        Escreve(f, "TextBoxRstRefCli", "REFAE18")
        Escreve(f, "TextBoxRstDescDesenho", "Folha AE")
        Escreve(f, "TextBoxRstLocal", "Peito")
        Escreve(f, "TextBoxRstRespCliente", "Ana")
        Campo(Of ComboBox)(f, "ComboBoxRstIdade").SelectedIndex = 1
        Dim textos = Chama(f, "Button2_Click", Nothing, EscolheFicheiro(ficheiro))
        Assert.Contains(textos, Function(t) t.Contains("Não será gravada a imagem"))
        ' The drawing and its article exist even though the picture failed.
        Assert.Equal("FOLHA AE REF. CLI.: REFAE18", Linha("SELECT StrDescricaoDesenho FROM T030_DesenhosCab WHERE StrCodDesenho = @c", "@c", codigo)(0))
        Assert.False(Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(codigo).IsNew)
        f.Close()
    End Sub

    <Fact>
    Public Sub ApprovalNeedsAChosenFinishedVersion()
        Sessao.Inicia()
        Dim codigo = Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2) & ".9212.00001"
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (9212, 'Cliente AE12', 0)")
        Dim erro As String = Nothing
        Call New Obj_RstDesenho().NovoDesenhoCab("9212", codigo, "REFAE12", "Estrela AE", "", "admin", "", "Costas", "+ 3", "", 0, True, codigo, 100, "", "", erro)
        Assert.Equal("", erro)
        Dim f = Abre(New FormRst3AvaliaAmostras)
        Assert.Empty(Seleciona(f, "ComboBoxRstCodCli", "9212"))
        Assert.Empty(Seleciona(f, "ComboBoxRstCodDesenho", codigo))
        ' With no version clicked, the approval opens only the "Selecione a Versão" dialog.
        Assert.Contains("Selecione a Versão", Assert.Single(Chama(f, "CrystalClearButton1_Click", Nothing)))

        Chama(f, "RespondeBotoesVersoes", Campo(Of Control)(f, "FlowLayoutPanelVersoes").Controls.OfType(Of Button).Single())
        ' With the version clicked but never finished, the approval is refused and
        ' BitVersaoAprovada stays NULL.
        Assert.Contains("não está finalizada", Assert.Single(Chama(f, "CrystalClearButton1_Click", Nothing)))
        Assert.True(IsDBNull(Linha("SELECT v.BitVersaoAprovada FROM T031_DesenhosVersoes v JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho WHERE d.StrCodDesenho = @c", "@c", codigo)(0)))
        f.Close()
    End Sub

    ''' <summary>Amostras: a layer is clicked, then an empty position; moving down then moves no layer.</summary>
    <Fact>
    Public Sub MoveAfterAnEmptyPositionLeavesTheLayerInPlace()
        Sessao.Inicia()
        ' Machine AE16 has four layer positions. The drawing's layer is put on it, so that the
        ' layers panel offers empty positions beside position 1.
        Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, IntQtdCamadas, intTipoMaquina, BitManutencao) VALUES ('AE16', 'Maquina AE16', 4, 1, 0)")
        Dim codigo = DesenhoComCamada(9216, "AZUL AE")
        Dim ordem = "SELECT p.IntNumOrdem FROM T032_DesenhosProcesso p JOIN T031_DesenhosVersoes v ON v.IntIdVersao = p.IntIdVersao JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho WHERE d.StrCodDesenho = @c"
        Rst("UPDATE T032_DesenhosProcesso SET StrCodMaquina = 'AE16' WHERE IntIdVersao IN (SELECT v.IntIdVersao FROM T031_DesenhosVersoes v JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho WHERE d.StrCodDesenho = @c)", "@c", codigo)
        Dim f = Abre(New FormRst3Amostras)
        Assert.Empty(Seleciona(f, "ComboBoxRstCodCli", "9216"))
        Assert.Empty(Seleciona(f, "ComboBoxRstCodDesenho", codigo))
        Chama(f, "RespondeBotoesVersoes", Campo(Of Control)(f, "FlowLayoutPanelVersoes").Controls.OfType(Of Button).Single())
        ' The layer button's key is its position and name, "1-AZUL AE". The empty position 3 is
        ' clicked next, so Button12_Click has no layer to move and IntNumOrdem stays 1.
        Escolhe(f, "FlowLayoutPanelCamadas", "1-AZUL AE", "RespondeBotoesCamadas")
        Escolhe(f, "FlowLayoutPanelCamadas", "3", "RespondeBotoesSemCamada")
        Chama(f, "Button12_Click", Nothing)
        Assert.Equal(1, CInt(Linha(ordem, "@c", codigo)(0)))
        f.Close()
    End Sub

    ''' <summary>51 drawings of a client: the first page shows 50 and "Mostrar mais" adds the last, also after a drawing's variants were shown, among the samples and among the open drawings.</summary>
    <Fact>
    Public Sub ShowMoreAddsTheDrawingsAfterTheFirstFifty()
        Sessao.Inicia()
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (9213, 'Cliente AE13', 0)")
        Dim ano = Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2)
        ' Codes 00001 to 00051 for client 9213; each creation must report no error.
        For i = 1 To 51
            Dim erro As String = Nothing
            Call New Obj_RstDesenho().NovoDesenhoCab("9213", ano & ".9213." & i.ToString("00000"), "REF" & i, "Desenho AE" & i, "", "admin", "", "Costas", "+ 3", "", 0, True, "", 100, "", "", erro)
            Assert.Equal("", erro)
        Next
        Dim f = Abre(New FormRst2EntradaAmostras)
        Dim tiles = Campo(Of Control)(f, "FlowLayoutPanelRstDesenhosCliente")
        Assert.Empty(Seleciona(f, "ComboBoxRstCodCli", "9213"))
        ' Only 50 tiles show on the first page. After show more, the 51st tile is .00001, so that
        ' is the drawing the first page left out.
        Assert.Equal(50, tiles.Controls.Count)
        ' A variant of the first tile's drawing, for client 9299 at 80%, is inserted directly so
        ' that clicking the tile lists it among the percentages. Show more must still add the
        ' fifty-first drawing afterwards.
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, BitEliminado, bitAmostra, StrDesenhoPai, FltPercentagem) VALUES ('9299', @v, 0, 0, @p, 80)", "@v", ano & ".9299.00040", "@p", CStr(tiles.Controls(0).Tag))
        Assert.Empty(Chama(f, "RespondeBotoesDesenhos", tiles.Controls(0)))
        Assert.Contains(ano & ".9299.00040", Campo(Of Control)(f, "FlowLayoutPanelRstDesenhosPercentagens").Controls.Cast(Of Control).Select(Function(t) CStr(t.Tag)))
        Assert.Empty(Chama(f, "Button11_Click", Nothing))
        Assert.Equal(51, tiles.Controls.Count)
        Assert.Equal(ano & ".9213.00001", CStr(tiles.Controls(50).Tag))

        ' Button4_Click brings the list back to fifty, and show more again adds the fifty-first.
        Assert.Empty(Chama(f, "Button4_Click", Nothing))
        Assert.Equal(50, tiles.Controls.Count)
        Assert.Empty(Chama(f, "Button11_Click", Nothing))
        Assert.Equal(51, tiles.Controls.Count)
        f.Close()
    End Sub

    ''' <summary>A client code typed and left is selected, so a change of company reloads its drawings.</summary>
    <Fact>
    Public Sub TypedClientCodeIsSelectedAndAChangeOfCompanyReloadsItsDrawings()
        Sessao.Inicia()
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (9219, 'Cliente AE19', 0)")
        Dim erro As String = Nothing
        Call New Obj_RstDesenho().NovoDesenhoCab("9219", Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2) & ".9219.00001", "REF19", "Desenho AE19", "", "admin", "", "Costas", "+ 3", "", 0, True, "", 100, "", "", erro)
        Dim f = Abre(New FormRst2EntradaAmostras)
        ' The combo's inner edit box is one of its own fields, reached through Campo like any
        ' control.
        Dim codigo = Campo(Of ComboBox)(f, "ComboBoxRstCodCli")
        ' Typed: the keys reach the combo's own edit box, which selects no item.
        Campo(Of Control)(codigo, "textbox_ctrl").Text = "9219"
        ' Validating is invoked directly with a fresh CancelEventArgs, as leaving the combo would
        ' raise it. It must turn the typed text into the selected item and load that client's one
        ' drawing.
        Dialogos.Corre(Sub() f.GetType.GetMethod("ComboBoxRstCodCli_Validating", Membros).Invoke(f, {codigo, New ComponentModel.CancelEventArgs}))
        Assert.Equal("9219", codigo.SelectedItem)
        Assert.Equal(1, Campo(Of Control)(f, "FlowLayoutPanelRstDesenhosCliente").Controls.Count)
        Dim empresa = Campo(Of ComboBox)(f, "ComboBoxEmp")
        ' 1 - SelectedIndex switches between the first two companies. After the switch, the list
        ' holds none of the drawings shown for the first one.
        Assert.Empty(Dialogos.Corre(Sub() empresa.SelectedIndex = 1 - empresa.SelectedIndex))
        Assert.Equal(0, Campo(Of Control)(f, "FlowLayoutPanelRstDesenhosCliente").Controls.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub NewVersionTakesTheLetterOfItsTypeOfChangeAndTheNextNumber()
        Sessao.Inicia()
        Dim codigo = Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2) & ".9214.00001"
        Erp("INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (9214, 'Cliente AE14', 0)")
        ' Change type R is added so that its letter names the new version.
        Rst("INSERT INTO T038_TiposAlteracoes (ChrTipo, StrDescricao) VALUES ('R', 'Reajuste AE14')")
        Dim erro As String = Nothing
        Call New Obj_RstDesenho().NovoDesenhoCab("9214", codigo, "REFAE14", "Lua AE", "", "admin", "", "Costas", "+ 3", "", 0, True, codigo, 100, "", "", erro)
        ' A second drawing lets the test select another drawing and come back, which reloads the
        ' versions from the database.
        Dim outro = codigo.Replace("00001", "00002")
        Call New Obj_RstDesenho().NovoDesenhoCab("9214", outro, "REFAE14B", "Sol AE", "", "admin", "", "Costas", "+ 3", "", 0, True, outro, 100, "", "", erro)
        Dim a = AbreVersao(9214, codigo)
        Assert.Empty(Chama(a, "Button5_Click", Nothing))
        Escreve(a, "TextBoxRstAlt", "30")
        Escreve(a, "TextBoxRstLarg", "20")
        Campo(Of ComboBox)(a, "ComboBoxRstTpAlteracao").SelectedItem = "Reajuste AE14"
        Escreve(a, "ComboBoxRstRazao", "Cor")
        Escreve(a, "TextBoxRstDescritivo", "mais azul")
        ' The version is added with height 30, width 20, type "Reajuste AE14" and description
        ' "mais azul", and it must open no dialog.
        Assert.Empty(Chama(a, "ButtonRstAddVersao_Click", Nothing))

        Assert.Empty(Seleciona(a, "ComboBoxRstCodDesenho", outro))
        Assert.Empty(Seleciona(a, "ComboBoxRstCodDesenho", codigo))
        ' The first version is A1 with the drawing's description. The new one takes R from its
        ' change type and 2 as the next number, with the descriptive text as its label.
        Assert.Equal({"A1 - Lua AE", "R2 - mais azul"}, Campo(Of Control)(a, "FlowLayoutPanelVersoes").Controls.Cast(Of Control).Select(Function(b) b.Text))
        a.Close()
    End Sub

    ''' <summary>Atribuir Quadros: a layer's frame type and size are saved and come back when the layer is opened again.</summary>
    <Fact>
    Public Sub LayerFrameSizeIsSavedAndShownAgain()
        Sessao.Inicia()
        Rst("INSERT INTO T033_TiposQuadros (StrCodTpQuadro, StrDescTpQuadro, intNumeroLinhas, intAngulo, BitEliminado) VALUES ('AE15', 'Quadro AE15', 43, 22, 0)")
        Dim codigo = DesenhoComCamada(9215, "AZUL AE")
        Dim f = Abre(New FormRst3QuadroCamada)
        Assert.Empty(Seleciona(f, "ComboBoxRstCodCli", "9215"))
        Assert.Empty(Seleciona(f, "ComboBoxRstCodDesenho", codigo))
        AbreCamada(f)
        Dim tipo = Campo(Of ComboBox)(f, "ComboBoxRstTipoQuadro")
        ' The frame type is chosen by the item text ending in its code and description; the items
        ' are read late-bound through their Text property.
        tipo.SelectedIndex = Enumerable.Range(0, tipo.Items.Count).First(Function(i) CStr(tipo.Items(i).Text).EndsWith("AE15-Quadro AE15"))
        ' The height uses a decimal comma, as the pt-PT culture set for every test expects.
        Escreve(f, "TextBoxRstAltura", "45,5")
        Escreve(f, "TextBoxRstLargura", "60")
        Escreve(f, "TextBoxRstObservacoes", "quadro AE15")
        Assert.Empty(Chama(f, "Button2_Click", Nothing))

        ' Opening the layer again reloads it, so the values shown come from what Button2_Click
        ' saved.
        AbreCamada(f)
        Assert.Equal({"45,5", "60", "quadro AE15"}, {Texto(f, "TextBoxRstAltura"), Texto(f, "TextBoxRstLargura"), Texto(f, "TextBoxRstObservacoes")})
        Assert.EndsWith("AE15-Quadro AE15", tipo.Text)
        f.Close()
    End Sub

    ''' <summary>Atribuir Quadros: with the layer's frames sorted, the frame selected is the one deleted.</summary>
    <Fact>
    Public Sub SelectedFrameIsDeletedWhenSorted()
        Sessao.Inicia()
        Rst("INSERT INTO T033_TiposQuadros (StrCodTpQuadro, StrDescTpQuadro, intNumeroLinhas, intAngulo, BitEliminado) VALUES ('AE17', 'Quadro AE17', 43, 22, 0)")
        Rst("INSERT INTO Tbl_QuadrosMotivos (strMotivo, bitInactivo) VALUES ('Motivo AE17', 0)")
        Dim codigo = DesenhoComCamada(9217, "AZUL AE17")
        For Each obs In {"AE17 a", "AE17 b"}
            ' Two frames, "AE17 a" and "AE17 b", are put directly on the layer with the motive and
            ' frame type inserted above.
            Rst("INSERT INTO T033_DesenhosQuadros (IntIdProcesso, IntIdMotivo, IntIdTpQuadro, StrObservacoes, BitEliminado) SELECT p.IntIdProcesso, " &
                "(SELECT intId FROM Tbl_QuadrosMotivos WHERE strMotivo = 'Motivo AE17'), (SELECT IntIdTpQuadro FROM T033_TiposQuadros WHERE StrCodTpQuadro = 'AE17'), @o, 0 " &
                "FROM T032_DesenhosProcesso p WHERE p.StrCamada = 'AZUL AE17'", "@o", obs)
        Next
        Dim f = Abre(New FormRst3QuadroCamada)
        Assert.Empty(Seleciona(f, "ComboBoxRstCodCli", "9217"))
        Assert.Empty(Seleciona(f, "ComboBoxRstCodDesenho", codigo))
        AbreCamada(f)
        Dim grelha = Campo(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvQuadros")
        ' Sorted descending, row 0 is "AE17 b", and it is focused before the delete. Afterwards
        ' only "AE17 a" may remain undeleted.
        grelha.Columns("StrObservacoes").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
        grelha.FocusedRowHandle = 0
        Assert.Equal("AE17 b", CStr(grelha.GetRowCellValue(0, "StrObservacoes")))
        Assert.Empty(Chama(f, "BtnEliminarQuadro_Click", Nothing))
        Assert.Equal({"AE17 a"}, Rst("SELECT StrObservacoes FROM T033_DesenhosQuadros WHERE StrObservacoes LIKE 'AE17 %' AND BitEliminado = 0").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        ' Closing runs inside Corre, so any dialog the screen opens on closing is answered.
        Dialogos.Corre(Sub() f.Close())
    End Sub

#End Region

End Class

Imports System.Reflection

''' <summary>
''' Shop-floor jobs that rest on the movement classes (SSCCs, lots, receipts, production, drawings),
''' run through their screens as the main window opens them. Codes start with "MV".
''' </summary>
Public Class MovimentosTests

    ''' <summary>The screens parse and format dates and numbers the Portuguese way, as on the shop floor.</summary>
    Public Sub New()
        ' xUnit builds a new instance of the class for each test, so every test thread gets pt-PT
        ' before any screen opens. Date.ToShortDateString, CStr of numbers and the screens' own
        ' parsing then follow that culture, and the expected texts such as "35" or a validity date
        ' are written for it.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-PT")
    End Sub

#Region "Screen helpers"

    ''' <summary>
    ''' Covers public and non-public members, both instance and Shared. This lets the helpers reach
    ''' the screens' Private controls and handlers, which are not visible to the test project
    ''' otherwise.
    ''' </summary>
    Private Const Membros As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>Opens the screen as a child of the main window, as its menu does.</summary>
    Private Shared Function Abre(Of T As Form)(ecra As T, Optional menu As String = "Teste") As T
        ' MdiParent is set before Show so the screen opens inside the main window, and Tag carries
        ' the menu text the screen would get from its menu entry.
        ecra.MdiParent = Principal()
        ecra.Tag = menu
        ecra.Show()
        ' DoEvents pumps the message queue so the Load and Shown work of the screen runs before
        ' the test starts writing into its fields.
        Application.DoEvents()
        Return ecra
    End Function

    ''' <summary>The main window: the program's default instance of FormRst0Principal, which the screens also use.</summary>
    Private Shared Function Principal() As FormRst0Principal
        ' The My.MyProject type is not public outside the program's assembly, so it is found by
        ' name and its Forms property is read by reflection. Reading the FormRst0Principal
        ' property of My.Forms creates the default instance on first use, so later calls return
        ' the same window.
        Dim projeto = GetType(FormRst0Principal).Assembly.GetType("BeTrace.My.MyProject")
        Dim forms = projeto.GetProperty("Forms", Membros).GetValue(Nothing)
        Return CType(forms.GetType.GetProperty("FormRst0Principal", Membros).GetValue(forms), FormRst0Principal)
    End Function

    ''' <summary>A control (or any field) of the screen, by its name.</summary>
    Private Shared Function Campo(Of T)(ecra As Object, nome As String) As T
        ' Starts at the runtime type and climbs through its base types. At each level DeclaredOnly
        ' limits the search to that level, which is how Private members declared in a base class
        ' are still found.
        Dim tipo = ecra.GetType
        Do While tipo IsNot Nothing
            ' At each level a property is looked for before a field of the same name, so the
            ' property wins when both exist.
            Dim p = tipo.GetProperty(nome, Membros Or BindingFlags.DeclaredOnly)
            ' A member that exists but holds Nothing is returned as Nothing (or the default of T
            ' for a value type) rather than raising here.
            If p IsNot Nothing Then Return CType(p.GetValue(ecra), T)
            Dim f = tipo.GetField(nome, Membros Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(ecra), T)
            tipo = tipo.BaseType
        Loop
        ' Reached only when no level of the type chain declares the name, so a misspelt control
        ' name fails with the screen's type in the message.
        Throw New MissingMemberException(ecra.GetType.Name, nome)
    End Function

    Private Shared Sub Escreve(ecra As Object, nome As String, texto As String)
        Dim c = Campo(Of Control)(ecra, nome)
        ' Gives a named failure for a control that exists but is not created yet, instead of a
        ' NullReferenceException on Text.
        If c Is Nothing Then Throw New MissingMemberException(ecra.GetType.Name, nome & " (Nothing)")
        ' Setting Text raises TextChanged, so any handler the screen wires to that event runs as
        ' if the user had typed.
        c.Text = texto
    End Sub

    ''' <summary>Calls one of the screen's methods (a handler: sender Nothing and the event's args).</summary>
    Private Shared Function Chama(ecra As Object, metodo As String, ParamArray args() As Object) As Object
        ' GetMethod looks up by name alone, so the handlers called through here are expected to
        ' have a single method of that name on the screen's type.
        Dim m = ecra.GetType.GetMethod(metodo, Membros)
        If m Is Nothing Then Throw New MissingMethodException(ecra.GetType.Name, metodo)
        Try
            Return m.Invoke(ecra, args)
        Catch ex As TargetInvocationException
            ' Rethrows the handler's own exception, so a failing test reports the screen's error
            ' instead of the reflection wrapper.
            Throw ex.InnerException
        End Try
    End Function

    Private Shared Function Clica(ecra As Object, metodo As String, Optional resposta As Func(Of Form, DialogResult) = Nothing) As List(Of String)
        ' Runs the Click-style handler with sender Nothing and EventArgs.Empty inside
        ' Dialogos.Corre. The tests look in the returned list for the message texts the screen
        ' showed, and pass resposta when the handler asks for a confirmation, such as Yes for a
        ' delete.
        Return Dialogos.Corre(Sub() Chama(ecra, metodo, Nothing, EventArgs.Empty), resposta)
    End Function

    Private Shared Function Sql(bd As String, texto As String, ParamArray p() As Object) As DataTable
        Dim dt As New DataTable
        ' The adapter builds its own connection from the connection string and opens and closes it
        ' inside Fill. INSERT and UPDATE texts therefore run through the same path and simply
        ' leave the table empty.
        Using da As New SqlDataAdapter(texto, bd)
            For i = 0 To p.Length - 2 Step 2
                ' AddWithValue takes the SQL type from the .NET value given, so a Double quantity
                ' is sent as a float and a String as text.
                da.SelectCommand.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Shared Function Rst(texto As String, ParamArray p() As Object) As DataTable
        ' Queries the program's own database. The ParamArray array is passed straight on to Sql,
        ' so the pairs keep their order.
        Return Sql(Class_RstGlobais.conexao, texto, p)
    End Function

    Private Shared Function Tecla(ecra As Object, metodo As String, Optional resposta As Func(Of Form, DialogResult) = Nothing) As List(Of String)
        ' Same as Clica, but the KeyDown handler receives Enter, which is the key these screens
        ' act on to confirm a typed code.
        Return Dialogos.Corre(Sub() Chama(ecra, metodo, Nothing, New KeyEventArgs(Keys.Enter)), resposta)
    End Function

    Private Shared Function Linha(texto As String, ParamArray p() As Object) As DataRow
        Dim dt = Rst(texto, p)
        ' Requires exactly one matching row, so a missing row or a duplicate fails the test
        ' instead of returning the wrong row.
        Assert.Equal(1, dt.Rows.Count)
        Return dt.Rows(0)
    End Function

#End Region

    <Fact>
    Public Sub PrintedSsccEntersAndLeavesTheOven()
        Sessao.Inicia()
        Const sscc As String = "356099000000000031"
        ' The data is seeded directly: a machine, an SSCC of 50 with bitEliminado 0, a machine
        ' movement, and a production movement that ties the SSCC to it.
        Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao) VALUES ('MVM31', 'Máquina MV')")
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQuantidadeInicial, fltQuantidadeRecepcionada, fltQtdActual, dtmInicioProducao, bitEliminado) " &
            "VALUES (@s, 'MVART', 'Artigo MV', 'MVL31', 50, 50, 50, GETDATE(), 0)", "@s", sscc)
        Rst("INSERT INTO M04_MovimentosMaquina (StrCodMaquina, StrCodDesenho, DtmInicio) VALUES ('MVM31', 'MVD31', GETDATE())")
        ' MAX(IntId) over MVM31's machine movements picks the row inserted just before, so the
        ' production movement points at that machine movement.
        Rst("INSERT INTO M03_MovimentosProducao (intIdMovimentoMaq, StrSSCC, StrCodMaquina, StrCodDesenho, dtmInicioProducao) " &
            "SELECT MAX(IntId), @s, 'MVM31', 'MVD31', GETDATE() FROM M04_MovimentosMaquina WHERE StrCodMaquina = 'MVM31'", "@s", sscc)

        ' Judging by what is asserted after Enter, this screen records the oven entry: it sets
        ' dtmEntradaEstufa, copies the 50 pieces into fltQuantidadeEstampada and stores the
        ' operator typed in TextBoxUser1.
        Dim entrada = Abre(New Form2EstampagemSaida)
        Escreve(entrada, "TextBoxMaq1", "MVM31")
        Escreve(entrada, "TextBoxUser1", "admi")
        Escreve(entrada, "TextBoxSSCC", sscc)
        Assert.Empty(Tecla(entrada, "TextBoxSSCC_KeyDown"))
        Dim r = Linha("SELECT dtmEntradaEstufa, fltQuantidadeEstampada, StrUserRespEntEstufa FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)
        Assert.False(IsDBNull(r("dtmEntradaEstufa")))
        Assert.Equal(50.0, CDbl(r("fltQuantidadeEstampada")))
        Assert.Equal("admi", r("StrUserRespEntEstufa"))
        entrada.Close()

        ' The exit screen reads the same SSCC back. It shows the stamped 50, then closes
        ' production with the cart number written into ButtonCarroOk1's text.
        Dim saida = Abre(New Form2EstufaSaida)
        Escreve(saida, "TextBoxMaq1", "MVM31")
        Escreve(saida, "TextBoxUser1", "admi")
        Escreve(saida, "TextBoxSSCC", sscc)
        Assert.Empty(Tecla(saida, "TextBoxSSCC_KeyDown"))
        Assert.Equal("50", Campo(Of Control)(saida, "TextBoxQTDEstampada").Text)
        ' The cart goes into the button's Text. The StrCarro assertion below expects the screen to
        ' take the cart from there.
        Escreve(saida, "ButtonCarroOk1", "7")
        Assert.Empty(Clica(saida, "ButtonCarroOk1_Click"))
        r = Linha("SELECT dtmFimProducao, fltQtdActual, StrCarro FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)
        Assert.False(IsDBNull(r("dtmFimProducao")))
        Assert.Equal(50.0, CDbl(r("fltQtdActual")))
        Assert.Equal("7", r("StrCarro"))
        ' After a successful exit the SSCC box is emptied for the next code.
        Assert.Equal("", Campo(Of Control)(saida, "TextBoxSSCC").Text)
        saida.Close()
    End Sub

#Region "SSCC numbers and the oven exit"

    ''' <summary>An SSCC of article MVART made by the program, with its code from the settings' prefix.</summary>
    Private Shared Function NovoSscc(lote As String, qtd As Double) As String
        ' id, sscc and msg are filled in by the call. An empty msg is taken as success, and the
        ' quantity is passed three times as initial, received and current.
        Dim id As Integer, sscc As String = "", msg As String = ""
        Call New obj_RstMovSSCC().NovoSSCC(id, sscc, "MVART", "Artigo MV", "", "", "", "", lote, qtd, qtd, qtd, 0, "admi", "Teste", False, "A1", "", "", "", msg, 0, 0, False)
        Assert.Equal("", msg)
        Return sscc
    End Function

    ''' <summary>
    ''' An SSCC of 40 (batch MVLnn) printing on machine MVMnn, which is prepared for this year's drawing
    ''' E..MV.nn of target age "+ 3"; returns its code.
    ''' </summary>
    Private Shared Function SsccEmProducao(n As Integer) As String
        ' The drawing code is ScrCharEmp, then the year's last two digits, then ".MV." and n. The
        ' machine and batch take the same n, so tests using different n do not share rows.
        Dim maquina = "MVM" & n, desenho = Class_RstGlobais.ScrCharEmp & Right(CStr(Date.Now.Year), 2) & ".MV." & n, msg As String = ""
        Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, intTipoMaquina) VALUES (@m, 'Máquina MV', 1)", "@m", maquina)
        ' The drawing's StrTargetIdades "+ 3" is what the oven exit later shows as the target age
        ' and saves with a fastness test.
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrTargetIdades, BitEliminado) VALUES ('1', @d, '+ 3', 0)", "@d", desenho)
        Dim producao As New Obj_RstMovProducao
        ' Preparation of the machine for the drawing comes first; the SSCC is created next and
        ' only then put into production on that machine and drawing. msg is checked once, after
        ' both calls.
        producao.InicioPreparacao(maquina, desenho, "admi", msg)
        Dim sscc = NovoSscc("MVL" & n, 40)
        producao.InicioProducaoSSCC(maquina, desenho, sscc, "admi", "Estampagem", 0, msg)
        Assert.Equal("", msg)
        Return sscc
    End Function

    ''' <summary>The oven exit for machine MVMnn and operator admi, with codigo read into its SSCC box.</summary>
    Private Shared Function AbreSaida(n As Integer, codigo As String) As Form2EstufaSaida
        Dim f = Abre(New Form2EstufaSaida)
        Escreve(f, "TextBoxMaq1", "MVM" & n)
        Escreve(f, "TextBoxUser1", "admi")
        Escreve(f, "TextBoxSSCC", codigo)
        ' Expects no dialog on Enter. An unknown code is reported in LabelInfoResult instead, as
        ' the refusal test shows, so this helper serves both known and unknown codes.
        Assert.Empty(Tecla(f, "TextBoxSSCC_KeyDown"))
        Return f
    End Function

    ''' <summary>What the operator types for an SSCC: its digits after the 8-digit prefix, without leading zeros.</summary>
    Private Shared Function Curto(sscc As String) As String
        ' Drops the first 8 characters and then the leading zeros. For example,
        ' "356099000000000031" becomes "0000000031" and then "31". If everything after the prefix
        ' is zeros, the result is an empty string.
        Return sscc.Substring(8).TrimStart("0"c)
    End Function

    <Fact>
    Public Sub LabelMaintenanceFindsAnSsccByItsShortNumberAndCorrectsItsQuantity()
        Sessao.Inicia()
        Dim sscc = NovoSscc("MVL80", 40)
        Dim f = Abre(New Form3CorrigirSSCC)
        Escreve(f, "TextBoxSSCC", Curto(sscc))
        Assert.Empty(Tecla(f, "TextBoxSSCC_KeyDown"))
        ' The screen expands the short number back to the full 18-character code in LabelSSCC and
        ' loads the current 40.
        Assert.Equal(sscc, Campo(Of Control)(f, "LabelSSCC").Text)
        Assert.Equal("40", Campo(Of Control)(f, "TextBoxQTDAtual").Text)

        ' MouseClick is raised with the left button on the quantity box. The clicks that follow
        ' enter a new quantity, and Button12 saves it; the test checks the success text and the
        ' stored 35, not the messages of the intermediate clicks.
        Chama(f, "TextBoxQTDAtual_MouseClick", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Clica(f, "Button3_Click")
        Clica(f, "Button5_Click")
        Clica(f, "ButtonOK_Click")
        Assert.Contains(Clica(f, "Button12_Click"), Function(t) t.Contains("Alterou quantidade com sucesso"))
        Assert.Equal(35.0, Qtd(sscc))
        f.Close()
    End Sub

    <Fact>
    Public Sub ShortNumberFindsTheSsccAtTheOvenEntryAndExit()
        Sessao.Inicia()
        Dim sscc = SsccEmProducao(81)
        Dim entrada = Abre(New Form2EstampagemSaida)
        Escreve(entrada, "TextBoxMaq1", "MVM81")
        Escreve(entrada, "TextBoxUser1", "admi")
        Escreve(entrada, "TextBoxSSCC", Curto(sscc))
        Assert.Empty(Tecla(entrada, "TextBoxSSCC_KeyDown"))
        ' The entry screen writes the full code back into its box after resolving the short
        ' number.
        Assert.Equal(sscc, Campo(Of Control)(entrada, "TextBoxSSCC").Text)
        ' (0) reads the single selected column of the one matching row.
        Assert.False(IsDBNull(Linha("SELECT dtmEntradaEstufa FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)(0)))
        entrada.Close()

        Dim saida = AbreSaida(81, Curto(sscc))
        Assert.Equal(sscc, Campo(Of Control)(saida, "TextBoxSSCC").Text)
        Assert.Equal("MVART", Campo(Of Control)(saida, "LabelCodArtigo").Text)
        Assert.Equal("40", Campo(Of Control)(saida, "TextBoxQtd").Text)
        saida.Close()
    End Sub

    <Fact>
    Public Sub NonConformReasonsGivenAtTheOvenExitReachQuantityControl()
        Sessao.Inicia()
        ' Two reasons are seeded with both flags at 0. The dialog later matches its grid rows by
        ' these descriptions.
        Rst("INSERT INTO Tbl_MotivosQuebra (strCodMotivo, strDescricaoMotivo, bitExterno, bitNaoEstampado) VALUES ('MV1', 'MV mancha', 0, 0)")
        Rst("INSERT INTO Tbl_MotivosQuebra (strCodMotivo, strDescricaoMotivo, bitExterno, bitNaoEstampado) VALUES ('MV2', 'MV borrão', 0, 0)")
        Dim sscc = SsccEmProducao(82)
        Dim f = AbreSaida(82, sscc)
        ' The text of ButtonCarroNC holds the cart for the non-conform pieces, written the same
        ' way as the exit cart.
        Escreve(f, "ButtonCarroNC", "8")

        ' A touch on the non-conform quantity opens the reasons dialog; two reasons get 3 and 2 pieces, as
        ' the keypad of each reason leaves them.
        Dim motivos = Function(d As Form) As DialogResult
                          Dim grelha = Campo(Of DataGridView)(d, "DataGridViewMotivos")
                          For Each r As DataGridViewRow In grelha.Rows
                              If CStr(r.Cells("Motivo").Value) = "MV mancha" Then r.Cells("Qtd").Value = 3
                              If CStr(r.Cells("Motivo").Value) = "MV borrão" Then r.Cells("Qtd").Value = 2
                          Next
                          ' Soma is called with no arguments, so the empty ParamArray reaches a
                          ' parameterless method. It recomputes the dialog's total after the grid
                          ' cells are set directly, since setting Value in code does not pass
                          ' through the keypad.
                          Chama(d, "Soma")
                          Campo(Of Button)(d, "ButtonOK").PerformClick()
                          Return DialogResult.OK
                      End Function
        Dim caixa = Campo(Of Control)(f, "TextBoxQtdNC")
        ' OnMouseClick is Protected on Control, so it is invoked by reflection. This raises
        ' MouseClick exactly as a real touch does and runs every handler wired to the box.
        Dim textos = Dialogos.Corre(Sub() GetType(Control).GetMethod("OnMouseClick", Membros).Invoke(caixa, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)}), motivos)
        ' Exactly one message is expected, starting with "Quantidade Não Conforme"; any other
        ' dialog during the click fails Assert.Single.
        Assert.StartsWith("Quantidade Não Conforme", Assert.Single(textos))
        Assert.Equal("5", caixa.Text)
        ' 40 pieces less the 3 + 2 non-conform ones leaves 35 on the screen.
        Assert.Equal("35", Campo(Of Control)(f, "TextBoxQtd").Text)
        Assert.Equal(5.0, CDbl(Linha("SELECT fltQtdNaoConforme FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)(0)))
        f.Close()

        Dim controlo = Abre(New FormRst3QuantidadeRecuperada)
        Escreve(controlo, "TextBoxSSCC", sscc)
        Assert.Empty(Tecla(controlo, "TextBoxSSCC_KeyDown"))
        Dim linhas = Campo(Of DataGridView)(controlo, "DataGridViewMotivos").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Motivo").Value & "=" & r.Cells("QtdNaoConf").Value)
        ' The rows are sorted descending as strings: "MV mancha=3" comes before "MV borrão=2"
        ' because "m" sorts after "b". This makes the comparison independent of the grid's own
        ' order.
        Assert.Equal({"MV mancha=3", "MV borrão=2"}, linhas.OrderByDescending(Function(x) x).ToArray)
        Assert.Equal("5", Campo(Of Control)(controlo, "TextBoxQtdNConf").Text)
        controlo.Close()
    End Sub

    <Fact>
    Public Sub SavingTheRecoveryAgainDoesNotZeroTheLot()
        Sessao.Inicia()
        Rst("INSERT INTO Tbl_MotivosQuebra (strCodMotivo, strDescricaoMotivo, bitExterno, bitNaoEstampado) VALUES ('MVR86', 'MV falha', 0, 0)")
        Dim sscc = NovoSscc("MVL86", 40)
        ' The SSCC is put into the state an oven exit with 5 rejected pieces leaves: 40 stamped,
        ' 35 current and 5 non-conform. The reason row has nothing recovered yet.
        Rst("UPDATE M01_SSCC_Cab SET fltQuantidadeEstampada = 40, fltQtdActual = 35, fltQtdNaoConforme = 5 WHERE strIA_00_SSCC = @s", "@s", sscc)
        Rst("INSERT INTO M13_SSCC_QtdNaoConforme (strSSCC, intIdMotivo, intQtdNaoConf, intQtdRecuperada) SELECT @s, intId, 5, 0 FROM Tbl_MotivosQuebra WHERE strCodMotivo = 'MVR86'", "@s", sscc)
        Dim f = Abre(New FormRst3QuantidadeRecuperada)
        Escreve(f, "TextBoxSSCC", sscc)
        Assert.Empty(Tecla(f, "TextBoxSSCC_KeyDown"))
        ' The operator presses Save a second time, giving the user and the cart again.
        For Each vez In {1, 2}
            Escreve(f, "TextBoxUser", "admi")
            Escreve(f, "TextBoxCarroDestino", "9")
            Clica(f, "BtnSave_Click")
        Next
        ' After two saves the current quantity must still be 35, so a repeated save must neither
        ' subtract again nor reset the lot.
        Assert.Equal(35.0, CDbl(Linha("SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub FastnessTestIsSavedWithTheDrawingsTargetAge()
        Sessao.Inicia()
        Dim sscc = SsccEmProducao(83)
        Dim f = AbreSaida(83, sscc)
        ' The target age shown for the SSCC comes from the drawing seeded by SsccEmProducao.
        Assert.Equal("+ 3", Campo(Of Control)(f, "LabelRstIdade").Text)
        Assert.Empty(Clica(f, "Button11_Click"))
        Assert.Equal("+ 3", Campo(Of Control)(f, "LabelIdade").Text)
        ' The clicks here choose the test's options. The saved line is expected in mode "Humido"
        ' with the friction value set on the NumericUpDown.
        Clica(f, "Button3_Click")
        Clica(f, "Button13_Click")
        Campo(Of NumericUpDown)(f, "NumericUpDownFriccao").Value = 4
        Assert.Empty(Clica(f, "Button7_Click"))
        ' The header is found by machine, and the join brings its one line. Linha fails if the
        ' save wrote no line or more than one.
        Dim r = Linha("SELECT c.StrTargetIdade, c.StrCodArtigo, l.StrModo, l.FltFriccao FROM M09_Solidez_Cab c JOIN M09_Solidez_Lin l ON l.IntIdSolidez = c.IntId WHERE c.StrCodMaq = 'MVM83'")
        Assert.Equal("+ 3", r("StrTargetIdade"))
        Assert.Equal("MVART", r("StrCodArtigo"))
        Assert.Equal("Humido", r("StrModo"))
        Assert.Equal(4.0, CDbl(r("FltFriccao")))
        f.Close()
    End Sub

    <Fact>
    Public Sub UnknownNumbersAndAnEmptyQuantityAreRefused()
        Sessao.Inicia()
        Dim sscc = SsccEmProducao(84)
        Dim f = AbreSaida(84, sscc)
        Escreve(f, "ButtonCarroOk1", "7")
        ' An empty quantity must be refused with a single message, and dtmFimProducao stays NULL,
        ' so nothing is written.
        Escreve(f, "TextBoxQtd", "")
        Assert.Contains("insira a quantidade", Assert.Single(Clica(f, "ButtonCarroOk1_Click")))
        Assert.True(IsDBNull(Linha("SELECT dtmFimProducao FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)(0)))
        f.Close()

        ' A number with no production start is reported in LabelInfoResult with no dialog, and no
        ' article is loaded.
        f = AbreSaida(84, "99999")
        Assert.Equal("Lote sem inicio de Produção na Estampagem.", Campo(Of Control)(f, "LabelInfoResult").Text)
        Assert.Equal("", Campo(Of Control)(f, "LabelCodArtigo").Text)
        f.Close()

        Dim controlo = Abre(New FormRst3QuantidadeRecuperada)
        Escreve(controlo, "TextBoxSSCC", "99999")
        ' The recovery screen reports the same unknown number through a dialog instead.
        Assert.Contains("SSCC inválido", Assert.Single(Tecla(controlo, "TextBoxSSCC_KeyDown")))
        controlo.Close()

        Dim etiquetas = Abre(New Form3CorrigirSSCC)
        Escreve(etiquetas, "TextBoxSSCC", "99999")
        Assert.Empty(Tecla(etiquetas, "TextBoxSSCC_KeyDown"))
        ' Label maintenance shows no message, keeps its edit panel disabled and leaves the
        ' quantity blank.
        Assert.False(Campo(Of Control)(etiquetas, "Panel1").Enabled)
        Assert.Equal("", Campo(Of Control)(etiquetas, "TextBoxQTDAtual").Text)
        etiquetas.Close()
    End Sub

    <Fact>
    Public Sub LoweringTheRejectsAtTheOvenExitGivesThePiecesBack()
        Sessao.Inicia()
        Rst("INSERT INTO Tbl_MotivosQuebra (strCodMotivo, strDescricaoMotivo, bitExterno, bitNaoEstampado) VALUES ('MVR64', 'MV risco', 0, 0)")
        Dim sscc = SsccEmProducao(64)
        Dim f = AbreSaida(64, sscc)
        Escreve(f, "ButtonCarroNC", "8")
        Dim caixa = Campo(Of Control)(f, "TextBoxQtdNC")
        ' 5 pieces are rejected, then the operator lowers that to 2: 3 of them go back to the pallet.
        For Each n In {5, 2}
            Dim motivo = Function(d As Form) As DialogResult
                             For Each r As DataGridViewRow In Campo(Of DataGridView)(d, "DataGridViewMotivos").Rows
                                 If CStr(r.Cells("Motivo").Value) = "MV risco" Then r.Cells("Qtd").Value = n
                             Next
                             Chama(d, "Soma")
                             Campo(Of Button)(d, "ButtonOK").PerformClick()
                             Return DialogResult.OK
                         End Function
            Dialogos.Corre(Sub() GetType(Control).GetMethod("OnMouseClick", Membros).Invoke(caixa, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)}), motivo)
        Next
        ' Lowering from 5 to 2 gives 3 pieces back: 40 - 5 = 35 after the first pass, then 35 + 3
        ' = 38 after the second.
        Assert.Equal("2", caixa.Text)
        Assert.Equal("38", Campo(Of Control)(f, "TextBoxQtd").Text)
        Assert.Equal(38.0, Qtd(sscc))
        f.Close()
    End Sub

    <Fact>
    Public Sub LabelMaintenanceDeletesOnlyTheSsccItShows()
        Sessao.Inicia()
        Dim mostrado = NovoSscc("MVL65", 20)
        Dim outro = NovoSscc("MVL66", 20)
        ' A SSCC counts as deleted when its row has bitEliminado = 1. The row stays in the table.
        Dim eliminado = Function(s As String) Rst("SELECT 1 FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s AND bitEliminado = 1", "@s", s).Rows.Count = 1
        Dim f = Abre(New Form3CorrigirSSCC)
        Escreve(f, "TextBoxSSCC", Curto(mostrado))
        Assert.Empty(Tecla(f, "TextBoxSSCC_KeyDown"))
        ' Another number typed in the search box, without loading it, is not what gets deleted.
        Escreve(f, "TextBoxSSCC", Curto(outro))
        ' The delete is confirmed with Yes while the box holds another number, and neither SSCC
        ' may be deleted. With the loaded number back in the box, the same delete succeeds, so
        ' both must match.
        Clica(f, "Button15_Click", Function(d) DialogResult.Yes)
        Assert.False(eliminado(outro))
        Assert.False(eliminado(mostrado))
        Escreve(f, "TextBoxSSCC", Curto(mostrado))
        Assert.Contains(Clica(f, "Button15_Click", Function(d) DialogResult.Yes), Function(t) t.Contains("Eliminado com sucesso"))
        Assert.True(eliminado(mostrado))
        f.Close()
    End Sub

#End Region

    Private Shared Sub SeedSscc(sscc As String, lote As String, qtd As Double)
        ' @q is one parameter used for three columns, so initial, received and current quantity
        ' start equal. The SSCC sits in warehouse A1 with no production dates.
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQuantidadeInicial, fltQuantidadeRecepcionada, fltQtdActual, strCodArmazem, bitEliminado) " &
            "VALUES (@s, 'MVART', 'Artigo MV', @l, @q, @q, @q, 'A1', 0)", "@s", sscc, "@l", lote, "@q", qtd)
    End Sub

    Private Shared Function Qtd(sscc As String) As Double
        Return CDbl(Linha("SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)(0))
    End Function

    <Fact>
    Public Sub SsccIsSplitAndItsQuantityChanged()
        Sessao.Inicia()
        Const sscc As String = "356099000000000041"
        SeedSscc(sscc, "MVL41", 30)
        Dim f = Abre(New FormManutencaoStock)
        ' EditValue is set through a late-bound call on Object, so this works for whatever editor
        ' type the field has.
        Campo(Of Object)(f, "txtSSCC").EditValue = sscc
        Assert.Empty(Tecla(f, "txtSSCC_KeyDown"))
        Assert.Equal("30", Campo(Of Control)(f, "LabelRstQtd").Text)

        Clica(f, "btnDividirSSCC_Click")
        Campo(Of Object)(f, "txtQtdDividir").EditValue = 10
        ' The split moves 10 of the 30 to a new SSCC that the screen then shows. The new one keeps
        ' the lot, and the original is left with 20.
        Assert.Empty(Clica(f, "btnConfirmarDivisao_Click"))
        Dim novo = Campo(Of Control)(f, "txtSSCC").Text
        Assert.NotEqual(sscc, novo)
        Assert.Equal("10", Campo(Of Control)(f, "LabelRstQtd").Text)
        Assert.Equal("MVL41", Campo(Of Control)(f, "LabelRstLote").Text)
        Assert.Equal(20.0, Qtd(sscc))
        Assert.Equal(10.0, Qtd(novo))

        Clica(f, "btnEntradaStock_Click")
        ' The stock adjustment sets the new SSCC to a counted 12. The change applies to whichever
        ' SSCC the screen is showing, which is the split-off one after the split.
        Campo(Of Object)(f, "txtQtdCorreta").EditValue = 12
        Assert.Empty(Clica(f, "btnConfirmarAcerto_Click"))
        Assert.Equal(12.0, Qtd(novo))
        Assert.Equal("12", Campo(Of Control)(f, "LabelRstQtd").Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SsccCheckDigitIsGs1Mod10()
        Sessao.Inicia()
        Dim codigo = "10614141123456789"
        Dim digito As Integer = -1
        ' The helper writes the check digit for a 17-digit body into digito. It starts at -1 so an
        ' untouched value fails the test.
        Call New obj_RstMovSSCC().calculaCheckDiditSSCC(codigo, digito)
        Assert.Equal(7, digito)
        ' CodigoSSCC builds an 18-character code that starts with "3", the country code and the
        ' registration code, and ends in the number 42 followed by its check digit.
        Dim sscc = obj_RstMovSSCC.CodigoSSCC(42)
        Assert.Equal(18, sscc.Length)
        Assert.StartsWith("3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor, sscc)
        Assert.EndsWith("42" & sscc.Last, sscc)
        Call New obj_RstMovSSCC().calculaCheckDiditSSCC(sscc.Substring(0, 17), digito)
        ' The check digit is recomputed over the first 17 characters and must equal the last
        ' character.
        Assert.Equal(CInt(Char.GetNumericValue(sscc.Last)), digito)
    End Sub

    <Fact>
    Public Sub SplitOfTheWholeQuantityIsRefused()
        Sessao.Inicia()
        Const sscc As String = "356099000000000051"
        SeedSscc(sscc, "MVL51", 30)
        Dim f = Abre(New FormManutencaoStock)
        Campo(Of Object)(f, "txtSSCC").EditValue = sscc
        Tecla(f, "txtSSCC_KeyDown")
        Assert.Equal("30", Campo(Of Control)(f, "LabelRstQtd").Text)
        Clica(f, "btnDividirSSCC_Click")
        ' Splitting all 30 of 30 must be refused. The box, the quantity and the single row of lot
        ' MVL51 show that no new SSCC was created.
        Campo(Of Object)(f, "txtQtdDividir").EditValue = 30
        Dim textos = Clica(f, "btnConfirmarDivisao_Click")
        Assert.Contains(textos, Function(t) t.Contains("menor que a quantidade atual"))
        Assert.Equal(sscc, Campo(Of Control)(f, "txtSSCC").Text)
        Assert.Equal(30.0, Qtd(sscc))
        Assert.Equal(1, Rst("SELECT * FROM M01_SSCC_Cab WHERE strIA_10_Lote = 'MVL51'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ExpiredLotIsRefusedAtReceipt()
        Sessao.Inicia()
        Dim ontem = Date.Today.AddDays(-1)
        ' The lot is saved in lower case and looked up in upper case, and it is still found. Both
        ' dates are written as yyMMdd text.
        obj_RstMovLotes.GravaLote(0, "mvl61", "MVART", ontem.ToString("yyMMdd"), ontem.ToString("yyMMdd"))
        Dim validade As Date
        Call New obj_RstMovLotes().ProcuraValidade("MVART", "MVL61", validade)
        Assert.Equal(ontem, validade)

        Dim f = Abre(New FormRst2EntradaForn)
        Campo(Of DateTimePicker)(f, "DateTimePickerRstDataValidade").Value = ontem
        Escreve(f, "TextBoxRstQtdSSCC", "5")
        Escreve(f, "TextBoxRstLoteForn", "MVL61")
        Dim textos = Clica(f, "Button3_Click")
        Assert.Contains(textos, Function(t) t.Contains("validade igual ou inferior"))
        ' The refusal comes before label printing starts, since the timer that prints the labels
        ' stays off.
        Assert.False(Campo(Of Timer)(f, "TimerEtiquetasMultiplas").Enabled)
        f.Close()
    End Sub

    ''' <summary>Opens the ERP session as the program's start does.</summary>
    Private Shared Function Erp() As Eticadata.ERP.EtiAplicacao
        Dim app = Class_RstGlobais.myEtiApp
        ' Logs in with the program's own global settings. The last argument is a SQL connection
        ' string built from server, user and password.
        Assert.True(app.Login(Class_RstGlobais.GlobalUtilizadoreticadata, Class_RstGlobais.GlobalPassEticadata, Class_RstGlobais.BDados,
                              Class_RstGlobais.Exercicio, Class_RstGlobais.secçao, Class_RstGlobais.Sistema, Class_RstGlobais.ErpURL,
                              "Data Source=" & Class_RstGlobais.Server & ";User ID=" & Class_RstGlobais.usersql & ";Password=" & Class_RstGlobais.Pass))
        Return app
    End Function

    Private Shared Function Botao(painel As Control, tag As String) As Button
        ' Single requires exactly one button with that Tag in the panel; none, or two, throw.
        Return painel.Controls.OfType(Of Button).Single(Function(b) CStr(b.Tag) = tag)
    End Function

    <Fact>
    Public Sub SupplierRawMaterialIsReceivedAndItsSsccPrinted()
        Sessao.Inicia()
        Dim app = Erp()
        ' The ERP holds the article, the supplier and a purchase order of 100 in warehouse A1 that
        ' the receipt screen lists.
        app.Tabelas.Artigos.Update(New Eticadata.ERP.Artigo With {.Codigo = "MVMP1", .Descricao = "Tinta MV"})
        app.Tabelas.Fornecedores.Update(New Eticadata.ERP.Fornecedor With {.Codigo = "9101", .Nome = "Fornecedor MV"})
        Dim enc = app.Movimentos.MovEncomendasFor.GetNew("ENCFO", Class_RstGlobais.secçao)
        enc.AlteraEntidade(Eticadata.ERP.EnumTpEntidade.teEntidadeCredora, 9101)
        enc.AlteraArtigo(1, "MVMP1")
        enc.AlteraQuantidade(1, 100)
        enc.AlteraArmazem(1, "A1")
        app.Movimentos.MovEncomendasFor.Update(enc)
        Assert.Equal("", enc.EtiErrorDescription)
        ' The label files are counted before the receipt so that exactly one new label can be
        ' checked afterwards.
        Dim etiquetas = IO.Directory.GetFiles(Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")).Length

        Dim f = Abre(New FormRst2EntradaForn)
        Escreve(f, "TextBoxRstFornecedor", "9101")
        Assert.Empty(Tecla(f, "TextBoxRstFornecedor_KeyDown"))
        Dim b = Botao(Campo(Of Control)(f, "FlowLayoutPanelEncomendas"), CStr(enc.Cabecalho.Numero))
        ' The handler gets the order's button as sender and uses it to know which order was
        ' chosen. The line button is passed the same way below.
        Assert.Empty(Dialogos.Corre(Sub() Chama(f, "respondebotoesEncomenda", b, EventArgs.Empty)))
        Assert.Equal("Fornecedor MV", Campo(Of Control)(f, "LabelRstNomeFornecedor").Text)
        b = Botao(Campo(Of Control)(f, "FlowLayoutPanelRstLinhasEncomenda"), "1")
        Assert.Empty(Dialogos.Corre(Sub() Chama(f, "respondebotoes", b, EventArgs.Empty)))
        Assert.Equal("MVMP1", Campo(Of Control)(f, "LabelRstCodigoArtigo").Text)

        Escreve(f, "ComboBoxRstTiposDocumento", "GR")
        Escreve(f, "TextBoxRstNumDoc", "MVGR1")
        ' The supplier lot is typed in lower case and is expected stored as MVL11.
        Escreve(f, "TextBoxRstLoteForn", "mvl11")
        Campo(Of DateTimePicker)(f, "DateTimePickerRstDataValidade").Value = Date.Today.AddDays(30)
        Escreve(f, "TextBoxRstQtdSSCC", "25")
        Assert.Empty(Clica(f, "Button3_Click"))
        Dim timer = Campo(Of Timer)(f, "TimerEtiquetasMultiplas")
        Assert.True(timer.Enabled)
        ' The timer is stopped and its Tick handler is called directly. The label then prints
        ' inside Dialogos.Corre instead of on a later tick.
        timer.Enabled = False
        Assert.Empty(Clica(f, "TimerEtiquetasMultiplas_Tick"))

        Dim rec = Linha("SELECT l.strSSCC, l.fltQuantidade, l.strNumEncomenda, c.strNumDocumento, c.strNomeFornecedor FROM M07_MovimentosEntrada_Lin l " &
                          "JOIN M06_MovimentosEntrada_Cab c ON c.intId = l.intIdMovimentoCab WHERE l.strLoteFornecedor = 'MVL11'")
        Assert.Equal(25.0, CDbl(rec("fltQuantidade")))
        Assert.Equal("MVGR1", rec("strNumDocumento"))
        Assert.Equal("Fornecedor MV", rec("strNomeFornecedor"))
        Dim sscc = CStr(rec("strSSCC"))
        Dim cab = Linha("SELECT strArtigoCodigo, strIA_10_Lote, fltQtdActual, strCodArmazem FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc)
        Assert.Equal("MVMP1", cab("strArtigoCodigo"))
        Assert.Equal("MVL11", cab("strIA_10_Lote"))
        Assert.Equal(25.0, CDbl(cab("fltQtdActual")))
        Assert.Equal("A1", cab("strCodArmazem"))
        ' The Shared overload returns the validity as text. Under pt-PT it must match the short
        ' date 30 days ahead.
        Assert.Equal(Date.Today.AddDays(30).ToShortDateString, obj_RstMovLotes.ProcuraValidade("MVMP1", "MVL11", Nothing, Nothing))
        Assert.Single(Campo(Of Control)(f, "FlowLayoutPanelRstSSCCRececionados").Controls.OfType(Of Button), Function(x) x.Text = sscc)
        Assert.Equal(etiquetas + 1, IO.Directory.GetFiles(Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")).Length)
        f.Close()
    End Sub

    <Fact>
    Public Sub FrameTypeIsCreatedAndDeleted()
        Sessao.Inicia()
        Dim f = Abre(New FormRst3CriarQuadros)
        Clica(f, "BtnAbrirTpQuadro_Click")
        Escreve(f, "TextBoxCodigo", "MVQ1")
        Escreve(f, "TextBoxDescricao", "Quadro MV")
        Escreve(f, "txtNumLinhas", "4")
        Escreve(f, "txtAngulo", "22")
        Assert.Empty(Clica(f, "BtnGravarTpQuadro_Click"))
        Dim quadro = Rst("SELECT IntIdTpQuadro, intNumeroLinhas, intAngulo, BitEliminado FROM T033_TiposQuadros WHERE StrCodTpQuadro = 'MVQ1'")
        Assert.Equal(1, quadro.Rows.Count)
        Assert.Equal(4, CInt(quadro.Rows(0)("intNumeroLinhas")))

        Dim grelha = Campo(Of DataGridView)(f, "DataGridViewRstQuadros")
        Dim linha = grelha.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("codigo").Value) = "MVQ1").Index
        ' A CellClick on column 0 of the frame type's row loads it into the fields, with the angle
        ' of 22 given earlier.
        Dialogos.Corre(Sub() Chama(f, "DataGridViewRstQuadros_CellClick", grelha, New DataGridViewCellEventArgs(0, linha)))
        Assert.Equal("22", Campo(Of Control)(f, "txtAngulo").Text)
        Dim textos = Clica(f, "Button1_Click", Function(d) DialogResult.Yes)
        Assert.Single(textos)
        ' The delete is soft: the row stays with BitEliminado set and leaves the grid.
        Assert.True(CBool(Rst("SELECT BitEliminado FROM T033_TiposQuadros WHERE StrCodTpQuadro = 'MVQ1'").Rows(0)(0)))
        Assert.DoesNotContain(grelha.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("codigo").Value) = "MVQ1")
        f.Close()
    End Sub

    ''' <summary>Warehouse armazem (two characters, as location codes are read) with the locations given as shelf, position and level.</summary>
    Private Shared Sub SeedLocais(armazem As String, ParamArray locais() As String)
        ' Each location text has four characters: two for the shelf, one for the position and one
        ' for the level. For example, "0321" in M7 gives code "M70321", shelf "03", position "2"
        ' and level 3.
        Rst("INSERT INTO Tbl_Armazens (StrCodigo, StrDescricao, BitRececao, bitEliminado) VALUES (@a, 'Armazém MV', 0, 0)", "@a", armazem)
        For Each l In locais
            Rst("INSERT INTO Tbl_ArmazensLocalizacoes (strCodigo, StrCodArmazem, StrEstante, StrPosicao, IntNivel, bitEliminado) VALUES (@c, @a, @e, @p, @n, 0)",
                "@c", armazem & l, "@a", armazem, "@e", l.Substring(0, 2), "@p", l.Substring(2, 1), "@n", CInt(l.Substring(3, 1)))
        Next
    End Sub

    ''' <summary>
    ''' Answers the location picker as a user does: clicks the warehouse, shelf, position and level buttons of
    ''' the codes given, then the button fim; the picker's own answer is handed back.
    ''' </summary>
    Private Shared Function Escolhe(d As Form, fim As String, ParamArray codigos() As String) As DialogResult
        Dim paineis = {"flpArmazem", "flpEstante", "flpPosicao", "flpNivel"}
        For i = 0 To codigos.Length - 1
            ' The i-th code is clicked in the i-th panel. Fewer codes click fewer panels, while
            ' more than four would index past paineis.
            Botao(Campo(Of Control)(d, paineis(i)), codigos(i)).PerformClick()
        Next
        Campo(Of Button)(d, fim).PerformClick()
        ' The picker's own DialogResult, set by the button clicked, is what Dialogos.Corre
        ' receives.
        Return d.DialogResult
    End Function

    ''' <summary>True when the printed label has ink where the label form lays out control nome (one pixel in from its edges).</summary>
    Private Shared Function Impresso(etiqueta As Bitmap, forma As Form, nome As String) As Boolean
        ' Find searches nested containers too. Bounds is relative to the parent, so each parent's
        ' position is added until the form is reached. This gives the control's place on the
        ' form's client area, which is compared against the label image.
        Dim c = forma.Controls.Find(nome, True).Single()
        Dim r = c.Bounds
        Dim pai = c.Parent
        Do While pai IsNot forma
            r.Offset(pai.Left, pai.Top)
            pai = pai.Parent
        Loop
        ' The scan starts one pixel in from each edge so a border is not taken for ink, and Min
        ' keeps x and y inside the bitmap. For example, a 30x5 control at (10,20) inside a panel
        ' at (100,0) scans x 111 to 138 and y 21 to 23.
        For x = Math.Max(0, r.Left + 1) To Math.Min(etiqueta.Width, r.Right - 1) - 1
            For y = Math.Max(0, r.Top + 1) To Math.Min(etiqueta.Height, r.Bottom - 1) - 1
                ' Any pixel with brightness under 0.5 counts as printed.
                If etiqueta.GetPixel(x, y).GetBrightness < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub InventorySsccIsCreatedLoadedAndItsLabelPrinted()
        Sessao.Inicia()
        SeedLocais("M7", "0321", "0411")
        ' The article is inserted into the ERP database by swapping the database name in the
        ' program's connection string.
        Sql(Class_RstGlobais.conexao.Replace(Class_RstGlobais.BdRst, Class_RstGlobais.BDados),
            "INSERT INTO Tbl_Gce_Artigos (strCodigo, strDescricao, bitInactivo) VALUES ('MVMP7', 'Tinta MV7', 0)")
        Dim pasta = Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")
        Dim etiquetas = IO.Directory.GetFiles(pasta).Length
        Dim f = Abre(New FormManutencaoStock)
        Clica(f, "btnCriarSSCC_Click")
        Campo(Of Object)(f, "glueArtigos").EditValue = "MVMP7"
        Escreve(f, "txtLote", "mvl71")
        ' Choosing warehouse M7, shelf 03, position 2 and level 1 fills the fields with "M7", "03"
        ' and "21", the position and level written together.
        Clica(f, "btnArmazem_Click", Function(d) Escolhe(d, "btnConfirmar", "M7", "03", "2", "1"))
        Assert.Equal({"M7", "03", "21"}, {"txtArmazem", "txtEstante", "txtPosicaoNivel"}.Select(Function(n) Campo(Of Control)(f, n).Text))
        Campo(Of Object)(f, "txtQtdSSCC").EditValue = 7
        Campo(Of DateTimePicker)(f, "dtpValidade").Value = Date.Today.AddDays(60)
        Assert.Empty(Clica(f, "btnConfirmarNovoSSCC_Click"))
        Dim sscc = Campo(Of Control)(f, "txtSSCC").Text
        Assert.Equal(sscc, Campo(Of Control)(f, "LabelRstSSCC").Text)
        Assert.Equal("7", Campo(Of Control)(f, "LabelRstQtd").Text)
        Assert.Equal("MVL71", Campo(Of Control)(f, "LabelRstLote").Text)

        ' The job commits the new SSCC, then prints the label.
        Dim fim = Date.Now.AddSeconds(20)
        ' The job runs in the background: the loop pumps messages for up to 20 seconds until a new
        ' label file exists and the SSCC row is committed.
        Do While (IO.Directory.GetFiles(pasta).Length = etiquetas OrElse Rst("SELECT * FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc).Rows.Count = 0) AndAlso Date.Now < fim
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal(etiquetas + 1, IO.Directory.GetFiles(pasta).Length)
        Assert.Equal(7.0, Qtd(sscc))
        Assert.Equal(Class_RstSSCC.ESTADOS.CONFORME, Class_RstSSCC.GetEstado(sscc))
        Assert.Equal("M70321", Class_RstSSCC.GetLocalizacao(sscc))
        ' Every field of the stock label form that the job fills is on the printed label, where the form has it.
        Dim png = IO.Directory.GetFiles(pasta).OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last()
        Using etiqueta As New Bitmap(png), forma As New FormEtiqueta1
            For Each nome In {"LabelRstArmazem", "LabelRstDataSSCC", "BarcodeProfessional1", "LabelRstCodBarSSCC", "LabelRstCodArtigo", "LabelRstLote", "LabelRstDescritivo"}
                Assert.True(Impresso(etiqueta, forma, nome), nome & " is not on the printed label")
            Next
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub PickerCancelLeavesTheLocationFieldsAsTheyWere()
        Sessao.Inicia()
        SeedLocais("M6", "0111", "0221")
        Dim f = Abre(New FormManutencaoStock)
        Clica(f, "btnCriarSSCC_Click")
        Escreve(f, "txtArmazem", "M6")
        Escreve(f, "txtEstante", "01")
        Escreve(f, "txtPosicaoNivel", "11")
        ' The picker is answered with other choices and then Cancel; the three fields must keep
        ' the values typed before.
        Clica(f, "btnArmazem_Click", Function(d) Escolhe(d, "btnCancelar", "M6", "02", "2", "1"))
        Assert.Equal({"M6", "01", "11"}, {"txtArmazem", "txtEstante", "txtPosicaoNivel"}.Select(Function(n) Campo(Of Control)(f, n).Text))
        f.Close()
    End Sub

    ''' <summary>A stock pallet as stock maintenance creates it, in warehouse armazem at location local.</summary>
    Private Shared Function Palete(artigo As String, lote As String, qtd As Decimal, armazem As String, local As String) As String
        Dim id As Integer = 0
        Dim sscc As String = String.Empty
        Dim erro As String = String.Empty
        ' The SSCC is created directly in state CONFORME at the given location. An empty erro is
        ' taken as success.
        Call New Class_RstSSCC().NovoSSCC(id, sscc, artigo, "Artigo MV", "", "", Date.Now, "", "", lote, qtd, qtd, qtd, 0, Date.Now, "Inventário", False,
                                          armazem, "", "", local, Class_RstSSCC.ESTADOS.CONFORME, False, False, erro, Nothing, Nothing, Nothing)
        Assert.Equal("", erro)
        Return sscc
    End Function

    ''' <summary>The first three columns of each row of a grid of the screen, as "a|b|c".</summary>
    Private Shared Function Tiles(ecra As Object, grelha As String) As List(Of String)
        ' The grid's DataSource is read as a DataTable. Each row becomes its first three values
        ' joined with "|", as in "M8|120|120".
        Dim dt = CType(Campo(Of Object)(ecra, grelha).DataSource, DataTable)
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Take(3).Select(Function(v) CStr(v)))).ToList()
    End Function

    <Fact>
    Public Sub StockQueryShowsTheQuantitiesAndPlacesThatChangesSplitsAndShippingWrite()
        Sessao.Inicia()
        SeedLocais("M8", "0181", "0182")
        Dim origem = Palete("MVST1", "MVL81", 100, "M8", "M80181")
        Dim expedida = Palete("MVST1", "MVL81", 70, "M8", "M80182")
        Dim f = Abre(New FormManutencaoStock)
        Campo(Of Object)(f, "txtSSCC").EditValue = origem
        Tecla(f, "txtSSCC_KeyDown")
        Clica(f, "btnEntradaStock_Click")
        ' The original 100 is adjusted to 120, and then 30 are split off. This leaves 90 on the
        ' original and 30 on the part at the same location.
        Campo(Of Object)(f, "txtQtdCorreta").EditValue = 120
        Assert.Empty(Clica(f, "btnConfirmarAcerto_Click"))
        Clica(f, "btnDividirSSCC_Click")
        Campo(Of Object)(f, "txtQtdDividir").EditValue = 30
        Assert.Empty(Clica(f, "btnConfirmarDivisao_Click"))
        Dim parte = Campo(Of Control)(f, "txtSSCC").Text
        f.Close()
        ' Closing an expedition takes its SSCCs out of stock so.
        Dim erro As String = String.Empty
        ' The second pallet's shipped quantity is updated with 0, and it is expected to show 0 in
        ' the stock query.
        Call New obj_RstMovSSCC().AtualizaQTDExpedida(expedida, 0, "Expedição MV", erro)
        Assert.Equal("", erro)

        Dim c = Abre(New FormConsultaStock)
        Campo(Of Object)(c, "txtSSCC").EditValue = parte
        Assert.Empty(Tecla(c, "txtSSCC_KeyDown"))
        Assert.Equal({"30", "30", "M80181"}, {"lblStockTotalSSCC", "lblStockDisponivelSSCC", "lblLocalizacao_Val"}.Select(Function(n) Campo(Of Control)(c, n).Text))
        ' The article total is 90 + 30 + 0 = 120, all of it available.
        Assert.Equal({"120", "120"}, {"lblStockTotalArtigo", "lblStockDisponivelArtigo"}.Select(Function(n) Campo(Of Control)(c, n).Text))
        Assert.Equal({"M8|120|120"}, Tiles(c, "gcArmazens"))
        ' Only the location holding stock is listed. M80182 holds only the shipped pallet at 0 and
        ' is expected absent.
        Assert.Equal({"M80181|120|120"}, Tiles(c, "gcLocalizacoes"))
        ' The shipped SSCC is not among the listed ones; the rows are sorted so the order of the
        ' grid does not matter.
        Assert.Equal({origem & "|MVST1|MVL81", parte & "|MVST1|MVL81"}, Tiles(c, "gcSSCC").OrderBy(Function(x) x))
        Campo(Of Object)(c, "txtSSCC").EditValue = origem
        Assert.Empty(Tecla(c, "txtSSCC_KeyDown"))
        Assert.Equal({"90", "90", "M80181"}, {"lblStockTotalSSCC", "lblStockDisponivelSSCC", "lblLocalizacao_Val"}.Select(Function(n) Campo(Of Control)(c, n).Text))
        Campo(Of Object)(c, "txtSSCC").EditValue = expedida
        Assert.Empty(Tecla(c, "txtSSCC_KeyDown"))
        Assert.Equal({"0", "0"}, {"lblStockTotalSSCC", "lblStockDisponivelSSCC"}.Select(Function(n) Campo(Of Control)(c, n).Text))
        c.Close()
    End Sub

    <Fact>
    Public Sub SsccOfALotWithNoExpiryIsFoundInTheStockQuery()
        Sessao.Inicia()
        SeedLocais("M9", "0191")
        Dim sscc = Palete("MVST2", "MVL91", 40, "M9", "M90191")
        Dim c = Abre(New FormConsultaStock)
        Campo(Of Object)(c, "txtSSCC").EditValue = sscc
        Assert.Empty(Tecla(c, "txtSSCC_KeyDown"))
        Assert.Equal({"40", "MVL91", "M90191"}, {"lblStockTotalSSCC", "lblLote", "lblLocalizacao_Val"}.Select(Function(n) Campo(Of Control)(c, n).Text))
        Assert.Equal({sscc & "|MVST2|MVL91"}, Tiles(c, "gcSSCC"))
        c.Close()

        ' The stock label on screen shows no expiry, and a date asked for keeps the value it had.
        Dim f = Abre(New FormManutencaoStock)
        Campo(Of Object)(f, "txtSSCC").EditValue = sscc
        Tecla(f, "txtSSCC_KeyDown")
        Assert.Equal("MVL91", Campo(Of Control)(f, "LabelRstLote").Text)
        ' The lot was never given a validity, so the label on screen shows none.
        Assert.Equal("", Campo(Of Control)(f, "LabelRstDataValidade").Text)
        f.Close()
        Dim validade = Date.Today
        ' The date passed in is Date.Today and must come back unchanged, so a lot without validity
        ' leaves the ByRef value as it was.
        Call New obj_RstMovLotes().ProcuraValidade("MVST2", "MVL91", validade)
        Assert.Equal(Date.Today, validade)
    End Sub

End Class

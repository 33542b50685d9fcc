Imports System.Reflection

''' <summary>
''' The touch screens (goods in, ink kitchen, stock maintenance, planning, picking, samples) and the keypads
''' and pickers they open, run as the main window opens them. Codes start with "EC" (numeric codes with 93).
''' </summary>
Public Class EcrasTests

#Region "Screen helpers"

    ''' <summary>The screens are written for the shop floor's Portuguese settings (dates as dd-MM-yyyy, decimal comma).</summary>
    Public Sub New()
        ' xUnit creates a new instance of this class for each test, so this runs before every test
        ' on its thread. Typed values such as "12,5" are then read as 12.5, and date and number
        ' texts on the screens follow pt-PT.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-PT")
    End Sub

    ''' <summary>
    ''' Covers public and non-public, instance and static members, so the helpers can reach a
    ''' screen's private controls and private event handlers.
    ''' </summary>
    Private Const Membros As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>Opens the screen as a child of the main window, as its menu does.</summary>
    Private Shared Function Abre(Of T As Form)(ecra As T) As T
        ' A form can only take an MDI parent that is an MDI container, so the main window is shown
        ' first and then reused by every later screen.
        If Not Principal.Visible Then Principal.Show()
        ecra.MdiParent = Principal()
        ' The Tag is set before Show, so it is already in place while the screen's Load and Shown
        ' handlers run.
        ecra.Tag = "Teste"
        ecra.Show()
        ' Processes pending window messages queued by Show, so the screen has finished loading
        ' before the test reads or drives its controls.
        Application.DoEvents()
        Return ecra
    End Function

    ''' <summary>The main window: the program's default instance of FormRst0Principal, which the screens also use.</summary>
    Private Shared Function Principal() As FormRst0Principal
        ' The program's My.Forms collection is not public, so it is reached by reflection. Reading
        ' its FormRst0Principal property gives the same default instance the program's own code
        ' uses, and creates it on first access.
        Dim forms = GetType(FormRst0Principal).Assembly.GetType("BeTrace.My.MyProject").GetProperty("Forms", Membros).GetValue(Nothing)
        Return CType(forms.GetType.GetProperty("FormRst0Principal", Membros).GetValue(forms), FormRst0Principal)
    End Function

    ''' <summary>A control (or any field) of the screen, by its name.</summary>
    Private Shared Function Campo(Of T)(ecra As Object, nome As String) As T
        ' Walks from the screen's own type down to its base types. DeclaredOnly is needed because
        ' private members declared on a base type are not returned by a lookup on the derived
        ' type.
        Dim tipo = ecra.GetType
        Do While tipo IsNot Nothing
            ' At each level a property is tried before a field, so a property and a field of the
            ' same name resolve to the property. The most derived declaration wins.
            Dim p = tipo.GetProperty(nome, Membros Or BindingFlags.DeclaredOnly)
            ' CType throws InvalidCastException when the member holds another type than T, so a
            ' wrong control type fails the test here.
            If p IsNot Nothing Then Return CType(p.GetValue(ecra), T)
            Dim f = tipo.GetField(nome, Membros Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(ecra), T)
            tipo = tipo.BaseType
        Loop
        ' Reached only when no type in the chain declares the name, so a misspelled control name
        ' fails with the screen's type name in the message.
        Throw New MissingMemberException(ecra.GetType.Name, nome)
    End Function

    ''' <summary>
    ''' Shorthand for the common case where only the Control members (Text, Visible, Controls) are
    ''' needed.
    ''' </summary>
    Private Shared Function Ctl(ecra As Object, nome As String) As Control
        Return Campo(Of Control)(ecra, nome)
    End Function

    ''' <summary>Calls one of the screen's methods (a handler: sender and the event's args).</summary>
    Private Shared Function Chama(ecra As Object, metodo As String, ParamArray args() As Object) As Object
        ' The lookup is by name only, so an overloaded handler name makes GetMethod throw
        ' AmbiguousMatchException. The args must match the handler's parameter list exactly.
        Dim m = ecra.GetType.GetMethod(metodo, Membros)
        If m Is Nothing Then Throw New MissingMethodException(ecra.GetType.Name, metodo)
        Try
            Return m.Invoke(ecra, args)
        Catch ex As TargetInvocationException
            ' Rethrows the handler's own exception with its original stack, so a failing test
            ' shows the screen's error instead of the reflection wrapper.
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            ' Never reached because Throw always leaves. It only lets the function return a value
            ' on every path.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Calls a Click handler as the button would, with no sender and empty args. The optional
    ''' resposta gives the DialogResult for any dialog that opens during the call.
    ''' </summary>
    Private Shared Function Clica(ecra As Object, metodo As String, Optional resposta As Func(Of Form, DialogResult) = Nothing) As List(Of String)
        ' Returns the texts Dialogos.Corre gathers while the handler runs. Tests assert it empty
        ' when no message is expected.
        Return Dialogos.Corre(Sub() Chama(ecra, metodo, Nothing, EventArgs.Empty), resposta)
    End Function

    Private Shared Function Enter(ecra As Object, metodo As String, Optional resposta As Func(Of Form, DialogResult) = Nothing) As List(Of String)
        ' The KeyEventArgs carries KeyCode Enter, so KeyDown handlers take their Enter branch
        ' exactly as when the key is pressed in the box.
        Return Dialogos.Corre(Sub() Chama(ecra, metodo, Nothing, New KeyEventArgs(Keys.Enter)), resposta)
    End Function

    ''' <summary>The run-time button (or picture) of a panel whose Tag is the given value.</summary>
    Private Shared Function Botao(painel As Control, tag As Object) As Control
        ' Only direct children of the panel are searched, and the first match is returned, or
        ' Nothing when there is none. Both sides go through CStr, so an integer such as 93103
        ' matches a button whose Tag is the string "93103", and the reverse also holds.
        Return painel.Controls.Cast(Of Control).FirstOrDefault(Function(c) CStr(c.Tag) = CStr(tag))
    End Function

    Private Shared ReadOnly Property Erp As String
        Get
            ' Uses the same server and credentials as the program's own connection, with only the
            ' database switched to the ERP one named in BDados.
            Dim csb As New SqlConnectionStringBuilder(Class_RstGlobais.conexao)
            csb.InitialCatalog = Class_RstGlobais.BDados
            Return csb.ConnectionString
        End Get
    End Property

    Private Shared Function Sql(bd As String, texto As String, ParamArray p() As Object) As DataTable
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(texto, bd)
            ' Parameters come as name/value pairs. With ("@c", 93101, "@n", "X") the loop visits i
            ' = 0 and i = 2. A trailing name without a value is skipped, because the loop stops at
            ' Length - 2.
            For i = 0 To p.Length - 2 Step 2
                ' A Nothing value is sent as DBNull.Value, because ADO.NET does not send a
                ' parameter whose Value is null, and the statement would then fail for lack of it.
                da.SelectCommand.Parameters.AddWithValue(CStr(p(i)), If(p(i + 1), DBNull.Value))
            Next
            ' The adapter opens and closes its own connection. INSERT statements also go through
            ' Fill, which returns an empty table for them.
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' The same helper, run against the program's own database rather than the ERP one.
    ''' </summary>
    Private Shared Function Rst(texto As String, ParamArray p() As Object) As DataTable
        Return Sql(Class_RstGlobais.conexao, texto, p)
    End Function

    ''' <summary>Logs in to the ERP as the program's start does.</summary>
    Private Shared Sub LigaErp()
        ' The result of the login is kept in ERPLigado, as at startup. The last argument builds a
        ' SQL connection string from the server, user and password globals.
        Class_RstGlobais.ERPLigado = Class_RstGlobais.myEtiApp.Login(Class_RstGlobais.GlobalUtilizadoreticadata, Class_RstGlobais.GlobalPassEticadata,
            Class_RstGlobais.BDados, Class_RstGlobais.Exercicio, Class_RstGlobais.secçao, Class_RstGlobais.Sistema, Class_RstGlobais.ErpURL,
            "Data Source=" & Class_RstGlobais.Server & ";User ID=" & Class_RstGlobais.usersql & ";Password=" & Class_RstGlobais.Pass)
    End Sub

    Private Shared Sub Cliente(codigo As Integer, nome As String)
        ' The client is written straight into the ERP client table and marked active, so screens
        ' that list active clients pick it up.
        Sql(Erp, "INSERT INTO Tbl_Clientes (intCodigo, strNome, bitInactivo) VALUES (@c, @n, 0)", "@c", codigo, "@n", nome)
    End Sub

#End Region

#Region "Screens open and start their first job"

    <Fact>
    Public Sub GoodsInListsTheClients()
        Sessao.Inicia()
        Cliente(93101, "EC Cliente Entradas")
        Dim f = Abre(New Form2Entradas)
        Try
            ' The client must appear both as a run-time button tagged with its code and as an
            ' entry of the code combo box.
            Assert.NotNull(Botao(Ctl(f, "FlowLayoutPanelClientes"), "93101"))
            Assert.Contains("93101", Campo(Of ComboBox)(f, "ComboBoxCodCliente").Items.Cast(Of Object).Select(Function(x) CStr(x)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InkKitchenListsClientsAndTheirDrawings()
        Sessao.Inicia()
        Cliente(93102, "EC Cliente Cozinha")
        ' The code is the company character, the two-digit year and the client code. For example,
        ' the year 2026 gives (2026 Mod 100) = 26, formatted "26", and the year 2005 gives "05".
        Dim desenho As String = Class_RstGlobais.ScrCharEmp & (Now.Year Mod 100).ToString("00") & "93102"
        ' The drawing is flagged as closed and as a sample. The test then expects it in both the
        ' samples panel and the approved-drawings panel.
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, BitFechado, bitAmostra, BitEliminado) VALUES ('93102', @d, 'EC desenho', 1, 1, 0)", "@d", desenho)
        Dim f = Abre(New FormRst3CozinhaCores)
        Try
            Dim b = Botao(Ctl(f, "FlowLayoutPanelClientes"), "93102")
            Assert.NotNull(b)
            ' PerformClick runs the client button's Click handler. It runs inside Dialogos.Corre
            ' so any message is caught, and the test expects none.
            Assert.Empty(Dialogos.Corre(Sub() CType(b, Button).PerformClick()))
            Assert.Equal("EC Cliente Cozinha", Ctl(f, "LabelNomeCliente").Text)
            Assert.NotNull(Botao(Ctl(f, "FlowLayoutPanelAmostras"), desenho))
            Assert.NotNull(Botao(Ctl(f, "FlowLayoutPanelDesenhosAprv"), desenho))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierGoodsInFindsTheSuppliersOpenOrder()
        Sessao.Inicia()
        LigaErp()
        Sql(Erp, "INSERT INTO Tbl_Fornecedores (intCodigo, strNome) VALUES (93103, 'EC Fornecedor')")
        ' An order of type ENCFO dated today and not cancelled, for supplier 93103, with the same
        ' number as the supplier code so its button can be found by 93103.
        Sql(Erp, "INSERT INTO Mov_Encomenda_Cab (strCodSeccao, strAbrevTpDoc, strCodExercicio, intNumero, strNumero, intCodEntidade, dtmDataRequisicao, dtmDataVencimento, bitAnulado) " &
                 "VALUES (@s, 'ENCFO', @e, 93103, 'ENCFO 93103', 93103, @d, @d, 0)", "@s", Class_RstGlobais.secçao, "@e", Class_RstGlobais.Exercicio, "@d", Today)
        Dim f = Abre(New FormRst2EntradaForn)
        Try
            Ctl(f, "TextBoxRstFornecedor").Text = "93103"
            ' Enter in the supplier box loads that supplier's open orders into the orders panel.
            Assert.Empty(Enter(f, "TextBoxRstFornecedor_KeyDown"))
            Assert.NotNull(Botao(Ctl(f, "FlowLayoutPanelEncomendas"), 93103))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StockMaintenanceLoadsAnSscc()
        Sessao.Inicia()
        Const sscc As String = "356012345679310401"
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, fltQtdActual, strIA_10_Lote, strCodArmazem, bitEliminado) " &
            "VALUES (@s, 'EC-ART', 'EC artigo', 12, 'ECL1', 'A1', 0)", "@s", sscc)
        Dim f As FormManutencaoStock = Nothing
        Try
            ' The screen is built and opened inside Dialogos.Corre because loading an SSCC can
            ' show messages. f is assigned inside the lambda, so it stays Nothing if opening
            ' throws, and the Finally block checks for that with ?.
            Assert.Empty(Dialogos.Corre(Sub() f = Abre(New FormManutencaoStock(sscc))))
            Assert.Equal("EC-ART", Ctl(f, "LabelRstCodArtigo").Text)
            Assert.Equal("ECL1", Ctl(f, "LabelRstLote").Text)
            ' The stored quantity 12 is expected to show as plain "12" with no decimals.
            Assert.Equal("12", Ctl(f, "LabelRstQtd").Text)
        Finally
            f?.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PlanningShowsAMachinesPlan()
        Sessao.Inicia()
        ' BitManutencao = 0 keeps the machine out of maintenance, so it is expected as a button in
        ' the machines panel.
        Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, IntQtdCamadas, intTipoMaquina, BitManutencao) VALUES ('Q1', 'EC Maquina Q1', 6, 1, 0)")
        ' bitEliminado and bitConcluido are NULL and bitIniciado is 0, so the order counts as
        ' pending. Its line places it first on Q1 for two hours from now.
        Rst("INSERT INTO M01_PLN_OrdensFabrico_Cab (strAno, chrEmp, strDoc, intNumero, strNumero, strHash, strCodDesenho, strRefCliente, fltQtdPrevista, fltPecasHora, bitEliminado, bitConcluido, bitIniciado) " &
            "VALUES ('2026', 'E', 'PL', 93105, 'EC-PL-93105', 'ec93105', 'E2693105', 'REF', 100, 50, NULL, NULL, 0)")
        Rst("INSERT INTO M01_PLN_OrdensFabrico_Lin (strAno, chrEmp, strDoc, intNumero, strCodMaquina, intOrdem, dtmInicio, dtmFim) VALUES ('2026', 'E', 'PL', 93105, 'Q1', 1, @i, @f)",
            "@i", Now, "@f", Now.AddHours(2))
        Dim f = Abre(New FormRst3Planeamento)
        Try
            Dim b = Botao(Ctl(f, "flpMaquinas"), "EC Maquina Q1")
            Assert.NotNull(b)
            ' The machine buttons are handled through a mouse handler, so a left click with one
            ' press is simulated with the button as sender.
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "RespondeBotoesMaquina", b, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))))
            Assert.Equal("EC Maquina Q1", Ctl(f, "lblMaquina").Text)
            Assert.NotNull(Botao(Ctl(f, "flpOrdens"), "EC-PL-93105"))
        Finally
            f.Close()
        End Try
    End Sub

#End Region

#Region "Keypads and pickers"

    ''' <summary>Presses the buttons of a dialog whose captions (or names) are given, in turn.</summary>
    Private Shared Sub Prime(dialogo As Control, ParamArray teclas() As String)
        ' The dialog's buttons may sit inside panels. They are gathered recursively, depth first.
        Dim botoes As New List(Of Button)
        ' The lambda is declared before it is assigned, so its body can call junta on each child.
        Dim junta As Action(Of Control) = Nothing
        junta = Sub(c)
                    If TypeOf c Is Button Then botoes.Add(CType(c, Button))
                    For Each filho As Control In c.Controls
                        junta(filho)
                    Next
                End Sub
        junta(dialogo)
        For Each t In teclas
            ' Matches on caption or control name. First throws InvalidOperationException when no
            ' button matches, so a missing key fails the test.
            botoes.First(Function(b) b.Text = t OrElse b.Name = t).PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub TouchKeyboardTypesIntoTheFieldAndCancelLeavesIt()
        Sessao.Inicia()
        Dim f = Abre(New FormRst2EntradaForn)
        Dim lote = Ctl(f, "TextBoxRstLoteForn")
        ' A shared switch that makes clicking a text box open the touch keyboard. It is reset in
        ' Finally so later tests do not inherit it.
        Class_RstGlobais.Teclado = True
        Try
            ' The response function receives the keyboard dialog itself. It presses E, C, 1 and
            ' OK, then returns OK as the dialog's result.
            Dialogos.Corre(Sub() Chama(f, "TextBoxRstTeclado_MouseClick", lote, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)),
                           Function(d)
                               Prime(d, "E", "C", "1", "ButtonOK")
                               Return DialogResult.OK
                           End Function)
            Assert.Equal("EC1", lote.Text)
            Dialogos.Corre(Sub() Chama(f, "TextBoxRstTeclado_MouseClick", lote, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)),
                           Function(d)
                               ' The 9 is typed and then cancelled. The next assertion expects the
                               ' box to keep "EC1", so a cancelled keyboard does not write back.
                               Prime(d, "9", "ButtonCancelar")
                               Return DialogResult.Cancel
                           End Function)
            Assert.Equal("EC1", lote.Text)
        Finally
            Class_RstGlobais.Teclado = False
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ArticleOfAClientIsCreatedChangedListedInPecasAndRemoved()
        Sessao.Inicia()
        Cliente(93122, "EC Cliente Artigos")
        Dim f = Abre(New FormRst3Artigos)
        Try
            Dim clientes = Campo(Of ComboBox)(f, "ComboBoxCliente")
            ' Single throws unless exactly one item has Id 93122, so a duplicated or missing
            ' client fails here.
            clientes.SelectedItem = clientes.Items.Cast(Of ComboboxItem).Single(Function(c) c.Id = 93122)
            Ctl(f, "TextBoxCodigo").Text = "EC-ART-93122"
            Ctl(f, "TextBoxDescricao").Text = "EC artigo"
            Ctl(f, "TextBoxQtdPrevista").Text = "12,5"
            Ctl(f, "TextBoxTipo").Text = "Estampado"
            ' The first save inserts the article, with the client's code and name and the quantity
            ' parsed under pt-PT ("12,5" becomes 12.5).
            Assert.Empty(Clica(f, "ButtonGravar_Click"))
            Dim artigo = Rst("SELECT * FROM T01_Artigos WHERE StrCodigo = 'EC-ART-93122'")
            Assert.Equal(1, artigo.Rows.Count)
            Assert.Equal("93122", artigo.Rows(0)("StrCodCliente"))
            Assert.Equal("EC Cliente Artigos", artigo.Rows(0)("StrNomeCliente"))
            Assert.Equal(12.5, CDbl(artigo.Rows(0)("FltQtdPrevista")))
            Assert.True(CBool(artigo.Rows(0)("BitActivo")))

            Ctl(f, "TextBoxDescricao").Text = "EC artigo alterado"
            Campo(Of CheckBox)(f, "CheckBoxFechado").Checked = True
            ' The second save, with the same code still on screen, must update the same row. The
            ' row count stays 1 and the description and closed flag change.
            Assert.Empty(Clica(f, "ButtonGravar_Click"))
            artigo = Rst("SELECT * FROM T01_Artigos WHERE StrCodigo = 'EC-ART-93122'")
            Assert.Equal(1, artigo.Rows.Count)
            Assert.Equal("EC artigo alterado", artigo.Rows(0)("StrDescricao"))
            Assert.True(CBool(artigo.Rows(0)("BitFechado")))
            Assert.Equal("EC-ART-93122", Ctl(f, "TextBoxCodigo").Text)

            ' A second screen opened beside the first. Its article combo box must already list the
            ' new article.
            Dim pecas = Abre(New FormRst3Pecas)
            Assert.Contains("EC-ART-93122", Campo(Of ComboBox)(pecas, "ComboBox_ArtigoCodigo").Items.Cast(Of Object).Select(Function(x) CStr(x)))
            ' Closing can show a dialog, so it runs inside Dialogos.Corre.
            Dialogos.Corre(Sub() pecas.Close())

            ' Deleting asks for confirmation, which is answered Yes, and exactly one text is
            ' expected. The row is kept with BitEliminado set, and the article grid is emptied.
            Assert.Single(Clica(f, "ButtonEliminar_Click", Function(d) DialogResult.Yes))
            Assert.True(CBool(Rst("SELECT BitEliminado FROM T01_Artigos WHERE StrCodigo = 'EC-ART-93122'").Rows(0)(0)))
            Assert.Equal(0, Campo(Of DataGridView)(f, "DataGridViewArtigos").Rows.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MachinePickerReturnsTheChosenMachineCode()
        Sessao.Inicia()
        Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, intTipoMaquina, BitManutencao) VALUES ('Q2', 'EC Maquina Q2', 1, 0)")
        ' Q3 is in maintenance (BitManutencao = 1), so it is expected to be left out of the
        ' picker's list.
        Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, intTipoMaquina, BitManutencao) VALUES ('Q3', 'EC Maquina Q3', 1, 1)")
        Dim f = Abre(New Form2EstufaSaida)
        Try
            Dim listadas As New List(Of String)
            Dialogos.Corre(Sub() Chama(f, "TextBoxMaq1_MouseClick", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)),
                           Function(d)
                               ' The picker only exists while its dialog is open, so its button
                               ' tags are copied here, before a machine is chosen.
                               listadas.AddRange(Ctl(d, "FlowLayoutPanelMaq").Controls.Cast(Of Control).Select(Function(b) CStr(b.Tag)))
                               Prime(d, "EC Maquina Q2")
                               Return DialogResult.OK
                           End Function)
            ' Choosing the machine by its caption must put the machine's code, not its
            ' description, into the box that opened the picker.
            Assert.Equal("Q2", Ctl(f, "TextBoxMaq1").Text)
            Assert.DoesNotContain("Q3", listadas)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DrawingVersionsShowTheVersionsOfTheChosenDrawing()
        Sessao.Inicia()
        Cliente(947, "EC Cliente Versoes")
        Const desenho As String = "E26.947.00001"
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, BitEliminado) VALUES ('947', @d, 'EC versoes', 0)", "@d", desenho)
        ' The drawing's id is read back after the insert so the version rows can point to it.
        Dim id = CInt(Rst("SELECT IntIdDesenho FROM T030_DesenhosCab WHERE StrCodDesenho = @d", "@d", desenho).Rows(0)(0))
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, BitVersaoAprovada) VALUES (@i, 'V', 1, 'EC primeira', 1)", "@i", id)
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, BitVersaoAprovada) VALUES (@i, 'V', 2, 'EC segunda', 0)", "@i", id)
        Dim f = Abre(New FormRst2EntradaAmostras)
        Dim versoes As Form = Nothing
        Try
            Dim pic As New PictureBox With {.Tag = desenho}
            ' The handler takes its drawing code from the sender's Tag, so a bare PictureBox with
            ' that Tag stands in for the clicked picture.
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "RespondeBotoesDesenhosPercentagem", pic, EventArgs.Empty)))
            ' The handler opens the versions screen as another MDI child rather than returning it,
            ' so it is found among the main window's children.
            versoes = Principal.MdiChildren.First(Function(x) TypeOf x Is FormRst3DesenhoVersoes)
            Assert.Contains(desenho, Ctl(versoes, "LabelDesenho").Text)
            Dim linhas = Campo(Of DataGridView)(versoes, "DataGridViewVersoes").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Versao").Value)).ToList
            ' Each row's Versao cell is expected as the type letter followed by the version
            ' number, in version order.
            Assert.Equal({"V1", "V2"}, linhas)
        Finally
            versoes?.Close()
            f.Close()
        End Try
    End Sub

#End Region

#Region "Supplier goods in"

    <Fact>
    Public Sub SupplierChecklistIsSavedWithP6AsChosen()
        Sessao.Inicia()
        LigaErp()
        Dim app = Class_RstGlobais.myEtiApp
        ' Article and supplier are written through the ERP object model. Update is relied on to
        ' store them whether or not they already exist.
        app.Tabelas.Artigos.Update(New Eticadata.ERP.Artigo With {.Codigo = "ECMP1", .Descricao = "Tinta EC"})
        app.Tabelas.Fornecedores.Update(New Eticadata.ERP.Fornecedor With {.Codigo = "93106", .Nome = "Fornecedor EC"})
        Dim enc = app.Movimentos.MovEncomendasFor.GetNew("ENCFO", Class_RstGlobais.secçao)
        enc.AlteraEntidade(Eticadata.ERP.EnumTpEntidade.teEntidadeCredora, 93106)
        enc.AlteraArtigo(1, "ECMP1")
        enc.AlteraQuantidade(1, 100)
        enc.AlteraArmazem(1, "A1")
        app.Movimentos.MovEncomendasFor.Update(enc)

        Dim f = Abre(New FormRst2EntradaForn)
        Try
            Ctl(f, "TextBoxRstFornecedor").Text = "93106"
            Assert.Empty(Enter(f, "TextBoxRstFornecedor_KeyDown"))
            ' The order button is tagged with the order's number and the line button with line
            ' number 1. Choosing them in this order loads the order and then its line.
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "respondebotoesEncomenda", Botao(Ctl(f, "FlowLayoutPanelEncomendas"), enc.Cabecalho.Numero), EventArgs.Empty)))
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "respondebotoes", Botao(Ctl(f, "FlowLayoutPanelRstLinhasEncomenda"), 1), EventArgs.Empty)))
            Ctl(f, "ComboBoxRstTiposDocumento").Text = "GR"
            Ctl(f, "TextBoxRstNumDoc").Text = "ECGR1"
            Ctl(f, "TextBoxRstLoteForn").Text = "ecl51"
            Campo(Of DateTimePicker)(f, "DateTimePickerRstDataValidade").Value = Today.AddDays(30)
            Ctl(f, "TextBoxRstQtdSSCC").Text = "25"
            ' Button3 records the receipt of 25 units with the typed lot, expiry date and
            ' document.
            Assert.Empty(Clica(f, "Button3_Click"))
            ' The label timer is switched off and its Tick handler is called directly. Labels are
            ' then printed during the test, and the timer cannot fire again afterwards.
            Campo(Of Timer)(f, "TimerEtiquetasMultiplas").Enabled = False
            Assert.Empty(Clica(f, "TimerEtiquetasMultiplas_Tick"))
            Dim entrada = Ctl(f, "LabelRstNumEntrada").Text

            ' Any nonconformity? Yes: the checklist opens with every answer at SIM.
            Clica(f, "Button7_Click", Function(d) DialogResult.Yes)
            Assert.True(Ctl(f, "Panel_Conformidades").Visible)
            Campo(Of RadioButton)(f, "RadioButton6_nao").Checked = True
            ' Saving the checklist must write one row for this supplier and receipt and hide the
            ' panel again.
            Clica(f, "Button11_Click")

            ' The receipt number is taken from the screen label, so the row must be keyed by the
            ' receipt just made.
            Dim t11 = Rst("SELECT strParametro1, strParametro6 FROM T11_ControlFornecedores WHERE intCodFornecedor = 93106 AND intCodEntrada = @e", "@e", CInt(entrada))
            Assert.Equal(1, t11.Rows.Count)
            Assert.Equal("SIM", t11.Rows(0)("strParametro1"))
            Assert.Equal("NÃO", t11.Rows(0)("strParametro6"))
            Assert.False(Ctl(f, "Panel_Conformidades").Visible)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' On the open receipt screen, receives 10 of article ECMP7 for a new order of supplier fornecedor, brought on
    ''' plate matricula, and prints its label; returns the order's number.
    ''' </summary>
    Private Shared Function Receciona(f As Form, fornecedor As Integer, matricula As String) As String
        Dim app = Class_RstGlobais.myEtiApp
        ' Each call stores a supplier named "Fornecedor " plus the code, which the reopened screen
        ' is later expected to show.
        app.Tabelas.Fornecedores.Update(New Eticadata.ERP.Fornecedor With {.Codigo = CStr(fornecedor), .Nome = "Fornecedor " & fornecedor})
        Dim enc = app.Movimentos.MovEncomendasFor.GetNew("ENCFO", Class_RstGlobais.secçao)
        enc.AlteraEntidade(Eticadata.ERP.EnumTpEntidade.teEntidadeCredora, fornecedor)
        enc.AlteraArtigo(1, "ECMP7")
        enc.AlteraQuantidade(1, 100)
        enc.AlteraArmazem(1, "A1")
        app.Movimentos.MovEncomendasFor.Update(enc)
        ' The order is entered by its number string and confirmed with Enter, which loads its
        ' lines.
        Ctl(f, "TextBoxRstNumEnc").Text = enc.Cabecalho.NumeroStr
        Assert.Empty(Enter(f, "TextBoxRstNumEnc_KeyDown"))
        Assert.Empty(Dialogos.Corre(Sub() Chama(f, "respondebotoes", Botao(Ctl(f, "FlowLayoutPanelRstLinhasEncomenda"), 1), EventArgs.Empty)))
        Ctl(f, "ComboBoxRstTiposDocumento").Text = "GR"
        Ctl(f, "TextBoxRstNumDoc").Text = "ECGR" & fornecedor
        Ctl(f, "TextBoxRstMatricula").Text = matricula
        Ctl(f, "TextBoxRstLoteForn").Text = "ecl" & fornecedor
        Campo(Of DateTimePicker)(f, "DateTimePickerRstDataValidade").Value = Today.AddDays(30)
        Ctl(f, "TextBoxRstQtdSSCC").Text = "10"
        Assert.Empty(Clica(f, "Button3_Click"))
        Campo(Of Timer)(f, "TimerEtiquetasMultiplas").Enabled = False
        ' As in the checklist test, the label timer is stopped and its Tick run directly, so each
        ' receipt ends with its labels printed.
        Assert.Empty(Clica(f, "TimerEtiquetasMultiplas_Tick"))
        Return enc.Cabecalho.NumeroStr
    End Function

    <Fact>
    Public Sub ReceiptIsReopenedWithItsSupplierPlateLinesAndSsccAndPostedWithItsSupplier()
        Sessao.Inicia()
        LigaErp()
        Class_RstGlobais.myEtiApp.Tabelas.Artigos.Update(New Eticadata.ERP.Artigo With {.Codigo = "ECMP7", .Descricao = "Tinta EC7"})
        Dim f = Abre(New FormRst2EntradaForn)
        Dim primeira = Receciona(f, 93114, "EC-14-01")
        Dim segunda = Receciona(f, 93115, "EC-15-02")
        ' Closing and reopening gives a screen with nothing loaded, so browsing starts from the
        ' stored receipts.
        f.Close()

        f = Abre(New FormRst2EntradaForn)
        Try
            ' Checks that the screen shows every part of a stored receipt: supplier name and code,
            ' plate, order number, today's delivery date, its one order line and its one received
            ' SSCC.
            Dim mostra = Sub(fornecedor As Integer, matricula As String, encomenda As String)
                             Assert.Equal("Fornecedor " & fornecedor, Ctl(f, "LabelRstNomeFornecedor").Text)
                             Assert.Equal(CStr(fornecedor), Ctl(f, "LabelRstNumFornecedor").Text)
                             Assert.Equal(matricula, Ctl(f, "TextBoxRstMatricula").Text)
                             Assert.Equal(encomenda, Ctl(f, "TextBoxRstNumEnc").Text)
                             Assert.Equal(Today, Campo(Of DateTimePicker)(f, "DateTimePickerRstEntrega").Value.Date)
                             Assert.Single(Ctl(f, "FlowLayoutPanelRstLinhasEncomenda").Controls)
                             ' The SSCC is looked up by lot in upper case, although it was typed
                             ' as "ecl" plus the supplier code.
                             Dim sscc = CStr(Rst("SELECT strSSCC FROM M07_MovimentosEntrada_Lin WHERE strLoteFornecedor = @l", "@l", "ECL" & fornecedor).Rows(0)(0))
                             Assert.Equal(sscc, Assert.Single(Ctl(f, "FlowLayoutPanelRstSSCCRececionados").Controls.Cast(Of Control)).Text)
                         End Sub
            ' "< Anterior" first shows the last receipt, then the one before; "Seguinte >" goes forward again.
            Assert.Empty(Clica(f, "Button1_Click"))
            mostra(93115, "EC-15-02", segunda)
            Assert.Empty(Clica(f, "Button1_Click"))
            mostra(93114, "EC-14-01", primeira)
            Assert.Empty(Clica(f, "Button2_Click"))
            mostra(93115, "EC-15-02", segunda)
            ' Trace of the clicks: back gives 93115, back again 93114, forward 93115, and back
            ' once more 93114. The entrada read next is therefore the first receipt.
            Assert.Empty(Clica(f, "Button1_Click"))
            Dim entrada = CInt(Ctl(f, "LabelRstNumEntrada").Text)

            ' Posted with its checklist: the checklist keeps the receipt's supplier.
            Clica(f, "Button7_Click", Function(d) DialogResult.Yes)
            ' The success text must be among the messages, and the checklist row must carry
            ' supplier 93114 of the receipt on screen.
            Assert.Contains(Clica(f, "Button11_Click"), Function(t) t.Contains("Documento inserido com sucesso"))
            Assert.Equal(1, Rst("SELECT * FROM T11_ControlFornecedores WHERE intCodFornecedor = 93114 AND intCodEntrada = @e", "@e", entrada).Rows.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TooLongObservationsSaveNoChecklistAndKeepTheReceipt()
        Sessao.Inicia()
        LigaErp()
        Class_RstGlobais.myEtiApp.Tabelas.Artigos.Update(New Eticadata.ERP.Artigo With {.Codigo = "ECMP7", .Descricao = "Tinta EC7"})
        Dim f = Abre(New FormRst2EntradaForn)
        Try
            Receciona(f, 93116, "EC-16-01")
            Dim entrada = Ctl(f, "LabelRstNumEntrada").Text
            Clica(f, "Button7_Click", Function(d) DialogResult.Yes)
            ' 251 characters is one over the 250 limit that the expected message names.
            Ctl(f, "TextBoxObs").Text = New String("x"c, 251)
            Assert.Contains(Clica(f, "Button11_Click"), Function(t) t.Contains("250 caracteres"))
            ' No checklist row is expected for this supplier, and the screen must still show the
            ' same receipt number.
            Assert.Equal(0, Rst("SELECT * FROM T11_ControlFornecedores WHERE intCodFornecedor = 93116").Rows.Count)
            Assert.Equal(entrada, Ctl(f, "LabelRstNumEntrada").Text)
        Finally
            f.Close()
        End Try
    End Sub

#End Region

#Region "Planning"

    ''' <summary>Fills the order on screen as the planner does: client (Enter), drawing, machine, quantities.</summary>
    Private Shared Sub PreencheOrdem(f As Form, cliente As String, desenho As String, maquina As String, qtd As String)
        Ctl(f, "cbCliente").Text = cliente
        ' Enter on the client box loads that client's name and drawings, so the drawing list can
        ' be filled only after it.
        Assert.Empty(Enter(f, "cbCliente_KeyDown"))
        Dim desenhos = Campo(Of ComboBox)(f, "cbDesenhos")
        ' IndexOf gives -1 for an item not in the list, and SelectedIndex -1 clears the selection.
        ' A missing drawing or machine leaves the field empty rather than throwing.
        desenhos.SelectedIndex = desenhos.Items.IndexOf(desenho)
        Dim maquinas = Campo(Of ComboBox)(f, "cbMaquina")
        maquinas.SelectedIndex = maquinas.Items.IndexOf(maquina)
        ' Pieces per hour is fixed at 100, so the planned time follows from the quantity alone.
        Ctl(f, "txtQtdPecasHoras").Text = "100"
        Ctl(f, "txtQtdPrevista").Text = qtd
    End Sub

    <Fact>
    Public Sub PlannedOrderIsSavedBrowsedAndFinished()
        Sessao.Inicia()
        ' Inserted only when missing, so repeated runs against the same database do not duplicate
        ' the company.
        Rst("INSERT INTO T14_Empresa (StrCharEmp, StrDescricao, bitAtivo) SELECT @e, 'Empresa', 1 WHERE NOT EXISTS (SELECT 1 FROM T14_Empresa WHERE StrCharEmp = @e)",
            "@e", Class_RstGlobais.ScrCharEmp)
        Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, IntQtdCamadas, intTipoMaquina, BitManutencao) VALUES ('Q4', 'EC Maquina Q4', 6, 1, 0)")
        Cliente(93108, "EC Cliente Planeamento")
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, BitEliminado) VALUES ('93108', 'E2693108', 'EC planeado', 0)")
        Dim f = Abre(New FormRst3Planeamento)
        Try
            ' The year is set before a new document is started.
            Ctl(f, "cbAno").Text = Now.Year.ToString
            Clica(f, "tsbNovoDoc_Click")
            Dim primeiro = CInt(Ctl(f, "txtNumero").Text)
            PreencheOrdem(f, "93108", "E2693108", "EC Maquina Q4", "200")
            Assert.Equal("EC Cliente Planeamento", Ctl(f, "txtNomeCliente").Text)
            ' 200 pieces at 100 pieces per hour take 2 hours, so the end is expected 2 hours after
            ' the start.
            Assert.Equal(Campo(Of DateTimePicker)(f, "dtpInicio").Value.AddHours(2), Campo(Of DateTimePicker)(f, "dtpFim").Value)
            Assert.Empty(Clica(f, "tsbGuardarDoc_Click"))
            Dim numero1 = Ctl(f, "txtStrNumero").Text
            Assert.NotEqual("", Ctl(f, "lblHash").Text)

            ' A second order for the same machine takes the next number and the next place in the plan.
            Clica(f, "tsbNovoDoc_Click")
            ' The second new document must take the number after the first one.
            Assert.Equal(primeiro + 1, CInt(Ctl(f, "txtNumero").Text))
            PreencheOrdem(f, "93108", "E2693108", "EC Maquina Q4", "300")
            Assert.Empty(Clica(f, "tsbGuardarDoc_Click"))
            Dim numero2 = Ctl(f, "txtStrNumero").Text
            ' The lines are joined to their headers on all four key columns, year, company,
            ' document type and number, and read in plan order for machine Q4.
            Dim plano = Rst("SELECT c.strNumero, l.intOrdem, c.fltQtdPrevista FROM M01_PLN_OrdensFabrico_Cab c JOIN M01_PLN_OrdensFabrico_Lin l ON l.strAno = c.strAno AND l.chrEmp = c.chrEmp AND l.strDoc = c.strDoc AND l.intNumero = c.intNumero " &
                            "WHERE l.strCodMaquina = 'Q4' ORDER BY l.intOrdem")
            ' Both orders on the same machine must take places 1 and 2 in the order they were
            ' saved.
            Assert.Equal({numero1, numero2}, plano.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("strNumero"))))
            Assert.Equal({1, 2}, plano.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("intOrdem"))))
            Assert.NotNull(Botao(Ctl(f, "flpOrdens"), numero1))
            Assert.NotNull(Botao(Ctl(f, "flpOrdens"), numero2))

            ' Browsing back must reload the first order with its own quantity, 200, not the 300
            ' still on screen.
            Clica(f, "tsbDocAnterior_Click")
            Assert.Equal(numero1, Ctl(f, "txtStrNumero").Text)
            Assert.Equal("200", Ctl(f, "txtQtdPrevista").Text)
            Clica(f, "tsbDocSeguinte_Click")
            Assert.Equal(numero2, Ctl(f, "txtStrNumero").Text)

            ' Finishing asks first; the finished order leaves the machine's plan.
            Assert.Single(Clica(f, "tsbFinalizarOrdem_Click", Function(d) DialogResult.Yes))
            Assert.True(CBool(Rst("SELECT bitConcluido FROM M01_PLN_OrdensFabrico_Cab WHERE strNumero = @n", "@n", numero2).Rows(0)(0)))
            Assert.Null(Botao(Ctl(f, "flpOrdens"), numero2))
            Assert.NotNull(Botao(Ctl(f, "flpOrdens"), numero1))
        Finally
            f.Close()
        End Try
    End Sub

#End Region

#Region "Pieces"

    ''' <summary>Peças: of a drawing's rows for the generic colour 00 and for the chosen colour, the chosen colour's row is loaded.</summary>
    <Fact>
    Public Sub PiecesLoadsTheDrawingRowOfTheChosenColour()
        Sessao.Inicia()
        Rst("INSERT INTO T09_Cores (StrCodCor, StrNomeCor) VALUES ('Z7', 'EC COR 93171')")
        ' The generic row (colour 00) has IntIdArtigoCliente 1 and the Z7 row has 2. The label
        ' shows which of the two was loaded.
        Rst("INSERT INTO T03_Desenhos (StrCodCliente, StrCodDesenho, StrCodArtigoCliente, IntIdArtigoCliente, StrCodCor, StrDescricaoDesenho) VALUES ('93171', 'EC93171', 'ECREF0', 1, '00', 'EC generico')")
        Rst("INSERT INTO T03_Desenhos (StrCodCliente, StrCodDesenho, StrCodArtigoCliente, IntIdArtigoCliente, StrCodCor, StrDescricaoDesenho) VALUES ('93171', 'EC93171', 'ECREF1', 2, 'Z7', 'EC cor Z7')")
        Dim f = Abre(New FormRst3Pecas)
        Try
            Ctl(f, "LabelCodCliente").Text = "93171"
            Ctl(f, "ComboBox_ArtigoCodigo").Text = "EC-ART-93171"
            ' The colour is chosen by its name. The screen must then match it to code Z7.
            Ctl(f, "ComboBoxCorFundo").Text = "EC COR 93171"
            Ctl(f, "ComboBoxCodDesenho").Text = "EC93171"
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "CarregaDesenho")))
            Assert.Equal("EC cor Z7", Ctl(f, "TextBoxDescDesenho").Text)
            ' Expected as drawing code, IntIdArtigoCliente and colour code joined by dots, taken
            ' from the Z7 row.
            Assert.Equal("EC93171.2.Z7", Ctl(f, "LabelRstCodDesenho").Text)
        Finally
            Dialogos.Corre(Sub() f.Close())
        End Try
    End Sub

    ''' <summary>Peças: variant 1 of a drawing's colour is updated; variant 1 of its other colour keeps its colour and fields.</summary>
    <Fact>
    Public Sub PiecesUpdateOfAVariantLeavesTheSameNumberOfAnotherColour()
        Sessao.Inicia()
        For Each cor In {"Z8", "Z9"}
            Rst("INSERT INTO T03_Desenhos (StrCodCliente, StrCodDesenho, StrCodArtigoCliente, IntIdArtigoCliente, StrCodCor, StrDescricaoDesenho) VALUES ('93173', 'EC93173', 'ECREF3', 1, @c, @d)", "@c", cor, "@d", "EC cor " & cor)
        Next
        Dim erro As String = Nothing
        ' Updates variant 1 of colour Z8 only. erro must come back as empty text for a successful
        ' update.
        Call New Obj_Pecas().ActualizaDesenho("93173", "EC93173", "EC cor Z8 nova", "10", "20", 5, "", False, True, 180, 3, 1, "ECREF3", "Z8", "EC93173.1.Z8", erro)
        Assert.Equal("", erro)
        ' Rows are read in colour order and flattened to "colour:description". Z9's row must be
        ' unchanged.
        Dim linhas = Rst("SELECT StrCodCor, StrDescricaoDesenho FROM T03_Desenhos WHERE StrCodDesenho = 'EC93173' ORDER BY StrCodCor").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1))
        Assert.Equal({"Z8:EC cor Z8 nova", "Z9:EC cor Z9"}, linhas)
    End Sub

    ''' <summary>Peças: a save with an oven temperature that is not a number is refused before anything is written; a click on the delete column's header does nothing.</summary>
    <Fact>
    Public Sub PiecesRefusesANonNumericOvenTemperatureAndIgnoresTheDeleteHeader()
        Sessao.Inicia()
        Dim f = Abre(New FormRst3Pecas)
        Try
            Ctl(f, "TextBoxQtdPecasHora").Text = "10"
            Ctl(f, "LabelCodCliente").Text = "93172"
            Ctl(f, "ComboBox_ArtigoCodigo").Text = "EC-ART-93172"
            Ctl(f, "ComboBoxCodDesenho").Text = "EC93172"
            Ctl(f, "TextBoxTempEstufa").Text = "quente"
            Ctl(f, "TextBoxVelocidadeEstufa").Text = "5"
            Ctl(f, "ComboBoxRefCli").Text = "ECREF2"
            ' "quente" is not a number, so the save must stop with exactly one message containing
            ' "Erro ao validar", and no drawing row may be written.
            Assert.Contains("Erro ao validar", Assert.Single(Clica(f, "Button12_Click_1")))
            Assert.Equal(0, Rst("SELECT * FROM T03_Desenhos WHERE StrCodDesenho = 'EC93172'").Rows.Count)
            ' Row index -1 is the header row of a DataGridView. A click there on column 4 must
            ' show nothing.
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "DataGridViewDelTamanhos_CellClick", Nothing, New DataGridViewCellEventArgs(4, -1))))
        Finally
            Dialogos.Corre(Sub() f.Close())
        End Try
    End Sub

    ''' <summary>Peças: "Alterar Peças/Hora" opens and closes the pieces-per-hour box of a locked drawing; an unlocked drawing keeps it open.</summary>
    <Fact>
    Public Sub PiecesPerHourBoxFollowsItsCheckBox()
        Sessao.Inicia()
        Dim f = Abre(New FormRst3Pecas)
        Try
            Dim caixa = Ctl(f, "TextBoxQtdPecasHora")
            Dim alterar = Campo(Of CheckBox)(f, "CheckBox3")
            ' Locking the drawing disables the pieces-per-hour box. The check box then enables and
            ' disables it in turn.
            Chama(f, "BloqueiaDesenho")
            Assert.False(caixa.Enabled)
            alterar.Checked = True
            Assert.True(caixa.Enabled)
            alterar.Checked = False
            Assert.False(caixa.Enabled)
            alterar.Checked = True
            ' Unlocking with the check box still ticked must leave the box enabled.
            Chama(f, "DesbloqueiaDesenho")
            Assert.True(caixa.Enabled)
        Finally
            Dialogos.Corre(Sub() f.Close())
        End Try
    End Sub

#End Region

#Region "Picking for expedition"

    Private Shared Sub SsccProduzido(sscc As String, artigo As String, qtd As Double, carro As String)
        ' The pieces are written with today's end of production and a cart, so the picking screen
        ' can count them as produced.
        Rst("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, [StrPeça], StrTamanho, fltQtdActual, StrCarro, dtmFimProducao, bitEliminado) " &
            "VALUES (@s, @a, 'PEC', 'M', @q, @c, @d, 0)", "@s", sscc, "@a", artigo, "@q", qtd, "@c", carro, "@d", Now)
    End Sub

    <Fact>
    Public Sub ExpeditionPicksAnSsccOfItsClientAndShipsIt()
        Sessao.Inicia()
        Cliente(93109, "EC Cliente Expedicao")
        Rst("INSERT INTO T01_Artigos (StrCodigo, StrDescricao, StrCodCliente) VALUES ('ECART9', 'EC artigo expedido', '93109')")
        Rst("INSERT INTO T01_Artigos (StrCodigo, StrDescricao, StrCodCliente) VALUES ('ECART8', 'EC artigo de outro', '93110')")
        Const sscc1 As String = "356012345679310901", sscc2 As String = "356012345679310902", alheio As String = "356012345679310903"
        SsccProduzido(sscc1, "ECART9", 10, "C9")
        SsccProduzido(sscc2, "ECART9", 5, "C9")
        SsccProduzido(alheio, "ECART8", 7, "C8")
        Dim f = Abre(New Form2Expedicao)
        Try
            CType(Botao(Ctl(f, "FlowLayoutPanelClientes"), "93109"), Button).PerformClick()
            Dim resumo = Campo(Of DataGridView)(f, "DataGridViewResPecasPorExp")
            ' Only the client's own SSCCs are summed: 10 + 5 = 15. The 7 units of the other
            ' client's article are left out.
            Assert.Equal(15.0, CDbl(resumo.Rows(0).Cells("Qtd").Value))
            Assert.NotNull(Botao(Ctl(f, "FlowLayoutPanelCarrosParaExpedir"), "C9"))

            ' Button6 starts a new shipment, numbered "EXP", the current year and a slash.
            Assert.Empty(Clica(f, "Button6_Click"))
            Dim numero = Ctl(f, "TextBoxNumExpedicao").Text
            Assert.StartsWith("EXP" & Now.Year & "/", numero)

            ' A scanned label of another client's SSCC is refused; the client's own is picked.
            Ctl(f, "TextBoxSSCC").Text = "(00)" & alheio
            Assert.Single(Enter(f, "TextBoxSSCC_KeyDown"))
            Ctl(f, "TextBoxSSCC").Text = "(00)" & sscc1
            Assert.Empty(Enter(f, "TextBoxSSCC_KeyDown"))
            ' The picked SSCC becomes one line of this shipment, and the summary drops from 15 to
            ' 15 - 10 = 5.
            Assert.Equal(1, Rst("SELECT COUNT(*) FROM Mov_Expedicao_Lin WHERE strNumExpedicao = @n AND strSSCC = @s", "@n", numero, "@s", sscc1).Rows(0)(0))
            Assert.Equal(5.0, CDbl(resumo.Rows(0).Cells("Qtd").Value))

            Ctl(f, "TextBoxMatricula").Text = "EC-01-EC"
            ' Closing the shipment asks a question, answered Yes, and two texts are expected.
            Dim textos = Clica(f, "Button11_Click", Function(d) DialogResult.Yes)
            Assert.Equal(2, textos.Count)
            Dim cab = Rst("SELECT bitCompleto, strMatricula FROM Mov_Expedicao_Cab WHERE strNumero = @n", "@n", numero).Rows(0)
            Assert.True(CBool(cab("bitCompleto")))
            Assert.Equal("EC-01-EC", cab("strMatricula"))
            ' The shipped SSCC is emptied to 0, the unpicked one keeps its 5, and the shipment
            ' leaves the pending list.
            Assert.Equal(0.0, CDbl(Rst("SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc1).Rows(0)(0)))
            Assert.Equal(5.0, CDbl(Rst("SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc2).Rows(0)(0)))
            Assert.Null(Botao(Ctl(f, "FlowLayoutPanelExpedicoesPendentes"), numero))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>A saved shipment to a workshop, with its SSCC lines, as the confeção shipment screen saves it.</summary>
    Private Shared Sub ExpedicaoConfecao(numero As String, ParamArray ssccs() As String)
        ' Header and lines share the shipment number and workshop code, as the saved shipments the
        ' screen reads back.
        Rst("INSERT INTO Mov_Expedicao_Cab (strNumero, strNumeroOf, strCodConfecao, dtmDataRegisto, bitEliminado) VALUES (@n, 'ECOF1', 'ECCONF', @d, 0)", "@n", numero, "@d", Now)
        For Each s In ssccs
            Rst("INSERT INTO Mov_Expedicao_Lin (strNumExpedicao, strSSCC, strCodArtigo, fltQtd, dtmDataExpedicao, strCodConfecao, bitEliminado) VALUES (@n, @s, 'ECART7', 1, @d, 'ECCONF', 0)",
                "@n", numero, "@s", s, "@d", Now)
        Next
    End Sub

    ''' <summary>Expedição à confeção: with a saved shipment loaded, an SSCC of another saved shipment is scanned and the switch accepted; the sheet then holds that shipment's lines only.</summary>
    <Fact>
    Public Sub ConfectionShipmentSwitchesToTheSavedShipmentOfAScannedSscc()
        Sessao.Inicia()
        ' The screen takes only SSCCs with the company's own prefix.
        Dim prefixo = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor
        Dim a1 = prefixo & "0009320101", b1 = prefixo & "0009320201", b2 = prefixo & "0009320202"
        ExpedicaoConfecao("ECOF1-1", a1)
        ExpedicaoConfecao("ECOF1-2", b1, b2)
        Dim f = Abre(New FormExpedicao)
        Try
            Dim folha = CType(Campo(Of DevExpress.XtraGrid.GridControl)(f, "gcFolhaExpedicao").MainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            ' Reads every data row's SSCC from the grid view and sorts them, so the comparison
            ' does not depend on row order.
            Dim ssccs = Function() Enumerable.Range(0, folha.DataRowCount).Select(Function(h) CStr(folha.GetRowCellValue(h, "col_sscc"))).OrderBy(Function(x) x).ToArray()
            Campo(Of Object)(f, "txtNumExp").EditValue = "ECOF1-1"
            ' Enter on the shipment number loads that saved shipment into the sheet.
            Assert.Empty(Enter(f, "txtNumExp_KeyDown"))
            Assert.Equal({a1}, ssccs())

            Campo(Of Object)(f, "txtSSCC").EditValue = b1
            ' Scanning an SSCC of the other shipment shows one question about it, answered Yes.
            ' The screen then switches to that shipment and shows only its two lines.
            Assert.Contains("SSCC já existe numa expedição", Assert.Single(Enter(f, "txtSSCC_KeyDown", Function(d) DialogResult.Yes)))
            Assert.Equal("ECOF1-2", Campo(Of Object)(f, "txtNumExp").EditValue)
            Assert.Equal({b1, b2}, ssccs())
        Finally
            ' Closing can ask to confirm, answered Yes.
            Dialogos.Corre(Sub() f.Close(), Function(d) DialogResult.Yes)
        End Try
    End Sub

#End Region

#Region "Samples"

    <Fact>
    Public Sub SampleIsPrintedThenDelivered()
        Sessao.Inicia()
        Cliente(93111, "EC Cliente Amostras")
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrDescricaoDesenho, StrCodDesenhoCliente, BitEliminado) VALUES ('93111', 'E2693111', 'EC amostra', 'REF-EC', 0)")
        Dim id = CInt(Rst("SELECT IntIdDesenho FROM T030_DesenhosCab WHERE StrCodDesenho = 'E2693111'").Rows(0)(0))
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, BitVersaoEncomendada) VALUES (@i, 'V', 1, 'EC v1', 0)", "@i", id)
        Rst("INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, BitVersaoEncomendada) VALUES (@i, 'V', 2, 'EC v2', 1)", "@i", id)
        ' The number of files in the label spool folder is counted first, so one printed label
        ' shows as one more file.
        Dim etiquetas = IO.Directory.GetFiles(Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")).Length
        Dim f = Abre(New FormProdAmostras)
        Try
            CType(Botao(Ctl(f, "FlowLayoutPanelClientes"), "93111"), Button).PerformClick()
            Dim desenho = Botao(Ctl(f, "FlowLayoutPanelDesenhosPai"), "E2693111")
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "RespondeBotoesDesenhosPai", desenho, EventArgs.Empty)))
            ' Version 2 is the ordered one (BitVersaoEncomendada = 1), and the screen is expected
            ' to choose it over version 1.
            Assert.Equal("2", Ctl(f, "ComboBoxVersao").Text)
            Assert.Equal("REF-EC", Ctl(f, "TextBoxRefCliente").Text)

            ' Without a quantity nothing is printed.
            Assert.Single(Clica(f, "BtnImprimir_Click"))
            Ctl(f, "TextBoxQtd").Text = "3"
            Assert.Empty(Clica(f, "BtnImprimir_Click"))
            ' The sample line is joined to its header and to the sample's SSCC. The test expects
            ' one line for the client, 3 units and the id of version 2.
            Dim linha = Rst("SELECT l.intIdSSCCAmostra, l.intIdVersao, c.strCodCliente, s.fltQtdActual FROM M17_AmostrasLin l JOIN M16_AmostrasCab c ON c.intId = l.intIdCab " &
                            "JOIN M01_SSCC_Cab s ON s.intIdCabSSCC = l.intIdSSCCAmostra WHERE c.strCodDesenho = 'E2693111'")
            Assert.Equal(1, linha.Rows.Count)
            Assert.Equal("93111", linha.Rows(0)("strCodCliente"))
            Assert.Equal(3.0, CDbl(linha.Rows(0)("fltQtdActual")))
            Assert.Equal(CInt(Rst("SELECT IntIdVersao FROM T031_DesenhosVersoes WHERE IntIdDesenho = @i AND IntNumVersao = 2", "@i", id).Rows(0)(0)), CInt(linha.Rows(0)("intIdVersao")))
            Assert.Equal(etiquetas + 1, IO.Directory.GetFiles(Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")).Length)
            Dim idSscc = CInt(linha.Rows(0)("intIdSSCCAmostra"))

            ' The new sample appears as a lot button tagged with its SSCC id.
            Dim lote = Botao(Ctl(f, "FlowLayoutPanelLotesAmostras"), idSscc)
            Assert.NotNull(lote)
            CType(lote, Button).PerformClick()
            ' The third tab is selected before Button13 is pressed, as on the screen.
            Campo(Of TabControl)(f, "TabControl1").SelectedIndex = 2
            Assert.Empty(Clica(f, "Button13_Click"))
            ' Delivery sets the delivery date and removes the lot button.
            Assert.False(IsDBNull(Rst("SELECT dtmAmostraEntregue FROM M17_AmostrasLin WHERE intIdSSCCAmostra = @i", "@i", idSscc).Rows(0)(0)))
            Assert.Null(Botao(Ctl(f, "FlowLayoutPanelLotesAmostras"), idSscc))
        Finally
            f.Close()
        End Try
    End Sub

#End Region

#Region "Production sheet"

    ''' <summary>
    ''' A stock line added again for a colour and size the sheet already has, with the change of its quantity
    ''' refused, leaves the sheet with its one line.
    ''' </summary>
    <Fact>
    Public Sub ProductionSheetStockLineRefusedForAnExistingColourAndSizeIsNotAddedAgain()
        Sessao.Inicia()
        ' Grid type 1 holds sizes and type 2 colours. Model ECMOD uses colour grid ECCOR, so its
        ' stock grid has a column for size ECM.
        Sql(Erp, "INSERT INTO Tbl_Gce_Grelhas (strCodigo, strDescricao, intTipo) VALUES ('ECTAM', 'EC tamanhos', 1), ('ECCOR', 'EC cores', 2)")
        Sql(Erp, "INSERT INTO Tbl_Gce_GrelhasLinhas (strCodGrelha, strCodigo, strDescricao, intOrdem) VALUES ('ECTAM', 'ECM', 'M', 1), ('ECCOR', 'ECAZ', 'Azul', 1)")
        Rst("INSERT INTO Tbl_Modelo (strCodigo, strGrelhaCor) VALUES ('ECMOD', 'ECCOR')")
        Dim f As FormFolhaProducao = Nothing
        ' Opened inside Dialogos.Corre because loading the sheet can show messages. f is assigned
        ' inside the lambda.
        Assert.Empty(Dialogos.Corre(Sub() f = Abre(New FormFolhaProducao)))
        Try
            ' The model's colour by size grid, with 5 typed in for blue in size M.
            Campo(Of DevExpress.XtraEditors.GridLookUpEdit)(f, "glueLinModelo").EditValue = "ECMOD"
            Dim stock = Campo(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gc_gvArtigosStock")
            ' Row 0 is the model's one colour, blue. The value 5 goes in size column ECM.
            stock.SetRowCellValue(0, "ECM", 5)
            Dim tamanho = stock.Columns("ECM")
            Dim artigo As New Class_ERP.Artigo With {.Codigo = "ECMOD.ECAZ.ECM", .Descricao = "EC modelo azul M"}
            Assert.Empty(Dialogos.Corre(Sub() Chama(f, "addLinhaStock", artigo, 0, tamanho)))
            ' The same colour and size a second time brings a question about changing the
            ' quantity, answered No. Exactly one text is expected.
            Assert.Single(Dialogos.Corre(Sub() Chama(f, "addLinhaStock", artigo, 0, tamanho), Function(d) DialogResult.No))
            ' The production lines table must still hold only the first line.
            Assert.Equal(1, CType(Campo(Of DevExpress.XtraGrid.GridControl)(f, "gcArtigosProducao").DataSource, DataTable).Rows.Count)
        Finally
            ' Closing can ask to confirm, answered Yes.
            Dialogos.Corre(Sub() f.Close(), Function(d) DialogResult.Yes)
        End Try
    End Sub

#End Region

End Class

Imports System.IO

''' <summary>
''' The program's services as its screens use them: saved map views, machine pauses, the label printer,
''' alert mail, workbook import and the scale.
''' </summary>
Public Class ServicosTests

    ' Pumps the screen's messages (timers, background work) until the condition holds or time runs out.
    Private Shared Function Espera(condicao As Func(Of Boolean), Optional segundos As Integer = 20) As Boolean
        ' The condition is checked after each pump, with a 20 ms sleep between checks, so the
        ' default 20 seconds allows roughly a thousand checks. The last call after the loop gives
        ' one more look past the deadline.
        Dim fim = Date.Now.AddSeconds(segundos)
        While Date.Now < fim
            ' DoEvents runs the window messages queued on this thread, such as timer ticks and
            ' posted handlers. Without it, the screens could not advance while the test waits.
            Application.DoEvents()
            If condicao() Then Return True
            Threading.Thread.Sleep(20)
        End While
        Return condicao()
    End Function

    Private Shared Function Tabela(sql As String, ParamArray p() As Object) As DataTable
        Dim dt As New DataTable
        ' SqlDataAdapter opens and closes the connection itself around Fill, so this method has no
        ' explicit Open.
        Using da As New SqlDataAdapter(sql, Class_RstGlobais.conexao)
            For i As Integer = 0 To p.Length - 2 Step 2
                da.SelectCommand.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Uses the same name/value pair convention as Tabela and serves the setup inserts that tests
    ''' later read back.
    ''' </summary>
    Private Shared Sub Executa(sql As String, ParamArray p() As Object)
        Using cn As New SqlConnection(Class_RstGlobais.conexao), cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To p.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
            Next
            ' A command needs an open connection. Using closes the command and connection even
            ' when the statement throws.
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' The folder the settings point into (the attachments folder sits in it).
    Private Shared Function Pasta(nome As String) As String
        ' The trailing slash or backslash is trimmed first so GetDirectoryName returns the parent
        ' of the attachments folder. For example, X:\app\anexos\ gives X:\app, and "mail" gives
        ' X:\app\mail.
        Return Path.Combine(Path.GetDirectoryName(Class_RstGlobais.PathAnexosRoot.TrimEnd("/"c, "\"c)), nome)
    End Function

    ' A screen's control as its designer declares it.
    Private Shared Function Campo(Of T)(f As Object, nome As String) As T
        ' VB compiles WithEvents controls into properties, which is why GetProperty is used.
        ' NonPublic lets Friend members be found.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Return CType(f.GetType.GetProperty(nome, flags).GetValue(f), T)
    End Function

    ' The program's default instance of a screen (My.Forms, internal to the program).
    Private Shared Function Padrao(Of T As Form)() As T
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        ' Forms is read with GetValue(Nothing) because it is a shared property. Its declaring type
        ' is looked up by full name in the assembly that holds the main screen.
        Dim forms = GetType(FormRst0Principal).Assembly.GetType("BeTrace.My.MyProject").GetProperty("Forms", flags).GetValue(Nothing)
        ' The collection has one property per form type, named after the type. Reading it returns
        ' the default instance, creating it on first access, so later reads return the same object
        ' the program uses.
        Return CType(forms.GetType.GetProperty(GetType(T).Name, flags).GetValue(forms), T)
    End Function

    ' What a click, a key or a private step of the screen does, as the control raises it.
    Private Shared Sub Dispara(c As Object, metodo As String, ParamArray args() As Object)
        ' The method is matched by name and by the runtime types of args, so args must not contain
        ' Nothing. A KeyEventArgs, for example, selects OnKeyDown(KeyEventArgs).
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim tipo = c.GetType
        ' When the current type does not declare a matching method, the search moves to its base
        ' type, so methods declared on a base class are still reached.
        While tipo.GetMethod(metodo, flags, Nothing, args.Select(Function(a) a.GetType).ToArray, Nothing) Is Nothing
            tipo = tipo.BaseType
        End While
        ' Invoke runs the method synchronously on the test thread, before Dispara returns.
        tipo.GetMethod(metodo, flags, Nothing, args.Select(Function(a) a.GetType).ToArray, Nothing).Invoke(c, args)
    End Sub

    Private Shared Function NovoSSCC(artigo As String, lote As String, qtd As Double, armazem As String) As String
        Dim id As Integer = 0
        Dim sscc As String = String.Empty
        Dim erro As String = String.Empty
        Dim idLote As Integer = 0
        ' The lot is written first so the SSCC below refers to an existing lot. Both dates passed
        ' are six months after today.
        obj_RstMovLotes.GravaLote(idLote, lote, artigo, Date.Today.AddMonths(6), Date.Today.AddMonths(6))
        Dim m As New obj_RstMovSSCC
        ' The same quantity goes into all three quantity arguments. The function returns whatever
        ' this call leaves in sscc.
        m.NovoSSCC(id, sscc, artigo, "Artigo " & artigo, "", "", Nothing, Nothing, lote, qtd, qtd, qtd, 0, Class_RstGlobais.GlobalUtilizador,
                   "Testes", False, armazem, "", "", "", erro, Nothing, Nothing, Nothing)
        ' A non-empty erro fails the calling test at this point, instead of later through a
        ' missing SSCC.
        Assert.Equal("", erro)
        Return sscc
    End Function

    <Fact>
    Public Sub StockMapIsSavedAsAViewAndShownAgainWithItsRows()
        Sessao.Inicia()
        Dim sscc = NovoSSCC("STM-ART", "STM-L1", 7, "STM")
        ' Registers a map read from the stock SSCC view, so the SSCC created above should appear
        ' among its rows.
        Executa("INSERT INTO Tbl_Mapas (strFamilia, strNome, strView, bitEliminado) VALUES ('ST Stock', 'ST Paletes', 'View_ListaSSCCEmStockTMP', 0)")
        ' INSERT…SELECT links the map, found by name, to the logged-in user's profile so the map
        ' tree offers it. GlobalIdPerfil must already be set by Sessao.Inicia.
        Executa("INSERT INTO Tbl_Mapas_Perfis (intIdMapa, intIdPerfil) SELECT intId, @p FROM Tbl_Mapas WHERE strNome = 'ST Paletes'", "@p", Class_RstGlobais.GlobalIdPerfil)

        Dim f As New FormMapas
        f.Show()
        Dim arvore = Campo(Of DevExpress.XtraTreeList.TreeList)(f, "tlMapas")
        Dim grelha = Campo(Of DevExpress.XtraGrid.GridControl)(f, "gcMapa")
        ' The data source is read on each call because showing a map or view is expected to set a
        ' new DataSource.
        Dim linhas = Function() TryCast(grelha.DataSource, DataTable)
        Dim mostra = Function(n As DevExpress.XtraTreeList.Nodes.TreeListNode)
                         arvore.FocusedNode = n
                         Campo(Of Button)(f, "btnAplicarFiltros").PerformClick()
                         ' Succeeds only when exactly one row has the created SSCC. The code is
                         ' placed inside the filter expression as a quoted literal.
                         Return Espera(Function() linhas() IsNot Nothing AndAlso linhas().Select("strIA_00_SSCC = '" & sscc & "'").Length = 1)
                     End Function
        ' The tree may fill after Show, so the test waits for the map node to appear before using
        ' it.
        Assert.True(Espera(Function() arvore.FindNode(Function(n) CStr(n("col_mapa")) = "ST Paletes") IsNot Nothing))
        Assert.True(mostra(arvore.FindNode(Function(n) CStr(n("col_mapa")) = "ST Paletes")))

        Dim textos = Dialogos.Corre(Sub() Campo(Of Button)(f, "btnGravar").PerformClick(),
                                    Function(d)
                                        ' The lambda receives a dialog opened during the click. It
                                        ' puts the view name into the first GridLookUpEdit, when
                                        ' there is one, and confirms with OK.
                                        Dim nome = d.Controls.OfType(Of DevExpress.XtraEditors.GridLookUpEdit).FirstOrDefault
                                        If nome IsNot Nothing Then nome.EditValue = "ST Vista"
                                        Return DialogResult.OK
                                    End Function)
        Assert.Equal(1, textos.Count)
        ' The view is stored per family, map, view name and user. A count of exactly 1 also rules
        ' out a duplicate save.
        Assert.Equal(1, Tabela("SELECT * FROM Tbl_Mapas_Vistas WHERE strFamilia = 'ST Stock' AND strNomeMapa = 'ST Paletes' AND strNomeVista = 'ST Vista' AND strUser = @u",
                               "@u", Class_RstGlobais.GlobalUtilizador).Rows.Count)

        Dim vista As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Assert.True(Espera(Function()
                               ' Only a level-2 node carrying the view's name counts, so the wait
                               ' lasts until the tree has reloaded with the saved view.
                               vista = arvore.FindNode(Function(n) n.Level = 2 AndAlso CStr(n("col_mapa")) = "ST Vista")
                               Return vista IsNot Nothing
                           End Function))
        ' Clearing the grid means mostra can succeed only if showing the view loads rows again,
        ' not through rows left over from the map.
        grelha.DataSource = Nothing
        Assert.True(mostra(vista))
        f.Close()
    End Sub

    <Fact>
    Public Sub MachinePauseNeedsANoteThenStartsAndFinishes()
        Sessao.Inicia()
        ' The machine's code, STP1, is also the Tag of the button the pause screen shows for it.
        Executa("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, intTipoMaquina, BitManutencao) VALUES ('STP1', 'ST Prensa', 1, 0)")
        ' The table is queried again on every call, so each assertion sees the effect of the
        ' latest click.
        Dim pausas = Function() Tabela("SELECT * FROM M04_MaquinaPausas WHERE strCodMaquina = 'STP1'")

        Dim f As New FormRst3PausaMaquinas
        f.Show()
        ' Single requires exactly one button tagged STP1. Picking it is what the next assertion
        ' expects to enable starting.
        Campo(Of FlowLayoutPanel)(f, "FlowLayoutPanelMaq").Controls.OfType(Of Button).Single(Function(b) CStr(b.Tag) = "STP1").PerformClick()
        Dim iniciar = Campo(Of Button)(f, "btnIniciar")
        Dim finalizar = Campo(Of Button)(f, "btnFinalizar")
        Assert.True(iniciar.Enabled)

        ' A note made only of spaces counts as empty: starting is refused with a message and no
        ' pause row is written.
        Campo(Of TextBox)(f, "txtObs").Text = "   "
        Assert.Contains(Dialogos.Corre(Sub() iniciar.PerformClick()), Function(t) t.Contains("preencha as observações"))
        Assert.Equal(0, pausas().Rows.Count)

        Campo(Of TextBox)(f, "txtObs").Text = "Troca de tela"
        ' With a note, starting shows no dialog. It writes one open pause (end time NULL) holding
        ' the note, swaps which button is enabled, and lists one row in the times grid, not
        ' counting the grid's new-row placeholder.
        Assert.Empty(Dialogos.Corre(Sub() iniciar.PerformClick()))
        Assert.Equal(1, pausas().Rows.Count)
        Assert.True(IsDBNull(pausas().Rows(0)("dtmFimPausa")))
        Assert.Equal("Troca de tela", pausas().Rows(0)("strObservacoes"))
        Assert.True(finalizar.Enabled)
        Assert.False(iniciar.Enabled)
        Assert.Equal(1, Campo(Of DataGridView)(f, "dgvTempos").Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

        ' Finishing fills the end time on that same row and restores the original button states.
        Assert.Empty(Dialogos.Corre(Sub() finalizar.PerformClick()))
        Assert.False(IsDBNull(pausas().Rows(0)("dtmFimPausa")))
        Assert.True(iniciar.Enabled)
        Assert.False(finalizar.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub StockLabelReachesThePrinterWithTheSSCCAsItsBarcode()
        Sessao.Inicia()
        Dim sscc = NovoSSCC("STE-ART", "STE-L1", 12, "A1")
        ' Printed labels land as PNG files in the folder this variable names, so the test requires
        ' it to be set.
        Dim pasta = Environment.GetEnvironmentVariable("LABEL_SPOOL_DIR")
        Assert.False(String.IsNullOrEmpty(pasta))
        ' Files already in the folder are recorded first, so only files written by this print
        ' count.
        Dim antes = Directory.GetFiles(pasta, "*.png").ToList

        Dim f As New FormConsultaStock
        f.Show()
        Dim caixa = Campo(Of DevExpress.XtraEditors.TextEdit)(f, "txtSSCC")
        caixa.EditValue = sscc
        ' Enter loads the typed SSCC into the screen. As the annulled-SSCC test shows, printing is
        ' enabled by this step only for a live SSCC.
        Dispara(caixa, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Dim textos = Dialogos.Corre(Sub() Campo(Of Button)(f, "btnImprimir").PerformClick())
        Dim novos As String() = {}
        Assert.True(Espera(Function()
                               novos = Directory.GetFiles(pasta, "*.png").Except(antes).ToArray
                               Return novos.Length > 0
                           End Function), String.Join(" | ", textos))
        f.Close()

        Dim leitor As New ZXing.BarcodeReader
        ' TryHarder and a Code 128-only format list help the reader decode the rendered label.
        leitor.Options.TryHarder = True
        leitor.Options.PossibleFormats = New List(Of ZXing.BarcodeFormat) From {ZXing.BarcodeFormat.CODE_128}
        ' Single requires exactly one new PNG. Using releases the bitmap's file handle.
        Using imagem As New Bitmap(novos.Single)
            Dim lido = leitor.Decode(imagem)
            Assert.NotNull(lido)
            ' ValidaSSCC must turn the decoded barcode text back into the created SSCC for this
            ' comparison to hold.
            Assert.Equal(sscc, Class_RstGlobais.ValidaSSCC(lido.Text))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingAReceivedSSCCMailsTheAlert()
        Sessao.Inicia()
        Dim sscc = NovoSSCC("STA-ART", "STA-L1", 5, "A1")
        ' idCab and num are Object because they are passed to NovoBDMovCab and read back
        ' afterwards. idCab is then passed on as the line's header.
        Dim idCab As Object = 0, num As Object = 0, idLin As Integer = 0
        Dim cab As New Obj_RstMovFornecedorCab
        cab.NovoBDMovCab(idCab, 0, num, "GEF", "STA-1", "Fornecedor STA", Date.Today, Class_RstGlobais.GlobalUtilizador, "", 0)
        Dim lin As New Obj_RstMovLin
        ' Adds a line on that header carrying the SSCC, its lot and quantity 5, so the SSCC is
        ' listed as received.
        lin.GravaBDMovLin(idLin, idCab, 1, 0, "", sscc, "LF", "STA-L1", 0, 5, False, Class_RstGlobais.GlobalUtilizador, "STA-ART", "A1")
        ' Adds a recipient for profile 4. The message checks below expect this address on the
        ' deletion alert.
        Executa("INSERT INTO Tbl_Alertas_Destinatarios (intPerfil, strEmail, strTipo, bitInativo) VALUES (4, 'qualidade@localhost', 'TO', 0)")
        Dim caixa = Pasta("mail")
        ' Messages already in the mail folder are recorded so only new ones are examined.
        Dim antes = Directory.GetFiles(caixa, "*.eml").ToList

        Dim f As New FormRst2EntradaForn
        f.Show()
        ' Opens the newest receipt (the one above) and picks its SSCC from the list of received ones.
        Dialogos.Corre(Sub() Campo(Of Button)(f, "Button2").PerformClick())
        ' Checking the header id label confirms the receipt created above is the one that opened.
        Assert.Equal(CStr(idCab), Campo(Of Label)(f, "LabelRstIdCab").Text)
        Campo(Of FlowLayoutPanel)(f, "FlowLayoutPanelRstSSCCRececionados").Controls.OfType(Of Button).Single(Function(b) b.Text = sscc).PerformClick()
        ' Each dialog raised by deleting is answered Yes, and exactly one dialog is expected.
        Dim textos = Dialogos.Corre(Sub() Campo(Of Button)(f, "Button6").PerformClick(), Function(d) DialogResult.Yes)
        Assert.Single(textos)

        ' The SSCC header row remains after deletion with bitEliminado set.
        Assert.True(CBool(Tabela("SELECT bitEliminado FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @s", "@s", sscc).Rows(0)(0)))
        Assert.Empty(Campo(Of FlowLayoutPanel)(f, "FlowLayoutPanelRstSSCCRececionados").Controls.OfType(Of Button).Where(Function(b) b.Text = sscc))
        Dim mensagens As String() = {}
        Assert.True(Espera(Function()
                               ' Only new messages that contain the SSCC count, so mail left by
                               ' other tests does not match. The wait covers sending that finishes
                               ' after the click returns.
                               mensagens = Directory.GetFiles(caixa, "*.eml").Except(antes).Select(Function(m) File.ReadAllText(m)).Where(Function(m) m.Contains(sscc)).ToArray
                               Return mensagens.Length > 0
                           End Function, 10))
        Assert.Contains("qualidade@localhost", mensagens.Single)
        Assert.Contains("SSCC Eliminado", mensagens.Single)
        f.Close()
    End Sub

    <Fact>
    Public Sub WorkbookImportCreatesAnSSCCPerRow()
        Sessao.Inicia()
        ' The article must exist in the article table so the import accepts it. Its description is
        ' what the last assertion compares against.
        Executa("INSERT INTO Emp_CYDARO.dbo.Tbl_Gce_Artigos (strCodigo, strDescricao, bitInactivo) VALUES ('STX-ART', 'Tinta STX', 0)")
        obj_RstMovLotes.GravaLote(0, "STX-L1", "STX-ART", Date.Today.AddMonths(6), Date.Today.AddMonths(6))
        ' The import writes its log on the user's desktop.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        ' A GUID in the file name keeps runs from colliding in the temp folder.
        Dim livro = Path.Combine(Path.GetTempPath(), "stx-" & Guid.NewGuid.ToString("N") & ".xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook
            Dim ws = wb.Worksheets.Add("Stock")
            ' The first row holds headers for article, quantity, warehouse, location, lot and PCR.
            ' The second row is the only data row, with quantity 25.5 checked after import.
            ws.Cell(1, 1).Value = "Artigo" : ws.Cell(1, 2).Value = "Qtd" : ws.Cell(1, 3).Value = "Armazém"
            ws.Cell(1, 4).Value = "Localização" : ws.Cell(1, 5).Value = "Lote" : ws.Cell(1, 6).Value = "PCR"
            ws.Cell(2, 1).Value = "STX-ART" : ws.Cell(2, 2).Value = 25.5 : ws.Cell(2, 3).Value = "A1"
            ws.Cell(2, 4).Value = "" : ws.Cell(2, 5).Value = "STX-L1" : ws.Cell(2, 6).Value = 1.25
            wb.SaveAs(livro)
        End Using

        Dim f As New FormManutencaoStock
        f.Show()
        Campo(Of DevExpress.XtraEditors.TextEdit)(f, "txtFicheiro").Text = livro
        ' Opening the workbook must show no dialog. The grid then counts one data row, with the
        ' header row not counted.
        Assert.Empty(Dialogos.Corre(Sub() Campo(Of Button)(f, "btnAbrirExcel").PerformClick()))
        Assert.Equal(1, Campo(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "GridView1").DataRowCount)
        ' Every dialog raised by the import is answered No. The texts are printed if the row check
        ' fails.
        Dim textos = Dialogos.Corre(Sub() Campo(Of Button)(f, "btnImportarExcel").PerformClick(), Function(d) DialogResult.No)
        Dim criado = Tabela("SELECT * FROM Mov_SSCC_Cab WHERE strArtigoCodigo = 'STX-ART'")
        Assert.True(criado.Rows.Count = 1, String.Join(" | ", textos))
        Assert.Equal("STX-L1", criado.Rows(0)("strIA_10_Lote"))
        Assert.Equal(25.5, CDbl(criado.Rows(0)("fltQtdActual")))
        ' The description comes from the article table, since the workbook has no description
        ' column.
        Assert.Equal("Tinta STX", criado.Rows(0)("strArtigoDescricao"))
        f.Close()
        File.Delete(livro)
    End Sub

    <Fact>
    Public Sub ScaleWeightShowsInGoodsIn()
        Sessao.Inicia()
        ' The scale reading is taken from this file. The test writes a number as text and expects
        ' PesoBalanca to match it.
        Dim peso = Pasta("peso")
        ' The default instance is used, not a new one, because it is the instance the program's
        ' own code reaches.
        Dim principal = Padrao(Of FormRst0Principal)()
        principal.Show()
        Try
            File.WriteAllText(peso, "12.345")
            ' Items.Find with True also searches nested items. Clicking this button is what starts
            ' the weight reading in this test.
            Dim botao = principal.Controls.OfType(Of ToolStrip).SelectMany(Function(b) b.Items.Find("Botao_Balanca_Off", True)).First
            Assert.Empty(Dialogos.Corre(Sub() botao.PerformClick()))
            ' The reading arrives after the click, so the test polls for up to 10 seconds.
            Assert.True(Espera(Function() principal.PesoBalanca = 12.345, 10))

            Dim f As New Form2Entradas
            f.Show()
            Dispara(Campo(Of Label)(f, "LabelPesoBase"), "OnClick", EventArgs.Empty)
            ' FormatNumber follows the current culture with four decimals, so 12.345 becomes
            ' "12.3450" where the decimal separator is a point.
            Assert.Equal(FormatNumber(12.345, 4), Campo(Of TextBox)(f, "TextBoxPesoBase").Text)
            f.Close()
        Finally
            ' The file is reset and the other scale button clicked so later tests start with
            ' reading stopped and a zero weight.
            File.WriteAllText(peso, "0")
            principal.Controls.OfType(Of ToolStrip).SelectMany(Function(b) b.Items.Find("Botao_Balanca_On", True)).First.PerformClick()
            principal.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MachineTakesOneOpenPauseAtATime()
        Sessao.Inicia()
        Dim p As New Obj_RstPausas
        Dim erro As String = String.Empty, id As Integer = 0
        ' erro receives any message from iniciaPausa and doubles as the assertion's failure text.
        Assert.True(p.iniciaPausa("STP2", Date.Now, "admin", "Limpeza", erro), erro)
        ' A second start on the same machine is refused while a pause is still open, with the
        ' reason written to erro.
        Assert.False(p.iniciaPausa("STP2", Date.Now, "admin", "Outra", erro))
        Assert.Contains("pausa em aberto", erro)
        ' verificaPausaAberta reports the open pause's id through its second argument, which
        ' finalizaPausa then uses.
        Assert.True(p.verificaPausaAberta("STP2", id))
        Assert.True(p.finalizaPausa(id, "admin", erro), erro)
        ' After finishing, no pause is open. A literal 0 is passed because the id is not needed
        ' here.
        Assert.False(p.verificaPausaAberta("STP2", 0))
        ' Finishing an already finished pause fails, and a new pause can start once the earlier
        ' one is closed.
        Assert.False(p.finalizaPausa(id, "admin", erro))
        Assert.True(p.iniciaPausa("STP2", Date.Now, "admin", "Nova", erro), erro)
    End Sub

    <Fact>
    Public Sub StockLookupRefusesUnknownSSCCsAndWillNotReprintAnnulledOnes()
        Sessao.Inicia()
        Dim sscc = NovoSSCC("STE-ART", "STE-L2", 3, "A1")
        Dim m As New obj_RstMovSSCC
        ' The SSCC is annulled before lookup.
        m.eliminaSSCC(sscc, "", "Teste")
        Dim f As New FormConsultaStock
        f.Show()
        Dim caixa = Campo(Of DevExpress.XtraEditors.TextEdit)(f, "txtSSCC")
        Dim imprimir = Campo(Of Button)(f, "btnImprimir")
        caixa.EditValue = sscc
        ' An annulled SSCC loads without any dialog but leaves printing disabled.
        Assert.Empty(Dialogos.Corre(Sub() Dispara(caixa, "OnKeyDown", New KeyEventArgs(Keys.Enter))))
        Assert.False(imprimir.Enabled)

        caixa.EditValue = "399999999999999999"
        ' A code the database does not contain is refused with a message.
        Assert.Contains(Dialogos.Corre(Sub() Dispara(caixa, "OnKeyDown", New KeyEventArgs(Keys.Enter))), Function(t) t.Contains("SSCC não existe"))
        ' The box is cleared after the refusal, so the next scan starts empty.
        Assert.True(String.IsNullOrEmpty(CStr(caixa.EditValue)))
        f.Close()
    End Sub

    <Fact>
    Public Sub AlertMailGoesToTheProfilesActiveRecipientsOnly()
        Sessao.Inicia()
        ' Profile 71 gets one active To recipient, one active Cc recipient and one inactive To
        ' recipient.
        Executa("INSERT INTO Tbl_Alertas_Destinatarios (intPerfil, strEmail, strTipo, bitInativo) VALUES (71, 'para@localhost', 'TO', 0), " &
                "(71, 'copia@localhost', 'CC', 0), (71, 'antigo@localhost', 'TO', 1)")
        Dim caixa = Pasta("mail")
        Dim antes = Directory.GetFiles(caixa, "*.eml").ToList
        Dim erro As String = String.Empty
        ' The send settings are loaded before any recipient list is loaded or any mail is sent.
        Obj_EnviaEmails.CarregaDadosEnvioMails()

        ' CarregaDestinatariosMail fills the shared Mail_To and Mail_CC that EnviarMail receives
        ' next. Profile 72 is given no recipients, so the send is refused through erro.
        Obj_EnviaEmails.CarregaDestinatariosMail(72)
        Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, "", "ST sem destino", "x", "BE TRACE", erro)
        Assert.Contains("Sem destinatários", erro)

        erro = String.Empty
        ' The shared lists keep the last profile loaded, so loading profile 71 must come right
        ' before this send.
        Obj_EnviaEmails.CarregaDestinatariosMail(71)
        Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, "", "ST aviso 71", "Corpo do aviso", "BE TRACE", erro)
        Assert.Equal("", erro)
        Dim mensagem As String = Nothing
        Assert.True(Espera(Function()
                               ' The message is identified by its subject among files written
                               ' since the start of the test.
                               mensagem = Directory.GetFiles(caixa, "*.eml").Except(antes).Select(Function(m) File.ReadAllText(m)).FirstOrDefault(Function(m) m.Contains("ST aviso 71"))
                               Return mensagem IsNot Nothing
                           End Function, 10))
        Assert.Contains("para@localhost", mensagem)
        Assert.Contains("copia@localhost", mensagem)
        ' Inactive recipients are left out of both the To and Cc lists.
        Assert.DoesNotContain("antigo@localhost", mensagem)
        ' The refused send wrote no message file.
        Assert.DoesNotContain(Directory.GetFiles(caixa, "*.eml").Except(antes), Function(m) File.ReadAllText(m).Contains("ST sem destino"))
    End Sub

    <Fact>
    Public Sub WorkbookWithAnUnknownArticleIsNotImported()
        Sessao.Inicia()
        Dim livro = Path.Combine(Path.GetTempPath(), "stx-" & Guid.NewGuid.ToString("N") & ".xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook
            Dim ws = wb.Worksheets.Add("Stock")
            ws.Cell(1, 1).Value = "Artigo"
            ' Only A1 has a header, and the data row names an article not in the article table.
            ws.Cell(2, 1).Value = "STX-NAO" : ws.Cell(2, 2).Value = 3 : ws.Cell(2, 3).Value = "A1"
            ws.Cell(2, 4).Value = "" : ws.Cell(2, 5).Value = "STX-NAO" : ws.Cell(2, 6).Value = 1
            wb.SaveAs(livro)
        End Using

        Dim f As New FormManutencaoStock
        f.Show()
        Campo(Of DevExpress.XtraEditors.TextEdit)(f, "txtFicheiro").Text = livro
        Dialogos.Corre(Sub() Campo(Of Button)(f, "btnAbrirExcel").PerformClick())
        Dim textos = Dialogos.Corre(Sub() Campo(Of Button)(f, "btnImportarExcel").PerformClick(), Function(d) DialogResult.No)
        ' The import is refused with a message asking for the errors to be corrected, and no SSCC
        ' is created.
        Assert.Contains(textos, Function(t) t.Contains("Corrija os erros"))
        Assert.Equal(0, Tabela("SELECT * FROM Mov_SSCC_Cab WHERE strArtigoCodigo = 'STX-NAO'").Rows.Count)
        f.Close()
        File.Delete(livro)
    End Sub

    <Fact>
    Public Sub TrolleyWeightIsTheDropFromTheBaseReading()
        Sessao.Inicia()
        ' A production type marked for weighing makes the piece chosen below use the trolley
        ' weighing path.
        Executa("INSERT INTO T19_TiposProducao (strCodigo, bitNecessitaPesagem) VALUES ('STWPES', 1)")
        Dim peso = Pasta("peso")
        Dim principal = Padrao(Of FormRst0Principal)()
        principal.Show()
        Try
            File.WriteAllText(peso, "50.5")
            principal.Controls.OfType(Of ToolStrip).SelectMany(Function(b) b.Items.Find("Botao_Balanca_Off", True)).First.PerformClick()
            ' The reading must reach 50.5 before the base weight is taken from it.
            Assert.True(Espera(Function() principal.PesoBalanca = 50.5, 10))

            Dim f As New Form2Entradas
            f.Show()
            ' A piece whose production type is weighed, picked as its button in the pieces panel does.
            Dispara(f, "RespondeBotoesPecas", New Button With {.Tag = New Form2Entradas.TagPeca("STW01", "STWPES")}, EventArgs.Empty)
            ' Choosing the trolley and then clicking the base-weight label records 50.5 as the
            ' base.
            Campo(Of Button)(f, "btnCarro").PerformClick()
            Dispara(Campo(Of Label)(f, "LabelPesoBase"), "OnClick", EventArgs.Empty)
            File.WriteAllText(peso, "20.25")
            ' Dropping the reading to 20.25 should show 50.5 − 20.25 = 30.25, compared as
            ' four-decimal text. The field's current text is the failure message.
            Assert.True(Espera(Function() Campo(Of TextBox)(f, "TextBoxPeso").Text = FormatNumber(30.25, 4), 10), Campo(Of TextBox)(f, "TextBoxPeso").Text)
            f.Close()
        Finally
            ' The reading is reset to 0 and stopped even when an assertion fails, so the next test
            ' starts clean.
            File.WriteAllText(peso, "0")
            principal.Controls.OfType(Of ToolStrip).SelectMany(Function(b) b.Items.Find("Botao_Balanca_On", True)).First.PerformClick()
            principal.Close()
        End Try
    End Sub

End Class

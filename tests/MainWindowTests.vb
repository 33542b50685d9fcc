''' <summary>
''' The main window as the start opens it after the login: status, menu rights, the screens its menus and
''' toolbar open, log off and exit, the scale and the touch keyboard.
''' </summary>
Public Class MainWindowTests

    ' The program opens the main window as its default instance (My.Forms, internal to the program).
    Private Shared Function Padrao() As FormRst0Principal
        ' The same flags serve both lookups below: the shared Forms property is read with a
        ' Nothing target, and the per-form property is read on the instance it returns.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Dim forms = GetType(FormRst0Principal).Assembly.GetType("BeTrace.My.MyProject").GetProperty("Forms", flags).GetValue(Nothing)
        ' The My.Forms getter makes a new instance once the previous one is disposed, so after
        ' FechaPrincipal this returns a new window rather than the closed one.
        Return CType(forms.GetType.GetProperty("FormRst0Principal", flags).GetValue(forms), FormRst0Principal)
    End Function

    ' A fresh main window, loaded as after the login.
    Private Shared Function Principal() As FormRst0Principal
        ' Closing first disposes any window left by an earlier test, so the Padrao call below
        ' yields a new window and its Load runs again.
        FechaPrincipal()
        SemErros(Corre(Sub() Padrao.Show()))
        Return Padrao()
    End Function

    ' Runs a screen action answering its dialogs; returns their texts and the exceptions the screens raised
    ' (Windows Forms hands these, e.g. from a Load, to Application.ThreadException).
    Private Shared Function Corre(acao As Action, Optional resposta As Func(Of Form, DialogResult) = Nothing) As List(Of String)
        Dim excecoes As New List(Of String)
        Dim h As Threading.ThreadExceptionEventHandler = Sub(s, e) excecoes.Add(e.Exception.ToString)
        AddHandler Application.ThreadException, h
        Try
            ' Dialogs are answered Yes unless the caller passes a responder; dialog texts come
            ' first in the result, then the exception texts.
            Dim textos = Dialogos.Corre(acao, If(resposta, Function(d) DialogResult.Yes))
            Return textos.Concat(excecoes).ToList
        Finally
            ' Removing the handler in Finally keeps this collector from picking up exceptions
            ' raised later by other actions or tests, even when Dialogos.Corre throws.
            RemoveHandler Application.ThreadException, h
        End Try
    End Function

    ' Clicks a menu item or button of the main window; no dialog may tell of an error.
    Private Shared Sub Clica(f As Form, nome As String)
        SemErros(Corre(Sub() Item(f, nome).PerformClick()))
    End Sub

    Private Shared Sub SemErros(textos As List(Of String))
        ' Only texts that look like errors fail the check, so questions and notices are allowed;
        ' the assertion message lists each error on its own line.
        Dim erros = ErrosEm(textos).ToList
        Assert.True(erros.Count = 0, String.Join(vbLf, erros))
    End Sub

    Private Shared Sub FechaPrincipal()
        ' Children are closed before the main window, and the returned texts are discarded, so
        ' dialogs or exceptions raised while closing do not fail a test.
        Corre(Sub()
                  For Each f As Form In Padrao.MdiChildren
                      f.Close()
                  Next
                  Padrao.Close()
              End Sub)
    End Sub

    Private Shared Function Item(f As Form, nome As String) As ToolStripItem
        ' Only strips docked directly on the form are searched; MenuStrip derives from ToolStrip,
        ' so menus and toolbars are both covered, and submenus are reached through Procura.
        Dim achado = Procura(f.Controls.OfType(Of ToolStrip).SelectMany(Function(b) b.Items.Cast(Of ToolStripItem)), nome)
        If achado Is Nothing Then Throw New ArgumentException(nome)
        Return achado
    End Function

    ''' <summary>
    ''' Depth-first: an item is matched by Name before its drop-down items are searched, so the
    ''' first match in menu order wins; only menu items are descended, and Nothing means no match.
    ''' </summary>
    Private Shared Function Procura(itens As IEnumerable(Of ToolStripItem), nome As String) As ToolStripItem
        For Each i In itens
            If i.Name = nome Then Return i
            Dim menu = TryCast(i, ToolStripMenuItem)
            Dim achado = If(menu Is Nothing, Nothing, Procura(menu.DropDownItems.Cast(Of ToolStripItem), nome))
            If achado IsNot Nothing Then Return achado
        Next
        Return Nothing
    End Function

    Private Shared Function Controlo(Of T As Control)(f As Form, nome As String) As T
        ' Searches the whole control tree and takes the first control with that name; with no
        ' match the empty array gives an IndexOutOfRangeException, and a control of another type
        ' gives an InvalidCastException.
        Return CType(f.Controls.Find(nome, True)(0), T)
    End Function

    Private Shared Function Ultimo(sql As String, ParamArray p() As Object) As DataRow
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, Class_RstGlobais.conexaolog)
            For i As Integer = 0 To p.Length - 2 Step 2
                da.SelectCommand.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
            Next
            da.Fill(dt)
        End Using
        ' Returns the last row, or Nothing for an empty result, so the ORDER BY in each query
        ' decides which row is read.
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(dt.Rows.Count - 1))
    End Function

    Private Shared Function UltimoLog() As Integer
        ' MAX over an empty table gives NULL, which is mapped to 0; tests then read rows with a
        ' larger id to see only what an action wrote.
        Dim r = Ultimo("SELECT MAX(IntT1000Id) FROM USR_RST2_T000_Logs")
        Return If(r Is Nothing OrElse IsDBNull(r(0)), 0, CInt(r(0)))
    End Function

    Private Shared Function ErrosEm(textos As List(Of String)) As IEnumerable(Of String)
        ' Matching is by substring, so any text containing "Erro" counts, as do exception texts,
        ' whose ToString output carries the exception type name.
        Return textos.Where(Function(t) t.Contains("Erro") OrElse t.Contains("Exception") OrElse t.Contains("exception"))
    End Function

    <Fact>
    Public Sub MainWindowShowsTheSessionAndHidesMenusTheProfileMayNotUse()
        Sessao.Inicia()
        Dim acesso As New Class_RstMenus
        ' 9101 is passed both to this access row, with False for Util_Calculadora, and to the
        ' user's Preenche, so that menu must come out unavailable for this user while Util_X64
        ' stays available.
        acesso.Class_Rstmenus(9101, "Util_Calculadora", False, 0)
        acesso.InserirAcessos()
        Dim u As New Class_RstUtilizador
        u.Preenche(0, 9101, 0, "mwt_perfil", "pw", "Operador MWT", "", "", "", "", "", "PT")
        u.Departamentos = New Dictionary(Of Integer, String)
        u.Novo()
        ' Logging in as the new user makes the window show that user's name and rights.
        Sessao.Inicia("mwt_perfil", "pw")
        Program.AbreERP()
        Try
            Dim f = Principal()
            Assert.Equal("Operador MWT", Controlo(Of Label)(f, "LabelRstUtilizador").Text)
            Assert.Equal(Class_RstGlobais.Server, Controlo(Of Label)(f, "LabelRstPrincipalServer").Text)
            Assert.Equal(Class_RstGlobais.BdRst, Controlo(Of Label)(f, "LabelRstPrincipalbd").Text)
            Assert.Equal(Class_RstGlobais.BDados, Controlo(Of Label)(f, "LabelRstPrincipalEmpresa").Text)
            ' The exercise label only has to contain the value, not equal it.
            Assert.Contains(Class_RstGlobais.Exercicio, Controlo(Of Label)(f, "LabelRstPrincipalExercicio").Text)
            Assert.True(Class_RstGlobais.ERPLigado)
            Assert.True(Controlo(Of PictureBox)(f, "PictureBoxSAPLinkON").Visible)
            Assert.False(Controlo(Of PictureBox)(f, "PictureBoxSAPLinkOFF").Visible)
            ' Available is checked, not Visible, because a ToolStripItem reports Visible False
            ' whenever its menu is not shown, while Available reflects the item's own setting.
            Assert.False(Item(f, "Util_Calculadora").Available)
            Assert.True(Item(f, "Util_X64").Available)
        Finally
            FechaPrincipal()
            ' After the login above the session id is the new user's, so it is copied into u
            ' before Remove.
            u.IdUtilizador = Class_RstGlobais.GlobalIDUtilizador
            u.Remove()
            acesso.RemoveAcesso(9101)
        End Try
    End Sub

    <Fact>
    Public Sub EveryMenuItemAndButtonOpensItsScreen()
        Sessao.Inicia()
        ' Each name is a menu item or toolbar button expected to open one MDI child whose Tag
        ' equals the item's Text.
        Dim nomes = {"Adm_Gestao_de_Utilizadores", "Tbl_Art_Pecas", "Tbl_Mapas", "Cons_Mapas", "Mov_Rec_Ent_MatPrima", "Botao_Entradas_For",
            "Mov_Rec_Ent_PecasCliente", "Botao_Entradas_Cli", "CriarDesenhosToolStripMenuItem", "GerirDesenhosToolStripMenuItem",
            "CriarQuadrosToolStripMenuItem", "AtribuirQuadrosToolStripMenuItem", "TintaToolStripMenuItem", "Tbl_Amo_Formulas",
            "AmostrasToolStripMenuItem", "AvaliarVersõesToolStripMenuItem", "ProduçãoAmostrasToolStripMenuItem",
            "AmostrasSublimaçãoToolStripMenuItem", "Mov_Prod_EntEstufa", "Botao_Prod_EntEstufa", "Mov_Prod_SaidaEstufa",
            "Botao_Prod_SaidaEstufa", "ToolStripMenuItem1", "EcrasPlaneamentoToolStripMenuItem", "PausasToolStripMenuItem",
            "ControloQtdsToolStripMenuItem", "ControloDeTintasEmProduçãoToolStripMenuItem", "Botao_Tinta_Producao",
            "LocalizaçãoQuadrosToolStripMenuItem", "Mov_Arm_TransfArmazem", "Botao_Tranf_Armazem", "ManutençãoEtiquetasToolStripMenuItem",
            "Cons_ReimpressaoEtiquetas", "Mov_Exp_Expedicao", "Botao_Picking_Expedicao", "Cons_Cons_ConsultasStock",
            "Botao_Cons_ConsultasStock", "ManutençãoDeStockToolStripMenuItem", "EtiquetagemMPToolStripMenuItem", "Util_X64",
            "EditarGruposPerfisToolStripMenuItem", "Tbl_Art_Artigos"}
        ' Failures are collected rather than asserted at once, so one run reports every item that
        ' fails.
        Dim falhas As New List(Of String)
        Dim f = Principal()
        Try
            For Each nome In nomes
                ' Item is outside the inner Try, so an unknown name throws out of the loop and
                ' ends the test instead of being added to falhas.
                Dim it = Item(f, nome)
                ' The children before the click are copied so the new screen can be found by set
                ' difference.
                Dim antes = f.MdiChildren.ToList
                Try
                    Dim novo As Form = Nothing
                    Dim textos = Corre(Sub()
                                           it.PerformClick()
                                           ' DoEvents runs pending messages so a screen opened
                                           ' from them is in MdiChildren before it is read.
                                           Application.DoEvents()
                                           novo = f.MdiChildren.Except(antes).FirstOrDefault
                                           ' Only a visible new screen is checked; Equals also
                                           ' handles a Tag of Nothing.
                                           If novo IsNot Nothing AndAlso novo.Visible AndAlso Not Equals(novo.Tag, it.Text) Then falhas.Add(nome & ": Tag " & CStr(novo.Tag))
                                       End Sub)
                    ' What a screen asks when it is closed is not the question here.
                    Corre(Sub()
                              For Each c In f.MdiChildren
                                  c.Close()
                              Next
                          End Sub)
                    ' A click that opened no child is a failure; all children were closed just
                    ' above, so the next item starts with none.
                    If novo Is Nothing Then falhas.Add(nome & ": nenhum ecrã aberto")
                    ' Only texts raised by the click are checked, because texts from closing were
                    ' discarded.
                    falhas.AddRange(ErrosEm(textos).Select(Function(t) nome & ": " & t))
                Catch ex As Exception
                    ' Any exception from clicking or closing is recorded under the item's name and
                    ' the loop goes on.
                    falhas.Add(nome & ": " & ex.ToString)
                End Try
            Next
        Finally
            FechaPrincipal()
        End Try
        Assert.True(falhas.Count = 0, String.Join(vbLf, falhas))
    End Sub

    <Fact>
    Public Sub LogOffClosesTheScreensLogsOutAndLogsInAgain()
        Sessao.Inicia()
        Dim f = Principal()
        Try
            ' A screen is opened first so the test can see that log off closes it.
            Clica(f, "Adm_Gestao_de_Utilizadores")
            Assert.NotEmpty(f.MdiChildren)
            ' Log rows written from here on have ids greater than desde.
            Dim desde = UltimoLog()
            Dim textos = Corre(Sub() Item(f, "Adm_LogOff").PerformClick(),
                               Function(d)
                                   If TypeOf d IsNot FormRst1Login Then Return DialogResult.OK
                                   Controlo(Of TextBox)(d, "TextBoxLogin").Text = "admin"
                                   Controlo(Of TextBox)(d, "TextBoxPassword").Text = "admin"
                                   Controlo(Of Button)(d, "ButtonOK").PerformClick()
                                   Return d.DialogResult
                               End Function)
            SemErros(textos)
            Assert.Empty(f.MdiChildren)
            ' Log off closes the children, but the main window stays shown.
            Assert.True(f.Visible)
            ' Ascending order plus Ultimo's last-row rule yields the newest new row, which must be
            ' the login (BitT1000In True).
            Dim login = Ultimo("SELECT * FROM USR_RST2_T000_Logs WHERE IntT1000Id > @d ORDER BY IntT1000Id", "@d", desde)
            Assert.NotNull(login)
            Assert.True(CBool(login("BitT1000In")))
            ' Descending order makes the last row the oldest new one, the logout, whose user must
            ' be the session's.
            Dim logout = Ultimo("SELECT * FROM USR_RST2_T000_Logs WHERE IntT1000Id > @d ORDER BY IntT1000Id DESC", "@d", desde)
            Assert.False(CBool(logout("BitT1000In")))
            Assert.Equal(Class_RstGlobais.GlobalIDUtilizador, CInt(logout("IntT1000IdUtilizador")))

            ' Exit writes the logout row; the window refuses to close so the test process goes on.
            AddHandler f.FormClosing, Sub(s, e) e.Cancel = e.Cancel OrElse e.CloseReason = CloseReason.ApplicationExitCall
            ' The mark is moved so only rows written by Exit are read.
            desde = UltimoLog()
            Clica(f, "Adm_Exit")
            ' Without ORDER BY any new row may be the one read; the test only needs it to be a
            ' logout row.
            Dim saiu = Ultimo("SELECT * FROM USR_RST2_T000_Logs WHERE IntT1000Id > @d", "@d", desde)
            Assert.NotNull(saiu)
            Assert.False(CBool(saiu("BitT1000In")))
        Finally
            FechaPrincipal()
        End Try
    End Sub

    <Fact>
    Public Sub ScaleFramesAreReadAndTheScaleIsReadThroughTheSerialPort()
        Sessao.Inicia()
        Dim f = Principal()
        ' Trailing separators are trimmed so GetDirectoryName gives the parent of the attachments
        ' root, e.g. C:\a\anexos\ gives C:\a\peso.
        Dim peso = IO.Path.Combine(IO.Path.GetDirectoryName(Class_RstGlobais.PathAnexosRoot.TrimEnd("/"c, "\"c)), "peso")
        Try
            ' Per the asserts, US gives an unstable weight and NT a net one, a trailing CR is
            ' accepted, and -0001.250kg reads as -1.25.
            f.LeTrama("US,NT,-0001.250kg" & vbCr)
            Assert.Equal(-1.25, f.PesoBalanca)
            Assert.False(f.PesoEstavel)
            Assert.True(f.PesoNet)
            ' ST gives a stable weight and GS a gross one; LastRecept keeps the raw frame.
            f.LeTrama("ST,GS,+0012.345kg")
            Assert.Equal(12.345, f.PesoBalanca)
            Assert.True(f.PesoEstavel)
            Assert.False(f.PesoNet)
            Assert.Equal("ST,GS,+0012.345kg", f.LastRecept)
            ' A frame that cannot be read leaves the last weight as it was.
            f.LeTrama("lixo")
            Assert.Equal(12.345, f.PesoBalanca)

            ' The test expects this 7.5 to come back as the frame ST,GS,+0007.500kg once reading
            ' is switched on.
            IO.File.WriteAllText(peso, "7.5")
            ' The click must raise no dialog or exception at all, not even a harmless one, and it
            ' must swap in the On button.
            Assert.Empty(Corre(Sub() Item(f, "Botao_Balanca_Off").PerformClick()))
            Assert.True(Item(f, "Botao_Balanca_On").Available)
            ' The weight arrives later, so messages are pumped for up to 10 seconds, polling every
            ' 50 ms.
            Dim fim = Now.AddSeconds(10)
            While f.PesoBalanca <> 7.5 AndAlso Now < fim
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal(7.5, f.PesoBalanca)
            Assert.Equal("ST,GS,+0007.500kg", f.LastRecept)
            Item(f, "Botao_Balanca_On").PerformClick()
            Assert.True(Item(f, "Botao_Balanca_Off").Available)
        Finally
            ' The file is set back to 0 so later readings do not report this test's weight.
            IO.File.WriteAllText(peso, "0")
            FechaPrincipal()
        End Try
    End Sub

    <Fact>
    Public Sub RenomearSeparadorRenamesTheChildScreen()
        Sessao.Inicia()
        Dim f = Principal()
        Try
            Clica(f, "Adm_Gestao_de_Utilizadores")
            Dim filho = f.MdiChildren.Single
            ' The child screen is identified by its GetHashCode, the key RenomearSeparador takes.
            f.RenomearSeparador(filho.GetHashCode, "Separador MWT")
            Assert.Equal("Separador MWT", filho.Text)
        Finally
            FechaPrincipal()
        End Try
    End Sub

    <Fact>
    Public Sub UserScreenAddsChangesAndRemovesAUser()
        Sessao.Inicia()
        Dim f = Principal()
        Try
            Clica(f, "Adm_Gestao_de_Utilizadores")
            Dim ecra = f.MdiChildren.OfType(Of FormRst1Utilizadores).Single
            ' campo finds any control by name; carrega clicks a button and fails on any error
            ' dialog or exception.
            Dim campo = Function(nome As String) Controlo(Of Control)(ecra, nome)
            Dim carrega = Sub(nome As String) SemErros(Corre(Sub() Controlo(Of Button)(ecra, nome).PerformClick()))

            carrega("ButtonNovo")
            campo("TextBoxRstLogin").Text = "mwt_ecra"
            campo("TextBoxRstPassword").Text = "pw1"
            campo("TextBoxRstNomeUtilizador").Text = "Utilizador MWT"
            ' The profile is chosen through the combo's Text.
            campo("ComboBoxRstIDPerfil").Text = "1"
            carrega("ButtonGravar")
            Dim row = Ultimo("SELECT * FROM USR_RST2_T1001Utilizadores WHERE StrT1001Login = @l", "@l", "mwt_ecra")
            Assert.NotNull(row)
            Assert.Equal("Utilizador MWT", row("StrT1001Utilizador"))
            ' After saving, the screen shows the id the database gave the new row.
            Assert.Equal(CStr(row("IntT1001IdUtilizador")), campo("TextBoxRstIDUtilizador").Text)

            campo("TextBoxRstNomeUtilizador").Text = "Utilizador MWT 2"
            carrega("ButtonGravar")
            row = Ultimo("SELECT * FROM USR_RST2_T1001Utilizadores WHERE StrT1001Login = @l", "@l", "mwt_ecra")
            Assert.Equal("Utilizador MWT 2", row("StrT1001Utilizador"))
            ' An empty text means the saved password is accepted for login.
            Assert.Equal("", FormRst1Login.Autentica("mwt_ecra", "pw1"))

            carrega("ButtonEliminar")
            ' Deleting removes the row, so Ultimo returns Nothing.
            Assert.Null(Ultimo("SELECT * FROM USR_RST2_T1001Utilizadores WHERE StrT1001Login = @l", "@l", "mwt_ecra"))
        Finally
            FechaPrincipal()
        End Try
    End Sub

    <Fact>
    Public Sub ProfileScreenSavesTheMenusTheProfileMayUseThenRenamesAndRemovesIt()
        Sessao.Inicia()
        Dim f = Principal()
        Try
            Clica(f, "EditarGruposPerfisToolStripMenuItem")
            Dim ecra = f.MdiChildren.OfType(Of FormRst1Perfis).Single
            Dim menus = Controlo(Of CheckedListBox)(ecra, "CheckedListBoxMenus")
            ' Entries read as "> " plus the menu item's Text once trimmed, so the index is found
            ' by matching that form; -1 means the menu is not listed.
            Dim indice = Function(nome As String) menus.Items.Cast(Of Object).Select(Function(x) CStr(x).Trim).ToList.IndexOf("> " & Item(f, nome).Text)
            Dim carrega = Sub(nome As String) SemErros(Corre(Sub() Controlo(Of Button)(ecra, nome).PerformClick()))
            ' Reads one profile's access flag for one menu; Nothing means there is no row.
            Dim acesso = Function(p As Object, nome As String) Ultimo("SELECT BitT1005Ativo FROM USR_Rst2_T1005MenusAcessos WHERE IntT1005IdPerfil = @p AND IntT1005NomeMenu = @m", "@p", p, "@m", nome)

            carrega("ButtonNovo")
            ' A new profile starts with Util_Calculadora checked.
            Assert.True(menus.GetItemChecked(indice("Util_Calculadora")))
            Controlo(Of TextBox)(ecra, "TextBoxNomePerfil").Text = "Perfil MWT"
            menus.SetItemChecked(indice("Util_Calculadora"), False)
            carrega("ButtonGravar")
            Dim perfil = Ultimo("SELECT * FROM USR_RST2_T1003Perfis WHERE StrT1003NomePerfil = @n", "@n", "Perfil MWT")
            Assert.NotNull(perfil)
            Assert.True(CBool(perfil("BitT1003Activo")))
            Dim id = perfil("IntT1003Idperfil")
            Assert.Equal(CStr(id), Controlo(Of TextBox)(ecra, "TextBoxIdPerfil").Text)
            ' An unchecked menu is stored as an inactive row rather than no row, and an untouched
            ' menu is stored active.
            Assert.False(CBool(acesso(id, "Util_Calculadora")(0)))
            Assert.True(CBool(acesso(id, "Util_X64")(0)))

            Controlo(Of TextBox)(ecra, "TextBoxNomePerfil").Text = "Perfil MWT 2"
            Controlo(Of CheckBox)(ecra, "CheckBoxActivo").Checked = False
            carrega("ButtonGravar")
            perfil = Ultimo("SELECT * FROM USR_RST2_T1003Perfis WHERE IntT1003Idperfil = @p", "@p", id)
            Assert.Equal("Perfil MWT 2", perfil("StrT1003NomePerfil"))
            Assert.False(CBool(perfil("BitT1003Activo")))
            ' Saving keeps exactly one access row for each listed menu.
            Assert.Equal(menus.Items.Count, CInt(Ultimo("SELECT COUNT(*) FROM USR_Rst2_T1005MenusAcessos WHERE IntT1005IdPerfil = @p", "@p", id)(0)))
            ' The list still shows the stored choices after the second save.
            Assert.False(menus.GetItemChecked(indice("Util_Calculadora")))
            Assert.True(menus.GetItemChecked(indice("Util_X64")))

            carrega("ButtonEliminar")
            Assert.Null(Ultimo("SELECT * FROM USR_RST2_T1003Perfis WHERE IntT1003Idperfil = @p", "@p", id))
            ' Deleting the profile also removes its access rows.
            Assert.Null(acesso(id, "Util_X64"))
        Finally
            FechaPrincipal()
        End Try
    End Sub

    <Fact>
    Public Sub TouchButtonsSwitchTheKeyboard()
        Sessao.Inicia()
        ' The flag is set to False first so the Touch_Off click starts from a known state.
        Class_RstGlobais.Teclado = False
        Dim f = Principal()
        Try
            Item(f, "Botao_Touch_Off").PerformClick()
            Assert.True(Class_RstGlobais.Teclado)
            Assert.True(Item(f, "Botao_Toutch_On").Available)
            Item(f, "Botao_Toutch_On").PerformClick()
            Assert.False(Class_RstGlobais.Teclado)
            Assert.True(Item(f, "Botao_Touch_Off").Available)
        Finally
            ' Reset so later tests start with the keyboard off.
            Class_RstGlobais.Teclado = False
            FechaPrincipal()
        End Try
    End Sub

End Class

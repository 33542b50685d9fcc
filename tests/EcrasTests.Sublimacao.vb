''' <summary>
''' Amostras Sublimação: the sample (A) and production (P) versions of a drawing, saved, reopened and
''' changed, and their sheets printed to the preview. Codes start with "ES" (numeric codes with 94).
''' </summary>
Partial Public Class EcrasTests

#Region "Sublimation samples"

    ''' <summary>
    ''' The lists the screen reads (they have no screen of their own), once, and a client with a drawing
    ''' of 2026 that has a quality rule.
    ''' </summary>
    Private Shared Sub DesenhoSublimacao(codigo As Integer, desenho As String)
        ' The shared lists are seeded only while t26_Estados is empty, so the seed runs once per
        ' database however many tests call this. Each test then adds only its own client and
        ' drawing.
        If CInt(Rst("SELECT COUNT(*) FROM t26_Estados").Rows(0)(0)) = 0 Then
            ' Each entry is "table:description". Part 0 of the split names the table and part 1 is
            ' the strdescricao inserted, so "t24_qualidade:Q1" puts Q1 into t24_qualidade. Texts
            ' such as EM CURSO, VERSO and TOTAL are the ones Escolhe later picks.
            For Each l In {"t26_Estados:EM CURSO", "t26_Estados:APROVADO", "T20_TiposSublimado:TOTAL", "t21_TiposLadoSublimar:FRENTE", "t21_TiposLadoSublimar:VERSO",
                           "t23_perfil:P1", "t24_qualidade:Q1", "t25_TiposMPass:4", "T27_TiposCertificacao:OEKO-TEX"}
                Rst("INSERT INTO " & l.Split(":"c)(0) & " (strdescricao) VALUES (@d)", "@d", l.Split(":"c)(1))
            Next
            ' Here the part before the colon is strTipo and the part after is strdescricao.
            ' "Tinta:ES Tinta" gives a consumable of type Tinta described "ES Tinta", the text
            ' later chosen in CbParImpTinta.
            For Each c In {"Tinta:ES Tinta", "Papel Impressao:ES Papel 90g", "Papel Proteção:ES Proteção 30g"}
                Rst("INSERT INTO t22_Consumiveis (strdescricao, strTipo) VALUES (@d, @t)", "@d", c.Split(":"c)(1), "@t", c.Split(":"c)(0))
            Next
            ' The printer is later picked in CbParImpMaquina and the calender in CbParSubMaquina,
            ' each by its description.
            Rst("INSERT INTO T07_Maquinas (StrCodMaquina, StrDescricao, intTipoMaquina) VALUES ('ESI', 'ES Impressora', 5), ('ESC', 'ES Calandra', 6)")
            Rst("INSERT INTO T039_TiposRegrasControloQualidade (strRegra) VALUES ('ES Regra')")
        End If
        Cliente(codigo, "ES Cliente " & codigo)
        ' MAX(intId) points the drawing at the newest quality rule, which exists even when the
        ' seed above was skipped. 'REF-ES' is the client reference that NovaAmostra expects the
        ' screen to show.
        Rst("INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrCodDesenhoCliente, IntIdRegraQualidade, BitEliminado) " &
            "SELECT @c, @d, 'REF-ES', MAX(intId), 0 FROM T039_TiposRegrasControloQualidade", "@c", CStr(codigo), "@d", desenho)
    End Sub

    ''' <summary>A list item chosen by the user: the list has the focus when its selection changes.</summary>
    Private Shared Sub Escolhe(f As Form, lista As String, item As String)
        Dim c = CType(Ctl(f, lista), ComboBox)
        c.Focus()
        c.SelectedItem = item
        ' The assert stops the test here when the list did not take the item, for example a text
        ' that is not among its items.
        Assert.Equal(item, c.Text)
    End Sub

    ''' <summary>The screen opened on the drawing (client, year, drawing), with a new sample version begun.</summary>
    Private Shared Function NovaAmostra(codigo As Integer, desenho As String) As FormSubAmostras
        Dim f = Abre(New FormSubAmostras)
        ' The lists are chosen in the screen's order: client, then year filter, then drawing.
        Escolhe(f, "CbCodCliente", CStr(codigo))
        Escolhe(f, "CbDesAnoFiltro", "2026")
        Escolhe(f, "CbCodDesenho", desenho)
        Assert.Equal("REF-ES", Ctl(f, "TbDesRefCliente").Text)
        ' Starting a sample version asks exactly one question, answered Yes. Assert.Single fails
        ' on no dialog or on a second one.
        Assert.Single(Clica(f, "btnNovaVersaoAmostra_Click", Function(d) DialogResult.Yes))
        ' "A" marks a sample version. A production version shows "P".
        Assert.Equal("A", Ctl(f, "TbInfoTipoVersao").Text)
        ' Every test sets TOTAL, so the saved rows carry strTipoSublimado TOTAL.
        Escolhe(f, "CbInfoTipoSub", "TOTAL")
        Return f
    End Function

    Private Shared Function Versao(id As Object) As DataRow
        ' Rows(0) throws when no version has that id.
        Return Rst("SELECT * FROM M18_SubAmostrasLin WHERE intId = @i", "@i", id).Rows(0)
    End Function

    <Fact>
    Public Sub SublimationSampleAndProductionVersionsAreSavedReopenedAndChanged()
        ' Each test uses its own client and drawing code (94101 to 94104), so its queries by
        ' strCodDesenho never see another test's rows.
        Sessao.Inicia()
        DesenhoSublimacao(94101, "S26-941-00001")
        Dim f = NovaAmostra(94101, "S26-941-00001")
        Try
            Escolhe(f, "CbInfoEstado", "EM CURSO")
            Escolhe(f, "CbLadoSublimar", "VERSO")
            Ctl(f, "TbCotton").Text = "60"
            Ctl(f, "TbPoliester").Text = "40"
            Escolhe(f, "CbParImpMaquina", "ES Impressora")
            Escolhe(f, "CbParImpTinta", "ES Tinta")
            Escolhe(f, "CbParImpPapelImpressao", "ES Papel 90g")
            Escolhe(f, "CbParImpPapelProtecao", "ES Proteção 30g")
            Escolhe(f, "CbParSubMaquina", "ES Calandra")
            ' The comma is the decimal separator the screen reads: "200,5" is stored as 200.5 and
            ' shown back as "200,5".
            Ctl(f, "TbParSubTemperatura").Text = "200,5"
            ' Button7_Click is the save, since the version row exists after it. Assert.Empty
            ' requires that the save opened no dialog.
            Assert.Empty(Clica(f, "Button7_Click"))
            ' Single also proves the save wrote exactly one row for the drawing.
            Dim idA = Rst("SELECT intId FROM M18_SubAmostrasLin WHERE strCodDesenho = 'S26-941-00001'").Rows.Cast(Of DataRow).Single()(0)
            Dim a = Versao(idA)
            Assert.Equal({"A", "TOTAL", "VERSO", "ES Impressora", "ES Tinta", "ES Papel 90g", "ES Proteção 30g", "ES Calandra"},
                         {a("strTipoVersao"), a("strTipoSublimado"), a("strLadoSublimar"), a("strMaquina"), a("strTinta"), a("strPapelImpressao"), a("strPapelProtecao"), a("strMaquinaSub")})
            Assert.Equal(200.5, CDbl(a("fltTemperatura")))
            ' The saving user is recorded from the session's global user id.
            Assert.Equal(CStr(Class_RstGlobais.GlobalIDUtilizador), CStr(a("strUserRegisto")))

            ' Reopened from its button, changed and saved again.
            CType(Botao(Ctl(f, "FlpVersoes"), idA), Button).PerformClick()
            ' Reopening the version from its button refills the controls from the saved row.
            Assert.Equal({"60", "ES Tinta", "ES Proteção 30g", "VERSO", "200,5"},
                         {Ctl(f, "TbCotton").Text, Ctl(f, "CbParImpTinta").Text, Ctl(f, "CbParImpPapelProtecao").Text, Ctl(f, "CbLadoSublimar").Text, Ctl(f, "TbParSubTemperatura").Text})
            Ctl(f, "TbCotton").Text = "55"
            Ctl(f, "TbElastane").Text = "5"
            Escolhe(f, "CbInfoEstado", "APROVADO")
            Assert.Empty(Clica(f, "Button7_Click"))
            a = Versao(idA)
            ' The second save updates the same row (idA) rather than adding one, and keeps the ink
            ' chosen before.
            Assert.Equal({"55", "5", "APROVADO", "ES Tinta"}, {CStr(a("intPercCotton")), CStr(a("intPercElastane")), CStr(a("strEstado")), CStr(a("strTinta"))})

            ' A production version starts from the chosen sample, with its values.
            CType(Botao(Ctl(f, "FlpVersoes"), idA), Button).PerformClick()
            ' The sample was just reopened, so the new production version starts from it.
            Assert.Empty(Clica(f, "btnNovaVersaoProducao_Click"))
            Assert.Equal("P", Ctl(f, "TbInfoTipoVersao").Text)
            Ctl(f, "TbConsSimQtdEnc").Text = "2000"
            Assert.Empty(Clica(f, "Button7_Click"))
            Dim p = Rst("SELECT * FROM M18_SubAmostrasLin WHERE strCodDesenho = 'S26-941-00001' AND strTipoVersao = 'P'").Rows.Cast(Of DataRow).Single()
            ' The production version is numbered 2 after sample 1 and points to the sample through
            ' intIdVersaoPai. It copies the sample's 55% cotton and paper and adds the ordered
            ' quantity.
            Assert.Equal({"2", CStr(idA), "55", "ES Papel 90g", "2000"}, {CStr(p("intNumVersao")), CStr(p("intIdVersaoPai")), CStr(p("intPercCotton")), CStr(p("strPapelImpressao")), CStr(p("fltQtdEncomendada"))})
            CType(Botao(Ctl(f, "FlpVersoes"), p("intId")), Button).PerformClick()
            ' The production version's own button brings back its type, quantity and the printer
            ' inherited from the sample.
            Assert.Equal({"P", "2000", "ES Impressora"}, {Ctl(f, "TbInfoTipoVersao").Text, Ctl(f, "TbConsSimQtdEnc").Text, Ctl(f, "CbParImpMaquina").Text})
        Finally
            ' The screen is closed even when an assert fails, so no form stays open for the later
            ' tests' dialog watcher.
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SublimationVersionWithoutEstadoIsNotSaved()
        Sessao.Inicia()
        DesenhoSublimacao(94102, "S26-941-00002")
        Dim f = NovaAmostra(94102, "S26-941-00002")
        Try
            Assert.Contains("Campo Obrigatório | Campo: Estado", Assert.Single(Clica(f, "Button7_Click")))
            Assert.Equal(0, CInt(Rst("SELECT COUNT(*) FROM M18_SubAmostrasLin WHERE strCodDesenho = 'S26-941-00002'").Rows(0)(0)))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>A print with no version chosen only warns: the sample version begun is not printed.</summary>
    <Fact>
    Public Sub SublimationPrintWithoutAChosenVersionOnlyWarns()
        Sessao.Inicia()
        DesenhoSublimacao(94104, "S26-941-00004")
        Dim f = NovaAmostra(94104, "S26-941-00004")
        Try
            Escolhe(f, "CbInfoEstado", "EM CURSO")
            Dim textos = Clica(f, "BtnImprimir_Click")
            Assert.Contains("Deverá selecionar uma versão para imprimir", Assert.Single(textos))
            ' The warning is the only dialog, and no print preview was opened.
            Assert.Empty(Application.OpenForms.OfType(Of PrintPreviewDialog))
        Finally
            ' Any preview is closed in case an assert failed after one appeared.
            For Each d In Application.OpenForms.OfType(Of PrintPreviewDialog).ToList
                d.Close()
            Next
            f.Close()
        End Try
    End Sub

    ''' <summary>The text of the preview page of the report sheet titled so, then the preview closed.</summary>
    Private Shared Function Previsao(titulo As String) As String
        ' The title tells the sheets apart: "Amostra Sublimação" for a sample, "Produção
        ' Sublimação" for a production version. Single fails when no preview or more than one has
        ' that title.
        Dim dlg = Application.OpenForms.OfType(Of PrintPreviewDialog).Single(Function(d) d.Text = titulo)
        Try
            ' The preview's Tag holds an object whose Describe method, found with the Membros
            ' flags and called with no arguments, returns the page's text.
            Return CStr(dlg.Tag.GetType.GetMethod("Describe", Membros).Invoke(dlg.Tag, Nothing))
        Finally
            ' Closing here leaves the next print's preview as the only one with its title.
            dlg.Close()
        End Try
    End Function

    <Fact>
    Public Sub SublimationVersionsArePrintedOnTheirDefaultSheets()
        Sessao.Inicia()
        DesenhoSublimacao(94103, "S26-941-00003")
        ' The versions are inserted directly, not through the screen: sample 1, then production 2
        ' whose parent is that sample.
        Rst("INSERT INTO M18_SubAmostrasLin (strCodDesenho, strTipoVersao, intNumVersao, bitVersaoBloqueada, strEstado, intPercCotton, strTinta) VALUES ('S26-941-00003', 'A', 1, 0, 'EM CURSO', 70, 'ES Tinta')")
        ' Only the sample exists at this point, so Rows(0) is its id.
        Dim idA = Rst("SELECT intId FROM M18_SubAmostrasLin WHERE strCodDesenho = 'S26-941-00003'").Rows(0)(0)
        Rst("INSERT INTO M18_SubAmostrasLin (strCodDesenho, strTipoVersao, intNumVersao, intIdVersaoPai, bitVersaoBloqueada, strEstado, fltQtdEncomendada) VALUES ('S26-941-00003', 'P', 2, @a, 0, 'APROVADO', 1500)", "@a", idA)
        Dim idP = Rst("SELECT intId FROM M18_SubAmostrasLin WHERE strCodDesenho = 'S26-941-00003' AND strTipoVersao = 'P'").Rows(0)(0)
        Dim f = Abre(New FormSubAmostras)
        Try
            Escolhe(f, "CbCodCliente", "94103")
            Escolhe(f, "CbDesAnoFiltro", "2026")
            Escolhe(f, "CbCodDesenho", "S26-941-00003")
            CType(Botao(Ctl(f, "FlpVersoes"), idA), Button).PerformClick()
            Assert.Empty(Clica(f, "BtnImprimir_Click"))
            Dim folha = Previsao("Amostra Sublimação")
            Assert.Contains("id: " & CStr(idA), folha)
            ' "A - 1" joins strTipoVersao and intNumVersao.
            Assert.Contains("Versão: A - 1", folha)
            Assert.Contains("% Cotton: 70", folha)
            Assert.Contains("Tinta: ES Tinta", folha)

            CType(Botao(Ctl(f, "FlpVersoes"), idP), Button).PerformClick()
            Assert.Empty(Clica(f, "BtnImprimir_Click"))
            folha = Previsao("Produção Sublimação")
            Assert.Contains("Versão: P - 2", folha)
            ' The origin line is built from the parent version, sample A 1.
            Assert.Contains("Versão de origem: A - 1", folha)
            Assert.Contains("Quantidade encomendada: 1500", folha)
        Finally
            f.Close()
        End Try
    End Sub

#End Region

End Class

''' <summary>
''' The program's data classes run their SQL through the SQL Server stand-in.
''' </summary>
Public Class DadosTests

    Private Shared Function LeUtilizador(login As String) As DataRow
        Dim dt As New DataTable
        Using da As New SqlDataAdapter("select * from USR_RST2_T1001Utilizadores where StrT1001Login=@l", Class_RstGlobais.conexaolog)
            da.SelectCommand.Parameters.AddWithValue("@l", login)
            da.Fill(dt)
        End Using
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    <Fact>
    Public Sub UserIsAddedChangedAndRemoved()
        Sessao.Inicia()
        Dim u As New Class_RstUtilizador
        u.Preenche(0, 1, 0, "tdados", "p1", "Teste Dados", "", "", "", "", "", "PT")
        u.Departamentos = New Dictionary(Of Integer, String)
        u.Novo()
        Dim row = LeUtilizador("tdados")
        Assert.NotNull(row)
        Assert.False(CBool(row("Bln1001Administrador")))

        u.IdUtilizador = row("IntT1001IdUtilizador")
        u.Utilizador = "Teste Alterado"
        u.Administrador = True
        u.Altera()
        row = LeUtilizador("tdados")
        Assert.Equal("Teste Alterado", row("StrT1001Utilizador"))
        Assert.True(CBool(row("Bln1001Administrador")))

        u.Remove()
        Assert.Null(LeUtilizador("tdados"))
    End Sub

    <Fact>
    Public Sub WarehouseIsSavedListedAndDuplicateCodeIsRefused()
        Sessao.Inicia()
        Dim a As New Class_RstArmazem With {.codigo = "TDA1", .descricao = "Armazém teste", .rececao = True}
        Assert.True(a.grava(), a.message)
        Assert.NotEqual(0, a.id)
        Assert.Contains(Class_RstArmazem.GetLista(True, False), Function(x) x.codigo = "TDA1")

        Dim b As New Class_RstArmazem With {.codigo = "TDA2", .descricao = "Outro"}
        Assert.True(b.grava(), b.message)
        b.codigo = "TDA1"
        Assert.False(b.grava())
        Assert.StartsWith(Class_RstArmazem.Mensagens.msg_save_duplicated, b.message)
    End Sub

    Private Shared Function Valor(sql As String, ParamArray p() As Object) As Object
        Using cn As New SqlConnection(Class_RstGlobais.conexao), cmd As New SqlCommand(sql, cn)
            For i = 0 To p.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Printing start writes the production record, then marks the SSCC started; an SSCC not in
    ''' stock fails the second step, so the transaction rolls the record back and the job says why.
    ''' </summary>
    <Fact>
    Public Sub PrintingStartOfAnSsccNotInStockLeavesNoProductionRecord()
        Sessao.Inicia()
        Valor("INSERT INTO M04_MovimentosMaquina (StrCodMaquina, StrCodDesenho, DtmInicio) VALUES ('DTM1', 'DTD1', GETDATE())")
        Valor("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, fltQtdActual, bitEliminado) VALUES ('356099000000000092', 'DTART', 10, 0)")
        Dim mov As New Obj_RstMovProducao
        Dim id As Integer = 0
        Dim msg As String = ""

        Assert.Empty(Dialogos.Corre(Sub() mov.InicioProducaoSSCC("DTM1", "DTD1", "356099000000000091", "admin", "Estampagem", id, msg)))
        Assert.Equal("SSCC 356099000000000091 não encontrado.", msg)
        Assert.NotEqual(0, id)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM M03_MovimentosProducao WHERE StrCodMaquina = 'DTM1'")))

        mov.InicioProducaoSSCC("DTM1", "DTD1", "356099000000000092", "admin", "Estampagem", id, msg)
        Assert.Equal("", msg)
        Assert.Equal("356099000000000092", Valor("SELECT StrSSCC FROM M03_MovimentosProducao WHERE StrCodMaquina = 'DTM1' AND intIdMovimentoMaq = @Id", "@Id", id))
        Assert.False(IsDBNull(Valor("SELECT dtmInicioProducao FROM M01_SSCC_Cab WHERE strIA_00_SSCC = '356099000000000092'")))
    End Sub

    ''' <summary>
    ''' A pack header without its team and a pack line without its pack count are refused and not
    ''' written; each complete line of a mixed pack is written and reloads its own row.
    ''' </summary>
    <Fact>
    Public Sub IncompletePackingIsRefusedAndEachLineReloadsItsOwnRow()
        Sessao.Inicia()
        Dim cab As New Class_RstPacking With {.IdDocumento = 9101, .CodCliente = "DPC1", .NomeCliente = "Cliente", .ERPNumeroEncomenda = "DPE1", .CodEquipamento = "DPQ1", .NomeEquipamento = "Equipamento"}
        Assert.False(cab.gravar())
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Mov_Packing_Cab WHERE intIdDocumento = 9101")))

        Dim lin As New Class_RstPacking.Linha With {.CodJogador = "DPJ1", .NomeJogador = "Jogador", .CodFamilia = "DPF1", .DescFamilia = "Família",
            .CodModelo = "DPM1", .NomeModelo = "Modelo", .CodTamanho = "DPT1", .DescTamanho = "Tamanho M", .SSCCMisto = "356099000000009101",
            .SSCCOrigem = "356099000000009102", .IdDocumentoCab = 9101, .QtdSSCCOrigemAplicada = 1}
        Assert.False(lin.gravar())
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Mov_Packing_Lin WHERE strSSCCMisto = '356099000000009101'")))
        lin.QtdSSCCMisto = 1
        Assert.True(lin.gravar(), lin.message)

        Dim ok As New Class_RstPacking.Linha With {.CodJogador = "DPJ2", .NomeJogador = "Outro", .CodFamilia = "DPF1", .DescFamilia = "Família",
            .CodModelo = "DPM1", .NomeModelo = "Modelo", .CodTamanho = "DPT2", .DescTamanho = "Tamanho L", .SSCCMisto = "356099000000009101",
            .SSCCOrigem = "356099000000009103", .IdDocumentoCab = 9101, .QtdSSCCMisto = 1, .QtdSSCCOrigemAplicada = 1}
        Assert.True(ok.gravar(), ok.message)
        Assert.Equal("", ok.message)
        Assert.Equal("Família", ok.DescFamilia)
        Assert.Equal("Tamanho L", ok.DescTamanho)
        Assert.Equal("DPJ2", ok.CodJogador)
    End Sub

    ''' <summary>
    ''' A production order saved a second time takes the new header values, and saving one player's
    ''' line again leaves the other player's line of the same article as it was.
    ''' </summary>
    <Fact>
    Public Sub ProductionOrderSavedAgainUpdatesItsHeaderAndOnlyTheSavedLine()
        Sessao.Inicia()
        Dim ordem As New Class_RstFolhaProducao With {.NumOF = "TDOF1", .CodCliente = "TDC1", .NomeCliente = "Cliente TD"}
        Assert.True(ordem.gravar(), ordem.message)
        Dim linha = Function(jogador As String, qtd As String) New Class_RstFolhaProducao.Linha With {
            .CodArtigo = "TDART1", .CodJogador = jogador, .NomeJogador = "Jogador " & jogador, .Qtd = qtd, .CodModelo = "TDMOD1",
            .NumCab = "TDOF1", .HashCab = ordem.Hash, .CodTamanho = "M", .CodCor = "AZ"}
        For Each jogador In {"TDJ1", "TDJ2"}
            Dim l = linha(jogador, "2")
            Assert.True(l.gravar(), l.message)
        Next

        ordem.NomeCliente = "Cliente TD alterado"
        Assert.True(ordem.gravar(), ordem.message)
        Dim outra = linha("TDJ1", "5")
        Assert.True(outra.gravar(), outra.message)

        Assert.Equal("Cliente TD alterado", Valor("SELECT strNomeCliente FROM Mov_OrdemProducao_Cab WHERE strNumero = 'TDOF1'"))
        Assert.Equal(5, CInt(Valor("SELECT fltQtd FROM Mov_OrdemProducao_Lin WHERE strNumOfCab = 'TDOF1' AND strCodJogador = 'TDJ1'")))
        Assert.Equal(2, CInt(Valor("SELECT fltQtd FROM Mov_OrdemProducao_Lin WHERE strNumOfCab = 'TDOF1' AND strCodJogador = 'TDJ2'")))
    End Sub

    ''' <summary>
    ''' A shipment line saved on a shipment is read back with the line, and the shipment loaded
    ''' again lists it.
    ''' </summary>
    <Fact>
    Public Sub ShipmentLineIsReadBackAndListedWithItsShipment()
        Sessao.Inicia()
        Dim cab As New Class_RstExpedicao With {.Numero = "TDEXP1", .NumeroOf = "TDOF9", .DataExpedicao = Today, .CodConfecao = "TDCF1", .DescConfecao = "Confeção TD"}
        Assert.True(cab.gravar(), cab.message)
        Dim lin As New Class_RstExpedicao.linha With {.NumExpedicao = "TDEXP1", .SSCC = "356099000000000094", .CodArtigo = "TDART2", .CodJogador = "TDJ3",
            .NomeJogador = "Jogador TDJ3", .Tamanho = "L", .Qtd = 3, .DataExpedicao = Today, .CodConfecao = "TDCF1", .DescConfecao = "Confeção TD"}
        Assert.True(lin.gravar(), lin.message)
        Assert.Equal(Today, lin.DataRegisto.Date)

        Dim artigo = Assert.Single(New Class_RstExpedicao("TDEXP1").LstArtigos)
        Assert.Equal("356099000000000094", artigo.SSCC)
        Assert.Equal("TDJ3", artigo.CodJogador)
        Assert.Equal("L", artigo.Tamanho)
        Assert.Equal(3.0, artigo.Qtd)
    End Sub

    ''' <summary>
    ''' An order saved again keeps the completion date and the total it already has, holds each of
    ''' its lines once, and records the user who saved it, not the one who created it.
    ''' </summary>
    <Fact>
    Public Sub OrderSavedAgainKeepsItsCompletionDateAndRecordsWhoChangedIt()
        Sessao.Inicia()
        Dim nova As New FormEncomendas.encomenda("DT", "2026", "DTE")
        nova.Condicao_Pagamento = "1"
        nova.Concluida = True
        nova.UserRegisto = "dtoutro"
        nova.Total_Documento = 120.5D
        nova.Linhas.Add(New FormEncomendas.encomenda.linha With {.Linha = 1, .Posicao = 1, .Artigo_Codigo = "DT-A1", .Quantidade = 2D})
        Assert.True(nova.gravar(False), nova.message)
        Assert.Equal({"DT-A1"}, nova.Linhas.Select(Function(l) l.Artigo_Codigo))
        Dim hash = nova.Hash
        Valor("UPDATE Mov_Encomenda_Cab SET dtmDataConcluida = @d WHERE strHash = @h", "@d", New Date(2020, 1, 2, 10, 0, 0), "@h", hash)

        Dim enc As New FormEncomendas.encomenda("DT", "2026", "DTE", nova.Numero)
        Assert.True(enc.gravar(False), enc.message)
        Assert.Equal(New Date(2020, 1, 2, 10, 0, 0), CDate(Valor("SELECT dtmDataConcluida FROM Mov_Encomenda_Cab WHERE strHash = @h", "@h", hash)))
        Assert.Equal(Class_RstGlobais.GlobalUtilizador, Valor("SELECT strUserAlteracao FROM Mov_Encomenda_Cab WHERE strHash = @h", "@h", hash))
        Assert.Equal(120.5D, CDec(Valor("SELECT fltTotal FROM Mov_Encomenda_Cab WHERE strHash = @h", "@h", hash)))
    End Sub

    ''' <summary>
    ''' A player line of an order with no shirt name loads whole, and a new player name on it is
    ''' saved although article and quantity stay the same, by the order screen and by the order class.
    ''' </summary>
    <Fact>
    Public Sub OrderPlayerLineWithoutShirtNameLoadsAndSavesAnEditedPlayerName()
        Sessao.Inicia()
        Dim hash = Guid.NewGuid.ToString()
        Valor("INSERT INTO Mov_Encomenda_Modelos (strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, strCodArtigo, fltQtd, strNomeJogador, strCodTamanho) " &
              "VALUES ('DT', '2026', 'DTE', 1, 1, @h, 'DT-A1', 2, 'Ana', 'M')", "@h", hash)
        Dim id = CInt(Valor("SELECT intId FROM Mov_Encomenda_Modelos WHERE strHashCab = @h", "@h", hash))

        Dim m As New FormEncomendas.encomenda.modelo(id)
        Assert.Equal("M", m.Tamanho_Codigo)
        m.Jogador_Nome = "Bea"
        m.UserAlteracao = Class_RstGlobais.GlobalUtilizador
        Assert.True(m.gravar())
        Assert.Equal("Bea", Valor("SELECT strNomeJogador FROM Mov_Encomenda_Modelos WHERE intId = @i", "@i", id))
        Assert.Equal("M", Valor("SELECT strCodTamanho FROM Mov_Encomenda_Modelos WHERE intId = @i", "@i", id))

        Dim r As New Class_RstEncomenda.modelo(id)
        r.Jogador_Nome = "Rui"
        Assert.True(r.gravar())
        Assert.Equal("Rui", Valor("SELECT strNomeJogador FROM Mov_Encomenda_Modelos WHERE intId = @i", "@i", id))
    End Sub

    ''' <summary>
    ''' A kit with two colours of one family keeps both rows: the save lists each once, a reload shows each colour,
    ''' and changing one colour's inactive flag leaves the other colour's row as it was.
    ''' </summary>
    <Fact>
    Public Sub KitWithTwoColoursOfOneFamilyKeepsBothColoursOnSave()
        Sessao.Inicia()
        Dim kit As New Class_RstEquipamento With {.Codigo = "TDQ-1", .Descricao = "Kit teste", .CodEquipa = "TDQ", .UserRegisto = "admin", .UserAlteracao = "admin"}
        For Each cor In {"AZ", "VM"}
            kit.Modelos.Add(New Class_RstEquipamento.Modelo With {.CodFamilia = "TDQF", .CodModelo = "TDQM", .Cor = cor, .Cor_Descricao = "Cor " & cor, .UserRegisto = "admin"})
        Next
        Assert.True(kit.gravar(), kit.message)
        Assert.Equal(2, kit.Modelos.Count)

        Dim lido As New Class_RstEquipamento("TDQ-1")
        Assert.Equal({"AZ", "VM"}, lido.Modelos.Select(Function(m) m.Cor).OrderBy(Function(c) c))
        lido.Modelos.Single(Function(m) m.Cor = "VM").Inativo = True
        lido.UserAlteracao = "admin"
        Assert.True(lido.gravar(), lido.message)
        Dim linhas As New DataTable
        Using da As New SqlDataAdapter("SELECT strCodigoCor, bitInativo, strDescricaoCor FROM Tbl_Equipamento_Familia WHERE strCodEquipamento = 'TDQ-1' ORDER BY strCodigoCor", Class_RstGlobais.conexao)
            da.Fill(linhas)
        End Using
        Assert.Equal({"AZ;False;Cor AZ", "VM;True;Cor VM"}, linhas.Rows.Cast(Of DataRow).Select(Function(r) r(0) & ";" & CBool(r(1)) & ";" & r(2)))
    End Sub

    ''' <summary>
    ''' Orders are numbered per section: the first order of a second section takes number 1, already used in the
    ''' first section, and is stored.
    ''' </summary>
    <Fact>
    Public Sub OrderTakesANumberAnotherSectionAlreadyUses()
        Sessao.Inicia()
        Dim nova = Function(seccao As String) New Class_RstEncomendasLight With {.Seccao = seccao, .Exercicio = "2026", .TipoDoc = "TDE",
            .Numero = Class_RstEncomendasLight.GetNewNumber("TDE", seccao, "2026"), .Cliente_Codigo = "TDC", .Cliente_Nome = "Cliente TDE",
            .Data_Registo = Date.Today, .Data_Prevista_Entrega = Date.Today}
        Assert.True(nova("TDS1").Grava())
        Dim encomenda = nova("TDS2")
        Assert.Equal(1, encomenda.Numero)
        Assert.True(encomenda.Grava())
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Tbl_EncomendasLight WHERE strSeccao = 'TDS2' AND strTipoDoc = 'TDE' AND intNumero = 1")))
    End Sub

    ''' <summary>
    ''' A receipt document saved again takes the new reception date and keeps its registration time.
    ''' </summary>
    <Fact>
    Public Sub ReceiptSavedAgainTakesTheNewReceptionDateAndKeepsItsRegistration()
        Sessao.Inicia()
        Dim doc As New Class_RstDocumentoRececao With {.IdDocumento = 9301, .NumDocumento = "TDR1", .DataRececao = New Date(2026, 3, 2), .Matricula = "TD-01-TD", .TipoDoc = "TDR"}
        Assert.True(doc.gravar(), doc.message)
        Dim registo = Valor("SELECT dtmDataRegisto FROM Mov_Recessao_Confecao_Cab WHERE intIdDocumento = 9301")

        doc.DataRececao = New Date(2026, 3, 5)
        Assert.True(doc.gravar(), doc.message)
        Assert.Equal(New Date(2026, 3, 5), CDate(Valor("SELECT dtmDataRececao FROM Mov_Recessao_Confecao_Cab WHERE intIdDocumento = 9301")))
        Assert.Equal(registo, Valor("SELECT dtmDataRegisto FROM Mov_Recessao_Confecao_Cab WHERE intIdDocumento = 9301"))
    End Sub

    ''' <summary>
    ''' An order loaded by its key and saved again keeps the discount and document totals it has stored.
    ''' </summary>
    <Fact>
    Public Sub OrderLoadedAndSavedAgainKeepsItsStoredTotals()
        Sessao.Inicia()
        Dim nova As New Class_RstEncomenda("TES", "2026", "TET")
        nova.Total_Desconto = 5D
        nova.Total_Documento = 120.5D
        Assert.True(nova.gravar(False), nova.message)

        Dim enc As New Class_RstEncomenda("TES", "2026", "TET", nova.Numero)
        Assert.True(enc.gravar(False), enc.message)
        Assert.Equal(5D, CDec(Valor("SELECT fltTotalDesconto FROM Mov_Encomenda_Cab WHERE strHash = @h", "@h", nova.Hash)))
        Assert.Equal(120.5D, CDec(Valor("SELECT fltTotal FROM Mov_Encomenda_Cab WHERE strHash = @h", "@h", nova.Hash)))
    End Sub

    ''' <summary>
    ''' An order with one line holds that line once after it is saved.
    ''' </summary>
    <Fact>
    Public Sub OrderWithOneLineHoldsItOnceAfterSaving()
        Sessao.Inicia()
        Dim enc As New Class_RstEncomenda("TES", "2026", "TEL")
        enc.Linhas.Add(New Class_RstEncomenda.linha With {.Linha = 1, .Posicao = 1, .Artigo_Codigo = "TE-A1", .Quantidade = 2D})
        Assert.True(enc.gravar(False), enc.message)
        Assert.Equal({"TE-A1"}, enc.Linhas.Select(Function(l) l.Artigo_Codigo))
    End Sub

    ''' <summary>
    ''' Two orders begun as blank ones are both saved, and each holds only its own line.
    ''' </summary>
    <Fact>
    Public Sub TwoBlankOrdersAreSavedEachWithItsOwnLine()
        Sessao.Inicia()
        For Each artigo In {"TE-B1", "TE-B2"}
            Dim enc As New Class_RstEncomenda With {.TipoDoc = "TEH"}
            enc.Linhas.Add(New Class_RstEncomenda.linha With {.Linha = 1, .Posicao = 1, .Artigo_Codigo = artigo, .Quantidade = 1D})
            Assert.True(enc.gravar(False), enc.message)
            Assert.Equal({artigo}, enc.Linhas.Select(Function(l) l.Artigo_Codigo))
        Next
    End Sub

End Class

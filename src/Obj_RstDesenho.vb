Imports System.Data.SqlClient

''' <summary>
''' Designs (artwork) and what hangs from them: the header (T030_DesenhosCab), its versions
''' (T031_DesenhosVersoes), the layers of a version in print order with their screen and
''' technique (T032_DesenhosProcesso), the screen types (T033_TiposQuadros), the ink formulas
''' with their lines (T034_TintasFormulas, T035_TintasFormulasLin) and the fastness tests of the
''' printed pieces (M09_Solidez_Cab, M09_Solidez_Lin).
''' Each method returns "" in its last ByRef argument on success, the error text otherwise.
''' </summary>
Public Class Obj_RstDesenho

    ''' <summary>Runs work in one transaction and turns an exception into the error text.</summary>
    Private Shared Sub Grava(ByRef err As String, work As Action(Of SqlConnection, SqlTransaction))
        ' err is cleared before the work runs, so a caller that reuses the same variable sees an
        ' empty string on success rather than an older message.
        err = String.Empty
        Try
            ' Callers report a not-found case by throwing InvalidOperationException inside work.
            ' Its message reaches err through the Catch below, on the same path as a database
            ' error.
            MovSql.InTransaction(work)
        Catch ex As Exception
            ' Only the message text is kept, and the exception does not reach the caller. Callers
            ' must test err for an empty string to know whether the work succeeded.
            err = ex.Message
        End Try
    End Sub

    ''' <summary>Runs one statement; err says so when it touched no row.</summary>
    Private Shared Sub Altera(ByRef err As String, naoEncontrado As String, sql As String, ParamArray p() As Object)
        ' Cleared first for the same reason as in Grava, so an earlier message cannot survive a
        ' successful call.
        err = String.Empty
        Try
            ' The row count from Exec is the only existence check. An UPDATE whose WHERE matches
            ' nothing gives naoEncontrado. For example, AvaliaVersao with an idVersao that matches
            ' no version sets err to "Versão não encontrada.". An INSERT that adds no row reports
            ' the same way.
            If MovSql.Exec(sql, p) = 0 Then err = naoEncontrado
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

#Region "Design and versions"

    ''' <summary>
    ''' Creates the design header, open and not deleted, and its first version, so that the new
    ''' sample can be evaluated straight away. A sample's first version has the letter A (A1).
    ''' The new design is the principal of its percentage variants (StrDesenhoPai), itself included.
    ''' </summary>
    Public Sub NovoDesenhoCab(codCliente As String, codDesenho As String, refCliente As String, descricao As String, obs As String, user As String,
                              modoRececao As String, localizacao As String, targetIdades As String, responsavelCliente As String, idRegraQualidade As Integer,
                              amostra As Boolean, imagem As String, percentagem As Object, cadernoEncargos As String, marca As String, ByRef err As String)
        ' Both inserts run in one Grava call, so the header and its first version share one
        ' transaction and one error result. Null text arguments are stored as "" through If(x,
        ' "").
        Grava(err, Sub(conn, trans)
                       ' StrDesenhoPai receives the same @Desenho value as StrCodDesenho, which
                       ' makes the design its own principal. BitEliminado and BitFechado start at
                       ' 0.
                       MovSql.ExecOn(conn, trans,
                           "INSERT INTO T030_DesenhosCab (StrCodCliente, StrCodDesenho, StrCodDesenhoCliente, StrDescricaoDesenho, StrObs, StrUserRegisto, DtmDataRegisto, " &
                           "StrModoRececao, StrLocalizacaoEstampado, StrTargetIdades, StrResponsavelCli, IntIdRegraQualidade, bitAmostra, StrImagem, FltPercentagem, " &
                           "StrCodCaderno, StrCodMarca, BitEliminado, BitFechado, StrDesenhoPai) VALUES (@Cliente, @Desenho, @RefCliente, @Descricao, @Obs, @User, GETDATE(), @Modo, @Local, @Idades, " &
                           "@Resp, @Regra, @Amostra, @Imagem, @Perc, @Caderno, @Marca, 0, 0, @Desenho)",
                           "@Cliente", If(codCliente, ""), "@Desenho", If(codDesenho, ""), "@RefCliente", If(refCliente, ""), "@Descricao", If(descricao, ""),
                           "@Obs", If(obs, ""), "@User", If(user, ""), "@Modo", If(modoRececao, ""), "@Local", If(localizacao, ""), "@Idades", If(targetIdades, ""),
                           "@Resp", If(responsavelCliente, ""), "@Regra", idRegraQualidade, "@Amostra", amostra, "@Imagem", If(imagem, ""),
                           "@Perc", MovSql.Num(percentagem), "@Caderno", If(cadernoEncargos, ""), "@Marca", If(marca, ""))
                       ' The header's new id is read back as the highest IntIdDesenho for this
                       ' design code. The query runs on the same connection and transaction, so
                       ' the row just inserted is visible to it.
                       Dim id = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(IntIdDesenho) FROM T030_DesenhosCab WHERE StrCodDesenho = @Desenho", "@Desenho", If(codDesenho, "")))
                       ' The first version is numbered 1. ChrTipo is "A" when amostra is True and
                       ' Nothing otherwise, so a non-sample design gets no letter.
                       MovSql.ExecOn(conn, trans, "INSERT INTO T031_DesenhosVersoes (IntIdDesenho, ChrTipo, IntNumVersao, StrDescritivoVersao, StrObsVersao, StrUserRegisto, DtmDataRegisto) " &
                                     "VALUES (@Id, @Tipo, 1, @Descricao, @Obs, @User, GETDATE())", "@Id", id, "@Tipo", If(amostra, "A", Nothing),
                                     "@Descricao", If(descricao, ""), "@Obs", If(obs, ""), "@User", If(user, ""))
                   End Sub)
    End Sub

    ''' <summary>
    ''' New version numVersao + 1 of design idDesenho, built on version idVersaoBase: the live
    ''' layers of the base are copied into it (BitVersaoDuplicada). It takes the letter of its
    ''' type of change (T038_TiposAlteracoes.ChrTipo).
    ''' </summary>
    Public Sub NovaVersaoDesenho(idVersaoBase As Object, numVersao As Integer, idDesenho As Integer, idTipoAlteracao As Integer, obs As String, descritivo As String,
                                 user As String, altura As Double, largura As Double, razao As String, ByRef ok As String)
        ' The new number is numVersao + 1, so the caller passes the current highest version
        ' number. For example, numVersao 3 creates version 4, whichever version idVersaoBase
        ' points to.
        Grava(ok, Sub(conn, trans)
                      ' The letter is read from the change type inside the same transaction,
                      ' before the version row that stores it is inserted.
                      Dim letra = MovSql.ScalarOn(conn, trans, "SELECT ChrTipo FROM T038_TiposAlteracoes WHERE IntId = @Tipo", "@Tipo", idTipoAlteracao)
                      ' The base version is recorded in IntIdVersaoBase, converted from the Object
                      ' argument with MovSql.Int, so the lineage of each version can be followed
                      ' back.
                      MovSql.ExecOn(conn, trans,
                          "INSERT INTO T031_DesenhosVersoes (IntIdDesenho, IntNumVersao, IntIdTipoAlteracao, ChrTipo, StrObsVersao, StrDescritivoVersao, FltAltura, FltLargura, " &
                          "StrRazao, IntIdVersaoBase, StrUserRegisto, DtmDataRegisto) VALUES (@Des, @Num, @Tipo, @Letra, @Obs, @Descritivo, @Alt, @Larg, @Razao, @Base, @User, GETDATE())",
                          "@Des", idDesenho, "@Num", numVersao + 1, "@Tipo", idTipoAlteracao, "@Letra", letra, "@Obs", If(obs, ""), "@Descritivo", If(descritivo, ""),
                          "@Alt", altura, "@Larg", largura, "@Razao", If(razao, ""), "@Base", MovSql.Int(idVersaoBase), "@User", If(user, ""))
                      ' The new version's id is read back as the highest IntIdVersao of the
                      ' design, within the transaction, so the layer copy below can point at it.
                      Dim nova = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(IntIdVersao) FROM T031_DesenhosVersoes WHERE IntIdDesenho = @Des", "@Des", idDesenho))
                      ' Only layers of the base with BitEliminado IS NULL are copied, so layers
                      ' removed by EliminaCamada are left out. Print order, screen, technique and
                      ' formula carry over. Each copy is flagged BitVersaoDuplicada = 1 and gets
                      ' the new date and user.
                      MovSql.ExecOn(conn, trans,
                          "INSERT INTO T032_DesenhosProcesso (IntIdVersao, StrCamada, IntNumOrdem, StrAngulo, IntNumLinhas, IntIdTpQuadro, FltAlturaQuadro, FltLarguraQuadro, " &
                          "StrObsQuadro, IntTpRegua, IntQtdRecladas, StrCodMaquina, StrPantone, IntIdFormula, BitVersaoDuplicada, DtmDataCamada, StrUserCamada) " &
                          "SELECT @Nova, StrCamada, IntNumOrdem, StrAngulo, IntNumLinhas, IntIdTpQuadro, FltAlturaQuadro, FltLarguraQuadro, StrObsQuadro, IntTpRegua, " &
                          "IntQtdRecladas, StrCodMaquina, StrPantone, IntIdFormula, 1, GETDATE(), @User FROM T032_DesenhosProcesso WHERE IntIdVersao = @Base AND BitEliminado IS NULL",
                          "@Nova", nova, "@User", If(user, ""), "@Base", MovSql.Int(idVersaoBase))
                  End Sub)
    End Sub

    ''' <summary>Approves (1) or rejects (0) the version.</summary>
    Public Sub AvaliaVersao(idVersao As Object, aprovada As Integer, user As String, ByRef ok As String)
        ' aprovada = 1 is a Boolean comparison, so any value other than 1 is stored as a
        ' rejection. For example, aprovada 2 is stored as False. The date and user are overwritten
        ' on every call.
        Altera(ok, "Versão não encontrada.", "UPDATE T031_DesenhosVersoes SET BitVersaoAprovada = @Aprovada, DtmDataAprovada = GETDATE(), StrUserAprovada = @User WHERE IntIdVersao = @Id",
               "@Aprovada", aprovada = 1, "@User", If(user, ""), "@Id", MovSql.Int(idVersao))
    End Sub

    ''' <summary>
    ''' Marks the version as finalized with its date and user. An id that matches no version comes
    ''' back as "Versão não encontrada.".
    ''' </summary>
    Public Sub FinalizaVersao(idVersao As Object, user As String, ByRef err As String)
        Altera(err, "Versão não encontrada.", "UPDATE T031_DesenhosVersoes SET BitVersaoFinalizada = 1, DtmDataFinalizada = GETDATE(), StrUserFinalizada = @User WHERE IntIdVersao = @Id",
               "@User", If(user, ""), "@Id", MovSql.Int(idVersao))
    End Sub

    ''' <summary>The version becomes the one ordered for the design; any other version of it stops being so.</summary>
    Public Sub VersaoEncomendada(idDesenho As Integer, idVersao As Object, user As String, ByRef ok As String)
        ' The design's other versions are cleared first and the chosen version is set afterwards.
        ' Both steps run in one transaction, so a failed second step does not leave the design
        ' with the clear applied and the set missing.
        Grava(ok, Sub(conn, trans)
                      ' Clearing may touch no row, for example for the first version ordered, and
                      ' that is not treated as an error.
                      MovSql.ExecOn(conn, trans, "UPDATE T031_DesenhosVersoes SET BitVersaoEncomendada = 0 WHERE IntIdDesenho = @Des AND IntIdVersao <> @Id",
                                    "@Des", idDesenho, "@Id", MovSql.Int(idVersao))
                      ' The existence check rests on this update's row count. It matches by
                      ' IntIdVersao alone, without the design.
                      If MovSql.ExecOn(conn, trans, "UPDATE T031_DesenhosVersoes SET BitVersaoEncomendada = 1, DtmDataEncomendada = GETDATE(), StrUserEncomendada = @User WHERE IntIdVersao = @Id",
                                       "@User", If(user, ""), "@Id", MovSql.Int(idVersao)) = 0 Then
                          ' The throw reaches the Catch in Grava, so ok receives this message and
                          ' the clearing above is part of the same failed transaction.
                          Throw New InvalidOperationException("Versão não encontrada.")
                      End If
                  End Sub)
    End Sub

    ''' <summary>The version is no longer ordered, and the customer's piece of this design is deactivated.</summary>
    Public Sub DesencomendarVersao(idDesenho As Integer, codCliente As String, codDesenho As String, idVersao As Object, ByRef ok As String)
        ' The version flag and the customer's piece are updated together in one transaction.
        Grava(ok, Sub(conn, trans)
                      ' Both the version id and the design must match, so a version belonging to
                      ' another design is left untouched and reported as not found.
                      If MovSql.ExecOn(conn, trans, "UPDATE T031_DesenhosVersoes SET BitVersaoEncomendada = 0 WHERE IntIdVersao = @Id AND IntIdDesenho = @Des",
                                       "@Id", MovSql.Int(idVersao), "@Des", idDesenho) = 0 Then
                          ' The throw happens before the piece update, so the piece is deactivated
                          ' only when the version was found.
                          Throw New InvalidOperationException("Versão não encontrada.")
                      End If
                      ' The user is taken from Class_RstGlobais.GlobalUtilizador, not from an
                      ' argument. The piece is matched by customer code and design code, and
                      ' finding no piece is not an error.
                      MovSql.ExecOn(conn, trans, "UPDATE T03_Desenhos SET BitActivo = 0, DtmAlteracao = GETDATE(), StrUserAlteracao = @User WHERE StrCodCliente = @Cliente AND StrCodDesenho = @Desenho",
                                    "@User", If(Class_RstGlobais.GlobalUtilizador, ""), "@Cliente", If(codCliente, ""), "@Desenho", If(codDesenho, ""))
                  End Sub)
    End Sub

#End Region

#Region "Layers"

    ''' <summary>
    ''' Adds a layer to version idVersao at print position ordem (a copy made at engraving when
    ''' duplicadaGravura is "True"). The other text arguments are fields the copy leaves empty.
    ''' </summary>
    Public Sub DuplicaCamada(tipo As Integer, idVersao As Integer, camada As String, data As Date, angulo As String, numLinhas As Object, user As String,
                             campo8 As String, campo9 As String, campo10 As String, campo11 As String, campo12 As String, campo13 As String, campo14 As String,
                             campo15 As String, campo16 As String, campo17 As String, ordem As Integer, campo19 As String, campo20 As String, campo21 As String,
                             campo22 As String, campo23 As String, campo24 As String, campo25 As String, campo26 As String, duplicadaGravura As String, ByRef ret As String)
        ' The same user fills both StrUserCamada and StrUserGravura. duplicadaGravura is compared
        ' with "True" ignoring case, so "true" or "TRUE" set the bit, and any other value, Nothing
        ' included, clears it. Layers already at ordem are not shifted.
        Altera(ret, "Camada não criada.",
               "INSERT INTO T032_DesenhosProcesso (IntIdVersao, IntTipoCamada, StrCamada, DtmDataCamada, StrAngulo, IntNumLinhas, StrUserCamada, StrUserGravura, IntNumOrdem, BitCamadaDuplicadaGravura) " &
               "VALUES (@Versao, @Tipo, @Camada, @Data, @Angulo, @Linhas, @User, @User, @Ordem, @Gravura)",
               "@Versao", idVersao, "@Tipo", tipo, "@Camada", If(camada, ""), "@Data", data, "@Angulo", If(angulo, ""), "@Linhas", MovSql.Int(numLinhas),
               "@User", If(user, ""), "@Ordem", ordem, "@Gravura", String.Equals(duplicadaGravura, "True", StringComparison.OrdinalIgnoreCase))
    End Sub

    ''' <summary>Deletes the layer; with quadros its screens (T033_DesenhosQuadros) go too.</summary>
    Public Sub EliminaCamada(idCamada As Object, user As String, quadros As Boolean, ByRef msg As String)
        ' The layer is only marked as deleted, with its date and user. The row stays in place, and
        ' other queries here skip it through BitEliminado IS NULL.
        Grava(msg, Sub(conn, trans)
                       ' The layer must exist before its screens are touched. Otherwise the throw
                       ' aborts the whole transaction.
                       If MovSql.ExecOn(conn, trans, "UPDATE T032_DesenhosProcesso SET BitEliminado = 1, DtmDataEliminado = GETDATE(), StrUserEliminado = @User WHERE IntIdProcesso = @Id",
                                        "@User", If(user, ""), "@Id", MovSql.Int(idCamada)) = 0 Then
                           Throw New InvalidOperationException("Camada não encontrada.")
                       End If
                       ' The screens are marked only on request, so a caller can delete the layer
                       ' and keep its screens.
                       If quadros Then
                           ' Only screens not already deleted are marked, which keeps the date and
                           ' user of an earlier deletion. A layer with no screens is not an error.
                           MovSql.ExecOn(conn, trans, "UPDATE T033_DesenhosQuadros SET BitEliminado = 1, DtmDataEliminado = GETDATE(), StrUserEliminado = @User WHERE IntIdProcesso = @Id AND (BitEliminado IS NULL OR BitEliminado = 0)",
                                         "@User", If(user, ""), "@Id", MovSql.Int(idCamada))
                       End If
                   End Sub)
    End Sub

    ''' <summary>Moves the layer from position ordemAnterior to ordemNova; the layer that held ordemNova takes ordemAnterior.</summary>
    Public Sub AlteraOrdemCamada(idCamada As Object, idVersao As Object, ordemAnterior As Object, ordemNova As Object, ByRef err As String)
        Grava(err, Sub(conn, trans)
                       ' The live layer currently at ordemNova in the same version first takes
                       ' ordemAnterior, excluding the layer being moved. For example, if layer X
                       ' moves from 2 to 4, the layer that was at 4 goes to 2. If nothing sits at
                       ' 4, no swap happens.
                       MovSql.ExecOn(conn, trans, "UPDATE T032_DesenhosProcesso SET IntNumOrdem = @Anterior WHERE IntIdVersao = @Versao AND IntNumOrdem = @Nova AND BitEliminado IS NULL AND IntIdProcesso <> @Id",
                                     "@Anterior", MovSql.Int(ordemAnterior), "@Versao", MovSql.Int(idVersao), "@Nova", MovSql.Int(ordemNova), "@Id", MovSql.Int(idCamada))
                       ' The moved layer then takes ordemNova. Its current position is not checked
                       ' against ordemAnterior, so the caller must pass the position the layer
                       ' really holds for the swap to stay consistent.
                       If MovSql.ExecOn(conn, trans, "UPDATE T032_DesenhosProcesso SET IntNumOrdem = @Nova WHERE IntIdProcesso = @Id",
                                        "@Nova", MovSql.Int(ordemNova), "@Id", MovSql.Int(idCamada)) = 0 Then
                           ' The throw also covers the swap above, because both updates share the
                           ' transaction run by Grava.
                           Throw New InvalidOperationException("Camada não encontrada.")
                       End If
                   End Sub)
    End Sub

    ''' <summary>Technique of the layer: ruler type, number of squeegee strokes and machine.</summary>
    Public Sub EditaTecnica(idCamada As Object, idRegua As Object, user As String, qtdRecladas As Object, maquina As Object, ByRef err As String)
        ' A blank machine code goes through MovSql.NullIfBlank before it is stored. The change is
        ' recorded in the screen's alteration user and date columns.
        Altera(err, "Camada não encontrada.",
               "UPDATE T032_DesenhosProcesso SET IntTpRegua = @Regua, IntQtdRecladas = @Qtd, StrCodMaquina = @Maq, StrUserAlteracaoQuadro = @User, DtmDataAlteracaoQuadro = GETDATE() WHERE IntIdProcesso = @Id",
               "@Regua", MovSql.Int(idRegua), "@Qtd", MovSql.Int(qtdRecladas), "@Maq", MovSql.NullIfBlank(MovSql.Str(maquina)), "@User", If(user, ""), "@Id", MovSql.Int(idCamada))
    End Sub

    ''' <summary>
    ''' Adds a dryer layer to the version at position ordem. EditaQuadrosVersao leaves layers with
    ''' this name out.
    ''' </summary>
    Public Sub AdicionaSecador(idVersao As Object, user As String, ordem As Object, ByRef err As String)
        NovaCamadaTecnica("SECADOR", idVersao, user, ordem, err)
    End Sub

    ''' <summary>
    ''' Adds a glue layer to the version at position ordem. EditaQuadrosVersao also excludes layers
    ''' with this name.
    ''' </summary>
    Public Sub AdicionaCola(idVersao As Object, user As String, ordem As Object, ByRef err As String)
        NovaCamadaTecnica("COLA", idVersao, user, ordem, err)
    End Sub

    ''' <summary>
    ''' A technical layer is inserted with only its version, name, order, date and user, so it has
    ''' no screen, angle or formula. Other layers at the same order are not moved.
    ''' </summary>
    Private Sub NovaCamadaTecnica(camada As String, idVersao As Object, user As String, ordem As Object, ByRef err As String)
        Altera(err, "Camada não criada.", "INSERT INTO T032_DesenhosProcesso (IntIdVersao, StrCamada, IntNumOrdem, DtmDataCamada, StrUserCamada) VALUES (@Versao, @Camada, @Ordem, GETDATE(), @User)",
               "@Versao", MovSql.Int(idVersao), "@Camada", camada, "@Ordem", MovSql.Int(ordem), "@User", If(user, ""))
    End Sub

    ''' <summary>
    ''' Overwrites the angle and line count of one layer. Null angle text is stored as "".
    ''' </summary>
    Public Sub EditaLinhas_Angulo(idCamada As Object, angulo As String, numLinhas As Object, ByRef msg As String)
        Altera(msg, "Camada não encontrada.", "UPDATE T032_DesenhosProcesso SET StrAngulo = @Angulo, IntNumLinhas = @Linhas WHERE IntIdProcesso = @Id",
               "@Angulo", If(angulo, ""), "@Linhas", MovSql.Int(numLinhas), "@Id", MovSql.Int(idCamada))
    End Sub

    ''' <summary>
    ''' Screen of the layer: type, height, width and a note. A value given as the column's own
    ''' name in brackets (for example "[FltAlturaQuadro]") keeps what the layer has.
    ''' </summary>
    Public Sub EditaQuadroCamada(idCamada As Object, idTpQuadro As Object, user As String, altura As Object, largura As Object, obs As String, ByRef msg As String)
        ' campo returns either the bracketed column name or the parameter name for the SQL text.
        ' With the column name, the statement assigns the column to itself and keeps its value.
        ' For example, altura "[FltAlturaQuadro]" gives "FltAlturaQuadro = [FltAlturaQuadro]",
        ' while largura 120 gives "FltLarguraQuadro = @Largura". Only a String exactly equal to
        ' the bracketed name counts.
        Dim campo = Function(coluna As String, valor As Object, param As String) If(TypeOf valor Is String AndAlso CStr(valor) = "[" & coluna & "]", "[" & coluna & "]", param)
        ' Every parameter is passed even when the text does not use it. StrObsQuadro, the user and
        ' the date are overwritten on every call.
        Altera(msg, "Camada não encontrada.",
               "UPDATE T032_DesenhosProcesso SET IntIdTpQuadro = " & campo("IntIdTpQuadro", idTpQuadro, "@Tipo") &
               ", FltAlturaQuadro = " & campo("FltAlturaQuadro", altura, "@Altura") & ", FltLarguraQuadro = " & campo("FltLarguraQuadro", largura, "@Largura") &
               ", StrObsQuadro = @Obs, StrUserAlteracaoQuadro = @User, DtmDataAlteracaoQuadro = GETDATE() WHERE IntIdProcesso = @Id",
               "@Tipo", MovSql.Int(idTpQuadro), "@Altura", MovSql.Num(altura), "@Largura", MovSql.Num(largura), "@Obs", If(obs, ""), "@User", If(user, ""),
               "@Id", MovSql.Int(idCamada))
    End Sub

    ''' <summary>The same screen (type, size, lines and angle) for every ink layer of the version.</summary>
    Public Sub EditaQuadrosVersao(idVersao As Integer, idTpQuadro As Object, user As String, altura As Object, largura As Object, numLinhas As Object, angulo As Object, ByRef err As String)
        ' Only live layers whose name is neither SECADOR nor COLA change. A version whose live
        ' layers are all dryer or glue layers therefore reports "A versão não tem camadas.".
        Altera(err, "A versão não tem camadas.",
               "UPDATE T032_DesenhosProcesso SET IntIdTpQuadro = @Tipo, FltAlturaQuadro = @Altura, FltLarguraQuadro = @Largura, IntNumLinhas = @Linhas, StrAngulo = @Angulo, " &
               "StrUserAlteracaoQuadro = @User, DtmDataAlteracaoQuadro = GETDATE() WHERE IntIdVersao = @Versao AND BitEliminado IS NULL AND StrCamada <> 'SECADOR' AND StrCamada <> 'COLA'",
               "@Tipo", MovSql.Int(idTpQuadro), "@Altura", MovSql.Num(altura), "@Largura", MovSql.Num(largura), "@Linhas", MovSql.Int(numLinhas),
               "@Angulo", MovSql.Str(angulo), "@User", If(user, ""), "@Versao", idVersao)
    End Sub

#End Region

#Region "Screen types"

    ''' <summary>
    ''' A new screen type starts with BitEliminado = 0.
    ''' </summary>
    Public Sub NovoQuadro(codigo As String, descricao As String, numLinhas As Integer, angulo As Integer, ByRef err As String)
        Altera(err, "Quadro não criado.", "INSERT INTO T033_TiposQuadros (StrCodTpQuadro, StrDescTpQuadro, intNumeroLinhas, intAngulo, BitEliminado) VALUES (@Cod, @Desc, @Linhas, @Angulo, 0)",
               "@Cod", If(codigo, ""), "@Desc", If(descricao, ""), "@Linhas", numLinhas, "@Angulo", angulo)
    End Sub

    ''' <summary>
    ''' Rewrites code, description, line count and angle of the screen type. An id that matches
    ''' nothing reports "Quadro não encontrado.".
    ''' </summary>
    Public Sub EditaQuadro(id As Integer, codigo As String, descricao As String, numLinhas As Integer, angulo As Integer, ByRef err As String)
        Altera(err, "Quadro não encontrado.", "UPDATE T033_TiposQuadros SET StrCodTpQuadro = @Cod, StrDescTpQuadro = @Desc, intNumeroLinhas = @Linhas, intAngulo = @Angulo WHERE IntIdTpQuadro = @Id",
               "@Cod", If(codigo, ""), "@Desc", If(descricao, ""), "@Linhas", numLinhas, "@Angulo", angulo, "@Id", id)
    End Sub

    ''' <summary>
    ''' The screen type is only flagged as deleted, so layers that point at its IntIdTpQuadro still
    ''' find the row.
    ''' </summary>
    Public Sub EliminaQuadro(id As Integer, ByRef err As String)
        Altera(err, "Quadro não encontrado.", "UPDATE T033_TiposQuadros SET BitEliminado = 1 WHERE IntIdTpQuadro = @Id", "@Id", id)
    End Sub

#End Region

#Region "Ink formulas"

    ''' <summary>
    ''' New ink formula for a layer. Its bucket is created first (article codArtigo, batch lote
    ''' with expiry validade) unless idSSCC and sscc already name one (a layer with no bucket shown has none); idSSCC and sscc receive the bucket,
    ''' idFormula the formula.
    ''' </summary>
    Public Sub NovaFormulaCab(ByRef idFormula As Object, camada As String, obs As String, obs2 As String, user As String, ByRef idSSCC As Object, ByRef sscc As Object,
                              codArtigo As String, descArtigo As String, tipo As Object, pesoBalde As Object, lote As String, validade As Object, armazem As String, ByRef err As String)
        err = String.Empty
        Try
            ' A new bucket is created unless both an id and a code are given. Either one being
            ' zero or empty is enough to create one.
            Dim id As Integer = MovSql.Int(idSSCC)
            Dim codigo As String = MovSql.Str(sscc)
            If id = 0 OrElse codigo = "" Then
                ' id and codigo are passed to NovoSSCC and then handed back through idSSCC and
                ' sscc. The batch is upper-cased, and the method passes its own err for NovoSSCC
                ' to report through.
                Call New obj_RstMovSSCC().NovoSSCC(id, codigo, codArtigo, descArtigo, "", "", "", "", UCase(lote), 0, 0, 0, pesoBalde, user, "Tintas", False,
                                                   armazem, "", "", "", err, 0, 0, False)
                ' If bucket creation fails, the method stops before the batch and the formula are
                ' written.
                If err <> "" Then Return
                idSSCC = id
                sscc = codigo
            End If
            ' The batch is recorded for the article with validade in both date arguments. This
            ' step runs outside the formula transaction below.
            obj_RstMovLotes.GravaLote(0, UCase(lote), codArtigo, validade, validade)
            Dim novo As Integer = 0
            MovSql.InTransaction(
                Sub(conn, trans)
                    ' When obs2 is present it is appended to obs after a line break. For example,
                    ' obs "A" and obs2 "B" are stored as "A", CRLF, "B". The batch is upper-cased
                    ' here too, matching the bucket.
                    MovSql.ExecOn(conn, trans, "INSERT INTO T034_TintasFormulas (StrCodArtigo, StrDescricao, StrSSCC, StrCamada, StrObs, StrLote, StrUserRegisto, DtmDataRegisto) " &
                                  "VALUES (@Artigo, @Descricao, @SSCC, @Camada, @Obs, @Lote, @User, GETDATE())",
                                  "@Artigo", If(codArtigo, ""), "@Descricao", If(descArtigo, ""), "@SSCC", codigo, "@Camada", If(camada, ""),
                                  "@Obs", If(String.IsNullOrEmpty(obs2), obs, obs & vbCrLf & obs2), "@Lote", UCase(If(lote, "")), "@User", If(user, ""))
                    ' The formula's id is read back as the highest IntIdFormula for the bucket
                    ' code, inside the transaction.
                    novo = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(IntIdFormula) FROM T034_TintasFormulas WHERE StrSSCC = @SSCC", "@SSCC", codigo))
                End Sub)
            ' idFormula changes only after the transaction completes. On an exception it keeps its
            ' value, while idSSCC and sscc may already hold a newly created bucket.
            idFormula = novo
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

    ''' <summary>Component line of the formula: qtd of artigo taken from bucket ssccOrigem in armazem. idLinha receives its id.</summary>
    Public Sub NovaFormulaLin(ByRef idLinha As Integer, idFormula As Object, idTpComponente As Integer, artigo As String, qtd As Object, user As String,
                              armazem As Object, ssccOrigem As String, ByRef err As String)
        ' novo is a local variable because the ByRef idLinha cannot be used inside the lambda
        ' passed to Grava.
        Dim novo As Integer = 0
        Grava(err, Sub(conn, trans)
                       MovSql.ExecOn(conn, trans, "INSERT INTO T035_TintasFormulasLin (IntIdFormula, IntIdTpComponente, StrCodArtigo, FltQtd, StrCodArmazem, StrSSCCOrigem, StrUser, DtmDataRegisto) " &
                                     "VALUES (@Formula, @Tipo, @Artigo, @Qtd, @Armazem, @Origem, @User, GETDATE())",
                                     "@Formula", MovSql.Int(idFormula), "@Tipo", idTpComponente, "@Artigo", If(artigo, ""), "@Qtd", MovSql.Num(qtd),
                                     "@Armazem", MovSql.Str(armazem), "@Origem", If(ssccOrigem, ""), "@User", If(user, ""))
                       ' The new line's id is read back as the highest IntIdLinha of the formula,
                       ' inside the same transaction.
                       novo = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(IntIdLinha) FROM T035_TintasFormulasLin WHERE IntIdFormula = @Formula", "@Formula", MovSql.Int(idFormula)))
                   End Sub)
        ' idLinha changes only on success, so a failed insert leaves the caller's value as it was.
        If err = "" Then idLinha = novo
    End Sub

    ''' <summary>
    ''' Undoes one addition: the bucket line idLinhaSSCC (M02_SSCC_Lin), whose quantity goes back
    ''' to its origin, and the formula line idLinhaFormula.
    ''' </summary>
    Public Sub EliminaLinha(idLinhaSSCC As Integer, idLinhaFormula As Integer, user As String, ByRef err As String)
        Grava(err, Sub(conn, trans)
                       ' Only a bucket line that has not been deleted is read. Calling the method
                       ' twice therefore returns its quantity to the origin only once.
                       Dim r = MovSql.RowOn(conn, trans, "SELECT strM2004SSCCOrigem, fltM2004Quantidade FROM M02_SSCC_Lin WHERE intM2004IdLinSSCC = @Id AND bitM2004Eliminado IS NULL", "@Id", idLinhaSSCC)
                       If r IsNot Nothing Then
                           MovSql.ExecOn(conn, trans, "UPDATE M02_SSCC_Lin SET bitM2004Eliminado = 1, strM2004UserEliminado = @User, dtmM2004DataAlteracao = GETDATE() WHERE intM2004IdLinSSCC = @Id",
                                         "@User", If(user, ""), "@Id", idLinhaSSCC)
                           ' The line's quantity is added back to the origin bucket. For example,
                           ' a line of 2.5 taken from a bucket holding 10 brings it to 12.5.
                           MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET fltQtdActual = fltQtdActual + @Qtd WHERE strIA_00_SSCC = @SSCC",
                                         "@Qtd", MovSql.Num(r("fltM2004Quantidade")), "@SSCC", MovSql.Str(r("strM2004SSCCOrigem")))
                       End If
                       ' The formula line is marked whether or not the bucket line was found.
                       ' Marking no row is not an error.
                       MovSql.ExecOn(conn, trans, "UPDATE T035_TintasFormulasLin SET BitEliminado = 1 WHERE IntIdLinha = @Id", "@Id", idLinhaFormula)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Takes bucket ssccOrigem out of the formula: its formula lines are deleted, qtd receives
    ''' their total, and its lines in the formula's bucket are undone so the paint goes back.
    ''' </summary>
    Public Sub EliminaLinhaFormula(idFormula As Integer, ssccOrigem As String, ByRef qtd As Double, user As String, ByRef msg As String)
        ' These steps run as separate statements, not in one transaction, so an error part-way
        ' keeps the earlier steps.
        msg = String.Empty
        Try
            ' The formula's own bucket code is needed below to undo its lines in obj_RstMovSSCC.
            Dim ssccFormula = MovSql.Str(MovSql.Scalar("SELECT StrSSCC FROM T034_TintasFormulas WHERE IntIdFormula = @Id", "@Id", idFormula))
            ' The total is taken before the lines are marked. For example, live lines of 1.2 and
            ' 0.8 from ssccOrigem give qtd 2.0.
            qtd = MovSql.Num(MovSql.Scalar("SELECT SUM(FltQtd) FROM T035_TintasFormulasLin WHERE IntIdFormula = @Id AND StrSSCCOrigem = @Origem AND BitEliminado IS NULL",
                                           "@Id", idFormula, "@Origem", If(ssccOrigem, "")))
            ' The filter matches the sum above, so the lines marked are the same lines that were
            ' counted.
            MovSql.Exec("UPDATE T035_TintasFormulasLin SET BitEliminado = 1 WHERE IntIdFormula = @Id AND StrSSCCOrigem = @Origem AND BitEliminado IS NULL",
                        "@Id", idFormula, "@Origem", If(ssccOrigem, ""))
            ' Bucket lines are undone only when the formula has a bucket, and msg receives the
            ' result of that call. qtd is already set even if this step fails.
            If ssccFormula <> "" Then Call New obj_RstMovSSCC().EliminaSSCCLin(ssccOrigem, ssccFormula, "", user, 0, msg)
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The formula is only flagged as deleted, so layers that reference its IntIdFormula still
    ''' point at an existing row.
    ''' </summary>
    Public Sub EliminaFormula(idFormula As Object, ByRef err As String)
        Altera(err, "Fórmula não encontrada.", "UPDATE T034_TintasFormulas SET BitEliminado = 1 WHERE IntIdFormula = @Id", "@Id", MovSql.Int(idFormula))
    End Sub

    ''' <summary>The layer takes the formula.</summary>
    Public Sub EditaReceitaCamada(idCamada As Object, idFormula As Object, user As String, ByRef err As String)
        ' Sets the formula of this one layer only. EditaReceitaCamadaFilho spreads it to later
        ' versions.
        Altera(err, "Camada não encontrada.", "UPDATE T032_DesenhosProcesso SET IntIdFormula = @Formula, DtmDataFormula = GETDATE(), StrUserFormula = @User WHERE IntIdProcesso = @Id",
               "@Formula", MovSql.Int(idFormula), "@User", If(user, ""), "@Id", MovSql.Int(idCamada))
    End Sub

    ''' <summary>
    ''' The layers of the same name in the later versions of the design that have no formula yet
    ''' take the formula too.
    ''' </summary>
    Public Sub EditaReceitaCamadaFilho(idCamada As Object, idFormula As Object, user As String, ByRef err As String)
        err = String.Empty
        Try
            ' The layer's name, design and version number are read by joining the layer to its
            ' version. They define which later layers qualify.
            Dim r = MovSql.Row("SELECT p.StrCamada, v.IntIdDesenho, v.IntNumVersao FROM T032_DesenhosProcesso p, T031_DesenhosVersoes v WHERE v.IntIdVersao = p.IntIdVersao AND p.IntIdProcesso = @Id",
                               "@Id", MovSql.Int(idCamada))
            If r Is Nothing Then
                err = "Camada não encontrada."
                Return
            End If
            ' Only live layers with the same name, in versions of the same design with a higher
            ' number and still without a formula, change. The layer idCamada itself is not updated
            ' here, and layers that already have a formula keep it.
            MovSql.Exec("UPDATE T032_DesenhosProcesso SET IntIdFormula = @Formula, DtmDataFormula = GETDATE(), StrUserFormula = @User " &
                        "WHERE IntIdFormula IS NULL AND BitEliminado IS NULL AND StrCamada = @Camada AND IntIdVersao IN " &
                        "(SELECT IntIdVersao FROM T031_DesenhosVersoes WHERE IntIdDesenho = @Des AND IntNumVersao > @Num)",
                        "@Formula", MovSql.Int(idFormula), "@User", If(user, ""), "@Camada", MovSql.Str(r("StrCamada")), "@Des", MovSql.Int(r("IntIdDesenho")), "@Num", MovSql.Int(r("IntNumVersao")))
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

    ''' <summary>Paint in the bucket is now qtd (the scale reading).</summary>
    Public Sub AlteraQtdTinta(sscc As String, qtd As Object, user As String, ByRef err As String)
        ' The bucket quantity is overwritten with no consumption record. Use DesperdicioProdTinta
        ' instead when the difference must be booked.
        Altera(err, "SSCC " & sscc & " não encontrado.", "UPDATE M01_SSCC_Cab SET fltQtdActual = @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
               "@Qtd", MovSql.Num(qtd), "@User", If(user, ""), "@SSCC", If(sscc, ""))
    End Sub

    ''' <summary>
    ''' The bucket weighs less than recorded: the difference is booked as waste
    ''' (M03_TintasProducao_Consumos) and the bucket is set to qtd.
    ''' </summary>
    Public Sub DesperdicioProdTinta(sscc As String, qtd As Double, user As String, ByRef err As String)
        Grava(err, Sub(conn, trans)
                       Dim r = MovSql.RowOn(conn, trans, "SELECT intIdCabSSCC, fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, ""))
                       If r Is Nothing Then Throw New InvalidOperationException("SSCC " & sscc & " não encontrado.")
                       ' The waste is the recorded quantity minus the reading. For example, 5.0
                       ' recorded and 4.2 weighed gives 0.8.
                       Dim desperdicio = MovSql.Num(r("fltQtdActual")) - qtd
                       ' Only a zero difference skips the booking. A reading above the record,
                       ' such as 5.0 against 5.3, books -0.3.
                       If desperdicio <> 0 Then
                           MovSql.ExecOn(conn, trans, "INSERT INTO M03_TintasProducao_Consumos (intIdSSCC_Cab, intIdTipoConsumo, fltQtdConsumo, dtmDataRegisto, strUserRegisto) VALUES (@Id, @Tipo, @Qtd, GETDATE(), @User)",
                                         "@Id", MovSql.Int(r("intIdCabSSCC")), "@Tipo", Class_RstControloTintas.CONST_DESPERDICIOSOBRA, "@Qtd", desperdicio, "@User", If(user, ""))
                       End If
                       ' The bucket is set to the reading in the same transaction as the waste
                       ' row, so the two cannot diverge.
                       MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET fltQtdActual = @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                                     "@Qtd", qtd, "@User", If(user, ""), "@SSCC", If(sscc, ""))
                   End Sub)
    End Sub

    ''' <summary>Screen colour (web code) of the formula's ink.</summary>
    Public Sub AdicionaCor(idFormula As Object, webColor As String, ByRef err As String)
        ' Stores the colour code on the formula. A null code is stored as "".
        Altera(err, "Fórmula não encontrada.", "UPDATE T034_TintasFormulas SET StrWebCode = @Cor WHERE IntIdFormula = @Id", "@Cor", If(webColor, ""), "@Id", MovSql.Int(idFormula))
    End Sub

    ''' <summary>ERP production document of the formula's bucket, kept on the formula and on the layers that use it.</summary>
    Public Sub AdicionaDocEti(idFormula As Object, sscc As String, ByRef documento As String, ByRef err As String)
        ' The ByRef documento is copied into a local because Visual Basic does not allow a ByRef
        ' parameter inside a lambda.
        Dim doc As String = If(documento, "")
        Grava(err, Sub(conn, trans)
                       ' The formula must match both the id and the bucket code. Otherwise nothing
                       ' is written and the throw aborts.
                       If MovSql.ExecOn(conn, trans, "UPDATE T034_TintasFormulas SET StrDocEti = @Doc WHERE IntIdFormula = @Id AND StrSSCC = @SSCC",
                                        "@Doc", doc, "@Id", MovSql.Int(idFormula), "@SSCC", If(sscc, "")) = 0 Then
                           Throw New InvalidOperationException("Fórmula não encontrada.")
                       End If
                       ' Every layer that uses the formula gets the same document in StrNumEti.
                       ' Having no layers is not an error.
                       MovSql.ExecOn(conn, trans, "UPDATE T032_DesenhosProcesso SET StrNumEti = @Doc WHERE IntIdFormula = @Id", "@Doc", doc, "@Id", MovSql.Int(idFormula))
                   End Sub)
    End Sub

    ''' <summary>ERP document that put the bucket into stock.</summary>
    Public Sub AdicionaDocEntradaEti(sscc As String, ByRef numero As Object, ByRef err As String)
        ' The entry document is written on the bucket header. An unknown bucket code is reported
        ' with the code in the message.
        Altera(err, "SSCC " & sscc & " não encontrado.", "UPDATE M01_SSCC_Cab SET strDocEntradaERP = @Doc WHERE strIA_00_SSCC = @SSCC",
               "@Doc", MovSql.Str(numero), "@SSCC", If(sscc, ""))
    End Sub

    ''' <summary>The components of the formula's bucket are marked as passed to the ERP.</summary>
    Public Sub IntegraCompEti(idFormula As Object, ByRef err As String)
        err = String.Empty
        Try
            ' The formula's bucket code selects the component lines. A formula with no row or an
            ' empty code is treated as not found.
            Dim sscc = MovSql.Str(MovSql.Scalar("SELECT StrSSCC FROM T034_TintasFormulas WHERE IntIdFormula = @Id", "@Id", MovSql.Int(idFormula)))
            If sscc = "" Then
                err = "Fórmula não encontrada."
                Return
            End If
            ' Only live lines under the formula's bucket are marked as integrated.
            MovSql.Exec("UPDATE M02_SSCC_Lin SET bitM2004Integrado = 1 WHERE strM2003SSCCCab = @SSCC AND bitM2004Eliminado IS NULL", "@SSCC", sscc)
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

#End Region

#Region "Quality"

    ''' <summary>
    ''' Colour fastness results (rubbing, water, sweat, saliva) of a print of article on machine.
    ''' The test idTeste is created first when it is 0.
    ''' </summary>
    Public Sub InsereSolidez(estampado As String, idade As String, idTeste As Integer, artigo As String, maquina As String, numPartida As Integer, user As String,
                             modo As String, friccao As Decimal, agua As Decimal, transpiracao As Decimal, saliva As Decimal, ByRef msg As String)
        Grava(msg, Sub(conn, trans)
                       ' id holds the given test or, when zero, the one created below, so the
                       ' result line always has a header.
                       Dim id = idTeste
                       If id = 0 Then
                           ' BitFlorescente is True when estampado contains "Florescente",
                           ' compared with case. For example, "Estampado Florescente" gives True.
                           MovSql.ExecOn(conn, trans, "INSERT INTO M09_Solidez_Cab (BitFlorescente, StrTargetIdade, IntNumPartida, StrCodArtigo, StrCodMaq, StrUser, DtmDataRegisto) " &
                                         "VALUES (@Flor, @Idade, @Partida, @Artigo, @Maq, @User, GETDATE())",
                                         "@Flor", If(estampado, "").Contains("Florescente"), "@Idade", If(idade, ""), "@Partida", numPartida, "@Artigo", If(artigo, ""),
                                         "@Maq", If(maquina, ""), "@User", If(user, ""))
                           ' The new test's id is read back as the highest IntId for the article
                           ' and machine, inside the transaction.
                           id = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(IntId) FROM M09_Solidez_Cab WHERE StrCodArtigo = @Artigo AND StrCodMaq = @Maq",
                                                           "@Artigo", If(artigo, ""), "@Maq", If(maquina, "")))
                       End If
                       ' The Decimal results are stored as Double. Each call adds one line, so
                       ' further modes are attached to the same test by passing its id.
                       MovSql.ExecOn(conn, trans, "INSERT INTO M09_Solidez_Lin (IntIdSolidez, StrModo, FltFriccao, FltAgua, FltTranspiracao, FltSaliva, StrUser, DtmDataRegisto) " &
                                     "VALUES (@Id, @Modo, @Friccao, @Agua, @Transp, @Saliva, @User, GETDATE())",
                                     "@Id", id, "@Modo", If(modo, ""), "@Friccao", CDbl(friccao), "@Agua", CDbl(agua), "@Transp", CDbl(transpiracao), "@Saliva", CDbl(saliva), "@User", If(user, ""))
                   End Sub)
    End Sub

#End Region

End Class

Imports System.Data.SqlClient

''' <summary>
''' One SSCC (GS1 serial shipping container code: a box of pieces, a paint bucket, a pallet) in
''' M01_SSCC_Cab, with its movements: component lines in M02_SSCC_Lin, the customer receipt it
''' came in with (M05_EntradasCliente_Cab/Lin) and its state in Mov_SSCC_Estados. A stock pallet
''' also has a row in Mov_SSCC_Cab, which holds its location and follows its quantity and state.
''' Methods report failure through their ByRef message argument, which stays "" on success.
''' </summary>
Public Class obj_RstMovSSCC

    ''' <summary>The 18-digit code (GS1 application identifier 00). Empty when the SSCC was not found.</summary>
    Public Property Ia00_SSCC As String = String.Empty
    Public Property Codigo As String = String.Empty
    Public Property Descricao As String = String.Empty
    Public Property QtdActual As Double
    ''' <summary>Batch (GS1 application identifier 10).</summary>
    Public Property Ia10_Lote As String = String.Empty
    ''' <summary>Production date (GS1 application identifier 11): the day the SSCC was created.</summary>
    Public Property Ia11_DataProducao As Date
    Public Property Anulado As Boolean

#Region "Code"

    ''' <summary>
    ''' GS1 mod-10 check digit of the digits in code: from the right, digits are weighted 3, 1,
    ''' 3, ... and the digit brings the sum up to a multiple of 10. code itself is left as it is.
    ''' </summary>
    Public Sub calculaCheckDiditSSCC(ByRef code As String, ByRef digit As Integer)
        digit = DigitoControlo(code)
    End Sub

    Private Shared Function DigitoControlo(code As String) As Integer
        Dim soma As Integer = 0
        Dim peso As Integer = 3
        For i = code.Length - 1 To 0 Step -1
            soma += CInt(Char.GetNumericValue(code(i))) * peso
            peso = If(peso = 3, 1, 3)
        Next
        Return (10 - (soma Mod 10)) Mod 10
    End Function

    ''' <summary>
    ''' The SSCC of header id: extension digit 3, country prefix CodPaisEAN, company number
    ''' CodRegCodipor, the id zero-padded to fill 17 digits, then the check digit.
    ''' </summary>
    Public Shared Function CodigoSSCC(id As Integer) As String
        Dim prefixo As String = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor
        Dim serie As String = id.ToString()
        If prefixo.Length + serie.Length > 17 Then Throw New InvalidOperationException("Não há números de SSCC livres para o ID " & id & ".")
        Dim codigo As String = prefixo & serie.PadLeft(17 - prefixo.Length, "0"c)
        Return codigo & DigitoControlo(codigo)
    End Function

#End Region

#Region "Read"

    Public Shared Function GetSsccById(id As Integer) As String
        Try
            Return MovSql.Str(MovSql.Scalar("SELECT strIA_00_SSCC FROM M01_SSCC_Cab WHERE intIdCabSSCC = @Id", "@Id", id))
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>The SSCC's data; Ia00_SSCC stays empty when it does not exist.</summary>
    Public Shared Function GetDados(sscc As String) As obj_RstMovSSCC
        Dim result As New obj_RstMovSSCC
        Try
            Dim r = MovSql.Row("SELECT strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, fltQtdActual, strIA_10_Lote, dtmDataRegisto, bitEliminado " &
                               "FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, ""))
            If r IsNot Nothing Then
                result.Ia00_SSCC = MovSql.Str(r("strIA_00_SSCC"))
                result.Codigo = MovSql.Str(r("strArtigoCodigo"))
                result.Descricao = MovSql.Str(r("strArtigoDescricao"))
                result.QtdActual = MovSql.Num(r("fltQtdActual"))
                result.Ia10_Lote = MovSql.Str(r("strIA_10_Lote"))
                If Not IsDBNull(r("dtmDataRegisto")) Then result.Ia11_DataProducao = CDate(r("dtmDataRegisto"))
                result.Anulado = Not IsDBNull(r("bitEliminado")) AndAlso CBool(r("bitEliminado"))
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Bucket details for the paint screens: current quantity, bucket weight, article and the ERP
    ''' document that brought it in (doc), with the header id as num. False when the SSCC does not
    ''' exist or is deleted; the ByRef values are then left as they were.
    ''' </summary>
    Public Shared Function GetDetalheSSCC(sscc As String, ByRef pesoAtual As String, ByRef pesoBalde As String, ByRef codigoArtigo As String,
                                          ByRef documento As String, ByRef numero As String, ByRef linha As String) As Boolean
        Try
            Dim r = MovSql.Row("SELECT intIdCabSSCC, strArtigoCodigo, fltQtdActual, fltPeso, strDocEntradaERP FROM M01_SSCC_Cab " &
                               "WHERE (bitEliminado IS NULL OR bitEliminado = 0) AND strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, ""))
            If r Is Nothing Then Return False
            pesoAtual = CStr(MovSql.Num(r("fltQtdActual")))
            pesoBalde = CStr(MovSql.Num(r("fltPeso")))
            codigoArtigo = MovSql.Str(r("strArtigoCodigo"))
            documento = MovSql.Str(r("strDocEntradaERP"))
            numero = CStr(r("intIdCabSSCC"))
            linha = String.Empty
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Label data of an SSCC, read on the caller's connection and transaction (or a connection of
    ''' its own when conn is Nothing). id, when not 0, is the header id to look up instead of the
    ''' code. False when nothing is found.
    ''' </summary>
    Public Shared Function GetDadosEtiqueta(sscc As String, id As Integer, ByRef codigo As String, ByRef descricao As String, ByRef codigoEAN As String,
                                            ByRef stock As String, ByRef lote As String, ByRef armazem As String, ByRef eliminada As Boolean,
                                            ByRef bloqueado As Boolean, conn As SqlConnection, trans As SqlTransaction) As Boolean
        Try
            Dim r = MovSql.RowOn(conn, trans, "SELECT strArtigoCodigo, strArtigoDescricao, strIA_01_GTIN, fltQtdActual, strIA_10_Lote, strCodArmazem, bitEliminado, bitBloqueado " &
                                 "FROM M01_SSCC_Cab WHERE " & If(id <> 0, "intIdCabSSCC = @Id", "strIA_00_SSCC = @SSCC"), "@Id", id, "@SSCC", If(sscc, ""))
            If r Is Nothing Then Return False
            codigo = MovSql.Str(r("strArtigoCodigo"))
            descricao = MovSql.Str(r("strArtigoDescricao"))
            codigoEAN = MovSql.Str(r("strIA_01_GTIN"))
            stock = CStr(MovSql.Num(r("fltQtdActual")))
            lote = MovSql.Str(r("strIA_10_Lote"))
            armazem = MovSql.Str(r("strCodArmazem"))
            eliminada = Not IsDBNull(r("bitEliminado")) AndAlso CBool(r("bitEliminado"))
            bloqueado = Not IsDBNull(r("bitBloqueado")) AndAlso CBool(r("bitBloqueado"))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Article of the SSCC in Ia00_SSCC, read on the caller's connection when given.</summary>
    Public Function getCodigoArtigo(conn As SqlConnection, trans As SqlTransaction) As String
        Try
            Return MovSql.Str(MovSql.ScalarOn(conn, trans, "SELECT strArtigoCodigo FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(Ia00_SSCC, "")))
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Printed against received quantity at the oven exit: difPcs = printed - received pieces,
    ''' difPerc the same as a percentage of the received quantity, qtdAct the printed quantity.
    ''' </summary>
    Public Sub VerificaQtdEstampada(sscc As String, ByRef difPerc As Double, ByRef qtdRececionada As Integer, ByRef qtdAct As Integer, ByRef difPcs As Integer)
        Try
            Dim r = MovSql.Row("SELECT fltQuantidadeRecepcionada, fltQuantidadeEstampada FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, ""))
            If r Is Nothing Then Return
            qtdRececionada = MovSql.Int(r("fltQuantidadeRecepcionada"))
            qtdAct = MovSql.Int(r("fltQuantidadeEstampada"))
            difPcs = qtdAct - qtdRececionada
            difPerc = If(qtdRececionada = 0, 0, difPcs * 100.0 / qtdRececionada)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Create"

    ''' <summary>
    ''' Creates an SSCC: inserts the header, then gives it the code built from its new id
    ''' (CodigoSSCC). id and sscc receive both. peso is the bucket weight; when it is 0 the
    ''' weight measured at reception (pesoRececao) is stored instead. The last three arguments are
    ''' either numbers and a flag (pesoRececao, tara, gots) or, on the production and packing
    ''' screens, text (order number, order document, document type): the order number and its
    ''' document are then kept on the SSCC.
    ''' </summary>
    Public Sub NovoSSCC(ByRef id As Integer, ByRef sscc As String, codArtigo As String, descArtigo As String, peca As String, tamanho As String,
                        extra1 As Object, extra2 As Object, lote As String, qtdInicial As Object, qtdRececionada As Object, qtdActual As Object,
                        peso As Object, user As String, modulo As String, misto As Boolean, armazem As String, obs As String,
                        carro As String, partida As String, ByRef erro As String, pesoRececao As Object, tara As Object, gots As Object)
        erro = String.Empty
        Dim novoId As Integer = 0
        Dim novoSSCC As String = String.Empty
        Dim ordem As Object = If(TypeOf pesoRececao Is String, MovSql.NullIfBlank(pesoRececao), Nothing)
        Dim docOrdem As Object = If(TypeOf tara Is String, MovSql.NullIfBlank(tara), Nothing)
        Dim pesoGravar As Double = If(MovSql.Num(peso) <> 0, MovSql.Num(peso), If(TypeOf pesoRececao Is String, 0, MovSql.Num(pesoRececao)))
        Dim bitGots As Boolean = TypeOf gots Is Boolean AndAlso CBool(gots)
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    MovSql.ExecOn(conn, trans,
                        "INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, StrPeça, StrTamanho, strIA_10_Lote, " &
                        "fltQuantidadeInicial, fltQuantidadeRecepcionada, fltQtdActual, fltPeso, strUser, dtmDataRegisto, strModulo, bitSSCCMisto, " &
                        "strCodArmazem, strObs, StrCarro, strPartidaCliente, bitGOTS, strOrdemFabrico, strDocEntradaERP, bitEliminado) " &
                        "VALUES ('', @Artigo, @Descricao, @Peca, @Tamanho, @Lote, @QtdInicial, @QtdRececionada, @QtdActual, @Peso, @User, GETDATE(), @Modulo, @Misto, " &
                        "@Armazem, @Obs, @Carro, @Partida, @Gots, @Ordem, @DocOrdem, 0)",
                        "@Artigo", If(codArtigo, ""), "@Descricao", If(descArtigo, ""), "@Peca", If(peca, ""), "@Tamanho", If(tamanho, ""),
                        "@Lote", If(lote, ""), "@QtdInicial", MovSql.Num(qtdInicial), "@QtdRececionada", MovSql.Num(qtdRececionada),
                        "@QtdActual", MovSql.Num(qtdActual), "@Peso", pesoGravar, "@User", If(user, ""), "@Modulo", If(modulo, ""), "@Misto", misto,
                        "@Armazem", If(armazem, ""), "@Obs", MovSql.NullIfBlank(obs), "@Carro", MovSql.NullIfBlank(carro), "@Partida", MovSql.NullIfBlank(partida),
                        "@Gots", bitGots, "@Ordem", ordem, "@DocOrdem", docOrdem)
                    novoId = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(intIdCabSSCC) FROM M01_SSCC_Cab WHERE strUser = @User AND strIA_00_SSCC = ''", "@User", If(user, "")))
                    If novoId = 0 Then Throw New InvalidOperationException("Não foi possível obter o ID do novo SSCC.")
                    novoSSCC = CodigoSSCC(novoId)
                    MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET strIA_00_SSCC = @SSCC WHERE intIdCabSSCC = @Id", "@SSCC", novoSSCC, "@Id", novoId)
                End Sub)
            id = novoId
            sscc = novoSSCC
        Catch ex As Exception
            erro = ex.Message
        End Try
    End Sub

    ''' <summary>Rebuilds the code of header id from the id and stores it again.</summary>
    Public Sub RecriaSSCC(id As Integer, ByRef sscc As String, ByRef erro As String)
        erro = String.Empty
        Try
            Dim codigo = CodigoSSCC(id)
            If MovSql.Exec("UPDATE M01_SSCC_Cab SET strIA_00_SSCC = @SSCC WHERE intIdCabSSCC = @Id", "@SSCC", codigo, "@Id", id) = 0 Then
                erro = "SSCC com o ID " & id & " não encontrado."
            Else
                sscc = codigo
            End If
        Catch ex As Exception
            erro = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Component line: qtd of ssccOrigem went into ssccCab (id idCab). The origin's article and
    ''' batch are copied into the line. When baixaOrigem is 1 the origin's quantity drops by qtd
    ''' (never below 0). idLin receives the new line's id.
    ''' </summary>
    Public Sub NovoSSCCLin(ByRef idLin As Integer, idCab As Object, ssccCab As String, tipo As Integer, ssccOrigem As String, qtd As Object,
                           user As String, baixaOrigem As Integer, ByRef msg As String)
        msg = String.Empty
        Dim novaLinha As Integer = 0
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    Dim origem = MovSql.RowOn(conn, trans, "SELECT strArtigoCodigo, strIA_10_Lote FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(ssccOrigem, ""))
                    If origem Is Nothing Then Throw New InvalidOperationException("SSCC de origem " & ssccOrigem & " não existe.")
                    MovSql.ExecOn(conn, trans,
                        "INSERT INTO M02_SSCC_Lin (intM2003IdCabSSCC, strM2003SSCCCab, intM2004Tipo, strM2004SSCCOrigem, strM2004CodArtigo, strM2004Lote, " &
                        "fltM2004Quantidade, strM2004User, dtmM2004DataRegisto) VALUES (@IdCab, @SSCCCab, @Tipo, @Origem, @Artigo, @Lote, @Qtd, @User, GETDATE())",
                        "@IdCab", MovSql.Int(idCab), "@SSCCCab", If(ssccCab, ""), "@Tipo", tipo, "@Origem", ssccOrigem,
                        "@Artigo", MovSql.Str(origem("strArtigoCodigo")), "@Lote", MovSql.Str(origem("strIA_10_Lote")), "@Qtd", MovSql.Num(qtd), "@User", If(user, ""))
                    novaLinha = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(intM2004IdLinSSCC) FROM M02_SSCC_Lin WHERE strM2003SSCCCab = @SSCCCab", "@SSCCCab", If(ssccCab, "")))
                    If baixaOrigem = 1 Then MudaQtd(conn, trans, ssccOrigem, -MovSql.Num(qtd), user)
                End Sub)
            idLin = novaLinha
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Splits qtd off the SSCC in Ia00_SSCC into a new SSCC of the same article and batch, which
    ''' gets state estado (when not 0). novoSSCC receives the new code.
    ''' </summary>
    Public Sub divide(qtd As Double, ByRef novoSSCC As String, ByRef msg As String, estado As Integer)
        msg = String.Empty
        Divisao(Ia00_SSCC, qtd, 0, Class_RstGlobais.GlobalUtilizador, estado, novoSSCC, msg)
    End Sub

    ''' <summary>
    ''' Pours peso of a paint bucket into a new bucket weighing pesoBalde empty; novo receives the
    ''' new bucket's code.
    ''' </summary>
    Public Sub DivideSSCC(sscc As String, peso As Double, ByRef novo As String, user As String, pesoBalde As Double)
        Dim msg As String = String.Empty
        Divisao(sscc, peso, pesoBalde, user, 0, novo, msg)
        If msg <> "" Then MsgBox(msg, MsgBoxStyle.Critical, "Be-Trace")
    End Sub

    Private Sub Divisao(sscc As String, qtd As Double, pesoBalde As Double, user As String, estado As Integer, ByRef novo As String, ByRef msg As String)
        Try
            Dim r = MovSql.Row("SELECT * FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC AND (bitEliminado IS NULL OR bitEliminado = 0)", "@SSCC", If(sscc, ""))
            If r Is Nothing Then
                msg = "SSCC " & sscc & " não existe ou está eliminado."
                Return
            End If
            If qtd <= 0 OrElse qtd >= MovSql.Num(r("fltQtdActual")) Then
                msg = "A quantidade a dividir tem de ser maior que 0 e menor que a quantidade atual (" & MovSql.Num(r("fltQtdActual")) & ")."
                Return
            End If
            Dim id As Integer = 0
            Dim codigo As String = String.Empty
            NovoSSCC(id, codigo, MovSql.Str(r("strArtigoCodigo")), MovSql.Str(r("strArtigoDescricao")), MovSql.Str(r("StrPeça")), MovSql.Str(r("StrTamanho")),
                     "", "", MovSql.Str(r("strIA_10_Lote")), qtd, qtd, qtd, pesoBalde, user, "Divisão", False, MovSql.Str(r("strCodArmazem")),
                     "Dividido do SSCC " & sscc, MovSql.Str(r("StrCarro")), MovSql.Str(r("strPartidaCliente")), msg, 0, 0, False)
            If msg <> "" Then Return
            ' What is split off a stock pallet stays in the pallet's place: it gets a copy of the pallet's
            ' row in Mov_SSCC_Cab (warehouse, location, order), with its own code and quantity.
            MovSql.Exec("INSERT INTO Mov_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQuantidadeInicial, fltQtdActual, fltPeso, " &
                        "strModulo, bitSSCCMisto, strCodArmazem, strLocalizacao, strOrdemFabrico, strHashOrdem, strObs, bitFechado, bitEliminado, dtmDataRegisto, strUserRegisto) " &
                        "SELECT @Novo, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, @Qtd, @Qtd, @Peso, @Modulo, 0, strCodArmazem, strLocalizacao, strOrdemFabrico, " &
                        "strHashOrdem, @Obs, 0, 0, GETDATE(), @User FROM Mov_SSCC_Cab WHERE strIA_00_SSCC = @SSCC",
                        "@Novo", codigo, "@Qtd", qtd, "@Peso", pesoBalde, "@Modulo", "Divisão", "@Obs", "Dividido do SSCC " & sscc, "@User", If(user, ""), "@SSCC", sscc)
            Dim idLin As Integer = 0
            NovoSSCCLin(idLin, id, codigo, 2, sscc, qtd, user, 1, msg)
            If msg <> "" Then Return
            If estado <> 0 Then
                MovSql.Exec("INSERT INTO Mov_SSCC_Estados (strSSCC, intEstado, dtmDataRegisto) VALUES (@SSCC, @Estado, GETDATE())", "@SSCC", codigo, "@Estado", estado)
            End If
            novo = codigo
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

#End Region

#Region "Delete"

    ''' <summary>Marks the SSCC deleted and keeps motivo in its notes.</summary>
    Public Sub eliminaSSCC(sscc As String, ByRef erro As String, motivo As String)
        erro = String.Empty
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    If MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET bitEliminado = 1, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                                     "@User", If(Class_RstGlobais.GlobalUtilizador, ""), "@SSCC", If(sscc, "")) = 0 Then
                        Throw New InvalidOperationException("SSCC " & sscc & " não encontrado.")
                    End If
                    MovSql.ExecOn(conn, trans, "UPDATE Mov_SSCC_Cab SET bitEliminado = 1, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                                  "@User", If(Class_RstGlobais.GlobalUtilizador, ""), "@SSCC", If(sscc, ""))
                    MovSql.AppendNote(conn, trans, "M01_SSCC_Cab", "strObs", "strIA_00_SSCC", sscc, motivo)
                End Sub)
        Catch ex As Exception
            erro = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Undoes component lines of ssccOrigem in ssccDestino (only those of batch lote, when given):
    ''' the lines are marked deleted, the quantity goes back to the origin and leaves the
    ''' destination (never below 0). qtd is the quantity to move back; 0 means the lines' total.
    ''' </summary>
    Public Sub EliminaSSCCLin(ssccOrigem As String, ssccDestino As String, lote As String, user As String, qtd As Double, ByRef msg As String)
        msg = String.Empty
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    Dim filtro As String = "strM2003SSCCCab = @Destino AND strM2004SSCCOrigem = @Origem AND bitM2004Eliminado IS NULL" &
                                           If(String.IsNullOrEmpty(lote), "", " AND strM2004Lote = @Lote")
                    Dim total As Double = MovSql.Num(MovSql.ScalarOn(conn, trans, "SELECT SUM(fltM2004Quantidade) FROM M02_SSCC_Lin WHERE " & filtro,
                                                                     "@Destino", If(ssccDestino, ""), "@Origem", If(ssccOrigem, ""), "@Lote", If(lote, "")))
                    If MovSql.ExecOn(conn, trans, "UPDATE M02_SSCC_Lin SET bitM2004Eliminado = 1, strM2004UserEliminado = @User, dtmM2004DataAlteracao = GETDATE() WHERE " & filtro,
                                     "@User", If(user, ""), "@Destino", If(ssccDestino, ""), "@Origem", If(ssccOrigem, ""), "@Lote", If(lote, "")) = 0 Then
                        Throw New InvalidOperationException("Não existem linhas do SSCC " & ssccOrigem & " no SSCC " & ssccDestino & ".")
                    End If
                    Dim devolver As Double = If(qtd > 0, qtd, total)
                    MudaQtd(conn, trans, ssccOrigem, devolver, user)
                    MudaQtd(conn, trans, ssccDestino, -devolver, user)
                End Sub)
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the newest SSCC created by user, when its id could not be read back. contexto, the
    ''' machine's MAC address and CPU id are kept in its notes.
    ''' </summary>
    Public Sub eliminaLastSSCC_User(user As String, mac As String, cpuId As String, ByRef erro As String, contexto As String)
        erro = String.Empty
        Try
            Dim id = MovSql.Int(MovSql.Scalar("SELECT MAX(intIdCabSSCC) FROM M01_SSCC_Cab WHERE strUser = @User", "@User", If(user, "")))
            If id = 0 Then Return
            MovSql.InTransaction(
                Sub(conn, trans)
                    MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET bitEliminado = 1, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE intIdCabSSCC = @Id",
                                  "@User", If(user, ""), "@Id", id)
                    MovSql.AppendNote(conn, trans, "M01_SSCC_Cab", "strObs", "intIdCabSSCC", id, contexto & vbCrLf & "MAC: " & mac & " CPU: " & cpuId)
                End Sub)
        Catch ex As Exception
            erro = ex.Message
        End Try
    End Sub

#End Region

#Region "Quantities and state"

    ''' <summary>Adds delta to the SSCC's current quantity, never going below 0.</summary>
    Private Shared Sub MudaQtd(conn As SqlConnection, trans As SqlTransaction, sscc As String, delta As Double, user As String)
        Dim actual = MovSql.Num(MovSql.ScalarOn(conn, trans, "SELECT fltQtdActual FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, "")))
        MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET fltQtdActual = @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                      "@Qtd", Math.Max(0, actual + delta), "@User", If(user, ""), "@SSCC", If(sscc, ""))
        QtdPalete(conn, trans, sscc, Math.Max(0, actual + delta), user)
    End Sub

    ''' <summary>
    ''' A stock pallet (made in stock maintenance, with its place in Mov_SSCC_Cab) keeps there the same
    ''' current quantity as in M01_SSCC_Cab; an SSCC with no row there is left as it is.
    ''' </summary>
    Private Shared Sub QtdPalete(conn As SqlConnection, trans As SqlTransaction, sscc As String, qtd As Double, user As String)
        MovSql.ExecOn(conn, trans, "UPDATE Mov_SSCC_Cab SET fltQtdActual = @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                      "@Qtd", qtd, "@User", If(user, ""), "@SSCC", If(sscc, ""))
    End Sub

    ''' <summary>Sets one column of the SSCC, adds obs to its notes and reports an unknown SSCC.</summary>
    Private Shared Sub Altera(sscc As String, coluna As String, valor As Object, obs As String, user As String, ByRef err As String)
        err = String.Empty
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    If MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET [" & coluna & "] = @Valor, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                                     "@Valor", valor, "@User", If(user, ""), "@SSCC", If(sscc, "")) = 0 Then
                        Throw New InvalidOperationException("SSCC " & sscc & " não encontrado.")
                    End If
                    If coluna = "fltQtdActual" Then QtdPalete(conn, trans, sscc, CDbl(valor), user)
                    MovSql.AppendNote(conn, trans, "M01_SSCC_Cab", "strObs", "strIA_00_SSCC", sscc, obs)
                End Sub)
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

    Public Sub AtualizaQTDRececionada(sscc As String, valor As Object, obs As String, ByRef err As String)
        Altera(sscc, "fltQuantidadeRecepcionada", MovSql.Num(valor), obs, Class_RstGlobais.GlobalUtilizador, err)
    End Sub

    Public Sub AtualizaQTDEstampada(sscc As String, valor As Object, obs As String, ByRef err As String)
        Altera(sscc, "fltQuantidadeEstampada", MovSql.Num(valor), obs, Class_RstGlobais.GlobalUtilizador, err)
    End Sub

    ''' <summary>Current quantity of an SSCC not yet shipped.</summary>
    Public Sub AtualizaQTDExpedir(sscc As String, valor As Object, obs As String, ByRef err As String)
        Altera(sscc, "fltQtdActual", MovSql.Num(valor), obs, Class_RstGlobais.GlobalUtilizador, err)
    End Sub

    ''' <summary>Current quantity of an SSCC already shipped; obs carries the new delivery note and the reason.</summary>
    Public Sub AtualizaQTDExpedida(sscc As String, valor As Object, obs As String, ByRef err As String)
        Altera(sscc, "fltQtdActual", MovSql.Num(valor), obs, Class_RstGlobais.GlobalUtilizador, err)
    End Sub

    Public Sub AtualizaQTDNConforme(sscc As String, valor As Object, ByRef err As String)
        Altera(sscc, "fltQtdNaoConforme", MovSql.Num(valor), "", Class_RstGlobais.GlobalUtilizador, err)
    End Sub

    Public Sub AtualizaPartida(sscc As String, partida As String, ByRef err As String)
        Altera(sscc, "strPartidaCliente", MovSql.NullIfBlank(partida), "", Class_RstGlobais.GlobalUtilizador, err)
    End Sub

    ''' <summary>Moves the SSCC to trolley carro; the text "NULL" takes it off any trolley.</summary>
    Public Sub AtualizaCarro(sscc As String, carro As String, modulo As String, user As String, ByRef err As String)
        Dim valor As Object = If(carro Is Nothing OrElse carro = "NULL", Nothing, MovSql.NullIfBlank(carro))
        Altera(sscc, "StrCarro", valor, modulo & ": carro " & If(valor, "(nenhum)"), user, err)
    End Sub

    ''' <summary>
    ''' Sets the stock quantity (stock maintenance). docERP and serieERP, when given, are kept in
    ''' the notes with the module.
    ''' </summary>
    Public Sub alteraQtdStockSSCC(sscc As String, novo As Decimal, integraERP As Boolean, docERP As String, serieERP As String, user As String,
                                  eliminaSemStock As Boolean, ByRef err As String, modulo As String)
        Dim nota As String = modulo & ": quantidade " & novo & If(String.IsNullOrEmpty(docERP), "", " (doc. " & docERP & " " & serieERP & ")")
        Altera(sscc, "fltQtdActual", CDbl(novo), nota, user, err)
        If err = "" AndAlso eliminaSemStock AndAlso novo = 0 Then eliminaSSCC(sscc, err, nota)
    End Sub

    ''' <summary>Takes stock out of a bucket: its quantity becomes qtd and motivo goes into its notes.</summary>
    Public Sub SaidaStock(sscc As String, qtd As Double, motivo As String, ByRef err As String)
        Altera(sscc, "fltQtdActual", qtd, motivo, Class_RstGlobais.GlobalUtilizador, err)
    End Sub

    ''' <summary>
    ''' A bucket comes back from the machine to the paint kitchen: it is set to qtd, moved to
    ''' armazem and its open machine record (M03_TintasProducao) is closed.
    ''' </summary>
    Public Sub RetornaBaldeParaCozinha(sscc As String, qtd As Double, armazem As String, user As String, ByRef err As String)
        err = String.Empty
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    If MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET fltQtdActual = @Qtd, strCodArmazem = @Armazem, dtmDataTransArm = GETDATE(), strUserTransArm = @User, " &
                                     "dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                                     "@Qtd", qtd, "@Armazem", If(armazem, ""), "@User", If(user, ""), "@SSCC", If(sscc, "")) = 0 Then
                        Throw New InvalidOperationException("SSCC " & sscc & " não encontrado.")
                    End If
                    MovSql.ExecOn(conn, trans, "UPDATE M03_TintasProducao SET fltQtdAtual = @Qtd, bitConcluido = 1, strUserAlteracao = @User, dtmDataAlteracao = GETDATE() " &
                                  "WHERE strSSCC = @SSCC AND bitConcluido IS NULL", "@Qtd", qtd, "@User", If(user, ""), "@SSCC", If(sscc, ""))
                End Sub)
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

    ''' <summary>Moves the SSCC to warehouse armazem.</summary>
    Public Sub TransfereArmazemBeTrace(sscc As String, armazem As String, user As String, ByRef err As String)
        err = String.Empty
        Try
            If MovSql.Exec("UPDATE M01_SSCC_Cab SET strCodArmazem = @Armazem, dtmDataTransArm = GETDATE(), strUserTransArm = @User WHERE strIA_00_SSCC = @SSCC",
                           "@Armazem", If(armazem, ""), "@User", If(user, ""), "@SSCC", If(sscc, "")) = 0 Then
                err = "SSCC " & sscc & " não encontrado."
            End If
        Catch ex As Exception
            err = ex.Message
        End Try
    End Sub

#End Region

#Region "Documents"

    ''' <summary>Customer receipt document header; idCab receives its id.</summary>
    Public Sub InsereDocEntradaCliente(ByRef idCab As Object, exercicio As String, documento As String, cliente As String, user As String, ByRef erro As String)
        erro = String.Empty
        Dim novo As Integer = 0
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    MovSql.ExecOn(conn, trans, "INSERT INTO M05_EntradasCliente_Cab (strExercicio, strDocumento, strCodCliente, strUserRegisto, dtmDataRegisto) " &
                                  "VALUES (@Exercicio, @Documento, @Cliente, @User, GETDATE())",
                                  "@Exercicio", If(exercicio, ""), "@Documento", If(documento, ""), "@Cliente", If(cliente, ""), "@User", If(user, ""))
                    novo = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(intId) FROM M05_EntradasCliente_Cab WHERE strUserRegisto = @User", "@User", If(user, "")))
                End Sub)
            idCab = novo
        Catch ex As Exception
            erro = ex.Message
        End Try
    End Sub

    ''' <summary>Puts the SSCC on receipt document idCab, for customer order numEnc.</summary>
    Public Sub InsereSSCCemDocEntrada(idCab As Object, sscc As String, numEnc As String, ByRef erro As String)
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    MovSql.ExecOn(conn, trans, "INSERT INTO M05_EntradasCliente_Lin (intIdCab, strSSCC, strNumEncomenda, dtmDataRegisto) VALUES (@IdCab, @SSCC, @Enc, GETDATE())",
                                  "@IdCab", MovSql.Int(idCab), "@SSCC", If(sscc, ""), "@Enc", If(numEnc, ""))
                    MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET strDocEntradaERP = @Enc WHERE strIA_00_SSCC = @SSCC", "@Enc", If(numEnc, ""), "@SSCC", If(sscc, ""))
                End Sub)
        Catch ex As Exception
            erro = If(erro = "", "", erro & vbCrLf) & ex.Message
        End Try
    End Sub

    ''' <summary>Links the SSCC to the production order line whose key (strHashLin) is chave.</summary>
    Public Sub RelacionarSSCCLinOF(sscc As String, qtd As Object, chave As String)
        Try
            MovSql.Exec("UPDATE Mov_OrdemProducao_Lin SET strSSCC = @SSCC, fltQtdProduzida = @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strHashLin = @Chave",
                        "@SSCC", If(sscc, ""), "@Qtd", MovSql.Num(qtd), "@User", If(Class_RstGlobais.GlobalUtilizador, ""), "@Chave", If(chave, ""))
        Catch ex As Exception
            MsgBox("Erro ao relacionar o SSCC " & sscc & " com a linha da ordem: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

#End Region

End Class

Imports System.Data.SqlClient

''' <summary>
''' Production on the print machines and in the drying oven. A machine is prepared for one design
''' at a time (an open row of M04_MovimentosMaquina, BitConcluida NULL); each SSCC printed under it
''' gets a row of M03_MovimentosProducao; the SSCC header (M01_SSCC_Cab) keeps the start and end
''' of printing, the oven entry and the quantities.
''' Checks answer through their ByRef arguments; writes return "" in msg on success.
''' </summary>
Public Class Obj_RstMovProducao

#Region "Checks"

    Public Function ValidaMaq(codigo As String) As Boolean
        Try
            Return MovSql.Scalar("SELECT TOP 1 StrCodMaquina FROM T07_Maquinas WHERE StrCodMaquina = @Maq", "@Maq", If(codigo, "")) IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>True when codigo is the login of a user (system database).</summary>
    Public Function ValidaUtilizador(codigo As String) As Boolean
        Try
            Using conn As New SqlConnection(Class_RstGlobais.conexaolog)
                conn.Open()
                Return MovSql.ScalarOn(conn, Nothing, "SELECT TOP 1 StrT1001Login FROM USR_RST2_T1001Utilizadores WHERE StrT1001Login = @Login", "@Login", If(codigo, "")) IsNot Nothing
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>existe tells whether the machine exists; descricao receives its description.</summary>
    Public Sub VerificaMaquina(maquina As String, ByRef descricao As String, ByRef existe As Boolean)
        existe = False
        Try
            Dim r = MovSql.Row("SELECT StrDescricao FROM T07_Maquinas WHERE StrCodMaquina = @Maq", "@Maq", If(maquina, ""))
            If r IsNot Nothing Then
                existe = True
                descricao = MovSql.Str(r("StrDescricao"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' existe tells whether the design has pieces (T99_0204_SubArtTam); codArtigo receives the
    ''' article they belong to.
    ''' </summary>
    Public Sub VerificaDesenho(desenho As String, ByRef codArtigo As String, ByRef existe As Boolean)
        existe = False
        Try
            Dim r = MovSql.Row("SELECT TOP 1 StrCodArtigo FROM T99_0204_SubArtTam WHERE StrCodDesenho = @Des AND BitEliminado IS NULL", "@Des", If(desenho, ""))
            If r IsNot Nothing Then
                existe = True
                codArtigo = MovSql.Str(r("StrCodArtigo"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>ok tells whether the SSCC holds pieces the design is printed on (T99_0204_SubArtTam).</summary>
    Public Sub VerificaDesenhoSSCC(desenho As String, sscc As String, ByRef ok As Boolean)
        ok = False
        Try
            ok = MovSql.Scalar("SELECT TOP 1 s.intIdCabSSCC FROM M01_SSCC_Cab s, T99_0204_SubArtTam t WHERE t.StrCodArtigo = s.strArtigoCodigo " &
                               "AND t.StrCodSubArtigo = s.[StrPeça] AND t.StrCodDesenho = @Des AND s.strIA_00_SSCC = @SSCC", "@Des", If(desenho, ""), "@SSCC", If(sscc, "")) IsNot Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Design the machine is prepared for, or "" when it is free.</summary>
    Public Sub VerificaDesenhoMaquina(maquina As String, ByRef desenho As String)
        desenho = String.Empty
        Try
            desenho = MovSql.Str(MovSql.Scalar("SELECT TOP 1 StrCodDesenho FROM M04_MovimentosMaquina WHERE StrCodMaquina = @Maq AND BitConcluida IS NULL ORDER BY IntId DESC",
                                               "@Maq", If(maquina, "")))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Design the machine is prepared for: ok tells whether there is one; msg says why not.
    ''' </summary>
    Public Sub ConsultaDesenhoEmProducao(maquina As String, ByRef desenho As String, ByRef ok As Boolean, ByRef msg As String)
        ok = False
        Try
            Dim d = MovSql.Scalar("SELECT TOP 1 StrCodDesenho FROM M04_MovimentosMaquina WHERE StrCodMaquina = @Maq AND BitConcluida IS NULL ORDER BY IntId DESC",
                                  "@Maq", If(maquina, ""))
            If d Is Nothing Then
                msg = "A máquina " & maquina & " não tem nenhum desenho em produção."
            Else
                desenho = CStr(d)
                ok = True
            End If
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>Id of the machine's open movement, or 0.</summary>
    Public Sub VerificaIdMovimentoMaq(maquina As String, ByRef idMovimento As Integer)
        idMovimento = 0
        Try
            idMovimento = MovSql.Int(MovSql.Scalar("SELECT MAX(IntId) FROM M04_MovimentosMaquina WHERE StrCodMaquina = @Maq AND BitConcluida IS NULL", "@Maq", If(maquina, "")))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>True when paint buckets are still loaded on the machine.</summary>
    Public Sub VerificaBaldesNaMaquina(maquina As String, ByRef existe As Boolean)
        existe = False
        Try
            existe = MovSql.Int(MovSql.Scalar("SELECT COUNT(1) FROM M03_TintasProducao WHERE strMaquina = @Maq AND bitConcluido IS NULL", "@Maq", If(maquina, ""))) > 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>True when the SSCC is deleted, or does not exist at all.</summary>
    Public Sub VerificaSSCCEliminado(sscc As String, ByRef eliminado As Boolean)
        eliminado = True
        Try
            Dim r = MovSql.Row("SELECT bitEliminado FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, ""))
            If r IsNot Nothing Then eliminado = Not IsDBNull(r("bitEliminado")) AndAlso CBool(r("bitEliminado"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>True when printing of the SSCC has started.</summary>
    Public Sub VerificaSSCCInicioEstampagem(sscc As String, ByRef existe As Boolean)
        existe = False
        Try
            existe = MovSql.Int(MovSql.Scalar("SELECT COUNT(1) FROM M03_MovimentosProducao WHERE StrSSCC = @SSCC", "@SSCC", If(sscc, ""))) > 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>True when printing of the SSCC has started under machine movement idMovimento.</summary>
    Public Sub VerificaSSCCInicioEstampagemPorMovimento(sscc As String, idMovimento As Integer, ByRef existe As Boolean)
        existe = False
        Try
            existe = MovSql.Int(MovSql.Scalar("SELECT COUNT(1) FROM M03_MovimentosProducao WHERE StrSSCC = @SSCC AND intIdMovimentoMaq = @Mov",
                                              "@SSCC", If(sscc, ""), "@Mov", idMovimento)) > 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>True when production of the SSCC has ended (oven exit).</summary>
    Public Sub VerificaSSCCProduzido(sscc As String, ByRef produzido As Boolean)
        produzido = False
        Try
            produzido = MovSql.Scalar("SELECT dtmFimProducao FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, "")) IsNot Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>True when the SSCC has gone into the oven.</summary>
    Public Sub VerificaSSCCEntradaEstufa(sscc As String, ByRef entrou As Boolean)
        entrou = False
        Try
            entrou = MovSql.Scalar("SELECT dtmEntradaEstufa FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, "")) IsNot Nothing
        Catch ex As Exception
        End Try
    End Sub

    Public Sub VerificaQtdRececionada(sscc As String, ByRef qtd As Integer)
        Try
            qtd = MovSql.Int(MovSql.Scalar("SELECT fltQuantidadeRecepcionada FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, "")))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The oldest SSCC printed under the same machine movement before this one that has not gone
    ''' into the oven; "" when there is none.
    ''' </summary>
    Public Sub VerificaSSCCEsquecidoEntradaEstufa(sscc As String, ByRef msg As String, ByRef ssccEmFalta As String)
        ssccEmFalta = Esquecido(sscc, "s.dtmEntradaEstufa IS NULL", msg)
    End Sub

    ''' <summary>
    ''' The oldest SSCC printed under the same machine movement before this one that went into the
    ''' oven and has not come out; "" when there is none.
    ''' </summary>
    Public Sub VerificaSSCCEsquecidoSaidaEstufa(sscc As String, ByRef msg As String, ByRef ssccEmFalta As String)
        ssccEmFalta = Esquecido(sscc, "s.dtmEntradaEstufa IS NOT NULL AND s.dtmFimProducao IS NULL", msg)
    End Sub

    Private Function Esquecido(sscc As String, condicao As String, ByRef msg As String) As String
        Try
            Return MovSql.Str(MovSql.Scalar(
                "SELECT TOP 1 p.StrSSCC FROM M03_MovimentosProducao p, M03_MovimentosProducao atual, M01_SSCC_Cab s " &
                "WHERE atual.StrSSCC = @SSCC AND p.intIdMovimentoMaq = atual.intIdMovimentoMaq AND p.intId < atual.intId " &
                "AND s.strIA_00_SSCC = p.StrSSCC AND (s.bitEliminado IS NULL OR s.bitEliminado = 0) AND " & condicao & " ORDER BY p.intId",
                "@SSCC", If(sscc, "")))
        Catch ex As Exception
            msg = ex.Message
            Return String.Empty
        End Try
    End Function

    ''' <summary>Design under which the SSCC was printed, or "".</summary>
    Public Function ConsultaDesenhoSSCC(sscc As String) As String
        Try
            Return MovSql.Str(MovSql.Scalar("SELECT TOP 1 StrCodDesenho FROM M03_MovimentosProducao WHERE StrSSCC = @SSCC ORDER BY intId DESC", "@SSCC", If(sscc, "")))
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' For the design about to end: codArtigo receives its article, carros and lotes the number of
    ''' trolleys and SSCCs of its pieces not yet printed; ok whether there are any.
    ''' </summary>
    Public Sub VerificaExisteLotesPorEstampar(desenho As String, ByRef codArtigo As String, ByRef carros As Integer, ByRef lotes As Integer, ByRef ok As Boolean)
        ok = False
        Try
            Dim existe As Boolean
            VerificaDesenho(desenho, codArtigo, existe)
            If Not existe Then Return
            Dim r = MovSql.Row("SELECT COUNT(1) AS Lotes, COUNT(DISTINCT s.StrCarro) AS Carros FROM M01_SSCC_Cab s, T99_0204_SubArtTam t " &
                               "WHERE t.StrCodArtigo = s.strArtigoCodigo AND t.StrCodSubArtigo = s.[StrPeça] AND t.StrCodDesenho = @Des AND t.BitEliminado IS NULL " &
                               "AND s.dtmInicioProducao IS NULL AND (s.bitEliminado IS NULL OR s.bitEliminado = 0) AND s.fltQtdActual > 0", "@Des", If(desenho, ""))
            lotes = MovSql.Int(r("Lotes"))
            carros = MovSql.Int(r("Carros"))
            ok = lotes > 0
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Machine"

    ''' <summary>Prepares the machine for the design: opens a machine movement.</summary>
    Public Sub InicioPreparacao(maquina As String, desenho As String, user As String, ByRef msg As String)
        msg = String.Empty
        Try
            MovSql.Exec("INSERT INTO M04_MovimentosMaquina (StrCodMaquina, StrCodDesenho, DtmInicio, strUserInicio) VALUES (@Maq, @Des, GETDATE(), @User)",
                        "@Maq", If(maquina, ""), "@Des", If(desenho, ""), "@User", If(user, ""))
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>Closes every open movement of the machine.</summary>
    Public Sub LibertaMaquina(maquina As String, user As String, ByRef msg As String)
        msg = String.Empty
        Try
            MovSql.Exec("UPDATE M04_MovimentosMaquina SET BitConcluida = 1, DtmFim = GETDATE(), strUserFim = @User WHERE StrCodMaquina = @Maq AND BitConcluida IS NULL",
                        "@User", If(user, ""), "@Maq", If(maquina, ""))
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>Ends production of the design on the machine: its movements get their end time and are closed.</summary>
    Public Sub FimProducao(maquina As String, desenho As String, user As String, ByRef msg As String)
        msg = String.Empty
        Try
            MovSql.Exec("UPDATE M04_MovimentosMaquina SET BitConcluida = 1, DtmFim = COALESCE(DtmFim, GETDATE()), strUserFim = COALESCE(strUserFim, @User) " &
                        "WHERE StrCodMaquina = @Maq AND StrCodDesenho = @Des AND (BitConcluida IS NULL OR DtmFim IS NULL)",
                        "@User", If(user, ""), "@Maq", If(maquina, ""), "@Des", If(desenho, ""))
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

#End Region

#Region "SSCC"

    ''' <summary>
    ''' Starts printing the SSCC under the machine's open movement (idMovimento; 0 looks it up and
    ''' returns it). origem names the screen or terminal.
    ''' </summary>
    Public Sub InicioProducaoSSCC(maquina As String, desenho As String, sscc As String, user As String, origem As String, ByRef idMovimento As Integer, ByRef msg As String)
        msg = String.Empty
        Try
            If idMovimento = 0 Then VerificaIdMovimentoMaq(maquina, idMovimento)
            If idMovimento = 0 Then
                msg = "A máquina " & maquina & " não tem nenhum movimento de produção aberto."
                Return
            End If
            Dim id = idMovimento
            MovSql.InTransaction(
                Sub(conn, trans)
                    MovSql.ExecOn(conn, trans, "INSERT INTO M03_MovimentosProducao (intIdMovimentoMaq, StrSSCC, StrCodMaquina, StrCodDesenho, dtmInicioProducao, strUserInicio, strOrigemInicio) " &
                                  "VALUES (@Mov, @SSCC, @Maq, @Des, GETDATE(), @User, @Origem)",
                                  "@Mov", id, "@SSCC", If(sscc, ""), "@Maq", If(maquina, ""), "@Des", If(desenho, ""), "@User", If(user, ""), "@Origem", If(origem, ""))
                    If MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET dtmInicioProducao = GETDATE(), strUserRespEstampagem = @User WHERE strIA_00_SSCC = @SSCC",
                                     "@User", If(user, ""), "@SSCC", If(sscc, "")) = 0 Then
                        Throw New InvalidOperationException("SSCC " & sscc & " não encontrado.")
                    End If
                End Sub)
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>Oven entry of the SSCC with qtd printed pieces.</summary>
    Public Sub EntEstufaSSCC(sscc As String, qtd As Object, user As String, ByRef msg As String)
        msg = String.Empty
        Try
            If MovSql.Exec("UPDATE M01_SSCC_Cab SET dtmEntradaEstufa = GETDATE(), StrUserRespEntEstufa = @User, fltQuantidadeEstampada = @Qtd WHERE strIA_00_SSCC = @SSCC",
                           "@User", If(user, ""), "@Qtd", MovSql.Num(qtd), "@SSCC", If(sscc, "")) = 0 Then
                msg = "SSCC " & sscc & " não encontrado."
            End If
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' End of production of the SSCC: qtd good pieces on trolley carro, and qtdEstampada printed
    ''' pieces when given. Its printing record is closed.
    ''' </summary>
    Public Sub FimProducaoSSCC(sscc As String, qtd As Object, carro As Object, user As String, origem As String, ByRef msg As String, Optional qtdEstampada As Object = Nothing)
        msg = String.Empty
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    If MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET dtmFimProducao = GETDATE(), fltQtdActual = @Qtd, StrCarro = @Carro, strUserRespQualidade = @User, strModulo = @Origem" &
                                     If(qtdEstampada Is Nothing, "", ", fltQuantidadeEstampada = @QtdEst") & " WHERE strIA_00_SSCC = @SSCC",
                                     "@Qtd", MovSql.Num(qtd), "@Carro", MovSql.NullIfBlank(MovSql.Str(carro)), "@User", If(user, ""), "@Origem", If(origem, ""),
                                     "@QtdEst", MovSql.Num(qtdEstampada), "@SSCC", If(sscc, "")) = 0 Then
                        Throw New InvalidOperationException("SSCC " & sscc & " não encontrado.")
                    End If
                    MovSql.ExecOn(conn, trans, "UPDATE M03_MovimentosProducao SET dtmFimProducao = GETDATE(), strUserFim = @User, strOrigemFim = @Origem, fltQtd = @Qtd " &
                                  "WHERE StrSSCC = @SSCC AND dtmFimProducao IS NULL",
                                  "@User", If(user, ""), "@Origem", If(origem, ""), "@Qtd", MovSql.Num(qtd), "@SSCC", If(sscc, ""))
                End Sub)
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Non-conforming quantity of the SSCC, set aside on trolley carro. recuperar marks the SSCC
    ''' for recovery.
    ''' </summary>
    Public Sub ActualizaQtdNaoConforme(sscc As String, qtd As Object, carro As Object, user As String, recuperar As Boolean, origem As String, ByRef msg As String)
        msg = String.Empty
        Try
            MovSql.InTransaction(
                Sub(conn, trans)
                    If MovSql.ExecOn(conn, trans, "UPDATE M01_SSCC_Cab SET fltQtdNaoConforme = @Qtd, strCarroNaoConforme = @Carro, strUserRespQualidade = @User, " &
                                     "dtmDataAlteracao = GETDATE(), strUserAlteracao = @User" & If(recuperar, ", bitRecuperacao = 1", "") & " WHERE strIA_00_SSCC = @SSCC",
                                     "@Qtd", MovSql.Num(qtd), "@Carro", MovSql.NullIfBlank(MovSql.Str(carro)), "@User", If(user, ""), "@SSCC", If(sscc, "")) = 0 Then
                        Throw New InvalidOperationException("SSCC " & sscc & " não encontrado.")
                    End If
                    MovSql.AppendNote(conn, trans, "M01_SSCC_Cab", "strObs", "strIA_00_SSCC", sscc, origem & ": não conformes " & MovSql.Num(qtd) & " (" & user & ")")
                End Sub)
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    Public Sub ActualizaQtdAtual(sscc As String, qtd As Object, ByRef msg As String)
        Altera(sscc, "fltQtdActual", qtd, msg)
    End Sub

    Public Sub ActualizaQtdEstampada(sscc As String, qtd As Object, ByRef msg As String)
        Altera(sscc, "fltQuantidadeEstampada", qtd, msg)
    End Sub

    Private Sub Altera(sscc As String, coluna As String, qtd As Object, ByRef msg As String)
        msg = String.Empty
        Try
            If MovSql.Exec("UPDATE M01_SSCC_Cab SET [" & coluna & "] = @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                           "@Qtd", MovSql.Num(qtd), "@User", If(Class_RstGlobais.GlobalUtilizador, ""), "@SSCC", If(sscc, "")) = 0 Then
                msg = "SSCC " & sscc & " não encontrado."
            End If
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Sets (aviso True) or clears the quantity warning on the SSCC's printing records (of the
    ''' design, when given), recording who did it.
    ''' </summary>
    Public Sub WarningQtd(sscc As String, desenho As String, aviso As Boolean, user As String, ByRef msg As String)
        msg = String.Empty
        Try
            MovSql.Exec("UPDATE M03_MovimentosProducao SET BitWarning = @Aviso, strUserWarning = @User WHERE StrSSCC = @SSCC" &
                        If(String.IsNullOrEmpty(desenho), "", " AND StrCodDesenho = @Des"),
                        "@Aviso", aviso, "@User", If(user, ""), "@SSCC", If(sscc, ""), "@Des", If(desenho, ""))
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

#End Region

End Class

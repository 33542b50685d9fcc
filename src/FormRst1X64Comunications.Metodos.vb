Imports System.Data.SqlClient

Partial Public Class FormRst1X64Comunications
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the order fields and the entries at index T of the X_ arrays. T must be within each
    ''' array's bounds, or this throws.
    ''' </summary>
    Private Sub LimpaVarEncomenda()
        CodDesenho = ""
        Maquina = ""
        operadores = ""
        X_CodDesenho(T) = ""
        X_Maquina(T) = ""
        X_NumOperadores(T) = 0
        X_IdMovimentoMaq(T) = 0
        X_CARROs(T) = 0
        X_LOTEs(T) = 0
    End Sub

    Private Sub LimpaVarSSCC()
        SSCC = ""
        qtd = ""
        CARRO = ""
        X_Sscc(T) = ""
        X_Qtd(T) = 0
        X_CARRO(T) = 0
        X_ArtigoCod(T) = ""
        X_ArtigoDescricao(T) = ""
        X_Lote(T) = ""
        X_QtdActual(T) = 0
        X_Eliminado(T) = False
        ' Nothing resets a Date to its default value, the same value Data returns for a NULL
        ' column.
        x_DataRececao(T) = Nothing
        x_DataInicio(T) = Nothing
        x_DataFim(T) = Nothing
        x_DataExp(T) = Nothing
    End Sub

    Private Shared Function Data(valor As Object) As Date
        ' The If takes the Date type, so Nothing here yields the default Date rather than a null.
        Return If(IsDBNull(valor), Nothing, CDate(valor))
    End Function

    ''' <summary>
    ''' The dates of the sample with this SSCC (registered, started, finished, delivered; empty
    ''' ones stay as the default date). erro is True when the SSCC is not a live sample.
    ''' </summary>
    Private Sub GetSSCCAmostra(sscc As String, ByRef dataRececao As Date, ByRef dataInicio As Date, ByRef dataFim As Date, ByRef dataEntrega As Date, ByRef erro As Boolean)
        ' erro starts True and every date is reset, so any exit before a row is read reports
        ' failure with default dates.
        erro = True
        dataRececao = Nothing : dataInicio = Nothing : dataFim = Nothing : dataEntrega = Nothing
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                ' Both the sample line and its SSCC header must be undeleted, and a NULL
                ' bitEliminado counts as not deleted.
                Dim cmd As New SqlCommand("SELECT l.dtmRegisto, l.dtmInicioProd, l.dtmFimProd, l.dtmAmostraEntregue FROM M17_AmostrasLin l " &
                                          "JOIN M01_SSCC_Cab s ON s.intIdCabSSCC = l.intIdSSCCAmostra " &
                                          "WHERE s.strIA_00_SSCC = @SSCC AND ISNULL(l.bitEliminado, 0) = 0 AND ISNULL(s.bitEliminado, 0) = 0", cn)
                cmd.Parameters.AddWithValue("@SSCC", If(sscc, ""))
                Using dr = cmd.ExecuteReader()
                    ' If several lines match, only the first row read is used.
                    If dr.Read() Then
                        dataRececao = Data(dr("dtmRegisto"))
                        dataInicio = Data(dr("dtmInicioProd"))
                        dataFim = Data(dr("dtmFimProd"))
                        dataEntrega = Data(dr("dtmAmostraEntregue"))
                        erro = False
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Any database or conversion error is reported through erro, not thrown.
            erro = True
        End Try
    End Sub

    ''' <summary>
    ''' Records a moment of the sample with this SSCC: "INICIO" (with the number of operators),
    ''' "FIM" (with the quantity made, also written on the SSCC) or "ENTREGUE". erro is True when
    ''' the moment does not fit the sample (start twice, end before start or twice) or the
    ''' database refuses it.
    ''' </summary>
    Private Sub ProducaoAmostra(sscc As String, momento As String, quantidade As Double, numOperadores As Double, maq As String, ByRef erro As Boolean)
        ' erro starts True, so an unknown momento, a refused update and an exception all report
        ' failure.
        erro = True
        Dim campoData, campoUser, condicao As String
        ' Each moment stamps its own date and user columns, and the WHERE condition keeps the
        ' order. For example, FIM needs a start and no end, so a second FIM matches no row.
        Select Case momento
            Case "INICIO"
                campoData = "dtmInicioProd" : campoUser = "strUserProd" : condicao = "dtmInicioProd IS NULL"
            Case "FIM"
                campoData = "dtmFimProd" : campoUser = "strUserFimProd" : condicao = "dtmInicioProd IS NOT NULL AND dtmFimProd IS NULL"
            Case "ENTREGUE"
                campoData = "dtmAmostraEntregue" : campoUser = "strUserEntrega" : condicao = "dtmAmostraEntregue IS NULL"
            Case Else
                Exit Sub
        End Select

        ' x_login(T) is used when the array exists and is long enough; otherwise the logged-in
        ' GlobalUtilizador is used.
        Dim utilizador As String = If(x_login IsNot Nothing AndAlso T < x_login.Length, x_login(T), Class_RstGlobais.GlobalUtilizador)
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                Dim trans = cn.BeginTransaction()
                ' Column names come only from the fixed Select Case values, while user data goes
                ' in as parameters. The operator count is written only when it is above 0. If the
                ' SSCC appears on several headers, the subquery fails and erro is True.
                Dim cmd As New SqlCommand("UPDATE M17_AmostrasLin SET " & campoData & " = GETDATE(), " & campoUser & " = @User" &
                                          If(numOperadores > 0, ", fltQtdOperadores = @Operadores", "") &
                                          " WHERE " & condicao & " AND ISNULL(bitEliminado, 0) = 0 AND intIdSSCCAmostra = (SELECT intIdCabSSCC FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC)", cn, trans)
                cmd.Parameters.AddWithValue("@User", If(utilizador, ""))
                cmd.Parameters.AddWithValue("@Operadores", numOperadores)
                cmd.Parameters.AddWithValue("@SSCC", If(sscc, ""))
                ' Zero rows means the SSCC is unknown, the line is deleted or the moment is out of
                ' order. The transaction is rolled back.
                If cmd.ExecuteNonQuery() = 0 Then
                    trans.Rollback()
                    Exit Sub
                End If
                ' For FIM, the quantity is written to both the made and the current quantity of
                ' the SSCC, in the same transaction as the end date.
                If momento = "FIM" Then
                    Dim cmdQtd As New SqlCommand("UPDATE M01_SSCC_Cab SET fltQuantidadeEstampada = @Qtd, fltQtdActual = @Qtd WHERE strIA_00_SSCC = @SSCC", cn, trans)
                    cmdQtd.Parameters.AddWithValue("@Qtd", quantidade)
                    cmdQtd.Parameters.AddWithValue("@SSCC", If(sscc, ""))
                    cmdQtd.ExecuteNonQuery()
                End If
                ' Both updates are committed together, so the end date is never stored without the
                ' quantity.
                trans.Commit()
                erro = False
            End Using
        Catch ex As Exception
            ' The uncommitted transaction is discarded when the connection is disposed.
            erro = True
        End Try
    End Sub

    ''' <summary>
    ''' Stock data of an SSCC for the terminal's stock screen; an unknown SSCC leaves them empty.
    ''' </summary>
    Private Sub LeSSCC(sscc As String, ByRef artigo As String, ByRef descricao As String, ByRef qtdActual As Double, ByRef lote As String, ByRef eliminado As Boolean)
        ' The outputs are reset first, so an unknown SSCC and a swallowed error both leave them
        ' empty, zero and False.
        artigo = "" : descricao = "" : qtdActual = 0 : lote = "" : eliminado = False
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                Dim cmd As New SqlCommand("SELECT strArtigoCodigo, strArtigoDescricao, fltQtdActual, strIA_10_Lote, bitEliminado FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", cn)
                cmd.Parameters.AddWithValue("@SSCC", If(sscc, ""))
                Using dr = cmd.ExecuteReader()
                    If dr.Read() Then
                        artigo = If(IsDBNull(dr("strArtigoCodigo")), "", CStr(dr("strArtigoCodigo")))
                        descricao = If(IsDBNull(dr("strArtigoDescricao")), "", CStr(dr("strArtigoDescricao")))
                        ' A NULL quantity reads as 0, and a NULL bitEliminado below reads as
                        ' False.
                        qtdActual = If(IsDBNull(dr("fltQtdActual")), 0, CDbl(dr("fltQtdActual")))
                        lote = If(IsDBNull(dr("strIA_10_Lote")), "", CStr(dr("strIA_10_Lote")))
                        eliminado = Not IsDBNull(dr("bitEliminado")) AndAlso CBool(dr("bitEliminado"))
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

End Class

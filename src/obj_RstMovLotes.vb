Imports System.Data.SqlClient

''' <summary>
''' Batches (lotes) of an article and their expiry range, in Mov_Lotes (one row per batch and
''' article). Dates may be given as Date or as "yyMMdd" text, the form the label screens use.
''' </summary>
Public Class obj_RstMovLotes

    ''' <summary>
    ''' Creates the batch of the article, or updates its expiry range when it already exists. id
    ''' receives the batch's row id. Runs on the caller's connection and transaction when given.
    ''' </summary>
    Public Shared Sub GravaLote(ByRef id As Integer, lote As String, artigo As String, validadeMin As Object, validadeMax As Object,
                                Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)
        Dim user As String = If(Class_RstGlobais.GlobalUtilizador, "")
        Try
            Dim existente = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT intId FROM Mov_Lotes WHERE strLote = @Lote AND StrCodArtigo = @Artigo",
                                                       "@Lote", UCase(If(lote, "")), "@Artigo", If(artigo, "")))
            If existente <> 0 Then
                MovSql.ExecOn(conn, trans, "UPDATE Mov_Lotes SET dtmDataValidadeMin = @Min, dtmDataValidadeMax = @Max, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE intId = @Id",
                              "@Min", MovSql.ToDate(validadeMin), "@Max", MovSql.ToDate(validadeMax), "@User", user, "@Id", existente)
                id = existente
            Else
                MovSql.ExecOn(conn, trans, "INSERT INTO Mov_Lotes (strLote, StrCodArtigo, dtmDataValidadeMin, dtmDataValidadeMax, dtmDataRegisto, strUserRegisto) " &
                              "VALUES (@Lote, @Artigo, @Min, @Max, GETDATE(), @User)",
                              "@Lote", UCase(If(lote, "")), "@Artigo", If(artigo, ""), "@Min", MovSql.ToDate(validadeMin), "@Max", MovSql.ToDate(validadeMax), "@User", user)
                id = MovSql.Int(MovSql.ScalarOn(conn, trans, "SELECT MAX(intId) FROM Mov_Lotes WHERE strLote = @Lote AND StrCodArtigo = @Artigo",
                                                "@Lote", UCase(If(lote, "")), "@Artigo", If(artigo, "")))
            End If
        Catch ex As Exception
            MsgBox("Erro ao gravar o lote " & lote & ": " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

    ''' <summary>Expiry (the earliest of the range) of the article's batch; validade is left as it was when there is none.</summary>
    Public Sub ProcuraValidade(artigo As String, lote As String, ByRef validade As Date)
        Dim texto = ProcuraValidade(artigo, lote, Nothing, Nothing)
        If texto IsNot Nothing Then validade = CDate(texto)
    End Sub

    ''' <summary>
    ''' Expiry of the article's batch as text (short date), or Nothing when it has none (no row for the
    ''' batch, or no date on it): callers that keep it as text then show "", and the one that converts
    ''' it with CDate gets the empty date.
    ''' </summary>
    Public Shared Function ProcuraValidade(artigo As String, lote As String, conn As SqlConnection, trans As SqlTransaction) As Object
        Try
            Dim v = MovSql.ScalarOn(conn, trans, "SELECT MIN(dtmDataValidadeMin) FROM Mov_Lotes WHERE strLote = @Lote AND StrCodArtigo = @Artigo",
                                    "@Lote", If(lote, ""), "@Artigo", If(artigo, ""))
            If v Is Nothing Then Return Nothing
            Return CDate(v).ToShortDateString()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Article, batch and batch expiry of an SSCC.</summary>
    Public Sub ProcuraValidadeSSCC(sscc As String, ByRef validade As Date, ByRef artigo As String, ByRef lote As String)
        Try
            Dim r = MovSql.Row("SELECT strArtigoCodigo, strIA_10_Lote FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", "@SSCC", If(sscc, ""))
            If r Is Nothing Then Return
            artigo = MovSql.Str(r("strArtigoCodigo"))
            lote = MovSql.Str(r("strIA_10_Lote"))
            ProcuraValidade(artigo, lote, validade)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Changes the expiry of the article's batch to novaData and keeps motivo. With soMaxima only
    ''' the end of the range changes.
    ''' </summary>
    Public Sub AlteraValidade(lote As String, artigo As String, novaData As Date, motivo As String, user As String, soMaxima As Boolean, ByRef msg As String)
        msg = String.Empty
        Try
            If MovSql.Exec("UPDATE Mov_Lotes SET " & If(soMaxima, "", "dtmDataValidadeMin = @Data, ") & "dtmDataValidadeMax = @Data, strMotivoAlteracao = @Motivo, " &
                           "dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strLote = @Lote AND StrCodArtigo = @Artigo",
                           "@Data", novaData, "@Motivo", If(motivo, ""), "@User", If(user, ""), "@Lote", If(lote, ""), "@Artigo", If(artigo, "")) = 0 Then
                msg = "Lote " & lote & " do artigo " & artigo & " não encontrado."
            End If
        Catch ex As Exception
            msg = ex.Message
        End Try
    End Sub

    ''' <summary>Every batch code, once.</summary>
    Public Shared Function GetListaSimples() As List(Of String)
        Dim lista As New List(Of String)
        Try
            For Each r As DataRow In MovSql.Table("SELECT DISTINCT strLote FROM Mov_Lotes ORDER BY strLote").Rows
                lista.Add(MovSql.Str(r("strLote")))
            Next
        Catch ex As Exception
        End Try
        Return lista
    End Function

End Class

' Data access for SSCC records in SQL Server. The constructor and properties form a plain record
' that getLista fills from Mov_SSCC_Cab joined to Mov_Producao. Every other member is a shared
' function that opens its own connection from Class_RstGlobais.conexao, runs one parameterized
' statement and closes the connection in Finally. The scalar helpers answer one question about a
' single SSCC code. The *View functions return DataTables for display. GetEstado can instead run
' on a caller's connection and transaction. No state is shared between calls, so they can be made
' in any order.
Imports BETRACEDLL

Public Class Class_RstSSCC
    ''' <summary>
    ''' Sets every field to a neutral default, so an instance built by getLista keeps these values
    ''' for the fields it does not read (Validado, DataValidado, UserValidade, ValidadoAmostragem,
    ''' message).
    ''' </summary>
    Public Sub New()
        _Codigo = String.Empty
        _QtdInicial = 0
        _QtdAtual = 0
        _Eliminado = False
        _Validado = False
        _Fechado = False
        ' DataValidado is a nullable Date, so Nothing here means no validation date rather than
        ' Date.MinValue.
        _DataValidado = Nothing
        _UserValidade = String.Empty
        _ValidadoAmostragem = False
        message = String.Empty
    End Sub

    Public Property Codigo As String
    Public Property QtdInicial As Decimal
    Public Property QtdAtual As Decimal
    Public Property Eliminado As Boolean
    Public Property Validado As Boolean
    Public Property Fechado As Boolean
    Public Property DataValidado As Date?
    Public Property UserValidade As String
    Public Property ValidadoAmostragem As Boolean
    Public Property message As String

    ''' <summary>
    ''' Returns the location code for an SSCC from USR_RST3_VIEW_SSCCs. If no row matches,
    ''' ExecuteScalar yields Nothing and the result is Nothing, not String.Empty. If the query
    ''' throws, the exception is swallowed and String.Empty is returned.
    ''' </summary>
    Public Shared Function GetLocalizacao(sscc As String) As String
        Dim localizacao As String = String.Empty

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT strCodLocalizacao FROM USR_RST3_VIEW_SSCCs WHERE strIA_00_SSCC = @SSCC"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
            localizacao = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return localizacao
    End Function

    ''' <summary>
    ''' Builds one Class_RstSSCC per SSCC for an order hash and article pair. QtdAtual is filled
    ''' from the summed fltQtdProd of the joined production rows, not from a current-quantity
    ''' column. For example, production rows of 10 and 15 give QtdAtual = 25.
    ''' </summary>
    Public Shared Function getLista(artigo As String, hash_ordem As String) As List(Of Class_RstSSCC)
        Dim lista_sscc As New List(Of Class_RstSSCC)

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader

        Try
            conn.Open()
            cmd.Connection = conn
            ' GROUP BY collapses the production rows per SSCC, so DISTINCT adds nothing beyond it.
            ' Each output row carries the SUM for one SSCC.
            cmd.CommandText = "SELECT DISTINCT strSSCC, strHashOrdem, strArtigoCodigo, SUM(fltQtdProd) AS [QtdProd], fltQuantidadeInicial, bitEliminado, bitFechado " &
                              "FROM Mov_SSCC_Cab " &
                              "JOIN Mov_Producao ON strIA_00_SSCC = strSSCC " &
                              "WHERE strHashOrdem = @HashOrdem AND strArtigoCodigo = @Artigo " &
                              "GROUP BY strSSCC, strHashOrdem, strArtigoCodigo, fltQuantidadeInicial, bitEliminado, bitFechado"

            cmd.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = artigo
            cmd.Parameters.Add("@HashOrdem", SqlDbType.NVarChar).Value = hash_ordem

            reader = cmd.ExecuteReader

            While reader.Read()
                Dim sscc As New Class_RstSSCC

                ' A conversion failure on one row skips only that SSCC, and the loop goes on with
                ' the next one. Failures outside this block, such as opening the connection or the
                ' query itself, are rethrown to the caller.
                Try
                    sscc.Codigo = reader("strSSCC")
                    ' NULL sums or NULL initial quantities become 0 instead of raising a cast
                    ' error.
                    sscc.QtdAtual = If(IsDBNull(reader("QtdProd")), 0, reader("QtdProd"))
                    sscc.QtdInicial = If(IsDBNull(reader("fltQuantidadeInicial")), 0, reader("fltQuantidadeInicial"))
                    sscc.Eliminado = reader("bitEliminado")
                    sscc.Fechado = reader("bitFechado")

                    lista_sscc.Add(sscc)

                Catch ex As Exception

                End Try
            End While

            reader.Close()
        Catch ex As Exception
            Throw
        Finally
            conn.Close()
            reader = Nothing
            cmd = Nothing
            conn = Nothing
        End Try

        Return lista_sscc
    End Function

    ''' <summary>
    ''' True when at least one SSCC of the order is neither eliminated nor closed and has at least
    ''' one production row, since the inner JOIN needs one. When artigo is blank the article filter
    ''' is left out of the SQL, so every article of the order counts.
    ''' </summary>
    Public Shared Function hasSSCCsAbertos(hash_ordem As String, Optional artigo As String = "") As Boolean
        Dim has_sscc As Boolean = False

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT CASE WHEN EXISTS (" &
                                  "SELECT TOP 1 * " &
                                  "FROM Mov_SSCC_Cab " &
                                  "JOIN Mov_Producao ON strIA_00_SSCC = strSSCC " &
                                  "WHERE strHashOrdem = @HashOrdem " &
                                  "AND bitEliminado = 0 AND bitFechado = 0" &
                                  If(Not String.IsNullOrWhiteSpace(artigo), " AND strArtigoCodigo = @Artigo", "") &
                              ") THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"

            cmd.Parameters.Add("@HashOrdem", SqlDbType.NVarChar).Value = hash_ordem
            ' The @Artigo parameter is added even when the SQL text does not reference it. SQL
            ' Server accepts unreferenced parameters.
            cmd.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = artigo

            has_sscc = cmd.ExecuteScalar
        Catch ex As Exception
            Throw
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return has_sscc
    End Function

    ''' <summary>
    ''' Marks the SSCC as eliminated instead of deleting it, and stamps the change time and user. A
    ''' blank code returns False without touching the database. The result only says whether the
    ''' statement ran without an exception. An unknown or already-eliminated SSCC updates zero rows
    ''' and still returns True.
    ''' </summary>
    Public Shared Function eliminarSSCC(codigo As String, sub_utilizador As String) As Boolean
        Dim success As Boolean = True

        If String.IsNullOrWhiteSpace(codigo) Then Return False

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "UPDATE Mov_SSCC_Cab " &
                              "SET bitEliminado = 1, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User " &
                              "WHERE strIA_00_SSCC = @SSCC AND bitEliminado = 0"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = codigo
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = sub_utilizador
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            success = False
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Reads bitFechado for one SSCC. If no row matches, ExecuteScalar returns Nothing, which
    ''' converts to False. If the query throws, the initial True is returned.
    ''' </summary>
    Public Shared Function isFechado(sscc As String) As Boolean
        Dim is_closed As Boolean = True

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT bitFechado FROM Mov_SSCC_Cab WHERE strIA_00_SSCC = @SSCC"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
            is_closed = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return is_closed
    End Function

    ''' <summary>
    ''' Same pattern as isFechado, but reads bitEliminado. A missing SSCC gives False, and an
    ''' exception leaves the initial True.
    ''' </summary>
    Public Shared Function isEliminado(sscc As String) As Boolean
        Dim is_closed As Boolean = True

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT bitEliminado FROM Mov_SSCC_Cab WHERE strIA_00_SSCC = @SSCC"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc

            is_closed = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return is_closed
    End Function

    ''' <summary>
    ''' True when the current quantity has reached the initial quantity. For example, 100 against
    ''' 100 gives True and 99 against 100 gives False. An unknown SSCC, or NULL in either column,
    ''' makes EXISTS false. Only an exception leaves the initial True.
    ''' </summary>
    Public Shared Function isConcluido(sscc As String) As Boolean
        Dim is_concluido As Boolean = True

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT CASE WHEN EXISTS ( " &
                                  "  SELECT * " &
                                  "   FROM Mov_SSCC_Cab " &
                                  "   WHERE strIA_00_SSCC = @SSCC AND fltQtdActual >= fltQuantidadeInicial) THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
            is_concluido = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return is_concluido
    End Function

    ''' <summary>
    ''' True when any production row for the SSCC has a positive sum of produced and broken
    ''' quantity. For example, QtdProd 0 and QtdQuebra 3 counts as production.
    ''' </summary>
    Public Shared Function hasProducao(sscc As String) As Boolean
        Dim has_producao As Boolean = True

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM USR_RST3_VIEW_Producao WHERE strSSCC = @SSCC AND QtdProd + QtdQuebra > 0) THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
            has_producao = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return has_producao
    End Function

    ''' <summary>
    ''' TOP 1 has no ORDER BY, so if several header rows share the code, which lot is returned is
    ''' not fixed. No match gives Nothing. A NULL lot fails the String conversion, and the exception
    ''' handler leaves String.Empty.
    ''' </summary>
    Public Shared Function getLote(sscc As String) As String
        Dim lote As String = String.Empty

        Dim conn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT TOP 1 strIA_10_Lote FROM Mov_SSCC_Cab WHERE strIA_00_SSCC = @SSCC"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
            lote = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return lote
    End Function

    ''' <summary>
    ''' Delegates to obj_RstMovSSCC with only Ia00_SSCC set, passing Nothing for both arguments of
    ''' getCodigoArtigo.
    ''' </summary>
    Public Shared Function getArtigo(sscc As String) As String
        Dim objStock As New obj_RstMovSSCC

        objStock.Ia00_SSCC = sscc

        Return objStock.getCodigoArtigo(Nothing, Nothing)
    End Function

    ''' <summary>
    ''' Returns the intEstado of the most recent Mov_SSCC_Estados row, ordered by dtmDataRegisto. It
    ''' runs on conn (and trans, if given) when the caller supplies them, otherwise on a private
    ''' connection. The result is 0 when there is no state row or the query throws, and 0 is not one
    ''' of the ESTADOS codes.
    ''' </summary>
    Public Shared Function GetEstado(sscc As String, Optional conn As SqlClient.SqlConnection = Nothing, Optional trans As SqlClient.SqlTransaction = Nothing) As Integer
        Dim estado As Integer = 0

        Dim conn2 As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        ' The private connection is opened even when a caller connection is used, and outside the
        ' Try, so a failure to open it propagates. Closing it in Finally never closes the caller's
        ' connection.
        conn2.Open()
        cmd.Connection = If(conn, conn2)
        If trans IsNot Nothing Then cmd.Transaction = trans

        Try
            cmd.CommandText = "SELECT TOP 1 intEstado FROM Mov_SSCC_Estados WHERE strSSCC = @SSCC ORDER BY dtmDataRegisto DESC"

            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
            estado = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn2.Close()
            cmd = Nothing
            conn2 = Nothing
        End Try

        Return estado
    End Function

    ''' <summary>
    ''' Returns per-warehouse StockTotal and StockDisponivel for non-eliminated SSCCs, keeping only
    ''' warehouses with positive total. StockDisponivel adds only rows where bitStock times
    ''' intMultiplicacao equals 1. For example, bitStock 1 with intMultiplicacao 1 is counted, while
    ''' intMultiplicacao 0 or bitStock 0 adds 0. A blank maquina or artigo drops its filter.
    ''' </summary>
    Public Shared Function GetStockArmazemByArtigoView(Optional artigo As String = "", Optional maquina As String = "") As DataTable
        Dim dt As New DataTable
        Dim queryString As String

        queryString = "SELECT strCodArmazem AS Código, " &
                      "SUM(fltQtdActual) AS StockTotal, " &
                      "SUM(CASE (CAST(bitStock AS INT) * intMultiplicacao) " &
                            "WHEN 1 THEN fltQtdActual " &
                            "ELSE 0 " &
                      "END) AS StockDisponivel " &
                      "FROM USR_RST3_VIEW_SSCCs " &
                      "WHERE bitEliminado = 0 " &
                      If(Not String.IsNullOrWhiteSpace(maquina), " AND strCodArmazem IN (SELECT strArmazem FROM Tbl_Maquinas WHERE strCodigo = @Maquina) ", "") &
                      "GROUP BY strCodArmazem" &
                      If(Not String.IsNullOrWhiteSpace(artigo), ", strArtigoCodigo ", " ") &
                      "HAVING SUM(fltQtdActual) > 0" &
                      If(Not String.IsNullOrWhiteSpace(artigo), " AND strArtigoCodigo = @Artigo", "")


        Try
            ' SqlDataAdapter.Fill opens and closes the connection itself. Only SqlException is
            ' caught: its message is shown in a box and the empty or partly filled table is
            ' returned.
            Dim da As New SqlClient.SqlDataAdapter(queryString, Class_RstGlobais.conexao)
            If Not String.IsNullOrWhiteSpace(maquina) Then da.SelectCommand.Parameters.Add("@Maquina", SqlDbType.NVarChar).Value = maquina
            If Not String.IsNullOrWhiteSpace(artigo) Then da.SelectCommand.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = artigo

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Lists warehouse and current quantity rows for one SSCC with positive quantity, newest first.
    ''' Unlike the other stock queries, this one does not filter on bitEliminado.
    ''' </summary>
    Public Shared Function GetStockArmazemBySSCCView(sscc As String) As DataTable
        Dim dt As New DataTable
        Dim queryString As String

        queryString = "SELECT strCodArmazem AS [Código], fltQtdActual AS [Stock] FROM USR_RST3_VIEW_SSCCs WHERE strIA_00_SSCC = @SSCC AND fltQtdActual > 0 ORDER BY dtmDataRegisto DESC"

        Try
            Dim da As New SqlClient.SqlDataAdapter(queryString, Class_RstGlobais.conexao)
            ' A Nothing code is replaced by String.Empty so the parameter always carries a value.
            da.SelectCommand.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Per-location stock inside one warehouse, with the same total and available rule as
    ''' GetStockArmazemByArtigoView. The article filter goes in WHERE, so no extra grouping column
    ''' is needed.
    ''' </summary>
    Public Shared Function GetStockLocalizacoesByArmazemView(armazem As String, Optional artigo As String = "") As DataTable
        Dim dt As New DataTable

        Dim str As String = "SELECT strCodLocalizacao AS Código, " &
                                   "SUM(fltQtdActual) AS StockTotal, " &
                                   "SUM(CASE (CAST(bitStock AS INT) * intMultiplicacao) WHEN 1 THEN fltQtdActual " &
                                    "ELSE 0 END) AS StockDisponivel " &
                    "FROM USR_RST3_VIEW_SSCCs " &
                    "WHERE bitEliminado = 0 " &
                        If(Not String.IsNullOrWhiteSpace(artigo), "AND strArtigoCodigo = @Artigo ", "") &
                        "AND strCodArmazem = @Armazem " &
                    "GROUP BY strCodLocalizacao " &
                    "HAVING (SUM(fltQtdActual) > 0)"

        Try
            Dim da As New SqlClient.SqlDataAdapter(str, Class_RstGlobais.conexao)
            If Not String.IsNullOrWhiteSpace(artigo) Then da.SelectCommand.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = artigo
            da.SelectCommand.Parameters.Add("@Armazem", SqlDbType.NVarChar).Value = If(armazem, String.Empty)

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Per-location stock of one SSCC, counting only rows that are not eliminated and have bitStock
    ''' = 1. Locations whose sum is not positive are dropped.
    ''' </summary>
    Public Shared Function GetStockLocalizacoesBySSCCView(sscc As String) As DataTable
        Dim dt As New DataTable

        Dim str As String = "SELECT strCodLocalizacao AS Código, " &
                                "SUM(fltQtdActual) AS Stock " &
                    "FROM USR_RST3_VIEW_SSCCs " &
                    "WHERE bitEliminado = 0 AND bitStock = 1 " &
                        "AND strIA_00_SSCC = @SSCC " &
                    "GROUP BY strCodLocalizacao " &
                    "HAVING (SUM(fltQtdActual) > 0)"

        Try
            Dim da As New SqlClient.SqlDataAdapter(str, Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Lists the SSCCs with positive stock for a machine and article pair from
    ''' USR_RST3_VIEW_Maquina_Artigos, newest first. Nothing inputs become String.Empty, which
    ''' matches only rows with empty codes.
    ''' </summary>
    Public Shared Function GetSSCCsMaquinaView(artigo As String, maquina As String) As DataTable
        Dim dt As New DataTable

        Dim str As String = "SELECT SSCC, Stock " &
                    "FROM USR_RST3_VIEW_Maquina_Artigos " &
                    "WHERE Maquina = @Maquina " &
                        "AND Artigo = @Artigo " &
                        "AND Stock > 0 " &
                    "ORDER BY DataRegisto DESC"

        Try
            Dim da As New SqlClient.SqlDataAdapter(str, Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@Maquina", SqlDbType.NVarChar).Value = If(maquina, String.Empty)
            da.SelectCommand.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = If(artigo, String.Empty)

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Lists the SSCCs in stock at one warehouse location, with display-ready column aliases,
    ''' sorted by SSCC code. A row must be not eliminated, have positive quantity and have bitStock
    ''' = 1. A blank artigo leaves the article filter out of both the SQL and the parameters.
    ''' </summary>
    Public Shared Function GetView(armazem As String, localizacao As String, Optional artigo As String = "") As DataTable
        Dim dt As New DataTable

        Dim str As String = " SELECT strIA_00_SSCC AS SSCC, " &
                                        "strArtigoCodigo AS Artigo, " &
                                        "strIA_10_Lote AS Lote, " &
                                        "fltQtdActual AS [Qtd. Atual], " &
                                        "strCodArmazem AS Armazém, " &
                                        "intMultiplicacao AS Multiplicação " &
                            "FROM USR_RST3_VIEW_SSCCs " &
                           "WHERE strCodArmazem = @Armazem " &
                                "AND strCodLocalizacao = @Localizacao " &
                                "AND bitEliminado = 0 " &
                                "AND fltQtdActual > 0 " &
                                "AND bitStock = 1 " &
                                If(Not String.IsNullOrWhiteSpace(artigo), "AND strArtigoCodigo = @Artigo ", "") &
                       "ORDER BY strIA_00_SSCC ASC"

        Try
            Dim da As New SqlClient.SqlDataAdapter(str, Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@Armazem", SqlDbType.NVarChar).Value = If(armazem, String.Empty)
            da.SelectCommand.Parameters.Add("@Localizacao", SqlDbType.NVarChar).Value = If(localizacao, String.Empty)
            If Not String.IsNullOrWhiteSpace(artigo) Then da.SelectCommand.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = artigo

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Named integer codes for SSCC states, as integers of the kind GetEstado returns. A GetEstado
    ''' result of 0 matches none of them.
    ''' </summary>
    Public Structure ESTADOS
        Public Const RECECIONADO As Integer = 1
        Public Const CONFERIDO As Integer = 2
        Public Const CONFORME As Integer = 3
        Public Const NAO_CONFORME As Integer = 4
        Public Const PARA_ESCOLHA As Integer = 5
        Public Const PARA_DEVOLUCAO As Integer = 6
        Public Const A_ABATER As Integer = 7
        Public Const DEVOLVIDO As Integer = 8
        Public Const ABATIDO As Integer = 9
    End Structure
End Class

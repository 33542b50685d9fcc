' Reads reception rows for one production order from the View_Artigos_OF_Rececao_Confecao view,
' and each method opens its own connection from BETRACEDLL.Class_RstGlobais.conexao. getLastIdOf
' finds the highest document number for an order, and that value can be passed as the id filter to
' getArtigosOF. getFamiliasPorOf and getTamanhoPorFamiliaPorOf narrow the same view step by step:
' first the distinct families of an order, then the distinct sizes of one family, so a family code
' from the first feeds the second. The table methods show a SqlException in a message box and
' return whatever was filled, which may be an empty table.
Imports System.Data.SqlClient
Imports System.Globalization


Public Class Class_RstRececaoConfecao


    ''' <summary>
    ''' Takes the greatest strNumDocumento by sorting descending, and the sort is by the column's
    ''' own type. If no row matches, ExecuteScalar yields Nothing, so the caller can get Nothing
    ''' rather than an empty string. A null order number is sent as an empty string. On any
    ''' exception the error is swallowed and the function returns the starting empty string.
    ''' </summary>
    Public Shared Function getLastIdOf(ByVal numOf As String) As String

        Dim id As String = String.Empty
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT TOP 1 strNumDocumento FROM [View_Artigos_OF_Rececao_Confecao] WHERE [NumOf] = @NumOf ORDER BY [strNumDocumento] DESC"
            cmd.Parameters.AddWithValue("@NumOf", If(numOf, String.Empty))
            id = cmd.ExecuteScalar

        Catch ex As Exception
            numOf = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

        Return id

    End Function

    Public Shared Function getArtigosOF(ByVal numOf As String, Optional id As String = "") As DataTable
        Dim dt As New DataTable
        Dim sql As String

        ' DISTINCT applies to the whole column list. col_check starts as a false bit for a
        ' selection column. QtdPendente is selected twice, so col_qtd_recebendo begins equal to
        ' the pending quantity. The @Id condition is appended only when id is not blank.
        sql = "SELECT DISTINCT " &
            "CAST(0 AS BIT) AS [col_check], " &
            "NumJogador AS [col_num_jogador], " &
            "DescFamilia AS [col_desc_familia],  " &
            "Tamanho AS [col_tamanho]," &
            "NumOf AS [col_num_of], " &
            "CodArtigo AS [col_cod_artigo], " &
            "CodJogador AS [col_cod_jogador], " &
            "NomeJogador AS [col_nome_jogador], " &
            "SSCC AS [col_sscc]," &
            "CodArmazemOrigem AS [col_armazem_origem], " &
            "CodFamilia AS [col_cod_familia], " &
            "Qtd AS [col_qtd_inicial]," &
            "QtdRececionada AS [col_qtd_rececionada], " &
            "QtdPendente AS [col_qtd_pendente], " &
            "QtdPendente AS [col_qtd_recebendo], " &
            "[strNumDocumento] AS [col_id_documento], " &
            "SSCCRececionado AS [col_sscc_rececionado]," &
            "[QtdRececionadaSSCCRececionado] AS [col_qtd_sscc_rececionada], " &
            "strCodArmazemDestino AS [col_cod_arm_destino], " &
            "strCodEstanteDestino AS [col_cod_estante], " &
            "strPosicaoDestino AS [col_cod_posicao], " &
            "NumeroExpedicao AS [col_num_exp] " &
            "From View_Artigos_OF_Rececao_Confecao Where(numof = @NumOf" & If(String.IsNullOrWhiteSpace(id), "", " AND [strNumDocumento] = @Id") & ")"

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.AddWithValue("@NumOf", If(numOf, String.Empty))
            ' This uses the same blank test as the SQL text above, so the @Id parameter exists
            ' exactly when the query refers to it.
            If Not String.IsNullOrWhiteSpace(id) Then _
            da.SelectCommand.Parameters.AddWithValue("@Id", id)
            ' An invariant locale makes the table's string comparisons, sorting and filtering
            ' independent of the machine's culture.
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    Public Shared Function getFamiliasPorOf(ByVal numOf As String) As DataTable
        Dim dt As New DataTable
        Dim sql As String

        ' Returns one row per family code and description pair found in the order.
        sql = "SELECT DISTINCT " &
            "CodFamilia AS [col_cod_familia], " &
            "DescFamilia AS [col_desc_familia] " &
            "From View_Artigos_OF_Rececao_Confecao Where(numof = @NumOf)"

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.AddWithValue("@NumOf", If(numOf, String.Empty))
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    Public Shared Function getTamanhoPorFamiliaPorOf(ByVal numof As String, ByVal codFamilia As String) As DataTable
        Dim dt As New DataTable
        Dim sql As String

        ' Both filters must match. A null order number or family code is sent as an empty string.
        sql = "SELECT DISTINCT " &
            "Tamanho AS [col_tamanho] " &
            "From View_Artigos_OF_Rececao_Confecao Where(numof = @NumOf AND CodFamilia = @CodFamilia)"

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.AddWithValue("@NumOf", If(numof, String.Empty))
            da.SelectCommand.Parameters.AddWithValue("@CodFamilia", If(codFamilia, String.Empty))
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

End Class

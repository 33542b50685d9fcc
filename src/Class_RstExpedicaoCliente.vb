''' <summary>
''' Reads data about mixed SSCCs, where a header SSCC holds lines that come from other origin SSCCs.
''' getSSCCMisto reads the header's mixed flag, and getConteudoSSCCMisto lists the origin SSCCs in
''' M02_SSCC_Lin. Those origin values are the ones getQtdSSCCLinMisto filters on to read one line's
''' quantity, while getInfoSSCCLinMisto reads article details from a view. Each method opens and
''' closes its own connection and returns its results as a value or through ByRef arguments. Query
''' errors are swallowed and give a default.
''' </summary>
Public Class Class_RstExpedicaoCliente

    Public Shared Function getSSCCMisto(ByVal sscc As String) As Boolean
        Dim resultado As Boolean = False


        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        ' Open sits outside the Try, so a failure to connect reaches the caller instead of falling
        ' back to False.
        cn.Open()
        cmd.Connection = cn
        Try
            cmd.CommandText = "SELECT [bitSSCCMisto] FROM [Mov_SSCC_Cab] WHERE [strIA_00_SSCC] = @sscc "
            cmd.Parameters.Add("@sscc", SqlDbType.VarChar).Value = sscc
            ' When no header matches, ExecuteScalar gives Nothing and CBool turns it into False; a
            ' NULL flag makes CBool throw, and the Catch also gives False.
            resultado = CBool(cmd.ExecuteScalar)
        Catch ex As Exception
            resultado = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try


        Return resultado


    End Function
    Public Shared Sub getQtdSSCCLinMisto(ByVal sscc As String, ByVal ssccOrigem As String, ByRef qtd As Integer)


        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        cn.Open()
        cmd.Connection = cn
        Try
            ' Only the first matching row is read, and CInt rounds the float quantity to the
            ' nearest integer with halves going to even, so 2.5 becomes 2 and 3.5 becomes 4.
            cmd.CommandText = "SELECT [fltM2004Quantidade] FROM [M02_SSCC_Lin] WHERE [strM2003SSCCCab] = @sscc AND strM2004SSCCOrigem = @ssccOrigem "
            cmd.Parameters.Add("@sscc", SqlDbType.VarChar).Value = sscc
            cmd.Parameters.Add("@ssccOrigem", SqlDbType.VarChar).Value = ssccOrigem
            qtd = CInt(cmd.ExecuteScalar)
        Catch ex As Exception
            qtd = 0
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try


    End Sub
    Public Shared Sub getInfoSSCCLinMisto(ByVal sscc As String, ByRef artigo As String, ByRef descricao As String, ByRef modelo As String, ByRef tamanho As String)

        Dim SqlRead As SqlClient.SqlDataReader
        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        cn.Open()
        cmd.Connection = cn
        Try
            cmd.CommandText = "SELECT strArtigoCodigo,strArtigoDescricao, StrTamanho, strDescModelo FROM View_Lista_Info_SSCC_Lin WHERE strIA_00_SSCC = @sscc "
            cmd.Parameters.Add("@sscc", SqlDbType.VarChar).Value = sscc
            SqlRead = cmd.ExecuteReader
            ' The result of Read is not checked, so with no rows every field access below throws
            ' and is caught, and the ByRef arguments keep whatever the caller passed in.
            SqlRead.Read()

            ' Each column has its own Try, so a NULL in one column (CStr on DBNull throws) skips
            ' only that argument and the other arguments are still filled.
            Try
                artigo = CStr(SqlRead("strArtigoCodigo"))

            Catch ex As Exception

            End Try
            Try
                descricao = CStr(SqlRead("strArtigoDescricao"))

            Catch ex As Exception

            End Try
            Try
                modelo = CStr(SqlRead("strDescModelo"))

            Catch ex As Exception

            End Try
            Try
                tamanho = CStr(SqlRead("StrTamanho"))
            Catch ex As Exception

            End Try


        Catch ex As Exception
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Rows are appended to the caller's list without clearing it first, so earlier entries remain
    ''' and repeated calls add duplicates.
    ''' </summary>
    Public Shared Sub getConteudoSSCCMisto(ByRef lstSSCCLin As List(Of String), ByVal sscc As String)

        Dim SqlRead As SqlClient.SqlDataReader
        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim item As String


        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT [strM2004SSCCOrigem] FROM [M02_SSCC_Lin] WHERE [strM2003SSCCCab] = @SSCC"
            cmd.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = sscc
            SqlRead = cmd.ExecuteReader
            While SqlRead.Read
                item = CStr(SqlRead("strM2004SSCCOrigem"))
                lstSSCCLin.Add(item)
            End While
        Catch ex As Exception
            ' Items added before an error stay in the list.
            SqlRead = Nothing
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

    End Sub
End Class

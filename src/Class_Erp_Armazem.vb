' Loads warehouse codes and descriptions from the USR_RST3_VIEW_ERP_Armazens view, using the
' connection string in BETRACEDLL.Class_RstGlobais.conexao. It offers three ways to read them: a
' DataTable for binding, a list of objects, and a single object looked up by code. Each function
' opens and closes its own connection, so calls can come in any order.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports Eticadata.Generics

Public Class Class_Erp_Armazem

    Private strCodigo As String = String.Empty
    Private strDescricao As String = String.Empty


    Property codigo As String
        Get
            Return strCodigo
        End Get
        Set(ByVal value As String)
            strCodigo = value
        End Set
    End Property

    Property descricao As String
        Get
            Return strDescricao
        End Get
        Set(ByVal value As String)
            strDescricao = value
        End Set
    End Property

#Region "Funções de Classe"

    ''' <summary>
    '''  M3-606 Retorna Lista de Armazens
    ''' </summary>
    Public Shared Function getView() As DataTable
        ' The table is returned even when the query fails, so callers get an empty table instead
        ' of Nothing.
        Dim lstTemp = New DataTable()

        'QUERY
        Dim queryComando As String = "SELECT Armazem AS [col_codigo], Descricao AS [col_descricao] FROM USR_RST3_VIEW_ERP_Armazens ORDER BY Armazem"

        Try
            'EXECUTA
            Dim oData As SqlDataAdapter = New SqlDataAdapter(queryComando, BETRACEDLL.Class_RstGlobais.conexao)
            ' Invariant culture makes string sorting and filtering on this table independent of
            ' the user's regional settings.
            lstTemp.Locale = Globalization.CultureInfo.InvariantCulture
            oData.Fill(lstTemp)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return lstTemp

    End Function

    ''' <summary>
    ''' There is no ORDER BY, so rows come in the view's order. Any connection or query error is
    ''' swallowed, returning the rows read so far, possibly none.
    ''' </summary>
    Public Shared Function getLista() As List(Of Class_Erp_Armazem)

        Dim lstTemp = New List(Of Class_Erp_Armazem)
        Dim sqlConnection As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader

        Try
            sqlConnection.Open()

            cmd.Connection = sqlConnection

            cmd.CommandText = "SELECT [strCodigo], [strDescricao] FROM USR_RST3_VIEW_ERP_Armazens "

            reader = cmd.ExecuteReader()

            While reader.Read()
                ' A row that cannot be assigned, such as one with a NULL column, is skipped and
                ' the loop goes on.
                Try

                    Dim tmp = New Class_Erp_Armazem()
                    tmp.codigo = reader("strCodigo")
                    tmp.descricao = reader("strDescricao")
                    lstTemp.Add(tmp)

                Catch ex As Exception

                End Try
            End While

            reader.Close()

        Catch ex As Exception
        Finally
            sqlConnection.Close()
            reader = Nothing
            cmd = Nothing
            sqlConnection = Nothing
        End Try

        Return lstTemp

    End Function

    ''' <summary>
    ''' If no row matches, Read returns False and the column reads throw. The inner catch swallows
    ''' this, so an object with empty code and description comes back.
    ''' </summary>
    Function getDados(codigo As String) As Class_Erp_Armazem

        Dim tmp = New Class_Erp_Armazem()
        Dim sqlConnection As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader

        Try
            sqlConnection.Open()

            cmd.Connection = sqlConnection

            cmd.CommandText = "SELECT strCodigo, strDescricao FROM USR_RST3_VIEW_ERP_Armazens WHERE strCodigo = @codigo"
            ' A Nothing code is sent as an empty string, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@codigo", If(codigo, String.Empty))

            reader = cmd.ExecuteReader()

            reader.Read()

            Try

                tmp.codigo = reader("strCodigo")
                tmp.descricao = reader("strDescricao")

            Catch ex As Exception

            End Try

            reader.Close()

        Catch ex As Exception
            ' The error is shown to the user, and the blank object is still returned.
            MsgBox(ex.Message)
        Finally
            sqlConnection.Close()
            reader = Nothing
            cmd = Nothing
            sqlConnection = Nothing
        End Try

        Return tmp

    End Function

#End Region

End Class

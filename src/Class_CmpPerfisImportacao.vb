' Represents an import profile header for a supplier, and reads and writes it in Tbl_Perfis_Cab
' through the connection string conecçao. GetPerfisFornecedor returns every header for one
' supplier code, sorted by name. GravaPerfil saves the instance it is called on: an empty
' GuidPerfil inserts a new profile under a freshly generated GUID, and any other value updates the
' row with that GUID. Errors are written to the log, and a failed save also shows them in a
' message box.
Imports System.Data.SqlClient
Public Class Class_CmpPerfisImportacao
    Private strCodFornecedor As String = String.Empty
    Private strGuidPerfil As String = String.Empty
    Private strNomePerfil As String = String.Empty
    Private bitInativo As Boolean

    Public Property codFornecedor() As String
        Get
            Return strCodFornecedor
        End Get
        Set(value As String)
            strCodFornecedor = value
        End Set
    End Property
    Public Property GuidPerfil() As String
        Get
            Return strGuidPerfil
        End Get
        Set(value As String)
            strGuidPerfil = value
        End Set
    End Property
    Public Property NomePerfil() As String
        Get
            Return strNomePerfil
        End Get
        Set(value As String)
            strNomePerfil = value
        End Set
    End Property
    Public Property Inativo() As Boolean
        Get
            Return bitInativo
        End Get
        Set(value As Boolean)
            bitInativo = value
        End Set
    End Property

    ''' <summary>
    ''' Each call opens its own connection. On any failure the error is logged and the rows read so
    ''' far are returned unsorted, so an empty list can mean either no profiles or a failed query.
    ''' </summary>
    Public Function GetPerfisFornecedor(codFornecedor As String) As List(Of Class_CmpPerfisImportacao)
        Dim lstPerfisFornecedores As New List(Of Class_CmpPerfisImportacao)
        Dim SQLConn As New SqlClient.SqlConnection(conecçao)
        Dim SQLCmd As New SqlClient.SqlCommand
        Dim SQLdtReader As SqlDataReader
        Try
            SQLConn.Open()
            SQLCmd.Connection = SQLConn
            SQLCmd.CommandText = "SELECT strGuidPerfil, strNomePerfil, bitInativo FROM Tbl_Perfis_Cab WHERE " &
                "strCodFornecedor = @codFornecedor"
            ' A Nothing code is sent as an empty string, so it matches only headers stored with an
            ' empty supplier code.
            SQLCmd.Parameters.AddWithValue("@codFornecedor", If(codFornecedor, String.Empty))
            SQLdtReader = SQLCmd.ExecuteReader

            Do
                Do While SQLdtReader.Read
                    Dim nPerfil As New Class_CmpPerfisImportacao
                    With nPerfil
                        ' The supplier code is taken from the argument because the query does not
                        ' select it.
                        .codFornecedor = codFornecedor
                        ' Item values are converted implicitly, so a NULL in any of these three
                        ' columns raises an exception that ends the read.
                        .GuidPerfil = SQLdtReader.Item("strGuidPerfil")
                        .NomePerfil = SQLdtReader.Item("strNomePerfil")
                        .Inativo = SQLdtReader.Item("bitInativo")
                    End With
                    lstPerfisFornecedores.Add(nPerfil)
                Loop
            Loop While SQLdtReader.NextResult
            SQLdtReader.Close()
            lstPerfisFornecedores.Sort(Function(x, y) x.NomePerfil.CompareTo(y.NomePerfil))
        Catch ex As Exception
            Log("ERRO: " & ex.Message + Chr(13) + Chr(10) + "FONTE: " + ex.Source + Chr(13) + Chr(10) + "DETALHE: " + ex.StackTrace, "GET PERFIS FORNECEDOR")
        Finally
            SQLConn.Close()
            SQLdtReader = Nothing
            SQLCmd = Nothing
            SQLConn = Nothing
        End Try
        Return lstPerfisFornecedores
    End Function

    Public Function GravaPerfil() As Boolean
        ' The result stays False unless the command runs without an exception. The number of
        ' affected rows is not checked, so an update that matches no GUID still returns True.
        GravaPerfil = False
        Dim SQLConn As New SqlClient.SqlConnection(conecçao)
        Dim SQLCmd As New SqlClient.SqlCommand
        Dim strSql As String = String.Empty
        If GuidPerfil = "" Then
            Dim gui As New System.Guid
            gui = Guid.NewGuid

            ' The GUID is stored on the object before the insert runs; it is cleared again if the
            ' insert fails, so a later call takes the insert branch again.
            GuidPerfil = gui.ToString()

            ' The insert does not set bitInativo, so the Inativo property reaches the table only
            ' through the update branch, where it is embedded as a literal 1 or 0.
            strSql = "INSERT INTO Tbl_Perfis_Cab (strCodFornecedor, strGuidPerfil, strNomePerfil, dtmDataRegisto, strUserRegisto) VALUES (@codFornecedor," &
                "@guidPerfil,@nomePerfil,'" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "',@utilizador)"
        Else
            strSql = "UPDATE tbl_Perfis_Cab SET strNomePerfil = @nomePerfil, " &
                    "dtmDataAlteracao = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' , strUserAlteracao = @utilizador, " &
                    "bitInativo = " & If(Inativo = True, 1, 0) & " WHERE " &
        "strGuidPerfil = @guidPerfil"
        End If

        Try
            SQLConn.Open()
            SQLCmd.Connection = SQLConn
            SQLCmd.CommandText = strSql
            ' All four parameters are added for both statements even though the update uses only
            ' the last three, and each Nothing value is sent as an empty string.
            SQLCmd.Parameters.AddWithValue("@codFornecedor", If(codFornecedor, String.Empty))
            SQLCmd.Parameters.AddWithValue("@guidPerfil", If(GuidPerfil, String.Empty))
            SQLCmd.Parameters.AddWithValue("@nomePerfil", If(NomePerfil, String.Empty))
            SQLCmd.Parameters.AddWithValue("@utilizador", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            SQLCmd.ExecuteNonQuery()
            GravaPerfil = True
        Catch ex As Exception
            Log("ERRO: " & ex.Message + Chr(10) + "FONTE:" + ex.Source + Chr(10) + "DETALHE:" + ex.StackTrace, "GRAVA PERFIL")
            MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace)
            If strSql.StartsWith("INSERT") Then GuidPerfil = String.Empty
            Return False
        Finally
            SQLConn.Close()
            SQLCmd = Nothing
            SQLConn = Nothing
        End Try
    End Function

End Class

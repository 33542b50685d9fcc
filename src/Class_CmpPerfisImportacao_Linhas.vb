' Represents one field line of an import profile, stored in Tbl_Perfis_Lin and linked to its
' header by GuidPerfil, with Ordem giving the field's column position. GetLinhasPerfil loads a
' profile's lines sorted by Ordem. ValidaOrdem asks View_Perfil_Campos whether a column number is
' already taken in the profile. GravaLinha combines the two so that it refuses a second field on
' the same column before it inserts or updates the instance it is called on. Each method opens and
' closes its own connection.
Imports System.Data.SqlClient
Public Class Class_CmpPerfisImportacao_Linhas
    Private intId As Integer = 0
    Private strNomeCampo As String = String.Empty
    ''' <summary>
    ''' Column position of the field within the profile; GetLinhasPerfil sorts on it and ValidaOrdem
    ''' checks it for clashes.
    ''' </summary>
    Private intOrdem As Integer = 0
    Private strGuidPerfil As String = String.Empty
    Private bitEliminado As Boolean

    Public Property Id As Integer
        Get
            Return intId
        End Get
        Set(value As Integer)
            intId = value
        End Set
    End Property

    Public Property NomeCampo As String
        Get
            Return strNomeCampo
        End Get
        Set(value As String)
            strNomeCampo = value
        End Set
    End Property

    Public Property Ordem As Integer
        Get
            Return intOrdem
        End Get
        Set(value As Integer)
            intOrdem = value
        End Set
    End Property

    Public Property GuidPerfil As String
        Get
            Return strGuidPerfil
        End Get
        Set(value As String)
            strGuidPerfil = value
        End Set
    End Property

    Public Property Eliminado As Boolean
        Get
            Return bitEliminado
        End Get
        Set(value As Boolean)
            bitEliminado = value
        End Set
    End Property


    ''' <summary>
    ''' Lines flagged bitEliminado are included, because the query filters only on the profile GUID.
    ''' On failure the error is logged and whatever rows were read are returned unsorted.
    ''' </summary>
    Public Function GetLinhasPerfil(guidPerfil As String) As List(Of Class_CmpPerfisImportacao_Linhas)
        Dim lstLinhasPerfis As New List(Of Class_CmpPerfisImportacao_Linhas)
        Dim SQLConn As New SqlClient.SqlConnection(conecçao)
        Dim SQLCmd As New SqlClient.SqlCommand
        Dim SQLdtReader As SqlDataReader
        Try
            SQLConn.Open()
            SQLCmd.Connection = SQLConn
            SQLCmd.CommandText = "SELECT intId, strNomeCampo, intOrdem, strGuidPerfil, bitEliminado FROM Tbl_Perfis_Lin WHERE " &
                "strGuidPerfil = @guidPerfil"
            SQLCmd.Parameters.AddWithValue("@guidPerfil", If(guidPerfil, String.Empty))
            SQLdtReader = SQLCmd.ExecuteReader

            Do
                Do While SQLdtReader.Read
                    Dim nLinha As New Class_CmpPerfisImportacao_Linhas
                    With nLinha
                        .Id = SQLdtReader.Item("intId")
                        .NomeCampo = SQLdtReader.Item("strNomeCampo")
                        .Ordem = SQLdtReader.Item("intOrdem")
                        .strGuidPerfil = SQLdtReader.Item("strGuidPerfil")
                        .bitEliminado = SQLdtReader.Item("bitEliminado")
                    End With
                    lstLinhasPerfis.Add(nLinha)
                Loop
            Loop While SQLdtReader.NextResult
            SQLdtReader.Close()
            ' Sorts by column number, so lines with Ordem 3, 1 and 2 come back as 1, 2, 3.
            ' List.Sort is unstable, so lines with equal values have no guaranteed relative order.
            lstLinhasPerfis.Sort(Function(x, y) x.Ordem.CompareTo(y.Ordem))
        Catch ex As Exception
            Log("ERRO: " & ex.Message + Chr(13) + Chr(10) + "FONTE: " + ex.Source + Chr(13) + Chr(10) + "DETALHE: " + ex.StackTrace, "GETLINHASPERFIL")
        Finally
            SQLConn.Close()
            SQLdtReader = Nothing
            SQLCmd = Nothing
            SQLConn = Nothing
        End Try
        Return lstLinhasPerfis
    End Function

    ''' <summary>
    ''' Returns True when column nrColuna is free in the profile. Returns False when some field
    ''' already holds it, and in that case writes that field's name back through nomeCampo. If the
    ''' query throws, the error is logged, the result stays False and nomeCampo is left unchanged.
    ''' </summary>
    Public Function ValidaOrdem(nrColuna As Integer, guidPerfil As String, ByRef nomeCampo As String) As Boolean
        ValidaOrdem = False
        Dim SQLConn As New SqlClient.SqlConnection(conecçao)
        Dim SQLCmd As New SqlClient.SqlCommand
        Dim SQLdtReader As SqlDataReader
        Try
            SQLConn.Open()
            SQLCmd.Connection = SQLConn
            SQLCmd.CommandText = "SELECT strNomeCampo FROM View_Perfil_Campos WHERE intOrdem = " & nrColuna & " and strGuidPerfil = @guidPerfil"
            SQLCmd.Parameters.AddWithValue("@guidPerfil", If(guidPerfil, String.Empty))
            SQLdtReader = SQLCmd.ExecuteReader
            ' Only the first matching row is read, so when several fields share a column the
            ' reported name is whichever one the view returns first.
            If SQLdtReader.HasRows Then
                SQLdtReader.Read()
                nomeCampo = SQLdtReader("strNomeCampo")
                ValidaOrdem = False
            Else
                ValidaOrdem = True
            End If
            SQLdtReader.Close()

        Catch ex As Exception
            Log("ERRO: " & ex.Message + Chr(13) + Chr(10) + "FONTE: " + ex.Source + Chr(13) + Chr(10) + "DETALHE: " + ex.StackTrace, "VALIDA COLUNA")
        Finally
            SQLConn.Close()
            SQLdtReader = Nothing
            SQLCmd = Nothing
            SQLConn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Id 0 inserts a new line; any other Id updates the row with that intId. The column check runs
    ''' for inserts and for updates that move the line to a different Ordem.
    ''' </summary>
    Public Function GravaLinha() As Boolean
        'verificar antes de gravar se a coluna ja não foi atribuida anteriormente...
        If Id = 0 OrElse Not GetLinhasPerfil(GuidPerfil).Exists(Function(l) l.Id = Id AndAlso l.Ordem = Ordem) Then

            Dim campoAtribuido As String = String.Empty
            'VALIDA SE A ORDEM JA ESTA ATRIBUIDA
            If Not ValidaOrdem(Ordem, GuidPerfil, campoAtribuido) Then
                ' The save is refused before any connection is opened, and the user is told which
                ' field owns the column.
                MsgBox("Número de coluna já atribuido ao campo " & campoAtribuido & ", impossível inserir 2 colunas na mesma posição.", MsgBoxStyle.Critical)
                Return False
            End If
        End If

        ':::: gravar os dados na BD
        GravaLinha = False
        Dim SQLConn As New SqlClient.SqlConnection(conecçao)
        Dim SQLCmd As New SqlClient.SqlCommand
        Dim strSql As String = String.Empty

        If Id = 0 Then
            ' Ordem is concatenated as an integer, and the registration time is taken from the
            ' local clock and formatted as yyyy-MM-dd HH:mm:ss text. The name, user and GUID are
            ' passed as parameters.
            strSql = "INSERT INTO Tbl_Perfis_Lin ( strNomeCampo, intOrdem, dtmDataRegisto, strUserRegisto, strGuidPerfil) VALUES (" &
                "@nomeCampo, " & Ordem & ", '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "', @utilizador, @guidPerfil)"
        Else
            ' An update can change the field name, the column and the deleted flag, but never the
            ' profile GUID, which is passed to the command but not used by this statement.
            strSql = "UPDATE Tbl_Perfis_Lin SET strNomeCampo = @nomeCampo, intOrdem = " & Ordem & ", " &
                    "dtmDataAlteracao = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' , strUserAlteracao = @utilizador, " &
                    "bitEliminado = " & If(Eliminado = True, 1, 0) & " WHERE " &
        "intId = " & Id
        End If
        Try
            SQLConn.Open()
            SQLCmd.Connection = SQLConn
            SQLCmd.CommandText = strSql
            SQLCmd.Parameters.AddWithValue("@nomeCampo", If(NomeCampo, String.Empty))
            SQLCmd.Parameters.AddWithValue("@utilizador", If(GlobalUtilizador, String.Empty))
            SQLCmd.Parameters.AddWithValue("@guidPerfil", If(GuidPerfil, String.Empty))
            SQLCmd.ExecuteNonQuery()
            GravaLinha = True
        Catch ex As Exception
            Log("ERRO: " & ex.Message + Chr(10) + "FONTE:" + ex.Source + Chr(10) + "DETALHE:" + ex.StackTrace, "GRAVA PERFIL")
            MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace)
            Return False
        Finally
            SQLConn.Close()
            SQLCmd = Nothing
            SQLConn = Nothing
        End Try
    End Function


End Class

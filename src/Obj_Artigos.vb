' Maintains article rows in T01_Artigos and reads customer and GOTS data from views. The write
' methods Nova, Actualiza and EliminaArtigo share one pattern. Each opens a connection from
' Class_RstGlobais.conexao and runs a parameterised statement. On success it records the statement
' text with InsereNoLog. Failures are reported through the ByRef ErroStr, which is left empty on
' success. The lookups ProcuraDadosCliente and isGOTS return their results through ByRef arguments
' and handle their own errors. Every method opens and closes its own connection, so nothing is
' kept between calls.
Imports BeTrace
Imports System.Data.SqlClient
Imports CYBEZODLL

Public Class Obj_Artigos
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Cria novo artigo
    ''' </summary>
    ''' <param name="StrCodigo">Código artigo</param>
    ''' <param name="StrDescricao">Descrição do artigo</param>
    ''' <param name="StrObs">Observações do artigo</param>
    Public Sub Nova(ByVal StrCodigo As String, ByVal StrDescricao As String, ByVal StrObs As String, ByVal StrCodCliente As String, ByVal StrNomeCliente As String, ByVal FltQtdPrevista As Double, ByVal Activa As Boolean, ByVal StrEstado As String, ByVal StrTipo As String, ByVal Modulo As String, ByRef ErroStr As String)
        ' Cleared first so that the caller can treat an empty string as success.
        ErroStr = ""
        Dim comand As String = String.Empty
        ' New articles are always stored as not closed; BitFechado can only be changed later
        ' through Actualiza.
        Dim Concluido As Boolean = False
        Dim OpenSqlconn As SqlConnection
        OpenSqlconn = New SqlConnection(Class_RstGlobais.conexao)
        Try
            OpenSqlconn.Open()
            Dim comando As SqlCommand = New SqlCommand
            comando.Connection = OpenSqlconn
            Dim str1 As String = "INSERT INTO dbo.T01_Artigos "
            Dim str2 As String = "(StrCodigo,StrDescricao,StrObs,StrCodCliente,StrNomeCliente,FltQtdPrevista,BitActivo,BitFechado,StrEstado,strTipo,DtmDataRegisto,StrUserRegisto) "
            ' DtmDataRegisto comes from the server clock through GETDATE(), not from the client
            ' machine.
            Dim str3 As String = " VALUES(@StrCodigo,@StrDescricao,@StrObs,@StrCodCliente,@StrNomeCliente,@FltQtdPrevista,@BitActivo,@BitFechado,@StrEstado,@strTipo,GETDATE(),@StrUserRegisto)"
            comando.CommandText = str1 & str2 & str3
            comando.Parameters.AddWithValue("@StrCodigo", If(StrCodigo, String.Empty))
            comando.Parameters.AddWithValue("@StrDescricao", If(StrDescricao, String.Empty))
            comando.Parameters.AddWithValue("@StrObs", If(StrObs, String.Empty))
            comando.Parameters.AddWithValue("@StrCodCliente", If(StrCodCliente, String.Empty))
            comando.Parameters.AddWithValue("@StrNomeCliente", If(StrNomeCliente, String.Empty))
            comando.Parameters.AddWithValue("@FltQtdPrevista", FltQtdPrevista)
            comando.Parameters.AddWithValue("@BitActivo", Activa)
            comando.Parameters.AddWithValue("@BitFechado", Concluido)
            comando.Parameters.AddWithValue("@StrEstado", If(StrEstado, String.Empty))
            comando.Parameters.AddWithValue("@strTipo", If(StrTipo, String.Empty))
            ' The registering user is taken from the global current user, not from a parameter.
            comando.Parameters.AddWithValue("@StrUserRegisto", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            comand = comando.CommandText
            comando.ExecuteNonQuery()
            ' Logged only after ExecuteNonQuery succeeds. The logged text holds the @
            ' placeholders, not the values, because parameters are not expanded into CommandText.
            Class_RstGlobais.InsereNoLog(True, comando.CommandText, False)

        Catch ex As Exception
            ' Message, source and stack trace are joined with line feeds so the caller can display
            ' them.
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
        Finally
            OpenSqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Actualizar artigo.
    ''' </summary>
    ''' <param name="StrCodigo">Código do artigo</param>
    ''' <param name="StrDescricao">Descrição do artigo</param>
    ''' <param name="StrObs">Observações do artigo</param>
    Public Sub Actualiza(ByVal StrCodigo As String, ByVal StrDescricao As String, ByVal StrObs As String, ByVal StrCodCliente As String, ByVal StrNomeCliente As String, ByVal FltQtdPrevista As Double, ByVal Activa As Boolean, ByVal Concluido As Boolean, ByVal StrEstado As String, ByVal StrTipo As String, ByVal Modulo As String, ByRef ErroStr As String)
        ErroStr = ""
        Dim comand As String = String.Empty
        Dim OpenSqlconn As SqlConnection
        OpenSqlconn = New SqlConnection(Class_RstGlobais.conexao)
        Try
            OpenSqlconn.Open()
            Dim comando As SqlCommand = New SqlCommand
            comando.Connection = OpenSqlconn
            Dim str1 As String = "Update dbo.T01_Artigos "
            ' @StrCodCliente appears both in SET and in WHERE, so this call cannot move an article
            ' to another customer. It only changes the row whose code and customer both match, and
            ' it writes the same customer code back. When nothing matches, zero rows change and
            ' ErroStr stays empty.
            Dim str2 As String = "Set StrDescricao = @StrDescricao,StrObs = @StrObs,StrCodCliente = @StrCodCliente,FltQtdPrevista = @FltQtdPrevista,StrNomeCliente = @StrNomeCliente,BitActivo = @BitActivo,BitFechado = @BitFechado,StrEstado=@StrEstado,strTipo=@strTipo,DtmAlteracao=GETDATE(),StrUserAlteracao=@StrUserAlteracao where  StrCodigo = @StrCodigo and StrCodCliente = @StrCodCliente"
            comando.CommandText = str1 & str2
            comando.Parameters.AddWithValue("@StrDescricao", If(StrDescricao, String.Empty))
            comando.Parameters.AddWithValue("@StrObs", If(StrObs, String.Empty))
            comando.Parameters.AddWithValue("@StrCodCliente", If(StrCodCliente, String.Empty))
            comando.Parameters.AddWithValue("@FltQtdPrevista", FltQtdPrevista)
            comando.Parameters.AddWithValue("@StrNomeCliente", If(StrNomeCliente, String.Empty))
            comando.Parameters.AddWithValue("@BitActivo", Activa)
            comando.Parameters.AddWithValue("@BitFechado", Concluido)
            comando.Parameters.AddWithValue("@StrEstado", If(StrEstado, String.Empty))
            comando.Parameters.AddWithValue("@strTipo", If(StrTipo, String.Empty))
            comando.Parameters.AddWithValue("@StrUserAlteracao", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            comando.Parameters.AddWithValue("@StrCodigo", If(StrCodigo, String.Empty))
            comand = comando.CommandText
            comando.ExecuteNonQuery()
            Class_RstGlobais.InsereNoLog(True, comando.CommandText, False)

        Catch ex As Exception
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            OpenSqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Eliminar artigo
    ''' </summary>
    ''' <param name="StrCodigo">Código do artigo</param>
    Public Sub EliminaArtigo(ByVal StrCodigo As String, ByRef ErroStr As String)
        ErroStr = ""
        Dim comand As String = String.Empty
        Dim OpenSqlconn As SqlConnection
        OpenSqlconn = New SqlConnection(Class_RstGlobais.conexao)
        Try
            OpenSqlconn.Open()
            Dim comando As SqlCommand = New SqlCommand
            comando.Connection = OpenSqlconn
            Dim str1 As String = "Update dbo.T01_Artigos "
            ' This is a soft delete: the row stays and only BitEliminado is set. The match is on
            ' the code alone, so every row with that code is flagged, whatever its customer.
            Dim str2 As String = "Set BitEliminado = 'true' ,DtmAlteracao = GETDATE() ,StrUserAlteracao=@StrUserAlteracao where  StrCodigo = @StrCodigo"
            comando.CommandText = str1 & str2
            comando.Parameters.AddWithValue("@StrUserAlteracao", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            comando.Parameters.AddWithValue("@StrCodigo", If(StrCodigo, String.Empty))
            comand = comando.CommandText
            comando.ExecuteNonQuery()
            Class_RstGlobais.InsereNoLog(True, comando.CommandText, False)

        Catch ex As Exception
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
        Finally
            OpenSqlconn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Procura dados do cliente, para alteração.
    ''' </summary>
    ''' <param name="SSCC">SSCC do artigo</param>
    ''' <param name="CodCliente">Código cliente</param>
    ''' <param name="NomeCliente">Nome cliente</param>
    Public Sub ProcuraDadosCliente(ByVal SSCC As String, ByRef CodCliente As String, ByRef NomeCliente As String)
        Dim ObjSqlConn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            ObjSqlConn.Open()
            Dim objSqlCommand As New SqlCommand
            objSqlCommand.Connection = ObjSqlConn
            ' Maps an SSCC to its customer through the view, and only the first returned row is
            ' used.
            objSqlCommand.CommandText = "SELECT [StrCodCliente],[StrNomeCliente] FROM [View_ConferenciaSSCCvsCliente] WHERE [strIA_00_SSCC] = @SSCC"
            objSqlCommand.Parameters.AddWithValue("@SSCC", If(SSCC, String.Empty))
            Dim objReader As SqlDataReader
            objReader = objSqlCommand.ExecuteReader
            ' When no row matches, the Item access below throws. The exception is caught silently,
            ' and the ByRef outputs keep the values the caller passed in.
            objReader.Read()
            CodCliente = objReader.Item("StrCodCliente")
            NomeCliente = objReader.Item("StrNomeCliente")
            objReader.Close()
        Catch ex As Exception

        Finally
            ObjSqlConn.Close()
        End Try
    End Sub

    Public Sub isGOTS(ByVal CodArtigo As String, ByRef gots As Boolean)
        Dim ObjSqlConn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            ObjSqlConn.Open()
            Dim objSqlCommand As New SqlCommand
            objSqlCommand.Connection = ObjSqlConn
            ' Looks up the GOTS flag of one article code in the view, and only the first returned
            ' row is read.
            objSqlCommand.CommandText = "SELECT [strCodigo],[CA_GOTS] FROM [View_Eticadata_ArtigosGOTS] WHERE [strCodigo] = @strCodigo"
            objSqlCommand.Parameters.AddWithValue("@strCodigo", If(CodArtigo, String.Empty))
            Dim objReader As SqlDataReader
            objReader = objSqlCommand.ExecuteReader
            objReader.Read()
            ' The inner Try covers a missing row or a CA_GOTS value that cannot convert to
            ' Boolean, such as DBNull, and both cases give False.
            Try
                gots = objReader.Item("CA_GOTS")
            Catch ex As Exception
                gots = False
            End Try

            objReader.Close()
        Catch ex As Exception
            ' Connection or query failures also give False, so a False result does not tell an
            ' article that is not GOTS apart from an error.
            gots = False
        Finally
            ObjSqlConn.Close()
        End Try
    End Sub
End Class

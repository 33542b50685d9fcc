Imports System.Data.SqlClient

Partial Public Class Class_RstLocalizacao

    ''' <summary>
    ''' The warehouse of a location code, or an empty string when the location is unknown.
    ''' </summary>
    Public Shared Function GetCodArmazem(ByVal localizacao As String) As String
        ' Stays empty when the location is unknown, its warehouse is NULL, or any error occurs,
        ' since the Catch swallows every exception.
        Dim result As String = String.Empty
        Dim SQLConnect As New SqlConnection(Class_RstGlobais.conecçao)
        Dim SQLcmd As New SqlCommand

        Try
            SQLConnect.Open()
            SQLcmd.Connection = SQLConnect
            ' TOP 1 with no ORDER BY: a location code listed under several warehouses yields
            ' whichever row the server returns first.
            SQLcmd.CommandText = "SELECT TOP 1 StrCodArmazem FROM Tbl_ArmazensLocalizacoes WHERE strCodigo = @Localizacao"
            SQLcmd.Parameters.Add("@Localizacao", SqlDbType.NVarChar).Value = If(localizacao, String.Empty)
            Dim res As Object = SQLcmd.ExecuteScalar
            If res IsNot Nothing AndAlso Not IsDBNull(res) Then result = CStr(res)
        Catch ex As Exception
        Finally
            ' In Finally, so the connection is released even when the query fails.
            SQLConnect.Close()
        End Try

        Return result
    End Function

End Class

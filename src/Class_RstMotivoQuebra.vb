Imports System.Data.SqlClient
Imports BETRACEDLL
Imports BETRACEDLL.Class_RstGlobais
Public Class Class_RstMotivoQuebra
    Sub New()
    End Sub
    Public Property Id As Integer = 0
    Public Property Codigo As String = String.Empty
    Public Property Descricao As String = String.Empty

    ''' <summary>
    ''' This returns every row in Tbl_MotivosQuebra, in no set order. Id is never read, so it stays
    ''' 0.
    ''' </summary>
    Public Shared Function getLista() As List(Of Class_RstMotivoQuebra)
        Dim out_value As List(Of Class_RstMotivoQuebra) = New List(Of Class_RstMotivoQuebra)()

        ' Each call opens its own connection from the shared Class_RstGlobais.conexao string, and
        ' the Finally block closes it whether the query succeeds or throws.
        Dim ConnLocal As SqlClient.SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim Command As SqlClient.SqlCommand = New SqlCommand()
        Dim reader As SqlDataReader

		Try
			ConnLocal.Open()
			Command.Connection = ConnLocal

			Command.CommandText = "SELECT strCodMotivo, strDescricaoMotivo " &
								  "FROM Tbl_MotivosQuebra"

			reader = Command.ExecuteReader()
			While reader.Read()
				' A fresh object per row, so each list entry is separate.
				Dim motivo As New Class_RstMotivoQuebra
				motivo.Codigo = reader("strCodMotivo")
				motivo.Descricao = reader("strDescricaoMotivo")
				out_value.Add(motivo)
			End While
			reader.Close()
		Catch ex As Exception
			' A bare Throw rethrows the original exception with its stack trace, after Finally has
			' closed the connection.
			Throw
		Finally
			ConnLocal.Close()
			reader = Nothing
			Command = Nothing
			ConnLocal = Nothing
		End Try

        ' If the table has no rows, this is an empty list, not Nothing.
        Return out_value
    End Function

End Class

Imports System.Data.SqlClient
''' <summary>
''' One position row from Tbl_Armazens_Posicoes, the last level of warehouse, shelf, location
''' and position.
''' </summary>
Public Class Class_RstPosicao

    Public Property id As Integer
    Public Property codigo As String
    Public Property descricao As String
    Public Property eliminado As Boolean

    ''' <summary>
    ''' By default only rows with bitEliminado = 0 are returned; pass True to include the deleted
    ''' ones. The list is never Nothing and holds the rows read before any error.
    ''' </summary>
    Public Shared Function GetLista(Optional ByVal mostrarEliminados As Boolean = False) As List(Of Class_RstPosicao)
        Dim result As New List(Of Class_RstPosicao)
        Dim SQLConnect As New SqlConnection(Class_RstGlobais.conecçao)
        Dim SQLcmd As New SqlCommand

        Try
            SQLConnect.Open()
            SQLcmd.Connection = SQLConnect
            SQLcmd.CommandText = "SELECT intId, strCodPosicao, strDescricao, bitEliminado FROM Tbl_Armazens_Posicoes" &
                                 If(mostrarEliminados, "", " WHERE bitEliminado = 0") & " ORDER BY strCodPosicao"
            Using SQLdr As SqlDataReader = SQLcmd.ExecuteReader
                While SQLdr.Read
                    Dim entidade As New Class_RstPosicao
                    entidade.id = SQLdr("intId")
                    entidade.codigo = SQLdr("strCodPosicao").ToString
                    entidade.descricao = SQLdr("strDescricao").ToString
                    entidade.eliminado = Not IsDBNull(SQLdr("bitEliminado")) AndAlso CBool(SQLdr("bitEliminado"))
                    result.Add(entidade)
                End While
            End Using
        Catch ex As Exception
        Finally
            SQLConnect.Close()
        End Try
        Return result
    End Function

End Class

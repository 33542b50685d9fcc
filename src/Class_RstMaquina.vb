Imports System.Data.SqlClient
''' <summary>
''' Machines of the stock side (Tbl_Maquinas), each with the warehouse that feeds it.
''' </summary>
Public Class Class_RstMaquina

    ''' <summary>
    ''' Codigo, Descricao and Armazem of every machine, by code. A tipo other than 0 keeps only the
    ''' machines of that type.
    ''' </summary>
    Public Shared Function getLista(ByVal tipo As Integer) As DataTable
        Dim dt As New DataTable
        Dim query As String = "SELECT strCodigo AS Codigo, strDescricao AS Descricao, strArmazem AS Armazem FROM Tbl_Maquinas" &
                              If(tipo <> 0, " WHERE intTipo = @Tipo", "") & " ORDER BY strCodigo"
        Try
            Dim da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
            If tipo <> 0 Then da.SelectCommand.Parameters.Add("@Tipo", SqlDbType.Int).Value = tipo
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

End Class

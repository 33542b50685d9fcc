' Reads shipment and supplier data through the shared connection string in
' BETRACEDLL.Class_RstGlobais.conexao. One method returns the strCodConfecao value for a shipment
' number; the other loads suppliers flagged ProdExt = 1 into a DataTable with col_ column aliases.
Imports System.Data.SqlClient
Public Class Class_RstConfecao

    Public Shared Function getCodConfecao(numExp As String) As String
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim command As SqlCommand
        command = New SqlCommand()

        Try
            conn.Open()
            command.Connection = conn
            ' TOP 1 returns a single value even when several header rows share the number, though
            ' with no ORDER BY which row is chosen is not fixed.
            command.CommandText = "SELECT TOP 1 strCodConfecao FROM Mov_Expedicao_Cab WHERE strNumero = @NumExp "
            command.Parameters.Add("@NumExp", SqlDbType.VarChar).Value = numExp
            ' ExecuteScalar gives Nothing when no row matches.
            Return command.ExecuteScalar()

        Catch ex As Exception
            ' Every exception, including a failed connection, is passed on to the caller, so a
            ' database error is not mistaken for a shipment with no workshop code.
            Throw
        Finally
            conn.Close()
            command = Nothing
            conn = Nothing
        End Try
    End Function
    Public Shared Function getView() As DataTable
        Dim dt As New DataTable
        Dim selCommand As String
        selCommand = "SELECT Codigo AS [col_codigo], NomeExt AS [col_nome], Morada1 AS [col_morada1], Morada2 AS [col_morada2], " &
                     "Localidade AS [col_localidade], Telefone AS [col_telefone], Fax AS [col_fax], Obs AS [col_obs], Email AS [col_email] , " &
                     "Armazem AS [col_armazem]" &
                     "FROM View_Fornecedores WHERE ProdExt = 1 ORDER BY Codigo"

        Try
            Dim ad As New SqlDataAdapter(selCommand, BETRACEDLL.Class_RstGlobais.conexao)
            ' Sorting and filtering on this table then ignore the user's regional settings.
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            ad.Fill(dt)
        Catch ex As SqlException
            ' The error is shown and not rethrown, so callers still receive a table, possibly
            ' empty.
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

End Class

''' <summary>
''' Holds display labels for article fields and resolves a barcode to an article code.
''' </summary>
Public Class Class_CmpCampos_Artigos

    Public Const RefFornecedor As String = "Referência Fornecedor"
    Public Const CodigoBarras As String = "Código Barras"
    Public Const Descricao As String = "Descrição"
    Public Const IVA As String = "IVA"
    Public Const Medida As String = "Unidade Medida"
    Public Const PVP As String = "Preço Venda"

    ''' <summary>
    ''' Matches codBarras against both the main and the alternative barcode columns of
    ''' View_CodigosBarras. Returns the first article code read, or String.Empty when no row
    ''' matches.
    ''' </summary>
    Public Function GetCodArtigoFromCodBarras(ByVal codBarras As String) As String

        Dim result As String = String.Empty

        Dim myConn As SqlClient.SqlConnection = New SqlClient.SqlConnection(Class_RstGlobais.conecçao)
        Dim myCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim myRst As SqlClient.SqlDataReader

        Try
            myConn.Open()
            myCmd.Connection = myConn
            myCmd.CommandText = "SELECT DISTINCT strCodigoArtigo FROM View_CodigosBarras WHERE strCodBarras = @codBarras" _
                & " OR strCodBarrasAlternativo = @codBarras"
            myCmd.Parameters.AddWithValue("@codBarras", If(codBarras, String.Empty))
            myRst = myCmd.ExecuteReader

            ' Only one row is read. If several article codes share a barcode, the query has no
            ' ORDER BY, so which one is returned depends on row order.
            If myRst.HasRows Then
                myRst.Read()

                result = myRst("strCodigoArtigo")
            End If

            myRst.Close()

        Catch ex As Exception

        Finally
            myConn.Close()
            myRst = Nothing
            myCmd = Nothing
            myConn = Nothing
        End Try

        ' Because the Catch is empty, a database error also returns String.Empty, the same as a
        ' barcode with no match.
        Return result

    End Function

End Class

Imports System.Data.SqlClient

''' <summary>
''' Look-up of the articles with their EAN barcode (Tbl_Artigos), for the goods-receipt screen.
''' </summary>
Public Class FormRst2ArtigosEAN

    Private Sub FormRst2ArtigosEAN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Only articles with BitEliminado 0 or NULL and a non-empty barcode are listed,
            ' ordered by article code.
            Using da As New SqlDataAdapter("SELECT strCodArtigo, strDescricao, strCodBarras FROM Tbl_Artigos WHERE ISNULL(BitEliminado, 0) = 0 AND ISNULL(strCodBarras, '') <> '' ORDER BY strCodArtigo", Class_RstGlobais.conexao)
                Dim dt As New DataTable
                da.Fill(dt)
                For Each r As DataRow In dt.Rows
                    ' Cells are filled by position (code, description, barcode), and a NULL
                    ' description becomes empty text through ToString.
                    DataGridViewArtigos.Rows.Add(r("strCodArtigo").ToString, r("strDescricao").ToString, r("strCodBarras").ToString)
                Next
            End Using
        Catch ex As Exception
            ' On failure only a message is shown, the grid may be empty or partly filled, and the
            ' form still opens.
            MsgBox("Erro ao carregar artigos!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
        ' Focus goes to the filter box whether or not loading succeeded.
        TextBoxFiltro.Select()
    End Sub

    Private Sub TextBoxFiltro_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFiltro.TextChanged
        ' Every change re-filters the grid with the box's full current text.
        FormSearch.FiltraLinhas(DataGridViewArtigos, TextBoxFiltro.Text)
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

End Class

Imports System.Data.SqlClient

''' <summary>
''' Picks a raw material (active ERP article coded MP...) for an ink formula. The code is
''' returned in CodArtigo, which stays empty when cancelled.
''' </summary>
Public Class FormRst3ArtigosMP

    ''' <summary>
    ''' Read by the caller after the form closes. It holds the Codigo cell of the row that was
    ''' current at OK.
    ''' </summary>
    Public CodArtigo As String = String.Empty

    Private Sub FormRst3ArtigosMP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using da As New SqlDataAdapter("SELECT strCodigo, strDescricao FROM View_ERP_Artigos WHERE strCodigo LIKE @Prefixo AND ISNULL(bitInactivo, 0) = 0 ORDER BY strCodigo", Class_RstGlobais.conexao)
                ' The pattern MP% matches codes that begin with MP, and a NULL bitInactivo counts
                ' as active.
                da.SelectCommand.Parameters.AddWithValue("@Prefixo", "MP%")
                Dim dt As New DataTable
                da.Fill(dt)
                For Each r As DataRow In dt.Rows
                    DataGridViewArtigos.Rows.Add(r("strCodigo").ToString, r("strDescricao").ToString)
                Next
            End Using
        Catch ex As Exception
            ' On error the grid stays empty but the form still opens, so OK then returns nothing.
            MsgBox("Erro ao carregar artigos!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
        TextBoxFiltro.Select()
    End Sub

    Private Sub TextBoxFiltro_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFiltro.TextChanged
        ' Filtering is handed to FormSearch.FiltraLinhas on every change of the filter text.
        FormSearch.FiltraLinhas(DataGridViewArtigos, TextBoxFiltro.Text)
    End Sub

    Private Sub DataGridViewArtigos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewArtigos.CellDoubleClick
        ' RowIndex is -1 for the header row, which is ignored. A double-click on any other row
        ' confirms like OK.
        If e.RowIndex >= 0 Then ButtonOK.PerformClick()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' With no current row the form stays open and CodArtigo keeps its value.
        If DataGridViewArtigos.CurrentRow Is Nothing Then Exit Sub
        CodArtigo = DataGridViewArtigos.CurrentRow.Cells("Codigo").Value
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class

' Shows the cancelled or completed orders from the database in a grid and colours each row by its
' production dates. On load, the form fills the grid from encomendasDS, sizes the columns and
' shows the date and PDF columns. It then rewrites the numeric cancelled and completed flags as
' Sim/Não text. The RowStyle handler reads that text to grey out cancelled rows, so it depends on
' the rewrite done in Load.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Public Class FormHistoricoEncomendas

    Private Sub FormHistoricoEncomendas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        gcHistorico.DataSource = encomendasDS()

        gvHistorico.BestFitColumns()

        gvHistorico.Columns.ColumnByFieldName("Data Registo").Visible = True
        gvHistorico.Columns.ColumnByFieldName("DataInicioProd").Visible = True
        gvHistorico.Columns.ColumnByFieldName("DataConclusao").Visible = True
        gvHistorico.Columns.ColumnByFieldName("DataEntrega").Visible = True
        gvHistorico.Columns.ColumnByFieldName("PDF").Visible = True


        ' The query leaves out rows where both flags are 0, so there is no branch for the 0/0
        ' pair. The flags arrive as the text "1" or "0", and VB's loose conversion compares them
        ' with the numbers.
        For i As Integer = 0 To gvHistorico.RowCount - 1

            If gvHistorico.GetRowCellValue(i, "Anulada") = 1 And gvHistorico.GetRowCellValue(i, "Concluída") = 1 Then

                gvHistorico.SetRowCellValue(i, "Anulada", "Sim")

                gvHistorico.SetRowCellValue(i, "Concluída", "Sim")

            ElseIf gvHistorico.GetRowCellValue(i, "Anulada") = 1 And gvHistorico.GetRowCellValue(i, "Concluída") = 0 Then

                gvHistorico.SetRowCellValue(i, "Anulada", "Sim")

                gvHistorico.SetRowCellValue(i, "Concluída", "Não")

            ElseIf gvHistorico.GetRowCellValue(i, "Concluída") = 1 And gvHistorico.GetRowCellValue(i, "Anulada") = 0 Then

                gvHistorico.SetRowCellValue(i, "Anulada", "Não")

                gvHistorico.SetRowCellValue(i, "Concluída", "Sim")

            End If

        Next

    End Sub

    Private Sub gvHistorico_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvHistorico.RowStyle

        ' Branch order decides the colour: orange means started but not concluded, green means
        ' concluded but not delivered, and red means not started. Gray strikeout is reached only
        ' when the start, conclusion and delivery dates are all present, so a cancelled order with
        ' any of them missing gets one of the earlier colours.
        If (gvHistorico.GetRowCellValue(e.RowHandle, "DataConclusao") Is DBNull.Value AndAlso Not gvHistorico.GetRowCellValue(e.RowHandle, "DataInicioProd") Is DBNull.Value) Then
            e.Appearance.ForeColor = Color.Orange
        ElseIf (Not gvHistorico.GetRowCellValue(e.RowHandle, "DataConclusao") Is DBNull.Value AndAlso gvHistorico.GetRowCellValue(e.RowHandle, "DataEntrega") Is DBNull.Value) Then

            e.Appearance.ForeColor = Color.Green

        ElseIf (gvHistorico.GetRowCellValue(e.RowHandle, "DataInicioProd") Is DBNull.Value) Then

            e.Appearance.ForeColor = Color.Red

        ElseIf (gvHistorico.GetRowCellValue(e.RowHandle, "Anulada") = "Sim") Then

            e.Appearance.ForeColor = Color.Gray
            e.Appearance.FontStyleDelta = FontStyle.Strikeout

        End If

    End Sub

    Shared Function encomendasDS() As DataTable
        Dim dt As New DataTable

        Dim con As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        'Comando SQL Responsável pela Populção do GridControl
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = con
        ' Only cancelled or completed orders are returned, in insertion order of intId. The flags come
        ' as text, so Load can replace them with Sim/Não.
        cmd.CommandText = ("SELECT intNumero AS [Numero Encomenda], strNomeCliente AS [Nome Cliente], dtmDataRegisto AS [Data Registo], dtmDataInicioProd AS [DataInicioProd], dtmDataConclusao AS [DataConclusao], dtmDataPrevistaEntrega AS [DataPrevista], dtmDataEntrega AS [DataEntrega], CAST(bitAnulado AS NVARCHAR(3)) AS [Anulada], CAST(bitConcluida AS NVARCHAR(3)) AS [Concluída], strNomePDF AS [PDF] FROM Tbl_EncomendasLight WHERE bitAnulado = 1 OR bitConcluida = 1 ORDER BY intId ASC")

        Try

            Dim adapter As New SqlClient.SqlDataAdapter(cmd)
            dt.Locale = Globalization.CultureInfo.InvariantCulture
            ' Fill opens and closes the connection itself.
            adapter.Fill(dt)

        Catch ex As Exception

            ' After an error the table is still returned, empty or partly filled, so the grid
            ' shows fewer rows instead of failing.
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)

        End Try

        'Retorna Dados para o DataTable
        Return dt
    End Function

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub
End Class

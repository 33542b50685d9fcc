' Resolves the .repx file path of the default report layout for a document type and audit flag,
' using the number and file hash of the highest-numbered matching Tbl_BeReport_Cab row and the
' configured report root folder.
Imports System.Data.SqlClient
Imports Eticadata.EtiVersions
Imports Eticadata.Movs
Imports Eticadata.Tables

Public Class Class_RstBeReport
    Public Shared Function GetDefaultReport(Optional docTipo As String = "", Optional boolAuditoria As Boolean = False, Optional conn As SqlClient.SqlConnection = Nothing, Optional trans As SqlClient.SqlTransaction = Nothing)
        Dim intID As Integer = 0
        Dim strHashFicheiro As String = ""
        Dim cnn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        cnn.Open()
        ' A supplied connection and transaction replace the private one on the command, but cnn is
        ' still opened here and closed in Finally.
        cmd.Connection = If(conn Is Nothing, cnn, conn)
        If Not trans Is Nothing Then cmd.Transaction = trans
        Try
            ' Descending order means the single Read below takes the highest-numbered default,
            ' non-deleted row.
            cmd.CommandText = "SELECT intNum, strHashFicheiro FROM Tbl_BeReport_Cab WHERE bitDefault = 1 and bitEliminado = 0 and bitAuditoria = @auditoria and strTipoDoc = @tipoDoc ORDER BY intNum DESC"
            cmd.Parameters.AddWithValue("@auditoria", boolAuditoria)
            cmd.Parameters.AddWithValue("@tipoDoc", If(docTipo, ""))
            Using rst As SqlClient.SqlDataReader = cmd.ExecuteReader()
                If rst.Read() Then
                    intID = If(IsDBNull(rst("intNum")), 0, rst("intNum"))
                    strHashFicheiro = If(IsDBNull(rst("strHashFicheiro")), "", rst("strHashFicheiro"))
                    rst.Close()
                End If
            End Using
        Catch ex As Exception
        Finally
            cnn.Close()
        End Try
        ' Example: root C:\R, type FA, number 12, hash ab gives C:\R\FA-12_ab.repx; with no
        ' matching row or a failed query it gives C:\R\FA-0_.repx.
        Return BETRACEDLL.Class_RstGlobais.PathBeReportRoot & If(BETRACEDLL.Class_RstGlobais.PathBeReportRoot.EndsWith("\"), "", "\") & docTipo & "-" & intID.ToString & "_" & strHashFicheiro & ".repx"
    End Function
End Class

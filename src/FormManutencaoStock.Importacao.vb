' Imports each row of the grid's DataTable as a new SSCC stock record, updates the article's PCR
' and, if the user chooses, prints a label for each row that imported without error. Row errors
' are written to a timestamped log file on the desktop. Importar checks the grid, asks about
' labels, loops the rows calling NovoSSCC and AlteraPCR, and closes the log writer in a Finally
' block. The log is then either offered for opening or deleted. btnImprimir_Click switches to the
' label tab and prints with an empty SSCC.
Imports System.Data.SqlClient
Imports System.IO
Imports Etiqueta = Neodynamic.SDK.Barcode
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports BETRACEDLL
Partial Public Class FormManutencaoStock
    Inherits DevExpress.XtraEditors.XtraForm

    Private Async Sub Importar()

        Dim dtArtigo As DataTable

        Dim etiqueta As Boolean
        Dim nome As String
        Dim codigo As String
        Dim lote As String
        Dim quantidade As Decimal
        Dim localizacao As String
        Dim pcr As Decimal
        Dim sscc As String

        Dim ficheiro As String
        Dim writer As StreamWriter
        Dim temErro As Boolean
        Dim err As String

        ' An empty grid returns before any prompt, so no log file is created.
        If GridView1.DataRowCount = 0 Then Exit Sub

        etiqueta = False
        If MsgBox("Imprimir Etiquetas?", vbQuestion + vbYesNo, "BE TRACE") = vbYes Then
            etiqueta = True
        End If

        dtArtigo = CType(GridControl1.DataSource, DataTable)

        ' HasErrors is true if any row has an error set, so one bad cell stops the whole import
        ' before the log exists.
        If dtArtigo.HasErrors Then
            MsgBox("Corrija os erros da grelha e tente novamente.", vbExclamation + vbOKOnly, "BE TRACE")
            Exit Sub
        End If

        'Cria Ficheiro Log
        ficheiro = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & Path.DirectorySeparatorChar & "[" & Date.Now.ToString("yyyyMMddHHmmss") & "] LOG IMPORTACAO BETRACE.txt"
        ' Dispose releases the handle from File.Create so the append writer on the next line can
        ' open the same file.
        File.Create(ficheiro).Dispose()

        writer = My.Computer.FileSystem.OpenTextFileWriter(ficheiro, True)
        temErro = False

        If tnpEtiqueta.PageVisible Then
            tabPane.SelectedTabPage = tnpEtiqueta
        End If

        Dim mSSCC As New Class_RstSSCC

        Try
        For Each rowArtigo As DataRow In dtArtigo.Rows

            ' sscc and err are reset for every row, so a value or error from one row is not
            ' carried into the next.
            sscc = String.Empty

            codigo = rowArtigo("col_artigo")
            nome = Class_RstArtigo.GetNomeArtigo(codigo, Nothing, Nothing)
            lote = CType(rowArtigo("col_lote"), String)
            ' Both '.' and ',' are mapped to the configured separator, so "12.5" and "12,5" both
            ' parse as 12.5 when that separator is ','.
            quantidade = CDec(rowArtigo("col_qtd").ToString().Replace(".", Class_RstGlobais.SeparadorDecimal).Replace(",", Class_RstGlobais.SeparadorDecimal))
            localizacao = If(IsDBNull(rowArtigo("col_armazem")), "", rowArtigo("col_armazem"))
            pcr = CDec(rowArtigo("col_pcr").ToString().Replace(".", Class_RstGlobais.SeparadorDecimal).Replace(",", Class_RstGlobais.SeparadorDecimal))
            err = String.Empty

            mSSCC.NovoSSCC(Nothing, sscc, codigo, nome, "", "", Date.Now, "", "", lote.ToUpper(), 0, quantidade, quantidade, 0, Date.Now, "Manutenção Stock", False, localizacao, "Importado de Excel", "", "", 3, False, True, err, Nothing, Nothing, Nothing)

            'Atualizar PCR
            If Not Class_RstArtigo.AlteraPCR(codigo, pcr) Then
                err &= vbNewLine & "Não foi possível alterar PCR do artigo " & codigo & "."
            End If

            ' Rows with any error text are logged and skipped for printing, and temErro records
            ' that the log must be kept.
            If Not String.IsNullOrWhiteSpace(err) Then
                writer.WriteLine("[" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "] " & err)
                temErro = True
            ElseIf etiqueta Then

                ' The new SSCC is loaded into the form before its label is printed.
                Me.txtSSCC.Text = sscc
                Me.CarregaSSCC(Nothing, Nothing)

                ' Await makes the labels print one at a time, in row order.
                Await ImprimirEtiqueta(False, sscc, Nothing, Nothing)

            End If
        Next
        Finally
            ' The writer is closed even if a row throws, so the file can be opened or deleted
            ' afterwards.
            writer.Close()
        End Try

        'Prompt se quiser abrir ficheiro log caso tenha ocorrido erros, caso contrário
        'apaga ficheiro log
        If temErro Then

            If MsgBox("Ocorreram erros na importação. Pretende abrir o ficheiro log?", vbQuestion + vbYesNo, "BE TRACE") = vbYes Then
                Process.Start(ficheiro)
            End If

        Else

            ' If the delete fails, the exception is ignored and the empty log stays on the
            ' desktop.
            Try
                File.Delete(ficheiro)
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Async Sub btnImprimir_Click(sender As Object, e As EventArgs) _
        Handles btnImprimir.Click

        If tnpEtiqueta.PageVisible Then
            tabPane.SelectedTabPage = tnpEtiqueta
        End If

        Await ImprimirEtiqueta(False, "", Nothing, Nothing)

    End Sub

End Class

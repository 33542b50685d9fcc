Imports System.IO

''' <summary>
''' The PDF of an equipment (CodEquipamento) or the design PDF of a production order
''' (CodOrdemFabrico). With FormPedido "Producao" it is only shown; otherwise Inserir PDF copies a
''' file to the attachments folder (Class_RstAnexos) and records its name on the equipment or the
''' order. The file is named after the team, code and name of the equipment (NomeEquipa,
''' CodEquipamento, NomeEquipamento) or after the year and number of the order (ExercicioOF).
''' </summary>
Public Class FormVisualizaPDF

    Public Property FormPedido As String = String.Empty
    Public Property CodEquipamento As String = String.Empty
    Public Property CodOrdemFabrico As String = String.Empty
    Public Property ExercicioOF As String = String.Empty
    Public Property NomeEquipamento As String = String.Empty
    Public Property NomeEquipa As String = String.Empty

    Private Sub FormVisualizaPDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ButtonInserir.Visible = FormPedido <> "Producao"
        Dim ficheiro As String = If(Equipamento(), Class_RstEquipamento.getPathEquipamento(CodEquipamento), Class_RstFolhaProducao.getPathDesenhoOF(CodOrdemFabrico))
        If String.IsNullOrWhiteSpace(ficheiro) Then
            If Not ButtonInserir.Visible Then MsgBox("Não existe PDF associado.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If
        If File.Exists(Pasta() & ficheiro) Then
            PDFView.LoadDocument(Pasta() & ficheiro)
        Else
            MsgBox("Ficheiro não encontrado: " & Pasta() & ficheiro, MsgBoxStyle.Exclamation, "BE TRACE")
        End If
    End Sub

    Private Function Equipamento() As Boolean
        Return Not String.IsNullOrWhiteSpace(CodEquipamento)
    End Function

    Private Function Pasta() As String
        Return If(Equipamento(), Class_RstAnexos.path_equipamento, Class_RstAnexos.path_ordem_fabrico)
    End Function

    Private Sub ButtonInserir_Click(sender As Object, e As EventArgs) Handles ButtonInserir.Click
        If Not Equipamento() AndAlso String.IsNullOrWhiteSpace(CodOrdemFabrico) Then Exit Sub
        Using dialogo As New OpenFileDialog
            dialogo.Filter = "PDF|*.pdf"
            If dialogo.ShowDialog <> DialogResult.OK Then Exit Sub

            Dim nome As String = If(Equipamento(), NomeEquipa & " - " & CodEquipamento & " - " & NomeEquipamento, ExercicioOF & " - " & CodOrdemFabrico) & ".pdf"
            For Each c As Char In Path.GetInvalidFileNameChars
                nome = nome.Replace(c, "_"c)
            Next
            Try
                Directory.CreateDirectory(Pasta())
                ' Lets go of the file shown, which may be the one replaced.
                PDFView.DocumentFilePath = Nothing
                File.Copy(dialogo.FileName, Pasta() & nome, True)
                Dim gravado As Boolean
                If Equipamento() Then
                    Dim equip As New Class_RstEquipamento
                    equip.Codigo = CodEquipamento
                    gravado = equip.updatePathEquipamento(nome)
                Else
                    Dim ordem As New Class_RstFolhaProducao
                    ordem.NumOF = CodOrdemFabrico
                    gravado = ordem.updatePathDesenhoOF(nome)
                End If
                If Not gravado Then MsgBox("Erro ao associar o PDF.", MsgBoxStyle.Critical, "BE TRACE")
                PDFView.LoadDocument(Pasta() & nome)
            Catch ex As Exception
                MsgBox("Erro ao inserir o PDF!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "BE TRACE")
            End Try
        End Using
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

    Private Sub FormVisualizaPDF_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        PDFView.DocumentFilePath = Nothing
    End Sub

End Class

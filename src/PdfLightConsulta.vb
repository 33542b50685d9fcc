Imports System.IO

''' <summary>
''' Read-only view of the PDF of the customer order focused on FormEncomendasClienteLight, whose
''' PdfPath is set before each opening.
''' </summary>
Public Class PdfLightConsulta

    ' The form is reused between openings, so the PDF is loaded each time it becomes visible.
    Private Sub PdfLightConsulta_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Dim caminho As String = FormEncomendasClienteLight.PdfPath
        If File.Exists(caminho) Then
            PDFView.LoadDocument(caminho)
        Else
            PDFView.DocumentFilePath = Nothing
            MsgBox("Ficheiro não encontrado: " & caminho, MsgBoxStyle.Exclamation, "BE TRACE")
        End If
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

    Private Sub PdfLightConsulta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        PDFView.DocumentFilePath = Nothing
    End Sub

End Class

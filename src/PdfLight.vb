' Attaches the PDF shown in the viewer to the order currently shown on FormEncomendasClienteLight.
' Saving reads the order's keys from that form's labels, copies the PDF into a per-order folder
' under the attachments root, stores the new file name through
' Class_RstEncomendasLight.updatePath, then saves a bitmap of page 1 into the same folder. The
' save handler must run guardarPDFEncomenda before PDFBitMap, because that call sets pathFolder.
Imports BETRACEDLL
Imports DevExpress.Pdf
Imports System.IO

Public Class PdfLight

    Private doc As New Class_RstEncomendasLight

    Public Property NumeroEncomenda As Integer = 0
    Public Property ficheiroNovo As String = String.Empty
    Public Property pathFolder As String = String.Empty

    ''' <summary>
    ''' Shared attachments root that every order folder is built under.
    ''' </summary>
    Public Shared ReadOnly path_encomenda As String = BETRACEDLL.Class_RstGlobais.PathAnexosRoot

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        PDFView.DocumentFilePath = Nothing
        Me.Close()
    End Sub

    Private Sub guardarPDFEncomenda()
        Dim fullFilePath As String = PDFView.DocumentFilePath
        ' Only the extension of this string is used, so the extension stays the same even if the
        ' path does not start with the root.
        Dim FileNameOnly = fullFilePath.Replace(BETRACEDLL.Class_RstGlobais.PathAnexosRoot, "")
        Dim ext = Path.GetExtension(FileNameOnly)
        Dim recriarPasta As Boolean = False
        Dim pathExistente As String


        With doc
            .Seccao = FormEncomendasClienteLight.lblSeccao.Text
            .TipoDoc = FormEncomendasClienteLight.lblTipoDoc.Text
            .Exercicio = FormEncomendasClienteLight.lblExercicio.Text
            ' CInt throws if the label text is not numeric, which aborts the save before any
            ' folder or file is written.
            .Numero = CInt(FormEncomendasClienteLight.lblNumEncomenda.Text)
            .Cliente_Codigo = FormEncomendasClienteLight.lblCodCliente.Text
            .Cliente_Nome = FormEncomendasClienteLight.lblNomeCliente.Text
        End With

        ' Worked example: TipoDoc "ENC", Numero 12 and Cliente_Nome "Ana" give root + "ENC - 12 -
        ' Ana" as the folder and "ENC - 12 - Ana.pdf" as both the copied file name and NomePDF.
        pathFolder = path_encomenda + doc.TipoDoc + " - " + CStr(doc.Numero) + " - " + doc.Cliente_Nome
        pathExistente = pathFolder + ext
        ficheiroNovo = pathFolder + "\" + doc.TipoDoc + " - " + CStr(doc.Numero) + " - " + doc.Cliente_Nome + ext

        doc.NomePDF = doc.TipoDoc + " - " + CStr(doc.Numero) + " - " + doc.Cliente_Nome + ext


        System.IO.Directory.CreateDirectory(pathFolder)

        'atualizar nome pdf  e enviar para rede

        If Not String.IsNullOrWhiteSpace(pathFolder) Then
            ' The True argument overwrites a PDF previously attached to the same order.
            File.Copy(fullFilePath, ficheiroNovo, True)

            Class_RstEncomendasLight.updatePath(doc.NomePDF, doc.Exercicio, doc.Seccao, doc.TipoDoc, doc.Numero)

        End If

    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick

        ' Captured before the form closes and passed to RefreshData, which runs whether the user
        ' saved, declined, or got the error.
        Dim rowHandle As Integer = FormEncomendasClienteLight.gvEncomendas.FocusedRowHandle

        If Not String.IsNullOrWhiteSpace(PDFView.DocumentFilePath) Then
            If MsgBox("Deseja inserir este PDF na encomenda?", vbYesNo, "BE TRACE") = vbYes Then
                guardarPDFEncomenda()
                Class_RstEncomendasLight.updatePath(doc.NomePDF, doc.Exercicio, doc.Seccao, doc.TipoDoc, doc.Numero)
                ' Runs while DocumentFilePath is still set, since PDFBitMap reloads the PDF from
                ' it.
                PDFBitMap()
                PDFView.DocumentFilePath = Nothing
                Me.Close()
            End If
        Else
            MsgBox("Insira um PDF antes de guardar!", MsgBoxStyle.Critical, "Erro")


        End If
        FormEncomendasClienteLight.RefreshData(rowHandle)

    End Sub


    Private Sub PDFBitMap()
        Dim w As Integer = 1000
        Dim documentProcessor As New PdfDocumentProcessor()
        documentProcessor.LoadDocument(PDFView.DocumentFilePath)
        ' Renders page 1, with 1000 as the size argument.
        Dim bm As Bitmap = documentProcessor.CreateBitmap(1, w)
        documentProcessor.Dispose()
        If FormEncomendasClienteLight.pctPDF.Image IsNot Nothing Then
            FormEncomendasClienteLight.pctPDF.Image.Dispose()
            ' The old bitmap is deleted before the new one is saved only when the picture box
            ' already holds an image.
            IO.File.Delete(pathFolder + "\bitMap1.bmp")
            bm.Save(pathFolder + "\bitMap1.bmp")
            bm.Dispose()

        Else
            bm.Save(pathFolder + "\bitMap1.bmp")
            bm.Dispose()
        End If

    End Sub

End Class

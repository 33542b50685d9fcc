' Runs a supplier goods-receipt screen. It loads a supplier purchase order (document type ENCFO)
' through the ERP object model, shows each order line as a button, and lists the supplier's other
' non-cancelled orders from SQL. The order number typed by the user drives CarregaEncomenda, which
' fills the supplier labels and line buttons. Clicking a line button runs respondebotoes, which
' copies that line into the detail fields and then reloads the order so the selection is
' highlighted. The MovEncom field, the myLinhas list and labels such as LabelRstIdLinEnc and
' LabelRstCodigoArtigo carry the current selection between these methods, and progress is reported
' on the main form's ToolStripProgressBar1.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports Extensions

Imports Neodynamic.SDK.Barcode
Imports Neodynamic.SDK.Barcode.Printers
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors

Imports Eticadata.Tables
Imports Eticadata.Movs
Imports Eticadata.EtiVersions
Imports Eticadata.ERP
Imports BeTrace.PrintReportBarCodes

Imports Eticadata.BaseCode
Imports Eticadata.Generics
Imports DevExpress.XtraPrinting

Imports Utils


Partial Public Class FormRst2EntradaForn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disposes the form as soon as it closes and then forces a garbage collection, so a closed
    ''' instance is not reused.
    ''' </summary>
    Private Sub FormRst2EntradaForn_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Clears every field while the window is still in normal state; the Shown handler maximizes it
    ''' only once it is visible.
    ''' </summary>
    Private Sub FormRst2EntradaForn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        LimparFormulario()
    End Sub

    Private Sub FormRst2EntradaForn_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Closing here raises FormClosed, which disposes the form.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    'Básicas
    Private Sub LimparFormulario()
        ' Resets the form to an empty reception: no line, received or order buttons, blank
        ' supplier and line labels, one label to print, and today's date in the pickers.
        FlowLayoutPanelRstLinhasEncomenda.Controls.Clear()
        FlowLayoutPanelRstSSCCRececionados.Controls.Clear()
        FlowLayoutPanelEncomendas.Controls.Clear()

        LabelRstNomeFornecedor.Text = ""
        LabelRstMoradaLin1.Text = ""
        LabelRstCodigoPostal.Text = ""
        LabelRstCodigoArtigo.Text = ""
        LabelRstLoteInterno.Text = ""
        LabelRstQtdEnc.Text = ""
        LabelRstQtdSat.Text = ""
        LabelRstQtdPend.Text = ""
        LabelRstDescricao.Text = ""
        LabelRstObs.Text = ""
        LabelRstQtdAcumulado.Text = ""
        LabelRstNumLinha.Text = ""
        ' The date is joined without zero padding, so the fifth day of the third month shows as
        ' 5-3 followed by the year.
        LabelRstDataEntrega.Text = Now.Date.Day & "-" & Now.Date.Month & "-" & Now.Date.Year

        LabelRstNumFornecedor.Text = ""
        LabelRstSSCC.Text = ""
        CheckBox_Gots.Checked = False
        TextBoxRstLoteForn.Text = ""
        TextBoxQtdEtiq.Text = "1"
        TextBoxRstArmazemDestino.Text = ""
        TextBoxRstQtdSSCC.Text = ""
        TextBoxRstMatricula.Text = ""
        TextBoxRstNumDoc.Text = ""
        TextBoxRstFornecedor.Text = ""
        ComboBoxRstLocalizacao.Text = ""
        DateTimePickerRstEntrega.Value = Date.Now
        DateTimePickerRstDataValidade.Value = Date.Now

    End Sub


    'Carrega Encomenda
    Private Sub CarregaEncomenda()
        ' Loads the order named in TextBoxRstNumEnc into MovEncom, fills the supplier labels and
        ' adds one button per order line that has an article code.
        Dim i As Integer
        Dim j As Integer = 0

        ' Disposing a control removes it from the panel, so the count falls on each pass and the
        ' loop ends once every old line button has been released.
        Do While FlowLayoutPanelRstLinhasEncomenda.Controls.Count > 0
            FlowLayoutPanelRstLinhasEncomenda.Controls(0).Dispose()
        Loop
        FlowLayoutPanelRstLinhasEncomenda.Controls.Clear()

        ' An order number of "0" is treated as empty, so nothing is loaded.
        If TextBoxRstNumEnc.Text = "0" Then TextBoxRstNumEnc.Text = ""

        If TextBoxRstNumEnc.Text <> "" Then
            FormRst0Principal.ToolStripProgressBar1.Value = 10
            ' myLinhas is rebuilt from scratch so it mirrors only the order being loaded.
            myLinhas.Clear()

            ' The previous order object is disposed before a new one replaces it.
            If MovEncom IsNot Nothing Then
                MovEncom.Dispose()
                MovEncom = Nothing
            End If
            If Not String.IsNullOrEmpty(TextBoxRstNumEnc.Text) Then
                ' IsNew on the result means no order was found for that number in the global
                ' section.
                MovEncom = Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasFor.FindFormat("ENCFO", TextBoxRstNumEnc.Text, BETRACEDLL.Class_RstGlobais.secçao)
                If MovEncom.IsNew = False Then
                    FormRst0Principal.ToolStripProgressBar1.Value = 30
                    Dim EntidadeFornecedor As Integer
                    EntidadeFornecedor = MovEncom.Cabecalho.CodEntidade
                    ' The box is rewritten with the order's formatted number, which
                    ' ListaEncomendas later compares against to highlight the matching order.
                    TextBoxRstNumEnc.Text = MovEncom.Cabecalho.NumeroStr
                    Dim Fornecedor As Fornecedor = Class_RstGlobais.myEtiApp.Tabelas.Fornecedores.Find(EntidadeFornecedor)
                    ' An unknown supplier stops the load, leaving the progress bar at 30.
                    If Fornecedor.IsNew Then
                        MsgBox("Erro ao ler dados do fornecedor!")
                        Exit Sub
                    End If
                    LabelRstNumFornecedor.Text = EntidadeFornecedor
                    LabelRstNomeFornecedor.Text = Fornecedor.Nome
                    LabelRstMoradaLin1.Text = Fornecedor.MoradaLin1
                    LabelRstCodigoPostal.Text = Fornecedor.Postal
                    LabelRstObs.Text = Fornecedor.Obs
                    ' Any failure to read or convert the CA_Certificado additional field simply
                    ' leaves the certificate box unchecked.
                    Try
                        CrystalClearCheckBoxCertificado.Checked = Fornecedor.CampoAdicional("CA_Certificado")
                    Catch ex As Exception
                        CrystalClearCheckBoxCertificado.Checked = False
                    End Try


                    FormRst0Principal.ToolStripProgressBar1.Value = 50

                    j = 0

                    ' Lines are read by 1-based position i, and that position becomes the button
                    ' Tag that respondebotoes matches against each line's NumLinha.
                    For i = 1 To MovEncom.Lines.Count
                        FormRst0Principal.ToolStripProgressBar1.Value = 50
                        Dim Obj As MovEncomendaLin = MovEncom.Lines(i)

                        If Obj.CodArtigo <> "" Then
                            myLinhas.Add(New Linha With {.NumLinha = i, .CodArtigo = Obj.CodArtigo, .QtdEncom = Obj.Quantidade})

                            Dim Selected_Codigo_Artigo As String = Obj.CodArtigo
                            Dim Selected_Designacao_Artigo As String = Obj.DescArtigo
                            Dim Selected_Quantidade_Encomendada As Double = Obj.QuantidadeTotal
                            Dim Selected_Quantidade_Pendente As Double = Obj.QuantidadePend
                            Dim Selected_Quantidade_Satisfeita As Double = Obj.QuantidadeSatisf


                            Dim BtnMenu As New System.Windows.Forms.Button
                            BtnMenu.Tag = i
                            ' The caption holds the code, the description and "pending de total",
                            ' for example "4 de 10" when 4 of 10 units are still pending.
                            BtnMenu.Text = Selected_Codigo_Artigo & vbCrLf & Selected_Designacao_Artigo & vbCrLf & Selected_Quantidade_Pendente & " de " & Selected_Quantidade_Encomendada
                            BtnMenu.Width = 145
                            BtnMenu.Height = 65
                            ' A line with satisfied 10 and pending 0 turns orange and is disabled;
                            ' one with satisfied 4 and pending 6 turns light yellow; a line with
                            ' nothing satisfied keeps the default colour.
                            If Selected_Quantidade_Satisfeita > 0 And Selected_Quantidade_Pendente <= 0 Then
                                BtnMenu.BackColor = Color.Orange
                                BtnMenu.Enabled = False
                            ElseIf Selected_Quantidade_Pendente > 0 And Selected_Quantidade_Satisfeita > 0 Then
                                BtnMenu.BackColor = Color.LightYellow
                            End If
                            ' The line last chosen in respondebotoes, matched by article code and
                            ' position, is painted light blue over any earlier colour.
                            If Selected_Codigo_Artigo = LabelRstCodigoArtigo.Text And i = CDbl(LabelRstIdLinEnc.Text) Then
                                BtnMenu.BackColor = Color.LightBlue
                            End If

                            FlowLayoutPanelRstLinhasEncomenda.Controls.Add(BtnMenu)
                            AddHandler BtnMenu.Click, AddressOf respondebotoes

                            ' Every 50 buttons the panel is repainted; it stays disabled while
                            ' buttons are added and is enabled again after the loop.
                            If j = 50 Then FlowLayoutPanelRstLinhasEncomenda.Update() : j = 0
                            FlowLayoutPanelRstLinhasEncomenda.Enabled = False

                            j += 1
                        End If

                        FormRst0Principal.ToolStripProgressBar1.Value = 60
                    Next
                    FlowLayoutPanelRstLinhasEncomenda.Enabled = True
                    FormRst0Principal.ToolStripProgressBar1.Value = 100
                Else
                    ' An order that is not found clears the whole form, supplier and date labels
                    ' included.
                    LimparFormulario()
                    MsgBox("Encomenda não existe!")
                    FormRst0Principal.ToolStripProgressBar1.Value = 100
                    Exit Sub
                End If
            Else
                LimparFormulario()
                MsgBox("Encomenda não existe!")
                FormRst0Principal.ToolStripProgressBar1.Value = 100
                Exit Sub
            End If
            ' The bar returns to 0 only after a successful load; the early exits leave it at 100
            ' or 30.
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End If
    End Sub

    'Responde aos botões
    Private Sub respondebotoes(sender As Object, e As EventArgs)
        ' Handles a click on an order-line button and copies that line into the detail fields;
        ' nothing happens when no order number is entered.
        If TextBoxRstNumEnc.Text = "" Then Exit Sub

        Dim enc As New Obj_Artigos
        Dim i As Double = 0

        FormRst0Principal.ToolStripProgressBar1.Value = 10
        Dim ClickedItem As Button = sender
        ' The Tag is stored in LabelRstIdLinEnc, which CarregaEncomenda reads to highlight this
        ' line, and in LabelRstNumLinha.
        Dim LinhaPremida As Integer = ClickedItem.Tag
        LabelRstIdLinEnc.Text = ClickedItem.Tag
        LabelRstNumLinha.Text = ClickedItem.Tag
        ' The order is fetched again into a local object rather than through MovEncom; it is
        ' disposed once the needed values are copied out.
        Dim EncAlt = Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasFor.FindFormat("ENCFO", TextBoxRstNumEnc.Text, BETRACEDLL.Class_RstGlobais.secçao)
        If EncAlt.IsNew Then
            EncAlt.Dispose()
            MsgBox("Não existe encomenda!")
            FormRst0Principal.ToolStripProgressBar1.Value = 0
            Exit Sub
        End If

        Dim Selected_CodArmazem As String = ""
        Dim Selected_DescArmazem As String = ""

        ' Finds the line whose NumLinha equals the clicked Tag and makes it the active line that
        ' the reads below use.
        For i = 1 To EncAlt.Cabecalho.InfTotalLinhas
            If EncAlt.Lines(i).NumLinha = LinhaPremida Then
                EncAlt.LinhaActiva = i
                Exit For
            End If
        Next

        FormRst0Principal.ToolStripProgressBar1.Value = 30
        Dim NumLinha As String
        NumLinha = EncAlt.Lines(EncAlt.LinhaActiva).NumLinha

        Dim Resposta As String
        Resposta = EncAlt.Lines(EncAlt.LinhaActiva).CodArtigo & vbCrLf & EncAlt.Lines(EncAlt.LinhaActiva).DescArtigo & vbCrLf & EncAlt.Lines(EncAlt.LinhaActiva).Quantidade

        FormRst0Principal.ToolStripProgressBar1.Value = 0

        LabelRstQtdPend.Text = EncAlt.Lines(EncAlt.LinhaActiva).QuantidadePend
        LabelRstQtdSat.Text = EncAlt.Lines(EncAlt.LinhaActiva).QuantidadeSatisf
        LabelRstCodigoArtigo.Text = EncAlt.Lines(EncAlt.LinhaActiva).CodArtigo
        LabelRstQtdEnc.Text = EncAlt.Lines(EncAlt.LinhaActiva).Quantidade
        LabelRstDescricao.Text = EncAlt.Lines(EncAlt.LinhaActiva).DescArtigo
        LabelRstLoteInterno.Text = EncAlt.Lines(EncAlt.LinhaActiva).Lote

        ' Per-reception inputs are reset for the new line: supplier lot, expiry date, quantity,
        ' and one label to print.
        TextBoxRstLoteForn.Text = ""
        DateTimePickerRstDataValidade.Value = Now.Date
        TextBoxRstQtdSSCC.Text = ""
        TextBoxQtdEtiq.Text = "1"

        TextBoxRstLoteForn.Enabled = True
        ComboBoxRstLocalizacao.Enabled = True

        Selected_CodArmazem = EncAlt.Lines(EncAlt.LinhaActiva).CodArmazem
        Selected_DescArmazem = EncAlt.Lines(EncAlt.LinhaActiva).DescArmazem
        EncAlt.Dispose()

        CheckBox_Gots.Checked = False

        ' The box shows the code and description, such as "A1 - Main", while the Tag keeps only
        ' "A1" for later use.
        TextBoxRstArmazemDestino.Text = Selected_CodArmazem + " - " + Selected_DescArmazem
        TextBoxRstArmazemDestino.Tag = Selected_CodArmazem

        DateTimePickerRstDataValidade.Enabled = True
        TextBoxRstQtdSSCC.Enabled = True

        FormRst0Principal.ToolStripProgressBar1.Value = 100
        ' Reloading redraws the line buttons so the new selection shows in light blue; it also
        ' replaces MovEncom.
        CarregaEncomenda()

        ' If the article check throws, the box stays unchecked.
        Try
            enc.isGOTS(LabelRstCodigoArtigo.Text, CheckBox_Gots.Checked)
        Catch ex As Exception
            CheckBox_Gots.Checked = False
        End Try
        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub

    'Lista Encomendas
    Private Sub ListaEncomendas()
        ' Lists the selected supplier's non-cancelled ENCFO orders for the current exercise and
        ' section as buttons in FlowLayoutPanelEncomendas.
        FlowLayoutPanelEncomendas.Controls.Clear()

        ' Runs only when a supplier number is shown, normally after CarregaEncomenda has filled
        ' it.
        If LabelRstNumFornecedor.Text <> "" Then
            Dim NEntidade As EtiConnNetBD = Class_RstGlobais.myEtiApp.ActiveEmpresa.GetConnectionBD
            Dim Selected_Encomenda_Num As String = ""
            Dim Selected_Encomenda_ID As String = ""
            Dim Selected_Encomenda_DataEnt As String = ""
            Dim Selected_Encomenda_DataReq As String = ""
            FormRst0Principal.ToolStripProgressBar1.Value = 10
            Dim Adaptador1 As New SqlDataAdapter
            Dim myDataSet1 As New DataSet
            Dim cmdEncomendas As System.Data.SqlClient.SqlCommand
            cmdEncomendas = New System.Data.SqlClient.SqlCommand("SELECT [intNumero],[strNumero],[dtmDataVencimento],[dtmDataRequisicao] FROM [Mov_Encomenda_Cab] WHERE [strAbrevTpDoc] = 'ENCFO' AND [intCodEntidade] = @CodEntidade AND [bitAnulado] = 'False' AND [strCodExercicio] = @Exercicio AND [strCodSeccao] = @Seccao ORDER BY [intNumero] ASC", NEntidade.Connection)
            cmdEncomendas.Parameters.AddWithValue("@CodEntidade", CInt(LabelRstNumFornecedor.Text))
            ' A Nothing exercise or section is sent as an empty string instead of a null
            ' parameter.
            cmdEncomendas.Parameters.AddWithValue("@Exercicio", If(BETRACEDLL.Class_RstGlobais.Exercicio, ""))
            cmdEncomendas.Parameters.AddWithValue("@Seccao", If(BETRACEDLL.Class_RstGlobais.secçao, ""))
            Dim myData1 As SqlDataReader
            myData1 = cmdEncomendas.ExecuteReader
            Selected_Encomenda_ID = ""
            Selected_Encomenda_Num = ""
            Selected_Encomenda_DataEnt = ""
            Selected_Encomenda_DataReq = ""
            Dim NumForn As String = LabelRstNumFornecedor.Text
            ' The supplier label is set to 0 and restored only when a row's order number is read,
            ' so a supplier with no matching orders ends with "0" shown.
            LabelRstNumFornecedor.Text = 0
            Dim i As Integer = 0

            Try
                ' The outer loop moves through further result sets; this single SELECT returns
                ' one.
                Do
                    Do While myData1.Read
                        FormRst0Principal.ToolStripProgressBar1.Value = 20

                        ' Each field has its own Try. A NULL or unreadable column leaves that
                        ' field empty for this row; for example, a NULL dtmDataVencimento shows
                        ' no delivery date.
                        Try
                            Selected_Encomenda_ID = myData1.Item("intNumero")
                            LabelRstNumFornecedor.Text = NumForn
                        Catch ex As Exception
                            Selected_Encomenda_ID = ""
                        End Try
                        Try
                            Selected_Encomenda_Num = myData1.Item("strNumero")
                        Catch ex As Exception
                            Selected_Encomenda_Num = ""
                        End Try
                        Try
                            Selected_Encomenda_DataEnt = myData1.Item("dtmDataVencimento").Date
                        Catch ex As Exception
                            Selected_Encomenda_DataEnt = ""
                        End Try
                        Try
                            Selected_Encomenda_DataReq = myData1.Item("dtmDataRequisicao").Date
                        Catch ex As Exception
                            Selected_Encomenda_DataReq = ""
                        End Try

                        Dim BtnMenu As New System.Windows.Forms.Button
                        ' The caption shows the order number with requisition and due dates, as
                        ' "ENC.: number" then "req->due"; the Tag holds the internal intNumero for
                        ' respondebotoesEncomenda.
                        BtnMenu.Text = "ENC.: " + Selected_Encomenda_Num + " " + Chr(13) + Chr(10) + Selected_Encomenda_DataReq + "->" + Selected_Encomenda_DataEnt
                        BtnMenu.Tag = Selected_Encomenda_ID
                        BtnMenu.Width = 160
                        BtnMenu.Height = 40
                        ' The order currently loaded, matched by its formatted number, is
                        ' highlighted.
                        If Selected_Encomenda_Num = TextBoxRstNumEnc.Text Then
                            BtnMenu.BackColor = Color.LightBlue
                        End If
                        FlowLayoutPanelEncomendas.Controls.Add(BtnMenu)
                        AddHandler BtnMenu.Click, AddressOf respondebotoesEncomenda

                        ' Every 50 buttons the panel is repainted while it stays disabled during
                        ' the fill.
                        If i = 50 Then FlowLayoutPanelEncomendas.Update() : i = 0
                        FlowLayoutPanelEncomendas.Enabled = False

                        FormRst0Principal.ToolStripProgressBar1.Value = 50
                        i = i + 1
                    Loop
                Loop While myData1.NextResult
                FlowLayoutPanelEncomendas.Enabled = True
            Catch EX As Exception
                ' Any read error is shown to the user and ends the listing.
                MsgBox(EX.Message)
            End Try
            FormRst0Principal.ToolStripProgressBar1.Value = 100
        End If

        ' The bar is reset to 0 whether or not a supplier was shown.
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub

End Class

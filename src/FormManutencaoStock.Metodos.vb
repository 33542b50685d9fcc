' These helpers drive a stock maintenance screen built around pallet labels identified by SSCC.
' They look up a label by code or by numeric ID and show its data, correct its quantity and raise
' an alert, create a new label from inventory data, split a label, preview an Excel import in a
' grid, and fill the lookup editors. txtSSCC.Text is the shared current label: creating, adjusting
' and splitting all put the resulting code there and reload through CarregaSSCC. CarregaSSCC also
' stores the label's state in ESTADO_SELECIONADO, which DividirSSCC later passes on. An optional
' connection and transaction are passed down so that a reload runs inside the caller's database
' work.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports DevExpress.XtraEditors

Partial Public Class FormManutencaoStock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Blanks the text of each result label. The visibility of LabelRstEliminado and the quantity
    ''' panel colours are left as they were; CarregaSSCC sets those itself.
    ''' </summary>
    Private Sub LimparEtiqueta()
        LabelRstSSCC.Text = String.Empty
        LabelRstCodArtigo.Text = String.Empty
        LabelRstGTIN.Text = String.Empty
        LabelRstDescritivo.Text = String.Empty
        LabelRstQtd.Text = String.Empty
        LabelRstLote.Text = String.Empty
        LabelRstDataValidade.Text = String.Empty
        LabelRstArmazem.Text = String.Empty
        LabelRstCodBarSSCC.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Fetches the label data through GetDadosEtiqueta's ByRef outputs and fills the result labels.
    ''' When the lookup fails, it warns, clears the labels and returns before the state and stock
    ''' fields are touched.
    ''' </summary>
    Private Sub CarregaSSCC(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)
        Cursor.Current = Cursors.WaitCursor
        Dim RST_Codigo As String = String.Empty
        Dim RST_Descritivo As String = String.Empty
        Dim RST_CodigoEAN As String = String.Empty
        Dim RST_Stock As Decimal = 0
        Dim RST_Lote As String = String.Empty
        Dim RST_Armazem As String = String.Empty
        Dim EtqEliminada As Boolean = False
        Dim ContentorBloqueado As Boolean = False
        ' Works on a copy of the typed code. That copy, as GetDadosEtiqueta leaves it, is what the
        ' labels show and what is written back to txtSSCC further down.
        Dim ssccCopy = txtSSCC.Text
        If Not obj_RstMovSSCC.GetDadosEtiqueta(ssccCopy, 0, RST_Codigo, RST_Descritivo, RST_CodigoEAN, RST_Stock, RST_Lote, RST_Armazem, EtqEliminada, ContentorBloqueado, conn, trans) Then
            MsgBox("SSCC não válido.", MsgBoxStyle.Exclamation, "BE TRACE")
            LimparEtiqueta()
            Exit Sub
        End If
        LabelRstSSCC.Text = ssccCopy
        ' The readable barcode text adds the GS1 application identifier (00), which marks an SSCC.
        LabelRstCodBarSSCC.Text = "(00)" & ssccCopy
        LabelRstCodArtigo.Text = RST_Codigo
        LabelRstDescritivo.Text = RST_Descritivo
        LabelRstGTIN.Text = RST_CodigoEAN
        ' The quantity is kept as text; ConfirmarAcerto later parses it back with CDec to get the
        ' previous stock.
        LabelRstQtd.Text = RST_Stock
        ' The panel persists between lookups, so both branches set its colours. A blocked
        ' container shows white on black, and any other container gets the default look back.
        If ContentorBloqueado = True Then
            pnlQtd.BackColor = Color.Black
            pnlQtd.ForeColor = Color.White
        Else
            pnlQtd.BackColor = Color.Transparent
            pnlQtd.ForeColor = Color.Black
        End If
        LabelRstLote.Text = RST_Lote
        ' The expiry date comes from the lots data, looked up by article plus lot, not from the
        ' label lookup.
        Dim validade As String = obj_RstMovLotes.ProcuraValidade(RST_Codigo, RST_Lote, conn, trans)
        LabelRstDataValidade.Text = validade
        LabelRstArmazem.Text = RST_Armazem


        ' eliminado
        LabelRstEliminado.Visible = EtqEliminada

        'SELECIONAR TAB SE ESTIVER VISIVEL
        If (tnpEtiqueta.PageVisible) Then
            tabPane.SelectedTabPage = tnpEtiqueta
        End If

        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 100)
        txtSSCC.Text = ssccCopy

        ' This method always shows the four stock totals as 0.
        Dim stockGeralBE As Decimal = 0, stockGeralERP As Decimal = 0,
            stockLoteBE As Decimal = 0, stockLoteERP As Decimal = 0
        Dim etq As New obj_RstMovSSCC

        lblStockGeralBE.Text = stockGeralBE
        lblStockGeralERP.Text = stockGeralERP
        lblStockLoteBE.Text = stockLoteBE
        lblStockLoteERP.Text = stockLoteERP

        ' The button whose Tag equals the label's state is highlighted. Every other SimpleButton
        ' in gbEstado has its appearance reset, so only one stays highlighted.
        ESTADO_SELECIONADO = Class_RstSSCC.GetEstado(ssccCopy, conn, trans)
        For Each ctrl As Control In gbEstado.Controls
            If TypeOf ctrl Is SimpleButton Then
                Dim simpleBtn As SimpleButton = ctrl
                If simpleBtn.Tag = ESTADO_SELECIONADO Then
                    simpleBtn.Appearance.BackColor = Color.LightSteelBlue
                Else
                    simpleBtn.Appearance.Reset()
                End If
            End If
        Next

        Cursor.Current = Cursors.Default
        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 0)
    End Sub

    ''' <summary>
    ''' Treats txtSSCC as a record ID. Non-numeric, overflowing or zero input ends silently in the
    ''' catch. For example, "123" is replaced by the SSCC of record 123, and CarregaSSCC then
    ''' reloads it without a connection or transaction.
    ''' </summary>
    Private Sub CarregaSSCCByID()
        Dim id As Integer = 0
        Try
            id = CInt(txtSSCC.Text)
            If id = 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' Overwrites the typed ID, so CarregaSSCC reads the resolved code. A blank result means no
        ' label has that ID.
        txtSSCC.Text = obj_RstMovSSCC.GetSsccById(id)


        Dim SSCC_temp = txtSSCC.Text
        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 100)
        If String.IsNullOrWhiteSpace(SSCC_temp) Then
            MsgBox("ID não válido.", MsgBoxStyle.Exclamation, "BE TRACE")
            Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 0)
            LimparEtiqueta()
            Exit Sub
        End If
        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 0)
        CarregaSSCC()
    End Sub

    ''' <summary>
    ''' Uses Codigo as both display and value. PopulateViewColumns must run first so the loop has
    ''' columns to hide, leaving only Codigo and Descricao visible.
    ''' </summary>
    Private Sub CarregarArtigos()
        glueArtigos.Properties.DataSource = Class_RstArtigo.GetLista(False)
        glueArtigos.Properties.DisplayMember = "Codigo"
        glueArtigos.Properties.ValueMember = "Codigo"
        glueArtigos.Properties.PopulateViewColumns()
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In gluevArtigos.Columns
            If col.FieldName <> "Codigo" AndAlso col.FieldName <> "Descricao" Then
                col.Visible = False
            End If
        Next
        gluevArtigos.BestFitColumns()
    End Sub

    Private Sub ConfirmarAcerto()
        ' Accepts either a dot or a comma by mapping both to the configured separator before CDec.
        ' For example, with a comma separator, "12.5" and "12,5" both give 12.5. Zero is allowed;
        ' only negatives are rejected.
        Dim valorNovo As Decimal = CDec(txtQtdCorreta.EditValue.ToString.Replace(".", Class_RstGlobais.SeparadorDecimal).Replace(",", Class_RstGlobais.SeparadorDecimal))
        If valorNovo < 0 Then
            MsgBox(msg_insira_qtdSuperior_0_sscc, MsgBoxStyle.Critical, "BE TRACE")
            Exit Sub
        End If
        Dim sscc As String = txtSSCC.Text
        Dim qtdAntiga As Decimal = CDec(LabelRstQtd.Text)
        ' Sets the wording of the alert: a new value above the old stock is reported as an entry,
        ' and an equal or lower one as an exit. For example, old 10 and new 10 reads "saida".
        Dim pSobe As Boolean = valorNovo > qtdAntiga
        Dim rstSscc As New obj_RstMovSSCC

        Dim errorMsg = String.Empty
        ' The change reports failure only through errorMsg. A non-blank message skips the mail,
        ' the alert record and the reload.
        rstSscc.alteraQtdStockSSCC(sscc, valorNovo, False, "", "", Class_RstGlobais.GlobalUtilizador, False, errorMsg, "Manutenção Stock")

        If Not String.IsNullOrWhiteSpace(errorMsg) Then
            MsgBox(errorMsg, MsgBoxStyle.Exclamation, "BE TRACE")
        Else
            'INICIO ENVIO EMAIL ALERTA DE ALTERACAO
            Dim cfgMail As New Obj_EnviaEmails.ConfMail
            ' Loads the mail settings before sending. Only the To address is chosen here, by
            ' machine name; CC and BCC are taken from Class_RstGlobais as they stand.
            Obj_EnviaEmails.CarregaDadosEnvioMails()

            If Environment.MachineName = "DEVSERVER" Then
                Class_RstGlobais.Mail_To = "developer@devmail.example"
            Else
                Class_RstGlobais.Mail_To = "stock.alerts@company.example"
            End If
            Dim mailSubject = "EXEMPLO BETRACE - ALERTAS - Stock Alterado " & sscc
            Dim mailBody = "ALERTA : Deu " & If(pSobe = True, "entrada", "saida") & " de stock para o SSCC: " & sscc & vbCrLf &
                "Stock anterior: " & qtdAntiga & vbCrLf &
                "Stock atual: " & valorNovo & vbCrLf & vbCrLf
            ' errorMsg is reused for the send result. A send failure is shown only after the alert
            ' record is inserted, so the record is written either way.
            Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, mailSubject, mailBody, "BE TRACE - ALERTA", errorMsg)


            'REGISTA O EVENTO DE PIQUE (DEPOIS DE FAZER PIQUE DO STOCK PARA ESTAR ACTUALIZADO)
            Dim objAlerta As New Obj_Alertas
            ' The alert record stores the same subject and body as the mail, together with the
            ' user, MAC address and the form's Tag.
            objAlerta.InsertAlert(2, mailSubject, mailBody, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)


            If Not String.IsNullOrWhiteSpace(errorMsg) Then
                MsgBox(errorMsg, MsgBoxStyle.Critical, "BE TRACE")
            End If
            'FIM ENVIO EMAIL ALERTA DE ALTERACAO


            LimparEtiqueta()
            ' The reload shows the new quantity. txtQtdCorreta goes back to 0 whether the change
            ' succeeded or not.
            CarregaSSCC()
        End If

        txtQtdCorreta.EditValue = 0
    End Sub

    ''' <summary>
    ''' Setting the page to Nothing leaves no tab selected, which closes the adjustment view.
    ''' </summary>
    Private Sub CancelarAcerto()
        txtQtdCorreta.EditValue = 0
        tabPane.SelectedTabPage = Nothing
    End Sub

    ''' <summary>
    ''' Chooses the lookup by length. Eighteen or more characters are treated as an SSCC and passed
    ''' through ValidaSSCC first, nine or fewer as a record ID, and ten to seventeen only clear the
    ''' labels.
    ''' </summary>
    Private Sub ValidarSSCC()
        LimparEtiqueta()
        If txtSSCC.Text.Length >= 18 Then
            txtSSCC.EditValue = Class_RstGlobais.ValidaSSCC(txtSSCC.EditValue)
            CarregaSSCC()
        ElseIf txtSSCC.Text.Length <= 9 Then
            CarregaSSCCByID()
        End If
    End Sub

    ''' <summary>
    ''' Creates a label from the creation fields and then records its lot with the expiry date. It
    ''' returns False after showing a message if the quantity is not above zero or if NovoSSCC
    ''' reports an error in erro.
    ''' </summary>
    Private Function CriaEtiqueta(ByRef erro As String, Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim sucesso As Boolean = True
        Dim qtd As Decimal = 0

        Try
            ' Parses the quantity the same way as ConfirmarAcerto, but zero is rejected here as
            ' well as negatives.
            qtd = CDec(txtQtdSSCC.EditValue.ToString.Replace(".", Class_RstGlobais.SeparadorDecimal).Replace(",", Class_RstGlobais.SeparadorDecimal))
            If qtd <= 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            MsgBox(msg_qtd_n_valida, MsgBoxStyle.Critical, "BE TRACE")
            txtQtdSSCC.ShowPopup()
            Return False
        End Try

        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 10)

        Dim etq As New Class_RstSSCC
        Dim idSSCC As Integer = Nothing
        Dim ssccOut As String = String.Empty
        Dim codigoArtigo As String = glueArtigos.EditValue
        Dim nomeArtigo As String = Class_RstArtigo.GetNomeArtigo(codigoArtigo, conn, trans)
        Dim lote As String = txtLote.Text
        Dim armazem As String = txtArmazem.Text
        ' The location is warehouse, shelf and position joined with no separator. For example,
        ' "A1", "E03" and "N2" give "A1E03N2".
        Dim localiza As String = txtArmazem.Text & txtEstante.Text & txtPosicaoNivel.Text

        ' The lot is upper-cased for both the label and the lot record. NovoSSCC fills idSSCC and
        ' ssccOut and reports failure only through erro.
        etq.NovoSSCC(idSSCC, ssccOut, codigoArtigo, nomeArtigo, String.Empty, String.Empty, Date.Now, String.Empty, String.Empty,
                               lote.ToUpper(), qtd, qtd, qtd, 0, Date.Now(), "Inventário", False, armazem, String.Empty, String.Empty, localiza, 3,
                               False, False, erro, Nothing, conn, trans)

        If String.IsNullOrWhiteSpace(erro) Then
            '####################insere no movlotes####################
            Dim rslVal2 As Integer = Nothing
            ' Runs only when label creation left erro blank. Its own outcome is not checked, and
            ' dtpValidade is passed for both dates.
            Call obj_RstMovLotes.GravaLote(rslVal2, lote.ToUpper(), codigoArtigo, dtpValidade.Value, dtpValidade.Value,
                                           conn, trans)
        End If


        If Not String.IsNullOrWhiteSpace(erro) Then

            MsgBox(erro, MsgBoxStyle.Exclamation, "BE TRACE")
            sucesso = False
            Return sucesso
        Else
            txtSSCC.Text = ssccOut
            ' The reload runs on the same connection and transaction as the insert, so it reads
            ' the label that was just written.
            CarregaSSCC(conn, trans)
            tabPane.SelectedTabPage = Nothing
        End If

        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 100)
        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 0)
        Return sucesso
    End Function

    ''' <summary>
    ''' Checks the fields in this order: article, lot, quantity, then all three location parts. It
    ''' stops at the first missing one, shows a message and points the user at that field.
    ''' </summary>
    Private Function ValidaCriacaoSSCC() As Boolean
        If String.IsNullOrWhiteSpace(glueArtigos.EditValue) Then
            MsgBox(msg_falta_preencher_artigo, MsgBoxStyle.Exclamation, "BE TRACE")
            glueArtigos.ShowPopup()
            Return False
        End If
        If String.IsNullOrWhiteSpace(txtLote.Text) Then
            MsgBox(msg_falta_preencher_lote, MsgBoxStyle.Exclamation, "BE TRACE")
            txtLote.Focus()
            Return False
        End If
        If txtQtdSSCC.EditValue <= 0 Then
            MsgBox(msg_falta_preencher_qtd, MsgBoxStyle.Exclamation, "BE TRACE")
            txtQtdSSCC.ShowPopup()
            Return False
        End If
        If String.IsNullOrWhiteSpace(txtArmazem.Text) Or String.IsNullOrWhiteSpace(txtEstante.Text) Or String.IsNullOrWhiteSpace(txtPosicaoNivel.Text) Then
            MsgBox(msg_falta_preencher_localizacao, MsgBoxStyle.Exclamation, "BE TRACE")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Splits qtd off the current label and passes the state from the last CarregaSSCC. On success
    ''' it switches to the new label. CInt rounds to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Sub DividirSSCC()
        Dim sscc As String = txtSSCC.Text
        Dim qtd As Integer = CInt(txtQtdDividir.EditValue)
        Dim novoSSCC As String = String.Empty
        Dim message As String = String.Empty
        Dim idEtq As Integer = 0

        Dim _obj_RstMovSSCC As New obj_RstMovSSCC
        ' The source code must be set on the object before divide is called.
        _obj_RstMovSSCC.Ia00_SSCC = sscc
        _obj_RstMovSSCC.divide(qtd, novoSSCC, message, ESTADO_SELECIONADO)

        If Not String.IsNullOrWhiteSpace(message) Then
            MsgBox(message, MsgBoxStyle.Exclamation, "BE TRACE")
        Else
            txtSSCC.Text = novoSSCC
            CarregaSSCC()
        End If
    End Sub

    ''' <summary>
    ''' Previews an import without writing to the database. It reads the first sheet from row 2
    ''' onward (row 1 being headers) and maps columns 1 to 6 to article, quantity, warehouse,
    ''' location, lot and pcr. Unknown articles or lots and negative pcr values become column errors
    ''' for the grid to show.
    ''' </summary>
    Private Sub LerExcel()
        Dim caminho As String = txtFicheiro.Text

        If String.IsNullOrWhiteSpace(caminho) Then
            Dim fld As New OpenFileDialog()
            fld.Filter = "Excel (*.xlsx, *.xls)|*.xlsx;*.xls"
            fld.ShowDialog()
            caminho = fld.FileName
            txtFicheiro.Text = caminho
        End If

        ' Cancelling the dialog leaves FileName blank, so the method ends here.
        If String.IsNullOrWhiteSpace(caminho) Then
            Exit Sub
        End If

        ' Both reference lists are fetched once, before Excel opens, and are checked with Contains
        ' for every row.
        Dim listaArtigos = Class_RstArtigo.GetListaSimples()
        Dim listaLotes = obj_RstMovLotes.GetListaSimples()

        ' The outer Finally closes the workbook and quits Excel even if a row fails to convert,
        ' for example text in column 2 where a Decimal is expected.
        Dim obj_excel As New Microsoft.Office.Interop.Excel.Application()
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = obj_excel.Workbooks.Open(caminho)
        Try
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets(1)
        Dim rg As Microsoft.Office.Interop.Excel.Range = ws.UsedRange

        Dim table As New DataTable
        ' The table's columns are named after GridView1's FieldNames, so the grid must define
        ' col_artigo, col_qtd and the other names written below.
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            table.Columns.Add(col.FieldName)
        Next

        ' The inner Finally pairs EndUpdate with this call, so the grid is released even if the
        ' loop throws.
        GridView1.BeginUpdate()
        Try
        GridControl1.DataSource = table
        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 0)

        For intRow As Integer = 2 To rg.Rows.Count
            Dim c1 As String = rg(intRow, 1).Value
            Dim c2 As Decimal = rg(intRow, 2).Value
            Dim c3 As String = rg(intRow, 3).Value
            Dim c4 As String = rg(intRow, 4).Value
            Dim c5 As String = rg(intRow, 5).Value
            Dim c6 As Decimal = rg(intRow, 6).Value

            ' Progress is row position as a percentage. For example, row 25 of a 50-row used range
            ' gives 50.
            Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, intRow * 100 / rg.Rows.Count)

            Dim row As DataRow = table.NewRow()
            row("col_artigo") = c1
            If Not listaArtigos.Contains(c1) Then
                row.SetColumnError("col_artigo", "Artigo inexistente")
            End If
            row("col_qtd") = c2
            row("col_armazem") = c3
            row("col_localizacao") = c4
            row("col_lote") = c5
            If Not listaLotes.Contains(c5) Then
                row.SetColumnError("col_lote", "Lote inexistente.")
            End If
            row("col_pcr") = c6
            If c6 < 0 Then
                row.SetColumnError("col_pcr", "Valor não válido.")
            End If
            table.Rows.Add(row)
        Next

        Class_RstGlobais.atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 0)
        Finally
        GridView1.EndUpdate()
        End Try

        GridView1.BestFitColumns()

        Finally
        wb.Close()
        obj_excel.Quit()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the description but stores the code. Captions are set after PopulateViewColumns has
    ''' created the columns.
    ''' </summary>
    Private Sub CarregarArmazens()
        glueArmazens.Properties.DataSource = Class_RstArmazem.GetLista(False, True)
        glueArmazens.Properties.DisplayMember = "descricao"
        glueArmazens.Properties.ValueMember = "codigo"
        glueArmazens.Properties.PopulateViewColumns()
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In gluevArmazens.Columns
            If col.FieldName <> "codigo" AndAlso col.FieldName <> "descricao" Then
                col.Visible = False
            End If
        Next

        gluevArmazens.Columns("codigo").Caption = "Código"
        gluevArmazens.Columns("descricao").Caption = "Descrição"
        gluevArmazens.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Locations depend on the selected warehouse. Without one, it warns and keeps the previous
    ''' data source; otherwise it hands the value member and the caption mapping to TratarGlue.
    ''' </summary>
    Private Sub CarregarLocalizacoes()
        Dim strArmazem As String = glueArmazens.EditValue
        If String.IsNullOrWhiteSpace(strArmazem) Then
            MsgBox("Selecione um armazém.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        glueLocalizacoes.Properties.DataSource = Class_RstLocalizacao.GetLista(strArmazem, True)

        Class_RstGlobais.TratarGlue(glueLocalizacoes, "codigo", "codigo",
                                    New Dictionary(Of String, String) From {{"codigo", "Código"}})
    End Sub



    ''' <summary>
    ''' Uses Lote as both display and value, and shows only Lote, Artigo and the minimum and maximum
    ''' expiry columns, with readable captions.
    ''' </summary>
    Private Sub CarregarLotes()
        glueLotes.Properties.DataSource = Class_RstLote.GetLista()
        glueLotes.Properties.DisplayMember = "Lote"
        glueLotes.Properties.ValueMember = "Lote"
        glueLotes.Properties.PopulateViewColumns()
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In gluevLotes.Columns
            If col.FieldName <> "Lote" AndAlso col.FieldName <> "Artigo" AndAlso col.FieldName <> "ValidadeMin" AndAlso col.FieldName <> "ValidadeMax" Then
                col.Visible = False
            End If
        Next

        gluevLotes.Columns("Lote").Caption = "Lote"
        gluevLotes.Columns("Artigo").Caption = "Artigo"
        gluevLotes.Columns("ValidadeMin").Caption = "Validade Mínima"
        gluevLotes.Columns("ValidadeMax").Caption = "Validade Máxima"
        gluevLotes.BestFitColumns()
    End Sub

End Class

' Drives a customer order form that both enters new orders and tracks existing ones. The header
' pickers unlock in a cascade: section, then fiscal year, then document type, then number, then
' customer. Each change clears or fills the fields further down the chain. On load the form sets
' default dates, fills the pickers and binds the orders grid with its technical columns hidden.
' Moving focus in the grid copies the row into the detail labels and derives a status from which
' date columns are DBNull. It then sets the check boxes, PDF buttons and bitmap preview to match.
' The production check boxes write state changes through Class_RstEncomendasLight and reload the
' focused row with RefreshData.
Imports BeTrace.Class_ERP
Partial Public Class FormEncomendasClienteLight
    Inherits DevExpress.XtraEditors.XtraForm

    '===============================================================================================================================================================================
    '------------------------GLUES AUTO POPULADOS------------------------------------------------------------------------------------------------------------------------------------
    '===============================================================================================================================================================================
    Private Sub Txts_TextChanged(sender As Object, e As EventArgs) Handles txtNumero.EditValueChanged, glueExercicio.EditValueChanged, txtNumExterno.EditValueChanged, txtDesconto.EditValueChanged, glueTipoDoc.EditValueChanged, glueSeccao.EditValueChanged, glueMoeda.EditValueChanged, glueCondPag.EditValueChanged, glueCliente.EditValueChanged
        ' sender is typed as Object, so its Name is looked up late-bound at run time; a sender
        ' whose Name is blank leaves the handler without touching any field.
        If String.IsNullOrWhiteSpace(sender.name) Then
            Exit Sub
        End If
        ' One handler serves nine controls, and each branch is chosen by comparing the sender's
        ' Name with a control's Name. Renaming a control in the designer therefore changes which
        ' branch runs. Setting another handled control's EditValue here raises this handler again
        ' for that control whenever the value really changes, so one change can cascade through
        ' several branches.
        Select Case sender.name
            'GLUE SECÇÃO=================================================================>
            Case Me.glueSeccao.Name
                ' When the section is emptied, clearing the year re-enters the year branch. That
                ' branch clears the document type and the number, and clearing the number then
                ' locks the customer picker.
                If glueSeccao.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueSeccao.EditValue) Then
                    'Bloqueia Glue exercicio quando a secção não esta definida.
                    glueExercicio.Enabled = False
                    glueExercicio.EditValue = String.Empty
                    Exit Sub
                Else
                    'Ativa Exercicio
                    glueExercicio.Enabled = True
                End If

                'GLUE EXERCICIO=============================================================>
            Case Me.glueExercicio.Name
                'Sempre que o Exercicio muda, limpo o tipo de doc.
                glueTipoDoc.EditValue = String.Empty
                ' Emptying the number re-enters the number branch, which disables and clears the
                ' customer. This makes any change of year force the type, number and customer to
                ' be chosen again.
                txtNumero.EditValue = String.Empty
                ' Nothing and whitespace-only values both count as no year.
                If glueExercicio.EditValue Is Nothing _
            OrElse String.IsNullOrWhiteSpace(glueExercicio.EditValue) Then
                    'Bloqueia Glue tipo de documento quando o exercicio não esta definido.
                    glueTipoDoc.Enabled = False
                    glueTipoDoc.EditValue = String.Empty
                    Exit Sub
                Else
                    'Ativa Tipo de Documento
                    glueTipoDoc.Enabled = True
                    If glueTipoDoc.EditValue Is Nothing _
                    OrElse String.IsNullOrWhiteSpace(glueTipoDoc.EditValue) Then
                        glueTipoDoc.EditValue = String.Empty
                    End If
                End If

                'GLUE Tipo de Documento=============================================================>
            Case Me.glueTipoDoc.Name
                txtNumero.Enabled = True
                ' The new number is requested from the current type, section and year before the
                ' type is checked for emptiness. Writing it into txtNumero raises the number
                ' branch, which then enables or locks the customer picker.
                txtNumero.EditValue = Class_RstEncomendasLight.GetNewNumber(glueTipoDoc.EditValue, glueSeccao.EditValue, glueExercicio.EditValue)
                Dim _TipoDoc As String = String.Empty
                If Not glueTipoDoc.EditValue Is Nothing Then
                    ' A Nothing type is turned into an empty string, and a whitespace-only type
                    ' becomes empty as well. The check below therefore treats both cases as no
                    ' type.
                    _TipoDoc = If(String.IsNullOrWhiteSpace(glueTipoDoc.EditValue), String.Empty, glueTipoDoc.EditValue)
                Else
                    glueTipoDoc.EditValue = String.Empty
                End If

                ' With no type the number stays locked, and the description, payment condition and
                ' currency are not touched.
                If String.IsNullOrWhiteSpace(_TipoDoc) Then
                    txtNumero.Enabled = False
                    Exit Sub
                Else
                    txtNumero.Enabled = True
                End If

                ' The document type is looked up by its code.
                Dim rst As New Class_ERP.TipoDocumento(_TipoDoc)
                Dim desc As String = String.Empty
                Dim cond As String = String.Empty
                ' Any exception while reading the description or payment condition is swallowed
                ' and leaves both values empty. The text box and condition picker are then cleared
                ' rather than the handler failing.
                Try
                    desc = rst.Descricao
                    cond = rst.CondPagamento
                Catch ex As Exception


                End Try
                'guarda valores do tipo de documento na textbox e glue condição pagamento
                txtTipoDoc.Text = desc
                ' The type's payment condition is only a first default; choosing a customer later
                ' replaces it when the customer's own condition is not blank. The currency is
                ' reset to "EUR" every time a non-empty type is applied.
                glueCondPag.EditValue = cond
                glueMoeda.EditValue = "EUR"
                'GLUE Numero de Encomenda
            Case Me.txtNumero.Name
                ' Zero counts as no number, just like Nothing or blank. EditValue is compared with
                ' 0 by run-time conversion, so a value of "0" locks the customer picker while "15"
                ' unlocks it.
                If txtNumero.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(txtNumero.EditValue) _
                 OrElse txtNumero.EditValue = 0 Then
                    'Bloqueia nome de cliente caso não haja numero
                    glueCliente.Enabled = False
                    glueCliente.EditValue = String.Empty
                    Exit Sub
                Else
                    'Desbloqueia nome de cliente
                    glueCliente.Enabled = True
                End If
                'GLUE Cliente
            Case Me.glueCliente.Name
                'Desbloqueia txtobs

                txtObs.Enabled = True
                ' txtObs is enabled above whatever the customer value is. With no customer, the
                ' dates, discount, external number, payment condition and currency are locked.
                ' btnGuardarEnc is only switched on here, never off.
                If glueCliente.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueCliente.EditValue) Then
                    'quando não ha cliente os labels de data nao sao ativads. 
                    dtpData.Enabled = False
                    dtpDataEntrega.Enabled = False
                    txtDesconto.Enabled = False
                    txtNumExterno.Enabled = False
                    glueCondPag.Enabled = False
                    glueMoeda.Enabled = False
                Else
                    'guarda a condição de pagamento do cliente
                    Dim cliente As New Class_ERP.Cliente(glueCliente.EditValue)
                    ' A blank customer condition keeps the one taken from the document type.
                    If Not String.IsNullOrWhiteSpace(cliente.CondPagamento) Then
                        glueCondPag.EditValue = cliente.CondPagamento
                    End If

                    btnGuardarEnc.Enabled = True
                    dtpData.Enabled = True
                    dtpDataEntrega.Enabled = True
                    txtDesconto.Enabled = True
                    txtNumExterno.Enabled = True
                    glueCondPag.Enabled = True
                    glueMoeda.Enabled = True
                End If

                ' EditValue is read into a String inside a Try, so a value that cannot be read
                ' leaves _cod empty and the placeholder is shown.
                Dim _cod As String = String.Empty
                Try
                    _cod = glueCliente.EditValue
                Catch ex As Exception

                End Try
                If String.IsNullOrWhiteSpace(_cod) _
             OrElse _cod = "" Then 'Bug na devexpresss
                    txtCliente.Text = "[Cod] Nome Cliente"
                Else
                    ' EditValue is the customer code; the box shows that customer's name.
                    txtCliente.Text = New Class_ERP.Cliente(_cod).Nome
                End If

            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Sets up the screen before the grid is bound. btnNovaEnc starts disabled and btnGuardarEnc
    ''' starts enabled.
    ''' </summary>
    Private Sub FormEncomendasClienteLight_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '====VISUALIZAÇÃO PDF - POR IMAGEM=======================================================================
        pctPDF.BackColor = Color.Silver

        '====INICIALIZAÇÃO DO ECRA===============================================================================
        'Força ficar desabilitado 
        btnNovaEnc.Enabled = False
        btnGuardarEnc.Enabled = True
        dtpData.EditValue = DateTime.Now
        dtpDataEntrega.Properties.MinValue = DateTime.Now
        ' Ten days are added to the current date, so loading on day D gives D+10.
        ' MinValue blocks any delivery date earlier than when the form loaded.
        dtpDataEntrega.EditValue = DateTime.Now.AddDays(10)
        ' The pickers are filled after the default dates are in place.
        CarregarGlues()

        '==========GRIDCONTROL E GRIDVIEW==============================================================================================================
        'DataSource and setting
        gcEncomendas.DataSource = Class_RstEncomendasLight.gvDS()
        With gvEncomendas
            ' Widths are fitted before the hidden columns are switched off.
            .BestFitColumns()
            .Columns.ColumnByFieldName("Data Registo").Visible = True
            .Columns.ColumnByFieldName("DataPrevista").Visible = False
            .Columns.ColumnByFieldName("DataEntrega").Visible = False
            .Columns.ColumnByFieldName("bitAnulado").Visible = False
            .Columns.ColumnByFieldName("bitConcluida").Visible = False
            .Columns.ColumnByFieldName("PDF").Visible = False
            .Columns.ColumnByFieldName("Secção").Visible = False
            .Columns.ColumnByFieldName("Exercicio").Visible = False
            .Columns.ColumnByFieldName("CodCliente").Visible = False
            .Columns.ColumnByFieldName("UserInicioProd").Visible = False
            .Columns.ColumnByFieldName("UserConcluido").Visible = False
            .Columns.ColumnByFieldName("UserArmazem").Visible = False
            .Columns.ColumnByFieldName("UserEntregue").Visible = False


        End With

        ' An empty ContextMenuStrip replaces the picture editor's own right-click menu on the
        ' preview.
        pctPDF.Properties.ContextMenuStrip = New ContextMenuStrip


    End Sub
    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the focused grid row into a Class_RstEncomendasLight instance and then into the
    ''' labels. Those labels (year, section, type, number) become the key used by the update calls
    ''' and the folder paths further down.
    ''' </summary>
    Private Sub carregardados()
        Dim rst As New Class_RstEncomendasLight
        rst.Seccao = gvEncomendas.GetFocusedRowCellValue("Secção")
        rst.Exercicio = gvEncomendas.GetFocusedRowCellValue("Exercicio")
        rst.Numero = gvEncomendas.GetFocusedRowCellValue("Numero Encomenda")
        rst.TipoDoc = gvEncomendas.GetFocusedRowCellValue("Tipo Doc")
        rst.Cliente_Codigo = gvEncomendas.GetFocusedRowCellValue("CodCliente")
        rst.Cliente_Nome = gvEncomendas.GetFocusedRowCellValue("Nome Cliente")

        ' A DBNull user column becomes an empty label; any other value is shown with the
        ' "Utilizador: " prefix.
        rst.UserInicioProd = If(IsDBNull(gvEncomendas.GetFocusedRowCellValue("UserInicioProd")), String.Empty, "Utilizador: " + gvEncomendas.GetFocusedRowCellValue("UserInicioProd"))
        rst.UserConcluido = If(IsDBNull(gvEncomendas.GetFocusedRowCellValue("UserConcluido")), String.Empty, "Utilizador: " + gvEncomendas.GetFocusedRowCellValue("UserConcluido"))
        rst.UserArmazem = If(IsDBNull(gvEncomendas.GetFocusedRowCellValue("UserArmazem")), String.Empty, "Utilizador: " + gvEncomendas.GetFocusedRowCellValue("UserArmazem"))
        rst.UserEntregue = If(IsDBNull(gvEncomendas.GetFocusedRowCellValue("UserEntregue")), String.Empty, "Utilizador: " + gvEncomendas.GetFocusedRowCellValue("UserEntregue"))

        'Atualiza controlos no forms.
        lblSeccao.Text = rst.Seccao
        lblExercicio.Text = rst.Exercicio
        lblNumEncomenda.Text = rst.Numero
        lblTipoDoc.Text = rst.TipoDoc
        lblCodCliente.Text = rst.Cliente_Codigo
        lblNomeCliente.Text = rst.Cliente_Nome

        lblInicioProd.Text = rst.UserInicioProd
        lblConcluida.Text = rst.UserConcluido
        lblEmArmazem.Text = rst.UserArmazem
        lblEntregue.Text = rst.UserEntregue

    End Sub

    ''' <summary>
    ''' carregardados must run first, because getEncomenda and the bitmap path below read the labels
    ''' it fills.
    ''' </summary>
    Private Sub gvEncomendas_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvEncomendas.FocusedRowChanged
        carregardados()

        'atualiza detalhes da encomenda
        Class_RstEncomendasLight.getEncomenda(lblExercicio.Text, lblSeccao.Text, lblTipoDoc.Text, lblNumEncomenda.Text)

        '=========Validação dos estados da encomendas no gridview=========================================
        If gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataConclusao") Is DBNull.Value _
            AndAlso gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataInicioProd") IsNot DBNull.Value Then
            lblEstado.Text = "Em produção"
            lblEstado.ForeColor = Color.Orange
            chkInicio.Enabled = True
            chkInicio.Checked = True
            chkConcluida.Enabled = True
            chkConcluida.Checked = False
            chkEntregue.Enabled = True
            chkEntregue.Checked = False
            chkArmazem.Enabled = True
            chkArmazem.Checked = False

            btnPDF.Enabled = False
            btnVerPDF.Visible = True

        ElseIf gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataConclusao") IsNot DBNull.Value _
               AndAlso gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataArmazem") Is DBNull.Value Then
            lblEstado.Text = "Produção Completa"
            lblEstado.ForeColor = Color.Green
            chkInicio.Enabled = True
            chkInicio.Checked = True
            chkConcluida.Enabled = True
            chkConcluida.Checked = True
            chkEntregue.Enabled = True
            chkEntregue.Checked = False
            chkArmazem.Enabled = True
            chkArmazem.Checked = False
            btnPDF.Enabled = False
            btnPDF.Visible = False
            btnVerPDF.Visible = True

        ElseIf gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataInicioProd") Is DBNull.Value _
               AndAlso gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "PDF") IsNot DBNull.Value Then
            ' Not started but already holding a PDF: the button offers to replace the PDF.
            lblEstado.Text = "Produção Pendente"
            lblEstado.ForeColor = Color.Red
            chkInicio.Enabled = True
            chkConcluida.Enabled = True
            chkInicio.Checked = False
            chkConcluida.Checked = False
            chkEntregue.Enabled = True
            chkEntregue.Checked = False
            chkArmazem.Enabled = True
            chkArmazem.Checked = False
            btnPDF.Visible = True
            btnPDF.Enabled = True
            btnPDF.Text = "Alterar PDF"
            btnVerPDF.Visible = True

        ElseIf gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataArmazem") IsNot DBNull.Value _
               AndAlso gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataEntrega") Is DBNull.Value Then
            lblEstado.Text = "Em Armazém"
            lblEstado.ForeColor = Color.Blue
            chkInicio.Enabled = True
            chkInicio.Checked = True
            chkConcluida.Enabled = True
            chkConcluida.Checked = True
            chkEntregue.Enabled = True
            chkEntregue.Checked = False
            chkArmazem.Enabled = True
            chkArmazem.Checked = True
            btnPDF.Visible = False
            btnPDF.Enabled = False
            btnVerPDF.Visible = False


        ElseIf gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataInicioProd") Is DBNull.Value _
               AndAlso gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "PDF") Is DBNull.Value Then
            ' Not started and with no PDF: the button offers to add one and the viewer button is
            ' hidden.
            lblEstado.Text = "Produção Pendente"
            lblEstado.ForeColor = Color.Red
            btnPDF.Visible = True
            btnPDF.Enabled = True
            btnPDF.Text = "Adicionar PDF"
            btnVerPDF.Visible = False
            chkInicio.Enabled = True
            chkInicio.Checked = False

        ElseIf gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "DataEntrega") IsNot DBNull.Value Then
            lblEstado.Text = "Entregue"
            lblEstado.ForeColor = Color.Black
            chkInicio.Enabled = True
            chkInicio.Checked = True
            chkConcluida.Enabled = True
            chkConcluida.Checked = True
            chkEntregue.Enabled = True
            chkEntregue.Checked = True
            chkArmazem.Enabled = True
            chkArmazem.Checked = True
            btnPDF.Visible = False
            btnPDF.Enabled = False
            btnVerPDF.Visible = False
        End If

        ' The preview lives in the order's folder under PdfLight.path_encomenda, named "type -
        ' number - customer name". For type ENC, number 12 and customer X that gives folder "ENC -
        ' 12 - X" and file bitMap1.bmp.
        bitMap = PdfLight.path_encomenda & lblTipoDoc.Text & " - " & lblNumEncomenda.Text & " - " & lblNomeCliente.Text & "\" & "bitMap1.bmp"
        ' The bitmap file is only opened when the row's PDF column holds a value; if the file is
        ' absent at that point, OpenRead throws.
        If gvEncomendas.GetRowCellValue(e.FocusedRowHandle, "PDF") IsNot DBNull.Value Then

            Dim pic As System.Drawing.Image
            ' The image is copied into a new Bitmap and the stream is then disposed.
            ' Image.FromStream needs its stream open for the image's whole life, so the copy lets
            ' the picture outlive the stream and leaves the file unlocked.
            Using fs As System.IO.Stream = IO.File.OpenRead(bitMap)
                Using tmp As System.Drawing.Image = Image.FromStream(fs)
                    pic = New Bitmap(tmp)
                End Using
                fs.Close()
            End Using

            pctPDF.Image = pic
            pctPDF.Visible = True
            pctPDF.BringToFront()

        Else
            ' With no PDF the preview is emptied but left visible.
            pctPDF.Image = Nothing
            pctPDF.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Colours rows with the same tests as the status label, with two differences. Any row with no
    ''' DataInicioProd is red, whether or not it has a PDF. Delivered rows match no branch and keep
    ''' the default colour.
    ''' </summary>
    Private Sub gvEncomendas_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvEncomendas.RowStyle


        If gvEncomendas.GetRowCellValue(e.RowHandle, "DataConclusao") Is DBNull.Value _
            AndAlso gvEncomendas.GetRowCellValue(e.RowHandle, "DataInicioProd") IsNot DBNull.Value Then

            With e
                .Appearance.ForeColor = Color.Orange
            End With
        ElseIf gvEncomendas.GetRowCellValue(e.RowHandle, "DataConclusao") IsNot DBNull.Value _
        AndAlso gvEncomendas.GetRowCellValue(e.RowHandle, "DataArmazem") Is DBNull.Value Then

            With e
                .Appearance.ForeColor = Color.Green
            End With
        ElseIf gvEncomendas.GetRowCellValue(e.RowHandle, "DataInicioProd") Is DBNull.Value Then

            With e
                .Appearance.ForeColor = Color.Red
            End With

        ElseIf gvEncomendas.GetRowCellValue(e.RowHandle, "DataArmazem") IsNot DBNull.Value _
               AndAlso gvEncomendas.GetRowCellValue(e.RowHandle, "DataEntrega") Is DBNull.Value Then

            With e
                .Appearance.ForeColor = Color.Blue
            End With

        End If

    End Sub
    ''' <summary>
    ''' Opens the PdfLight default instance as a modal, maximized window, so this form waits until
    ''' it closes.
    ''' </summary>
    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        'chama o formulario PdfLight para a introdução do pdf
        With PdfLight
            .WindowState = FormWindowState.Maximized
            .ShowDialog()
        End With

    End Sub
    Private Sub btnVerPDF_Click(sender As Object, e As EventArgs) Handles btnVerPDF.Click
        ' The PDF path uses the same order folder as the preview, plus the file name stored in the
        ' row's PDF column. Both shared paths are set just before the modal viewer opens.
        PdfPath = PdfLight.path_encomenda & lblTipoDoc.Text & " - " & lblNumEncomenda.Text & " - " & lblNomeCliente.Text & "\" & gvEncomendas.GetFocusedRowCellValue("PDF")
        bitMap = PdfLight.path_encomenda & lblTipoDoc.Text & " - " & lblNumEncomenda.Text & " - " & lblNomeCliente.Text & "\" & "bitMap1.bmp"
        PdfLightConsulta.WindowState = FormWindowState.Maximized
        PdfLightConsulta.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reacts to mouse clicks only, so changing Checked in code does not run it. When the box reads
    ''' checked, all four boxes are cleared, the row is refreshed and the start label is emptied,
    ''' with no update call made. Otherwise the user confirms, the start is written through
    ''' UpdateInicio using the label key, and the focused row is reloaded.
    ''' </summary>
    Private Sub chkInicio_MouseClick(sender As Object, e As MouseEventArgs) Handles chkInicio.MouseClick

        If chkInicio.Checked = True Then

            chkInicio.Checked = False
            chkConcluida.Checked = False
            chkArmazem.Checked = False
            chkEntregue.Checked = False

            Dim rowHandle As Integer = gvEncomendas.FocusedRowHandle
            RefreshData(rowHandle)
            lblInicioProd.Text = ""
        Else
            If MsgBox("Deseja iniciar produção?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim rowHandle As Integer = gvEncomendas.FocusedRowHandle
                ' The label is filled with the current user and local time before the update is
                ' written.
                lblInicioProd.Text = "Utilizador: " & BETRACEDLL.Class_RstGlobais.GlobalUtilizador & "  " & "Data: " & DateTime.Now & ""
                Class_RstEncomendasLight.UpdateInicio(lblExercicio.Text, lblSeccao.Text, lblTipoDoc.Text, lblNumEncomenda.Text)
                RefreshData(rowHandle)
                chkInicio.Checked = True

            End If

        End If
    End Sub
    ''' <summary>
    ''' When the box reads checked, production start stays ticked and only conclusion and the later
    ''' steps are cleared. A confirmed click instead writes the conclusion through UpdateConclusao
    ''' and stamps the label with user and time.
    ''' </summary>
    Private Sub chkConcluida_MouseClick(sender As Object, e As MouseEventArgs) Handles chkConcluida.MouseClick
        If chkConcluida.Checked = True Then

            chkInicio.Checked = True
            chkConcluida.Checked = False
            chkArmazem.Checked = False
            chkEntregue.Checked = False

            Dim rowHandle As Integer = gvEncomendas.FocusedRowHandle
            RefreshData(rowHandle)
            lblConcluida.Text = ""

        Else
            If MsgBox("Deseja concluir a produção?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim rowHandle As Integer = gvEncomendas.FocusedRowHandle
                lblConcluida.Text = "Utilizador: " & BETRACEDLL.Class_RstGlobais.GlobalUtilizador & "   " & "Data: " & DateTime.Now & ""
                Class_RstEncomendasLight.UpdateConclusao(lblExercicio.Text, lblSeccao.Text, lblTipoDoc.Text, lblNumEncomenda.Text)
                RefreshData(rowHandle)
                chkConcluida.Checked = True

            End If

        End If
    End Sub
    ''' <summary>
    ''' When the box reads checked, the three earlier steps stay ticked and only delivered is
    ''' cleared.
    ''' </summary>
    Private Sub chkEntregue_MouseClick(sender As Object, e As MouseEventArgs) Handles chkEntregue.MouseClick
        If chkEntregue.Checked = True Then

            chkInicio.Checked = True
            chkConcluida.Checked = True
            chkArmazem.Checked = True
            chkEntregue.Checked = False

            Dim rowHandle As Integer = gvEncomendas.FocusedRowHandle
            RefreshData(rowHandle)

        Else
            If MsgBox("Deseja definir esta encomenda como entregue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim rowHandle As Integer = gvEncomendas.FocusedRowHandle
                ' A confirmed click writes the delivery date through UpdateDataEntrega using the
                ' label key and then reloads the row. Unlike start and conclusion, lblEntregue is
                ' not changed here.
                Class_RstEncomendasLight.UpdateDataEntrega(lblExercicio.Text, lblSeccao.Text, lblTipoDoc.Text, lblNumEncomenda.Text)
                RefreshData(rowHandle)
                chkEntregue.Checked = True

            End If


        End If
    End Sub

End Class

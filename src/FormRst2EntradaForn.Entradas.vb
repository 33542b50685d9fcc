' Runs the supplier goods-receipt screen: picking an order or supplier, stepping back through
' saved receipt entries, listing the SSCC lines received on the current entry as buttons, and
' creating labels. The current entry is held in form controls, not in variables.
' LabelRstNumEntrada holds the entry number and LabelRstIdCab the header id, and every query and
' write here reads them back from the controls. Each label is made by CriaEtiqueta, which writes
' the header, then the SSCC, then the lot, then the line record, and then prints.
' TimerEtiquetasMultiplas repeats it for the number of labels requested and then rebuilds the SSCC
' list.
Imports System.Windows.Forms
Imports BETRACEDLL.Class_RstGlobais
Imports System.Collections.Generic
Imports System.Runtime.InteropServices



Partial Public Class FormRst2EntradaForn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler for an order button whose Tag holds the order number. NovaEntrada runs after
    ''' the number is written and sets LabelRstIdCab to 0, so the SSCC list rebuilt at the end is
    ''' queried for header id 0.
    ''' </summary>
    Private Sub respondebotoesEncomenda(ByVal sender As Object, ByVal e As EventArgs)
        Dim b As Button = sender
        TextBoxRstNumEnc.Text = b.Tag
        NovaEntrada()
        CarregaEncomenda()
        ListaEncomendas()
        ListaSsccRecepcionados()
    End Sub

    ''' <summary>
    ''' Click handler for a warehouse button whose Tag carries the warehouse code; choosing one also
    ''' closes FormRst2ArtigosEAN.
    ''' </summary>
    Private Sub respondebotoesArmazem(ByVal sender As Object, ByVal e As EventArgs)
        Dim b As Button = sender
        ' The Tag is set as well as the Text, because CriaEtiqueta reads the warehouse from
        ' TextBoxRstArmazemDestino.Tag.
        TextBoxRstArmazemDestino.Text = b.Tag
        TextBoxRstArmazemDestino.Tag = b.Tag
        FormRst2ArtigosEAN.Close()
    End Sub

    'Limpa o Numero da Encomenda no form
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Putting the entry number back to "0" makes the next Button1 click look up the latest
        ' entry again instead of stepping back from the one shown.
        TextBoxRstNumEnc.Text = ""
        LabelRstNumEntrada.Text = "0"
        LimparFormulario()

    End Sub

    'Button para clicar ver as Entradas Cabeçalho
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Button2 is re-enabled on every click and disabled again only after the latest entry has
        ' been loaded.
        Button2.Enabled = True

        Dim myCabecalho As New Obj_RstMovFornecedorCab
        Dim iIdDocumento As Integer
        Dim iIdCab As Integer
        Dim iNumDoc As Integer
        Dim strNumEnc As String = ""

        ' The progress bar only marks how far the click has got; it goes back to 0 at the end and
        ' on each early exit.
        FormRst0Principal.ToolStripProgressBar1.Value = 10

        'Carrega o Numero da Entrada
        If LabelRstNumEntrada.Text = "" Then
            ' Blank labels become 0 so that the Integer conversion below has a value; text that is
            ' not a number would still fail to convert.
            LabelRstNumEntrada.Text = 0
        End If
        iNumDoc = LabelRstNumEntrada.Text

        'Carrega o IdCab
        If LabelRstIdCab.Text = "" Then
            LabelRstIdCab.Text = 0
        End If
        iIdCab = LabelRstIdCab.Text

        'Carrega o IdTipoDocumento
        If LabelRstIdTipoDocumento.Text = "" Then
            LabelRstIdTipoDocumento.Text = 0
        End If
        iIdDocumento = LabelRstIdTipoDocumento.Text

        'Carrega a Data
        If DateTimePickerRstEntrega.Text = "" Then
            DateTimePickerRstEntrega.Text = 0
        End If

        ' The picker text is converted to a DateTime here, and that date is sent to
        ' procuraEntrada.
        Dim dData As DateTime = DateTimePickerRstEntrega.Text

        'Carrega o Tipo de Documento
        If ComboBoxRstTiposDocumento.Text = "" Then
            ComboBoxRstTiposDocumento.Text = 0
        End If

        Dim strTipoDoc As String = ComboBoxRstTiposDocumento.Text

        If TextBoxRstNumDoc.Text = "" Then
            TextBoxRstNumDoc.Text = 0
        End If

        Dim numDocExterno As String = TextBoxRstNumDoc.Text

        If TextBoxRstMatricula.Text = "" Then
            TextBoxRstMatricula.Text = 0
        End If
        Dim matriculaCarregamento As String = TextBoxRstMatricula.Text

        'Carrega o Departamento
        If TextBoxRstDepartamento.Tag = "" Then
            TextBoxRstDepartamento.Tag = 0
        End If
        Dim iDepartamento As Integer = TextBoxRstDepartamento.Tag

        FormRst0Principal.ToolStripProgressBar1.Value = 50

        Dim strNumDocLiberta As String
        Dim iIdCabLiberta As Integer
        Dim blnIntegrado As Boolean

        ' An entry number of 0 means no entry is shown, so the latest one is fetched; any other
        ' number steps back to the previous entry.
        If LabelRstNumEntrada.Text = 0 Then 'Ve a ultima Entrada do Fornecedor

            ' strNumEnc is given "0" only when the order box was blank; otherwise it is still
            ' empty when it goes to NavegaUltimaEncomenda.
            If TextBoxRstNumEnc.Text = "" Then
                TextBoxRstNumEnc.Text = 0
                strNumEnc = TextBoxRstNumEnc.Text
            End If

            strNumDocLiberta = ""
            ' The entry is loaded only when strNumDocLiberta is still empty after this lookup; a
            ' non-empty value ends the click with the message.
            myCabecalho.ProcuraNumDocInterno(iIdDocumento, iNumDoc, iIdCab, strNumDocLiberta)
            If strNumDocLiberta = "" Then
                FormRst0Principal.ToolStripProgressBar1.Value = 60
                ' The form shows whatever these variables hold after procuraEntrada and
                ' NavegaUltimaEncomenda return, including the integrated flag that is tested
                ' further down.
                myCabecalho.procuraEntrada(iIdCab, iIdDocumento, iNumDoc, strTipoDoc, numDocExterno, 0, dData, matriculaCarregamento, iDepartamento, blnIntegrado)
                FormRst0Principal.ToolStripProgressBar1.Value = 70

                myCabecalho.NavegaUltimaEncomenda(iIdCab, strNumEnc)
                LabelRstIdCab.Text = iIdCab
                TextBoxRstNumEnc.Text = strNumEnc
                LabelRstNumEntrada.Text = iNumDoc
                TextBoxRstNumDoc.Text = numDocExterno
                DateTimePickerRstEntrega.Value = dData
                LabelRstDataEntrega.Text = dData
                TextBoxRstMatricula.Text = matriculaCarregamento
                ComboBoxRstTiposDocumento.Text = strTipoDoc
                Button2.Enabled = False

                FormRst0Principal.ToolStripProgressBar1.Value = 80
            Else
                'Não há dados
                MsgBox("Nenhuma entrada encontrada!")
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Sub
            End If

        Else 'Ve a Entrada Anterior

            'Verifica se é a ultima Entrada

            Dim strNumDocLiberto As String = ""

            ' The step-back check passes 0 as the number and iIdCabLiberta, which starts at 0 and
            ' is not used anywhere else.
            myCabecalho.ProcuraNumDocInterno(iIdDocumento, 0, iIdCabLiberta, strNumDocLiberto)
            If strNumDocLiberto = "" Then
                FormRst0Principal.ToolStripProgressBar1.Value = 60
                ' The entry number and the header id move back together by one; for example, entry
                ' 3 with header 57 becomes entry 2 with header 56. At entry 1 nothing is loaded.
                If iNumDoc - 1 >= 1 Then
                    iNumDoc -= 1
                    iIdCab -= 1
                    FormRst0Principal.ToolStripProgressBar1.Value = 70
                    myCabecalho.NavegaUltimaEncomenda(iIdCab, strNumEnc)
                    myCabecalho.procuraEntrada(iIdCab, iIdDocumento, iNumDoc, strTipoDoc, numDocExterno, 0, dData, matriculaCarregamento, iDepartamento, blnIntegrado)

                    TextBoxRstNumEnc.Text = strNumEnc
                    TextBoxRstNumDoc.Text = numDocExterno
                    DateTimePickerRstEntrega.Value = dData
                    LabelRstDataEntrega.Text = dData
                    TextBoxRstMatricula.Text = matriculaCarregamento
                    ComboBoxRstTiposDocumento.Text = strTipoDoc
                    LabelRstNumEntrada.Text = iNumDoc
                    LabelRstIdCab.Text = iIdCab
                    LabelRstIdTipoDocumento.Text = iIdDocumento

                    FormRst0Principal.ToolStripProgressBar1.Value = 80

                End If

            Else
                'Não há dados
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Sub
            End If

            ' Reaching entry 1 disables Button1, since there is no earlier entry to step back to.
            If iNumDoc = 1 Then
                Button1.Enabled = False
            End If

        End If

        FormRst0Principal.ToolStripProgressBar1.Value = 90

        FormRst0Principal.ToolStripProgressBar1.Value = 100

        LabelRstCodigoArtigo.Text = ""

        CarregaEncomenda()

        ' An integrated entry locks the order lines and the header fields. blnIntegrado stays
        ' False when no entry was loaded, so in that case the fields stay editable.
        If blnIntegrado = False Then
            FlowLayoutPanelRstLinhasEncomenda.Enabled = True
            TextBoxRstMatricula.Enabled = True
            TextBoxRstNumDoc.Enabled = True
            ComboBoxRstTiposDocumento.Enabled = True
        Else
            FlowLayoutPanelRstLinhasEncomenda.Enabled = False
            TextBoxRstMatricula.Enabled = False
            TextBoxRstNumDoc.Enabled = False
            ComboBoxRstTiposDocumento.Enabled = False
        End If
        ListaEncomendas()
        ListaSsccRecepcionados()

        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the SSCC buttons for the header in LabelRstIdCab. It reads only lines whose
    ''' bitEliminado is null, and it counts the lines not yet integrated into SSCC_por_Integrar.
    ''' </summary>
    Private Sub ListaSsccRecepcionados()

        Dim conn As SqlClient.SqlConnection = Nothing
        Dim leitor As SqlClient.SqlDataReader = Nothing

        Try

            conn = New SqlClient.SqlConnection(conexao) 'Definido no codigo Modulo Class_RstGlobais

            ' Disposing a child removes it from the panel, so index 0 is always the next button.
            ' This also releases the old buttons, which the Clear call below would only detach.
            While FlowLayoutPanelRstSSCCRececionados.Controls.Count > 0
                FlowLayoutPanelRstSSCCRececionados.Controls(0).Dispose()
            End While
            FlowLayoutPanelRstSSCCRececionados.Controls.Clear()
            ' The counter is reset before the recount, so it reflects only the lines listed now.
            SSCC_por_Integrar = 0

            conn.Open()


            FormRst0Principal.ToolStripProgressBar1.Value = 20

            Dim myComando As SqlClient.SqlCommand
            myComando = New SqlClient.SqlCommand("SELECT [bitIntegrado],[strSSCC] FROM [M07_MovimentosEntrada_Lin] " _
                                                 & "WHERE [intIdMovimentoCab] = @IdCab" & _
                                                 " and  [bitEliminado] is null  ORDER BY [strSSCC] DESC", conn)
            myComando.Parameters.AddWithValue("@IdCab", LabelRstIdCab.Text)
            leitor = myComando.ExecuteReader()

            FormRst0Principal.ToolStripProgressBar1.Value = 40

            Dim i As Integer = 0

            ' The outer loop walks every result set the reader returns, and the inner loop walks
            ' every row in each set.
            Do
                While leitor.Read()
                    Dim strSSCC As String = String.Empty
                    Dim bitIntegrado As Boolean = False

                    strSSCC = leitor.Item("strSSCC")

                    ' A bitIntegrado value that cannot be converted to Boolean, such as DBNull,
                    ' leaves the flag False, so that line is shown as clickable and counted as not
                    ' integrated.
                    Try
                        bitIntegrado = leitor.Item("bitIntegrado")
                    Catch ex As Exception 'temporário

                    End Try


                    Dim BSSCC As New Button
                    BSSCC.Text = strSSCC
                    BSSCC.Width = 160
                    BSSCC.Height = 25

                    'Se já integrado, mostra o botão bloqueado e sem opção click
                    If bitIntegrado = True Then
                        BSSCC.Enabled = False
                        BSSCC.BackColor = Color.Gray
                    Else
                        BSSCC.Enabled = True
                        'Conta quantidade de SSCC não integrados, para não se poder integrar encomenda com SSCC não integrados
                        SSCC_por_Integrar += 1
                    End If

                    ' The highlight is applied after the gray colour, so a selected SSCC shows
                    ' light blue even when it is integrated.
                    If LabelRstSSCC.Text = strSSCC Then
                        BSSCC.BackColor = Color.LightBlue
                    End If

                    'crios haveis
                    FlowLayoutPanelRstSSCCRececionados.Controls.Add(BSSCC)

                    'cria os sub
                    AddHandler BSSCC.Click, AddressOf respondebotoesSscc

                    ' The panel is repainted every 50 buttons so that long lists appear as they
                    ' load. Since i starts at 0, the first repaint happens at the 51st button and
                    ' then every 50 after that.
                    If i = 50 Then
                        FlowLayoutPanelRstSSCCRececionados.Update()
                        i = 0
                    End If

                    ' The panel stays disabled while buttons are being added. It is enabled again
                    ' after loading or in the error handler; with no rows, it is never disabled.
                    FlowLayoutPanelRstSSCCRececionados.Enabled = False
                    i += 1

                End While
            Loop While leitor.NextResult()

            FormRst0Principal.ToolStripProgressBar1.Value = 100

            leitor.Close()

            conn.Close()

            FlowLayoutPanelRstSSCCRececionados.Enabled = True

        Catch ex As Exception
            ' On any error, the reader and connection are closed and the panel is re-enabled
            ' before the message shows the exception text and stack trace.
            If leitor IsNot Nothing Then leitor.Close()
            If conn IsNot Nothing Then conn.Close()
            FlowLayoutPanelRstSSCCRececionados.Enabled = True
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
        End Try

        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub


    ''' <summary>
    ''' Stores the clicked SSCC as the selection and rebuilds the whole list so the highlight moves
    ''' to it; the rebuild disposes the clicked button too.
    ''' </summary>
    Private Sub respondebotoesSscc(ByVal sender As Object, ByVal e As EventArgs)
        Dim b As Button = sender
        LabelRstSSCC.Text = b.Text
        ListaSsccRecepcionados()
    End Sub


    'keydown numfornecedor
    Private Sub TextBoxRstFornecedor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxRstFornecedor.KeyDown

        ' Only Enter acts; other keys are ignored.
        If e.KeyCode = Windows.Forms.Keys.Enter Then

            'Se o Fornecedor está vazio sair
            If TextBoxRstFornecedor.Text = "" Then
                Exit Sub
            End If

            'Verifica se o Fornecedor é igual ao Fornecedor da Entrada, se for, sai
            If TextBoxRstFornecedor.Text = LabelRstNumFornecedor.Text Then
                ListaEncomendas()
                Exit Sub
            End If

            'Se estamos sem entrada, avança sem perguntar
            Dim FornNovo As String
            ' With no entry open, the supplier changes without asking. The typed value is saved
            ' before NovaEntrada because NovaEntrada clears TextBoxRstFornecedor.
            If LabelRstNumEntrada.Text = 0 Then
                FornNovo = TextBoxRstFornecedor.Text
                NovaEntrada()
                LabelRstNumFornecedor.Text = FornNovo
                ListaEncomendas()
                Exit Sub
            End If

            ' Yes starts a new entry for the typed supplier, No clears what was typed, and Cancel
            ' leaves the text unchanged.
            Dim dialog1 As Integer = MessageBox.Show("Deseja Mudar de Fornecedor, criando uma nova Entrada?", "Mudança Fornecedor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)

            If dialog1 = DialogResult.Yes Then
                FornNovo = TextBoxRstFornecedor.Text
                NovaEntrada()
                LabelRstNumFornecedor.Text = FornNovo
                ListaEncomendas()
            ElseIf dialog1 = DialogResult.No Then
                TextBoxRstFornecedor.Text = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' Resets the form for a new entry: it clears the three panels, sets the entry number and
    ''' header id to 0, and blanks the header fields. The label count goes back to 1, and the lot,
    ''' validity, quantity, location and warehouse inputs are disabled. TextBoxRstNumEnc is not
    ''' among the fields reset here, so callers that load an order set it before calling.
    ''' </summary>
    Private Sub NovaEntrada()

        FlowLayoutPanelRstLinhasEncomenda.Controls.Clear()
        FlowLayoutPanelEncomendas.Controls.Clear()
        FlowLayoutPanelRstSSCCRececionados.Controls.Clear()


        FlowLayoutPanelRstLinhasEncomenda.Enabled = True
        LabelRstCodigoArtigo.Text = ""
        LabelRstDescricao.Text = ""
        LabelRstNumEntrada.Text = 0
        LabelRstIdCab.Text = 0
        TextBoxRstFornecedor.Text = ""
        TextBoxRstMatricula.Text = ""
        TextBoxRstNumDoc.Text = ""
        TextBoxRstQtdSSCC.Text = ""
        TextBoxQtdEtiq.Text = "1"
        DateTimePickerRstDataValidade.Value = Today
        LabelRstObs.Text = ""

        TextBoxRstLoteForn.Enabled = False
        DateTimePickerRstDataValidade.Enabled = False
        TextBoxRstQtdSSCC.Enabled = False
        ComboBoxRstLocalizacao.Enabled = False
        TextBoxRstArmazemDestino.Enabled = False
        TextBoxRstMatricula.Enabled = True
        ComboBoxRstTiposDocumento.Enabled = True
        TextBoxRstNumDoc.Enabled = True

        LabelRstObs.BackColor = Color.FromArgb(230, 230, 230)

        ' The certificate flag is cleared along with the rest of the entry state.
        CliCertificado = False

        LimparFormulario()

    End Sub

    ''' <summary>
    ''' Makes one label. A bad quantity stops it before anything is written. The SSCC record must be
    ''' created before the line record because the line stores the strSSCC returned by NovoSSCC.
    ''' </summary>
    Private Sub CriaEtiqueta()

        Dim CxCompleta As Double

        Try
            ' The quantity text is converted to Double; blank or non-numeric text shows the
            ' message and exits before any record is written.
            CxCompleta = TextBoxRstQtdSSCC.Text
        Catch ex As Exception
            MsgBox("Introduza uma Quantidade Valida.")
            Exit Sub
        End Try


        Dim NovoCabecalho As New Obj_RstMovFornecedorCab
        Dim NovoLinha As New Obj_RstMovLin
        Dim NovoLote As New obj_RstMovLotes

        FormRst0Principal.ToolStripProgressBar1.Value = 10

        ' A blank entry number is treated as a new entry numbered 0, and the validity date is set
        ' to now.
        If LabelRstNumEntrada.Text = "" Then
            DateTimePickerRstDataValidade.Value = Now
            LabelRstNumEntrada.Text = 0
        End If

        FormRst0Principal.ToolStripProgressBar1.Value = 20

        NovoCabecalho.NovoBDMovCab(LabelRstIdCab.Text, LabelRstIdTipoDocumento.Text, LabelRstNumEntrada.Text, _
                                   ComboBoxRstTiposDocumento.Text, TextBoxRstNumDoc.Text, LabelRstNomeFornecedor.Text, _
                                   DateToQuery(DateTimePickerRstEntrega.Value, True), GlobalUtilizador, TextBoxRstMatricula.Text, LabelRstIdDepartamento.Text)

        ' The internal lot is a copy of the supplier lot, and both are upper-cased when they are
        ' written.
        LabelRstLoteInterno.Text = TextBoxRstLoteForn.Text

        'Insere os dados em tabelas

        FormRst0Principal.ToolStripProgressBar1.Value = 30

        Dim NovoSSCC As New obj_RstMovSSCC

        Dim iNumSSCC As Integer
        Dim strSSCC As String = ""
        Dim strNumOrdem As String = ""

        ' If no warehouse has been chosen, the Tag is Nothing or empty, and in Visual Basic both
        ' compare equal to "", so the code "INV" is used.
        Dim strArmazem As String = TextBoxRstArmazemDestino.Tag
        If strArmazem = "" Then
            strArmazem = "INV"
        End If

        ' The same quantity is passed three times, and iNumSSCC and strSSCC are read back from the
        ' call; strSSCC then goes to the line record and to printing.
        NovoSSCC.NovoSSCC(iNumSSCC, strSSCC, _
                                LabelRstCodigoArtigo.Text, LabelRstDescricao.Text, _
                                "", "", "", "", UCase(LabelRstLoteInterno.Text), _
                                CxCompleta, CxCompleta, CxCompleta, 0, GlobalUtilizador, "Recepção", False, _
                                strArmazem, "", "", strNumOrdem, "", 0, 0, CheckBox_Gots.Checked)

        FormRst0Principal.ToolStripProgressBar1.Value = 40

        'Cria Lote
        NovoLote.GravaLote(LabelRstLoteInterno.Tag, UCase(LabelRstLoteInterno.Text), LabelRstCodigoArtigo.Text, _
                           Format(DateTimePickerRstDataValidade.Value, "yyMMdd"), Format(DateTimePickerRstDataValidade.Value, "yyMMdd"))

        FormRst0Principal.ToolStripProgressBar1.Value = 60

        'Cria linha
        Dim iNumLinha As Integer = 1
        NovoLinha.GravaBDMovLin(iNumLinha, LabelRstIdCab.Text, LabelRstNumLinha.Text, LabelRstIdLinEnc.Text, _
                                TextBoxRstNumEnc.Text, strSSCC, UCase(TextBoxRstLoteForn.Text), UCase(LabelRstLoteInterno.Text), _
                                LabelRstLoteInterno.Tag, CxCompleta, False, GlobalUtilizador, LabelRstCodigoArtigo.Text, strArmazem)

        Try
            Dim myIndex As Integer = -1
            ' Adds the new quantity to the matching order line in myLinhas; for example, 40
            ' received plus a label of 12 becomes 52. An exception here is caught and ignored, so
            ' the records already written stay as they are.
            For i = 0 To myLinhas.Count - 1
                If myLinhas(i).NumLinha = LabelRstIdLinEnc.Text Then
                    myIndex = i
                    Exit For
                End If
            Next
            If myIndex >= 0 Then
                myLinhas(myIndex).QtdRecebida += CxCompleta
            End If
        Catch ex As Exception

        End Try

        FormRst0Principal.ToolStripProgressBar1.Value = 80

        Dim myImpressao As New Obj_RstImpressao
        ' When etiquetapequena is 6, the label is recorded but not printed here and
        ' FormEtiqueta1 is not shown.
        If etiquetapequena <> 6 Then '< GRANDE
            ' The printed label is tied to the new SSCC and to the header in LabelRstIdCab.
            myImpressao.ImprimeEtiquetaEnt(strSSCC, LabelRstIdCab.Text, GlobalUtilizador)
            FormEtiqueta1.Show()
        End If

        FormRst0Principal.ToolStripProgressBar1.Value = 100

        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' Prints QtdEtiq labels, one per tick. For example, with 3 requested, ticks print labels 1, 2
    ''' and 3; EtiquetaNumero then reaches 4, so it is reset to 1, the timer stops and the list is
    ''' rebuilt. A count of 0 stops the timer on the first tick without printing, and unreadable
    ''' text counts as 1.
    ''' </summary>
    Private Sub TimerEtiquetasMultiplas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerEtiquetasMultiplas.Tick

        Try
            QtdEtiq = TextBoxQtdEtiq.Text
        Catch ex As Exception
            QtdEtiq = 1
        End Try

        If EtiquetaNumero <= QtdEtiq Then
            ' The timer is stopped while CriaEtiqueta runs so that no further tick starts a second
            ' label while it is busy, for example while its message box is open.
            TimerEtiquetasMultiplas.Enabled = False
            CriaEtiqueta()
            TimerEtiquetasMultiplas.Enabled = True
            EtiquetaNumero += 1
        End If

        If EtiquetaNumero > QtdEtiq Then
            EtiquetaNumero = 1
            TimerEtiquetasMultiplas.Enabled = False

            ListaSsccRecepcionados()
        End If
    End Sub


    'Devolve encomendas possiveis em função do tipo de Documento

    Private Sub TextBoxRstNumEnc_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxRstNumEnc.MouseClick

        ' Clicking the order box clears the order, entry number, lot, validity and header fields,
        ' locks the label inputs and clears encIntegrada. It then lists the orders again with the
        ' header fields editable.
        TextBoxRstNumEnc.Text = ""
        FlowLayoutPanelRstSSCCRececionados.Controls.Clear()
        FlowLayoutPanelRstLinhasEncomenda.Controls.Clear()

        LabelRstNumEntrada.Text = 0
        TextBoxRstLoteForn.Text = ""
        DateTimePickerRstDataValidade.Value = Today
        LabelRstObs.Text = ""

        TextBoxRstLoteForn.Enabled = False
        DateTimePickerRstDataValidade.Enabled = False
        TextBoxRstQtdSSCC.Enabled = False
        TextBoxRstArmazemDestino.Enabled = False
        ComboBoxRstLocalizacao.Enabled = False
        TextBoxRstMatricula.Text = ""
        TextBoxRstNumDoc.Text = ""
        ComboBoxRstTiposDocumento.Text = " "
        LabelRstObs.BackColor = Color.FromArgb(230, 230, 230)
        encIntegrada = False
        LimparFormulario()
        ListaEncomendas()
        TextBoxRstMatricula.Enabled = True
        TextBoxRstNumDoc.Enabled = True
        ComboBoxRstTiposDocumento.Enabled = True


    End Sub

    Private Sub TextBoxRstNumEnc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxRstNumEnc.KeyDown

        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' The order number is upper-cased before the reset and load. Unlike the order buttons,
            ' this path does not rebuild the SSCC list.
            TextBoxRstNumEnc.Text = UCase(TextBoxRstNumEnc.Text)
            NovaEntrada()
            FlowLayoutPanelRstLinhasEncomenda.Enabled = True
            CarregaEncomenda()
            ListaEncomendas()
        End If
    End Sub

End Class

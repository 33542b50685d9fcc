' Turns a Be-Trace goods reception into an ERP purchase document of type GEF, built from the
' supplier order held in MovEncom, and then flags the reception's lines and header as integrated
' in the local SQL tables. GravaEntrada does the work: for each order linked to the reception
' header id in LabelRstIdCab it adds one purchase line per received row, updates the order's
' satisfied and pending quantities, saves both documents and finally clears the form. Button7
' starts a save and first asks whether there was any nonconformity; answering yes opens
' Panel_Conformidades, whose question groups keep their answer in each GroupBox Tag through the
' CheckedChanged handlers. Button11 then saves and stores those answers in
' T11_ControlFornecedores, while Button12 only closes the panel. Callers learn of failure through
' the ByRef Erro flag and go on to NovaEntrada only when it stays False.
Imports BETRACEDLL
Imports System.Data.SqlClient
Imports Eticadata.ERP
Partial Public Class FormRst2EntradaForn
    Inherits Form

    ''' <summary>
    ''' Erro is only ever set to True here, never reset, so callers pass it in as False. It stays
    ''' False both after a full save and when the reception has no linked orders; in that second
    ''' case nothing is sent to the ERP, but the form is still cleared.
    ''' </summary>
    Private Sub GravaEntrada(ByRef Erro As Boolean)
        ' Only the length of TextBoxObs is checked here, since the purchase header's Obs is built
        ' from the order and entry numbers instead. A 251-character text stops the save with
        ' nothing written and the form left as it was.
        If TextBoxObs.Text.Length > 250 Then
            MsgBox("O Campo de Observações esta grande de mais. Reduza o seu texto ao maximo de 250 caracteres.")
            Erro = True 'Marcar para não paginar
        Else
            FormRst0Principal.ToolStripProgressBar1.Value = 10
            Dim Rec As MovCompra
            Rec = myEtiApp.Movimentos.MovCompras.FindNumExterno("GEF", Me.TextBoxRstNumDoc.Text, secçao)
            ' The purchase document is created once, before the order loop. Lines from every
            ' linked order therefore go into this same document, and each Update further down
            ' receives it with all lines added so far.
            Rec = myEtiApp.Movimentos.MovCompras.GetNew("GEF", secçao) ' NOVO OBJETO MOVIMENTO DE COMPRA
            ' Supplier, payment condition and, further down, the unit prices all come from
            ' MovEncom, so it must already hold the supplier order before this runs.
            Rec.Cabecalho.CodEntidade = MovEncom.Cabecalho.CodEntidade
            Rec.AlteraEntidade(2, MovEncom.Cabecalho.CodEntidade, True) '(Fornecedor
            Rec.Cabecalho.NumExterno = Me.TextBoxRstNumDoc.Text
            Rec.Cabecalho.CodCondPag = MovEncom.Cabecalho.CodCondPag
            Rec.Cabecalho.Obs = "Baseado em Encomenda " + Me.TextBoxRstNumEnc.Text & vbCrLf & "Guia Entrada Be-Trace: " & LabelRstNumEntrada.Text 'GUARDANDO NOTA COM ID DA ENTRADA


            ' Read right after GetNew and before any Update; this is the number the success
            ' message reports as the Guia Entrada.
            Dim NumGuia As Integer = Rec.Cabecalho.Numero
            Dim Encomendas As String = String.Empty


            FormRst0Principal.ToolStripProgressBar1.Value = 20

            ' This outer reader stays open for the whole loop. Each per-order query and update
            ' below therefore opens its own connection, and every early exit must close this
            ' reader and connection itself.
            Dim cnEncEntrada As New SqlConnection(conexao)
            cnEncEntrada.Open()
            ' Returns one row per supplier order tied to the reception header, and each NumEnc
            ' drives one pass of the loop.
            Dim SqlString As String = "select intIdMovimentoCab,NumEnc from View_MovimentosEntradaIntegrarEncomendas where intIdMovimentoCab = @IdCab "
            Dim cmdEncEntrada As New SqlCommand(SqlString, cnEncEntrada)
            cmdEncEntrada.Parameters.AddWithValue("@IdCab", LabelRstIdCab.Text)
            Dim Sql_Data_EncEntrada As SqlDataReader = cmdEncEntrada.ExecuteReader
            FormRst0Principal.ToolStripProgressBar1.Value = 30

            While Sql_Data_EncEntrada.Read
                Dim NumEnc As String = Sql_Data_EncEntrada("NumEnc")
                Try
                    Encomendas = Encomendas & NumEnc & " | "
                Catch ex As Exception

                End Try

                ' A fresh connection is needed for each order because cnEncEntrada is still busy
                ' with its open reader.
                Dim cn As New SqlConnection(conexao)
                cn.Open()
                ' Selects the received rows for this reception and this order only; each row
                ' becomes one purchase line.
                Dim SqlString2 As String = "select intIdMovimentoCab,NumEnc,NumLin,CodArm,Qtd,Artigo,Lote from View_MovimentosEntradaIntegrar where intIdMovimentoCab = @IdCab and NumEnc=@NumEnc"
                Dim cmd As New SqlCommand(SqlString2, cn)
                cmd.Parameters.AddWithValue("@IdCab", LabelRstIdCab.Text)
                cmd.Parameters.AddWithValue("@NumEnc", NumEnc)
                Dim Sql_Data As SqlDataReader = cmd.ExecuteReader
                FormRst0Principal.ToolStripProgressBar1.Value = 50

                ' The Do ... Loop While NextResult walks every result set the command returns, not
                ' only the first.
                Do
                    While Sql_Data.Read
                        ' These defaults stay in place for any column that fails to convert. A
                        ' NULL Lote, for example, throws on the String assignment, the exception
                        ' is swallowed, and Lote stays an empty string; a NULL Qtd leaves Q at 0.
                        Dim NumLin As Integer = 0
                        Dim CodArm As String = ""
                        Dim Artigo As String = ""
                        Dim Q As Double = 0
                        Dim Lote As String = ""
                        Try
                            NumLin = Sql_Data("NumLin")
                        Catch ex As Exception

                        End Try

                        Try
                            Artigo = Sql_Data("Artigo")
                        Catch ex As Exception

                        End Try

                        Try
                            Q = Sql_Data("Qtd")
                        Catch ex As Exception

                        End Try

                        Try
                            Lote = Sql_Data("Lote")
                        Catch ex As Exception

                        End Try

                        Try
                            CodArm = Sql_Data("CodArm")
                        Catch ex As Exception

                        End Try


                        Dim usesbatches As Boolean = myEtiApp.Tabelas.Artigos.Find(Artigo).Lotes ' ABRE OBJETO ARTIGO PARA DESCOBRIR SE USA LOTES
                        If usesbatches Then 'se sim vai ver se o lote existe e se não existir cria o lote
                            If Not myEtiApp.Tabelas.Artigos.ExisteLote(Artigo, Lote) Then
                                ' A lot is checked or created only for articles whose master
                                ' record has Lotes set. A new lot gets the delivery date and the
                                ' expiry date from the two pickers, both as short date strings in
                                ' the current culture.
                                myEtiApp.Tabelas.Artigos.GravaLote(Artigo, Lote, "", DateTimePickerRstEntrega.Value.ToShortDateString, DateTimePickerRstDataValidade.Value.ToShortDateString)
                            End If
                        End If

                        ' INSERE LINHA NO MOVIMENTO DE COMPRA
                        Dim LineNumber As Integer = Rec.Lines.Count + 1 'Cria numero de linha do novo movimento
                        Dim rowIdx As Integer
                        ' rowIdx is 0 when passed in. The NumLinha returned for this article is
                        ' then used as the index into MovEncom.Lines for the price and quantity
                        ' updates below, so it has to be a valid index there.
                        rowIdx = MovEncom.GetLinhaByArtigo(Artigo, rowIdx).NumLinha 'Descobre linha do artigo na encomenda
                        Rec.AlteraArmazem(LineNumber, CodArm, False) 'altera o armazem
                        Rec.AlteraArtigo(LineNumber, Artigo, True) 'altera o artigo
                        If usesbatches Then
                            Rec.AlteraLote(LineNumber, Artigo, Lote) 'altera o lote
                        End If
                        Rec.AlteraQuantidade(LineNumber, Q) ' e a Quantidade
                        ' The unit price comes from the order line, not from the received row, so
                        ' the receipt is valued at the ordered price.
                        Rec.AlteraPrecoUnitario(LineNumber, MovEncom.Lines(rowIdx).PrecoUnitario) ' Preço unitario da encomenda
                        ' Worked example: an order line for 100 with 40 already satisfied,
                        ' receiving Q = 25, ends with QuantidadeSatisf 65 and QuantidadePend 35.
                        ' Receiving 70 instead gives 110 and -10.
                        MovEncom.Lines(rowIdx).QuantidadeSatisf += Q
                        MovEncom.Lines(rowIdx).QuantidadePend = MovEncom.Lines(rowIdx).Quantidade - MovEncom.Lines(rowIdx).QuantidadeSatisf
                        ' Line totals are recalculated on both documents after each line change;
                        ' document totals are recalculated only once per order, below.
                        MovEncom.CalculaTotal(rowIdx)
                        Rec.SetIntegrAnulPend(LineNumber) 'Integra movimments no controle de producao e stock
                        Rec.CalculaTotal(LineNumber)
                    End While
                Loop While Sql_Data.NextResult
                ' Totals for both documents are recomputed after all rows of this order have been
                ' added and before they are validated.
                Rec.CalculaTotais()
                MovEncom.CalculaTotais()
                Sql_Data.Close()
                cn.Close()
                FormRst0Principal.ToolStripProgressBar1.Value = 70

                ' An order whose query returned no rows adds nothing here. Rec may still hold
                ' lines from earlier orders, though, and in that case it is validated and updated
                ' again.
                If Rec.Lines.Count > 0 Then
                    Try
                        ' This uses And, not AndAlso, so both documents are always validated, even
                        ' when the first one fails.
                        If Rec.Validate() And MovEncom.Validate() Then
                            ' The purchase document is saved first; the supplier order is updated
                            ' only when Rec has no error code afterwards.
                            myEtiApp.Movimentos.MovCompras.Update(Rec)
                            ' ----------------------------------------------------------------
                            If String.IsNullOrEmpty(Rec.EtiErrorCode) Then ' Correu tudo bem
                                Try
                                    ' If this update throws, the purchase document has already
                                    ' been saved, and the catch below stops before any local line
                                    ' or header is flagged as integrated.
                                    myEtiApp.Movimentos.MovEncomendasFor.Update(MovEncom)
                                    ' Success is reported before the integration flags are
                                    ' written. The per-line and header flag updates swallow their
                                    ' own errors, so a failed flag shows no message.
                                    MsgBox("Documento inserido com sucesso!" + vbCrLf + " Guia Entrada: " & NumGuia)

                                    Dim cnLin As New SqlConnection(conexao)
                                    cnLin.Open()

                                    ' Selects the reception's line ids for the current order, so
                                    ' that each one can be marked bitIntegrado.
                                    Dim SqlStringLin As String = "select [intIdLin] from [M07_MovimentosEntrada_Lin] where [intIdMovimentoCab] = @IdCab and [strNumEncomenda]=@NumEnc"

                                    Dim cmdLin As New SqlCommand(SqlStringLin, cnLin)
                                    cmdLin.Parameters.AddWithValue("@IdCab", LabelRstIdCab.Text)
                                    cmdLin.Parameters.AddWithValue("@NumEnc", NumEnc)
                                    Dim Sql_DataLin As SqlDataReader = cmdLin.ExecuteReader
                                    Do
                                        While Sql_DataLin.Read
                                            Try
                                                ' A separate connection is opened for each line
                                                ' because cnLin still has Sql_DataLin open. A line
                                                ' whose update fails is skipped silently and the
                                                ' loop carries on.
                                                Dim intIdLin As Integer = Sql_DataLin("intIdLin")
                                                'ATUALIZAR LINHAS INTEGRADAAS
                                                Dim cn004 As New SqlConnection(conexao)
                                                cn004.Open()
                                                Dim SqlCmd004 As New SqlCommand
                                                SqlCmd004.Connection = cn004
                                                SqlCmd004.CommandText = "UPDATE [M07_MovimentosEntrada_Lin] SET [bitIntegrado] = 'TRUE' WHERE [intIdLin] = @IdLin"
                                                SqlCmd004.Parameters.AddWithValue("@IdLin", intIdLin)
                                                SqlCmd004.ExecuteNonQuery()
                                                cn004.Close()
                                            Catch ex As Exception

                                            End Try
                                        End While
                                    Loop While Sql_DataLin.NextResult

                                    'ATUALIZAR CAB INTEGRADAAS
                                    Dim cn11 As New SqlConnection(conexao)
                                    ' The header is marked integrated and stamped with the
                                    ' external document number after each order that saves, so
                                    ' with several orders this runs once per order with the same
                                    ' values.
                                    cn11.Open()
                                    Try

                                        Dim Sql11 As String = "UPDATE [M06_MovimentosEntrada_Cab] SET [bitIntegradoEti] = 'TRUE',[intNumDocumentoExterno] = @NumDoc " & " WHERE [intId] = @IdCab"
                                        Dim cmd11 As New SqlCommand
                                        cmd11.Connection = cn11
                                        cmd11.CommandText = Sql11
                                        cmd11.Parameters.AddWithValue("@NumDoc", Me.TextBoxRstNumDoc.Text)
                                        cmd11.Parameters.AddWithValue("@IdCab", LabelRstIdCab.Text)
                                        cmd11.ExecuteNonQuery()
                                    Catch ex As Exception

                                    End Try
                                    cn11.Close()
                                    Sql_DataLin.Close()
                                    cnLin.Close()
                                    FormRst0Principal.ToolStripProgressBar1.Value = 80
                                Catch ex As Exception
                                    ' Besides a failed order update, this path also catches
                                    ' failures to open the flagging connections, and it shows
                                    ' MovEncom's error description next to the exception.
                                    MessageBox.Show("Erro ao atualizar documento de encomenda: " & ex.Message & vbCrLf & MovEncom.EtiErrorDescription)
                                    Erro = True 'Marcar para não paginar
                                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                                    Sql_Data_EncEntrada.Close()
                                    cnEncEntrada.Close()
                                    Exit Sub
                                End Try
                            Else
                                ' Reached when Update returned without throwing but left an error
                                ' code on Rec.
                                MessageBox.Show("Erro no documento de recepção: " & Rec.EtiErrorDescription)
                                Erro = True 'Marcar para não paginar
                                FormRst0Principal.ToolStripProgressBar1.Value = 0
                                Sql_Data_EncEntrada.Close()
                                cnEncEntrada.Close()
                                Exit Sub
                            End If
                        Else
                            ' Reached when either document fails Validate.
                            MessageBox.Show("Erro no documento de recepção: " + Rec.EtiErrorDescription)
                            Erro = True 'Marcar para não paginar
                            FormRst0Principal.ToolStripProgressBar1.Value = 0
                            Sql_Data_EncEntrada.Close()
                            cnEncEntrada.Close()
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' Catches anything thrown by Validate or by the purchase update itself.
                        MessageBox.Show("Erro no documento de recepção: " & ex.Message)
                        Erro = True 'Marcar para não paginar
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                        Sql_Data_EncEntrada.Close()
                        cnEncEntrada.Close()
                        Exit Sub
                    End Try
                End If

            End While

            ' Reached only when every linked order went through without an error exit.
            Sql_Data_EncEntrada.Close()
            cnEncEntrada.Close()
            FormRst0Principal.ToolStripProgressBar1.Value = 100


            'CLICK DE NOVA ENTRADA AQUI
            TextBoxRstNumEnc.Text = ""
            ' The form reset runs after the loop, unless an error exit was taken, and also when no
            ' linked orders were found. It sets SSCC_por_Integrar back to 0, so Button7 refuses
            ' another save until a new label is printed. LabelRstNumFornecedor, LabelRstNumEntrada
            ' and the GroupBox tags are left untouched, which Button11 relies on for its insert
            ' after this returns.
            TextBoxRstLoteForn.Text = ""
            TextBoxRstMatricula.Text = ""
            TextBoxRstNumDoc.Text = ""
            TextBoxRstQtdSSCC.Text = ""
            ' The expiry date goes back to today at midnight.
            DateTimePickerRstDataValidade.Value = Today
            ComboBoxRstTiposDocumento.Text = ""
            LabelRstObs.Text = ""
            ' Fields that depend on a later selection are disabled again, and the observation
            ' label returns to the neutral grey.
            TextBoxRstLoteForn.Enabled = False
            DateTimePickerRstDataValidade.Enabled = False
            TextBoxRstQtdSSCC.Enabled = False
            TextBoxRstArmazemDestino.Enabled = False
            LabelRstObs.BackColor = Color.FromArgb(230, 230, 230)
            FlowLayoutPanelRstSSCCRececionados.Controls.Clear()
            SSCC_por_Integrar = 0
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' This is the save entry point. It needs at least one printed label, counted by
    ''' SSCC_por_Integrar, and an order number in TextBoxRstNumEnc; with an empty order box it does
    ''' nothing and shows no message.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If SSCC_por_Integrar = 0 Then
            MsgBox("Por favor Imprima pelo menos uma etiqueta para gravar para o Eticadata.", vbExclamation)
        Else
            If TextBoxRstNumEnc.Text <> "" Then
                Dim Result As MsgBoxResult
                ' Yes opens the checklist with every answer reset to SIM, and the save then
                ' happens from Button11. No saves straight away, and Cancel does nothing.
                Result = MsgBox("Alguma incomformidade?", vbYesNoCancel)
                If Result = vbYes Then
                    ' Setting Checked raises CheckedChanged on each button. The lines below also
                    ' set the same tags and grey colours directly.
                    Me.RadioButton1_sim.Checked = True
                    Me.RadioButton2_sim.Checked = True
                    Me.RadioButton3_sim.Checked = True
                    Me.RadioButton4_sim.Checked = True
                    Me.RadioButton5_sim.Checked = True
                    Me.RadioButton6_sim.Checked = True
                    TextBoxObs.Text = ""
                    GroupBoxP1.BackColor = Color.FromArgb(230, 230, 230)
                    GroupBoxP2.BackColor = Color.FromArgb(230, 230, 230)
                    GroupBoxP3.BackColor = Color.FromArgb(230, 230, 230)
                    GroupBoxP4.BackColor = Color.FromArgb(230, 230, 230)
                    GroupBoxP5.BackColor = Color.FromArgb(230, 230, 230)
                    GroupBoxP6.BackColor = Color.FromArgb(230, 230, 230)
                    GroupBoxP1.Tag = "SIM"
                    GroupBoxP2.Tag = "SIM"
                    GroupBoxP3.Tag = "SIM"
                    GroupBoxP4.Tag = "SIM"
                    GroupBoxP5.Tag = "SIM"
                    GroupBoxP6.Tag = "SIM"
                    Panel_Conformidades.Visible = True
                ElseIf Result = vbNo Then
                    Dim Erro As Boolean = False
                    ' NovaEntrada runs only after a save that left Erro False, which includes a
                    ' save where no linked orders were found.
                    GravaEntrada(Erro)
                    If Erro = False Then
                        NovaEntrada()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the checklist's confirm button. It saves through GravaEntrada first, so the answers
    ''' are stored only when that save did not set Erro.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim Erro As Boolean = False
        GravaEntrada(Erro)
        If Erro = False Then
            Try
                Dim cn As New SqlConnection(conexao)
                cn.Open()
                Dim insertCmd As New SqlCommand
                insertCmd.Connection = cn
                ' Writes one row per confirmed reception, holding each group's Tag text as set by
                ' the handlers below. Convert.ToString turns a Tag that was never set into an
                ' empty string.
                insertCmd.CommandText = "INSERT INTO [T11_ControlFornecedores] ([intCodFornecedor],[intCodEntrada],[strParametro1],[strParametro2],[strParametro3],[strParametro4],[strParametro5],[strParametro6]) VALUES (@CodFornecedor,@CodEntrada,@P1,@P2,@P3,@P4,@P5,@P6)"
                insertCmd.Parameters.AddWithValue("@CodFornecedor", LabelRstNumFornecedor.Text)
                insertCmd.Parameters.AddWithValue("@CodEntrada", LabelRstNumEntrada.Text)
                insertCmd.Parameters.AddWithValue("@P1", Convert.ToString(GroupBoxP1.Tag))
                insertCmd.Parameters.AddWithValue("@P2", Convert.ToString(GroupBoxP2.Tag))
                insertCmd.Parameters.AddWithValue("@P3", Convert.ToString(GroupBoxP3.Tag))
                insertCmd.Parameters.AddWithValue("@P4", Convert.ToString(GroupBoxP4.Tag))
                insertCmd.Parameters.AddWithValue("@P5", Convert.ToString(GroupBoxP5.Tag))
                insertCmd.Parameters.AddWithValue("@P6", Convert.ToString(GroupBoxP6.Tag))
                insertCmd.ExecuteNonQuery()
                cn.Close()
            Catch ex As Exception
                ' An insert failure is only shown to the user; NovaEntrada still runs because the
                ' ERP save has already succeeded.
                MsgBox(ex.Message)
            End Try
            NovaEntrada()
        End If
        ' The panel closes whatever the outcome, including after a failed save.
        Panel_Conformidades.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the checklist without saving, so the entry stays on the form for another try.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Panel_Conformidades.Visible = False
    End Sub

    ''' <summary>
    ''' One handler serves both buttons because CheckedChanged fires for the button being cleared as
    ''' well as the one being set. The state is read from RadioButton1_sim, so any state where it is
    ''' unchecked counts as NÃO. Grey 230 marks SIM and the darker 170 marks a nonconformity.
    ''' </summary>
    Private Sub RadioButton1_sim_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1_sim.CheckedChanged, RadioButton1_nao.CheckedChanged
        If RadioButton1_sim.Checked = True Then
            GroupBoxP1.Tag = "SIM"
            GroupBoxP1.BackColor = Color.FromArgb(230, 230, 230)
            Label_Parametro1.BackColor = Color.FromArgb(230, 230, 230)
            Label60.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton1_sim.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton1_nao.BackColor = Color.FromArgb(230, 230, 230)
        Else
            GroupBoxP1.Tag = "NÃO"
            GroupBoxP1.BackColor = Color.FromArgb(170, 170, 170)
            Label_Parametro1.BackColor = Color.FromArgb(170, 170, 170)
            Label60.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton1_sim.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton1_nao.BackColor = Color.FromArgb(170, 170, 170)
        End If
    End Sub

    ''' <summary>
    ''' Handles four options. The Else branch gives NA whenever none of the first three is checked,
    ''' including when all four are clear, and Snow marks that not-applicable state.
    ''' </summary>
    Private Sub RadioButton2_sim_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2_nao1.CheckedChanged, RadioButton2_nao2.CheckedChanged, RadioButton2_sim.CheckedChanged, RadioButton2_na.CheckedChanged
        If RadioButton2_sim.Checked = True Then
            GroupBoxP2.Tag = "SIM"
            GroupBoxP2.BackColor = Color.FromArgb(230, 230, 230)
            Label_Parametro2.BackColor = Color.FromArgb(230, 230, 230)
            Label22.BackColor = Color.FromArgb(230, 230, 230)
            Label23.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton2_sim.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton2_nao1.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton2_nao2.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton2_na.BackColor = Color.FromArgb(230, 230, 230)
        ElseIf RadioButton2_nao1.Checked = True Then
            GroupBoxP2.Tag = "NÃO1"
            GroupBoxP2.BackColor = Color.FromArgb(170, 170, 170)
            Label_Parametro2.BackColor = Color.FromArgb(170, 170, 170)
            Label22.BackColor = Color.FromArgb(170, 170, 170)
            Label23.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_sim.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_nao1.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_nao2.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_na.BackColor = Color.FromArgb(170, 170, 170)
        ElseIf RadioButton2_nao2.Checked = True Then
            GroupBoxP2.Tag = "NÃO2"
            GroupBoxP2.BackColor = Color.FromArgb(170, 170, 170)
            Label_Parametro2.BackColor = Color.FromArgb(170, 170, 170)
            Label22.BackColor = Color.FromArgb(170, 170, 170)
            Label23.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_sim.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_nao1.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_nao2.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton2_na.BackColor = Color.FromArgb(170, 170, 170)
        Else
            GroupBoxP2.Tag = "NA"
            GroupBoxP2.BackColor = Color.Snow
            Label_Parametro2.BackColor = Color.Snow
            Label22.BackColor = Color.Snow
            Label23.BackColor = Color.Snow
            RadioButton2_sim.BackColor = Color.Snow
            RadioButton2_nao1.BackColor = Color.Snow
            RadioButton2_nao2.BackColor = Color.Snow
            RadioButton2_na.BackColor = Color.Snow
        End If
    End Sub

    ''' <summary>
    ''' There is no Else here, so a state with neither button checked keeps the previous Tag and
    ''' colours.
    ''' </summary>
    Private Sub RadioButton3_sim_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3_nao.CheckedChanged, RadioButton3_sim.CheckedChanged
        If RadioButton3_sim.Checked = True Then
            GroupBoxP3.Tag = "SIM"
            GroupBoxP3.BackColor = Color.FromArgb(230, 230, 230)
            Label_Parametro3.BackColor = Color.FromArgb(230, 230, 230)
            Label59.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton3_sim.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton3_nao.BackColor = Color.FromArgb(230, 230, 230)
        ElseIf RadioButton3_nao.Checked = True Then
            GroupBoxP3.Tag = "NÃO"
            GroupBoxP3.BackColor = Color.FromArgb(170, 170, 170)
            Label_Parametro3.BackColor = Color.FromArgb(170, 170, 170)
            Label59.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton3_sim.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton3_nao.BackColor = Color.FromArgb(170, 170, 170)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same three colours as group 2 but has no fallback: if no button is checked, nothing
    ''' changes.
    ''' </summary>
    Private Sub RadioButton4_sim_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4_nao.CheckedChanged, RadioButton4_na.CheckedChanged, RadioButton4_sim.CheckedChanged
        If RadioButton4_sim.Checked = True Then
            GroupBoxP4.Tag = "SIM"
            GroupBoxP4.BackColor = Color.FromArgb(230, 230, 230)
            Label_Parametro4.BackColor = Color.FromArgb(230, 230, 230)
            Label62.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton4_sim.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton4_nao.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton4_na.BackColor = Color.FromArgb(230, 230, 230)
        ElseIf RadioButton4_nao.Checked = True Then
            GroupBoxP4.Tag = "NÃO"
            GroupBoxP4.BackColor = Color.FromArgb(170, 170, 170)
            Label_Parametro4.BackColor = Color.FromArgb(170, 170, 170)
            Label62.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton4_sim.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton4_nao.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton4_na.BackColor = Color.FromArgb(170, 170, 170)
        ElseIf RadioButton4_na.Checked = True Then
            GroupBoxP4.Tag = "NA"
            GroupBoxP4.BackColor = Color.Snow
            Label_Parametro4.BackColor = Color.Snow
            Label62.BackColor = Color.Snow
            RadioButton4_sim.BackColor = Color.Snow
            RadioButton4_nao.BackColor = Color.Snow
            RadioButton4_na.BackColor = Color.Snow
        End If
    End Sub

    ''' <summary>
    ''' Mirrors group 4; its Tag becomes strParametro5 in the Button11 insert.
    ''' </summary>
    Private Sub RadioButton5_sim_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5_nao.CheckedChanged, RadioButton5_na.CheckedChanged, RadioButton5_sim.CheckedChanged
        If RadioButton5_sim.Checked = True Then
            GroupBoxP5.Tag = "SIM"
            GroupBoxP5.BackColor = Color.FromArgb(230, 230, 230)
            Label_Parametro5.BackColor = Color.FromArgb(230, 230, 230)
            Label65.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton5_sim.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton5_nao.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton5_na.BackColor = Color.FromArgb(230, 230, 230)
        ElseIf RadioButton5_nao.Checked = True Then
            GroupBoxP5.Tag = "NÃO"
            GroupBoxP5.BackColor = Color.FromArgb(170, 170, 170)
            Label_Parametro5.BackColor = Color.FromArgb(170, 170, 170)
            Label65.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton5_sim.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton5_nao.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton5_na.BackColor = Color.FromArgb(170, 170, 170)
        ElseIf RadioButton5_na.Checked = True Then
            GroupBoxP5.Tag = "NA"
            GroupBoxP5.BackColor = Color.Snow
            Label_Parametro5.BackColor = Color.Snow
            Label65.BackColor = Color.Snow
            RadioButton5_sim.BackColor = Color.Snow
            RadioButton5_nao.BackColor = Color.Snow
            RadioButton5_na.BackColor = Color.Snow
        End If
    End Sub

End Class

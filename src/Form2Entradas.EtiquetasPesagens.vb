' Records the receipt of a counted batch of pieces under a new SSCC. It also prints and reprints
' its label, deletes SSCCs, and drives the scale-based weighing that feeds the SSCC weight.
' Button12_Click validates the form, creates the SSCC, and links it to the entry document. Then it
' fills FormRst9EtiquetaCydaro through LimpaEtiqueta and CarregaDadosEtiqueta and adds a row to
' the DataGridView2 summary, whose columns CriaGrelhaResumo defines and the reprint and delete
' handlers read by name. The weighing mode lives in TextBoxPeso.Tag, set by the Pesagens_* methods
' and read by TimerBalanca_Tick and Button12_Click. IdSSCC and SSCC are form-level state shared
' across these steps.
Imports System.Data.SqlClient
Partial Public Class Form2Entradas
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each early Exit Sub leaves the database untouched, because nothing is written until every
    ''' required field is filled. A quantity of "0" is rejected the same way as an empty one.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        ' VALIDAÇÃO INICIAL AOS DADOS DO FORMULARIO
        ' SENDO QUE TODOS OS DADOS TEM QUE SER PREENCHIDOS
        ' NAO EXISTE VALOR POR DEFEITO NA QUANDIDADE DE PECAS POR ENCOMENDA
        ' ESTA VALOR TEM MANUALMENTE INSERIDO
        If TextBoxDocEntrada.Text = "" Then MsgBox("P.F. Preencha o Numero do Documento de Entrada") : Exit Sub
        If TextBoxCarro.Text = "" Then MsgBox("P.F. Preencha o Numero do Carro") : Exit Sub
        If TextBoxLote.Text = "" Then MsgBox("P.F. Preencha o Numero do Lote") : Exit Sub
        If LabelTamanho.Text = "" Then MsgBox("P.F. Preencha o Tamanho") : Exit Sub
        If TextBoxPartida.Text = "" Then MsgBox("P.F. Preencha a Partida") : Exit Sub
        If TextBoxQtd.Text = "0" Or TextBoxQtd.Text = "" Then MsgBox("P.F. Preencha a Quantidade") : Exit Sub

        ' Valida input de peso (caso pesagem necessária); Se ocorrer exceção, não insere
        Dim pesoSSCC = 0R
        ' Weight is only validated when the item requires weighing ("1"); otherwise pesoSSCC stays
        ' 0 and is stored as such.
        If LabelNecessarioPesagem.Text = "1" Then
            Try
                ' In pallet mode a reference weight must exist, since the pallet weight is derived
                ' from it. A non-numeric weight makes CDbl throw and lands in the same Catch, so
                ' any bad input ends with one message and no insert. For example, "0.05" fails the
                ' 0.1 minimum.
                If TextBoxPeso.Tag = TipoPesagem.Palete And TextBoxPesoRef.Text <= 0 Then
                    Throw New Exception("Peso referencia inválido.")
                End If
                If CDbl(TextBoxPeso.Text) < 0.1 Then
                    Throw New Exception("Peso inválido. Valor negativo ou zero.")
                End If
                pesoSSCC = CDbl(TextBoxPeso.Text)
            Catch ex As Exception
                MsgBox("Ocorreu um erro relacionado ao peso." + vbCrLf + ex.Message)
                Exit Sub
            End Try
        End If

        ' erro is shared by every call on myObjectSSCC below. Each one reports failure by leaving
        ' a non-empty message in it, and the code checks it after the relevant call.
        Dim myObjectSSCC As New obj_RstMovSSCC
        Dim erro As String = String.Empty
        Dim recebido As Boolean = False
        Try

            ' The size tag carries the piece code used for the SSCC, the grid row and the label.
            Dim S_Tamanho As TagTamanho = LabelTamanho.Tag  ' Extrai dados da Tag associada ao tamanho (Cod. Peça (grelha); Cod. Tamanho)

            ' IdSSCC and SSCC are passed in from form state. The checks right after this call
            ' treat an IdSSCC of 0 as "no id available" and compare SSCC against the freshly built
            ' sequence start.
            myObjectSSCC.NovoSSCC(IdSSCC, SSCC, TextBoxCodArtigo.Text, TextBoxNomeArtigo.Text, S_Tamanho.CodPeca, LabelTamanho.Text, _
                                  "", "", TextBoxLote.Text, TextBoxQtd.Text, TextBoxQtd.Text, TextBoxQtd.Text, 0, _
                                  BETRACEDLL.Class_RstGlobais.GlobalUtilizador, "Recepção", False, "1", "", _
                                  TextBoxCarro.Text, TextBoxPartida.Text, erro, pesoSSCC, 0, False)

            If erro = "" Then

                ' SSCC_Novo is the fixed prefix "3", the country and region codes, and the suffix
                ' "000000001", completed with its check digit. A current SSCC equal to it, or
                ' empty, triggers RecriaSSCC below.
                Dim DigitoControl As Integer
                'verificar se o SSCC cumpre os requisitos
                Dim SSCC_Novo As String = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & BETRACEDLL.Class_RstGlobais.CodRegCodipor & "000000001"
                myObjectSSCC.calculaCheckDiditSSCC(SSCC_Novo, DigitoControl)
                SSCC_Novo &= DigitoControl

                'confirmar que existe um ID disponivel caso contrário EXIT com erro
                If IdSSCC = 0 Then
                    ' Without an id, the last SSCC registered for this user, MAC address and CPU
                    ' id is removed before aborting. This keeps a half-created SSCC from being
                    ' left behind.
                    Dim StrErro As String = String.Empty
                    myObjectSSCC.eliminaLastSSCC_User(BETRACEDLL.Class_RstGlobais.GlobalUtilizador, _
                                                      BETRACEDLL.Class_RstGlobais.MacAddress, _
                                                      BETRACEDLL.Class_RstGlobais.CPU_ID, StrErro, "Modulo: Entradas" & vbNewLine & _
                                                      "Erro de mecanismo ao carregar ID do SSCC")
                    MsgBox("Erro ao carregar ID do SSCC.", MsgBoxStyle.Critical, "Be-Trace")
                    Return
                Else
                    'confirmar se é necessário recriar SSCC
                    If SSCC_Novo = SSCC Or SSCC = "" Then

                        ' caso seja reCriar o SSCC
                        myObjectSSCC.RecriaSSCC(IdSSCC, SSCC, erro)
                        ' A failed recreation aborts before any document link is made; the Finally
                        ' still resets IdSSCC.
                        If erro <> "" Then
                            MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
                            Return
                        End If
                    End If

                    ' The entry document header is only inserted while the header id label reads
                    ' 0. InsereSSCCemDocEntrada then links the SSCC to whatever id that label
                    ' holds, together with the selected order number.
                    If LabelIdCabEntrada.Text = 0 Then myObjectSSCC.InsereDocEntradaCliente(LabelIdCabEntrada.Text, ComboBoxExercicio.Text, _
                                                                                   TextBoxDocEntrada.Text, ComboBoxCodCliente.Text, _
                                                                                   BETRACEDLL.Class_RstGlobais.GlobalUtilizador, erro)

                    myObjectSSCC.InsereSSCCemDocEntrada(LabelIdCabEntrada.Text, SSCC, ComboBoxNumEnc.Text, erro)


                    ' Because erro is shared, a failure from either the header insert or the link
                    ' lands here. The SSCC just created is then deleted so no orphan stays in
                    ' stock.
                    If erro <> "" Then
                        MsgBox(erro, MsgBoxStyle.Exclamation, "Be-Trace")
                        myObjectSSCC.eliminaSSCC(SSCC, erro, "Modulo: Entradas" & vbNewLine & _
                                                                "Erro de mecanismo: " & erro)
                        'Se quiser sair mais cedo
                        Return
                    Else
                        'Caso haja sucesso:
                        recebido = True

                        'Isto existe para dar apenas um valor de output no formulario
                        LimpaEtiqueta()

                        'Corrige a tag associada
                        CarregaDadosEtiqueta()

                        ' The label form is shown only after CarregaDadosEtiqueta, so it opens
                        ' with this SSCC's data.
                        FormRst9EtiquetaCydaro.Show()
                        ' Adding the summary row has its own Try, so a grid failure is reported
                        ' here and does not reach the outer handler. The receipt is already
                        ' recorded and recebido remains True.
                        Try


                            ' The values follow the column order built by CriaGrelhaResumo.
                            ' TextBoxNomePeca was just filled by CarregaDadosEtiqueta, so that
                            ' call must come first.
                            DataGridView2.Rows.Add(SSCC, TextBoxCodArtigo.Text, TextBoxNomeArtigo.Text, S_Tamanho.CodPeca, LabelTamanho.Text, TextBoxLote.Text, TextBoxQtd.Text, TextBoxCarro.Text, TextBoxNomePeca.Text, TextBoxPartida.Text)


                        Catch ImpExce As Exception
                            ' Qualquer erro impresso aqui
                            MsgBox("Erro: " & ImpExce.Message & vbLf & "Fonte:" & ImpExce.Source & vbLf & "Detalhe:" & ImpExce.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                        End Try

                        ' The batch list is reloaded after a successful receipt.
                        CarregaPartidas()

                    End If
                End If
            Else
                ' This branch shows the error reported by NovoSSCC itself, before any document
                ' work was attempted.
                MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
            End If
        Catch mainExce As Exception
            ' Qualquer erro impresso aqui
            MsgBox("Erro: " & mainExce.Message & vbLf & "Fonte:" & mainExce.Source & vbLf & "Detalhe:" & mainExce.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            ' Finally runs on every path, including the early Returns inside the Try, so IdSSCC is
            ' always cleared after an attempt.
            IdSSCC = 0
        End Try

        ' In cart mode, after a successful receipt, the base weight becomes the current scale
        ' reading. The next computed weight (base minus scale) then only counts what is removed
        ' after this batch.
        If LabelNecessarioPesagem.Text = "1" AndAlso recebido Then
            If TextBoxPeso.Tag = TipoPesagem.Carro Then
                Dim pesoBase = FormRst0Principal.PesoBalanca
                TextBoxPesoBase.Text = FormatNumber(pesoBase, 4)
            End If
        End If
    End Sub


    ' Funcao que limpa dados da grelha
    Private Sub CriaGrelhaResumo()

        ' Columns are rebuilt from scratch. Their names (SSCC, CodArtigo, Lote, TAM, ...) are what
        ' Button30_Click and Button31_Click use to read cells from the current row.
        DataGridView2.Columns.Clear()

        DataGridView2.Columns.Add("SSCC", "SSCC")
        DataGridView2.Columns("SSCC").Width = 130
        DataGridView2.Columns.Add("CodArtigo", "Código Artigo")
        DataGridView2.Columns("CodArtigo").Width = 100
        DataGridView2.Columns.Add("NomeArtigo", "Descrição Artigo")
        DataGridView2.Columns("NomeArtigo").Width = 250
        DataGridView2.Columns.Add("CodPeca", "Código Peça")
        DataGridView2.Columns("CodPeca").Width = 100
        DataGridView2.Columns.Add("TAM", "Tam")
        DataGridView2.Columns("TAM").Width = 50
        DataGridView2.Columns.Add("Lote", "Lote")
        DataGridView2.Columns("Lote").Width = 100
        DataGridView2.Columns.Add("Qtd", "Qtd")
        DataGridView2.Columns("Qtd").Width = 50
        DataGridView2.Columns.Add("Carro", "Carro")
        DataGridView2.Columns("Carro").Width = 50
        DataGridView2.Columns.Add("NomePeca", "Descrição Peça")
        DataGridView2.Columns("NomePeca").Width = 50
        DataGridView2.Columns.Add("Partida", "Partida Cliente")
        DataGridView2.Columns("Partida").Width = 150

    End Sub


    ''' <summary>
    ''' Every field of the label form is blanked first, so a field that the following fill step does
    ''' not set cannot show the previous label's value.
    ''' </summary>
    Private Sub LimpaEtiqueta()
        FormRst9EtiquetaCydaro.BarcodeProfessional2.Code = 0
        FormRst9EtiquetaCydaro.LabelArtigoCodigo.Text = ""
        FormRst9EtiquetaCydaro.LabelArtigoDescricao.Text = ""
        FormRst9EtiquetaCydaro.LabelClienteCod.Text = ""
        FormRst9EtiquetaCydaro.LabelData.Text = ""
        FormRst9EtiquetaCydaro.LabelLote.Text = ""
        FormRst9EtiquetaCydaro.LabelPecaCodigo.Text = ""
        FormRst9EtiquetaCydaro.LabelPecaDescricao.Text = ""
        FormRst9EtiquetaCydaro.LabelQtd.Text = ""
        FormRst9EtiquetaCydaro.LabelTam.Text = ""
        FormRst9EtiquetaCydaro.LabelNomeCliente.Text = ""
        FormRst9EtiquetaCydaro.Label_SSCC_NUM.Text = ""
        FormRst9EtiquetaCydaro.LabelPartida.Text = ""
    End Sub


    ''' <summary>
    ''' Fills the label form from the current form inputs and the SSCC field. It also builds the
    ''' piece description that Button12_Click copies into the grid row.
    ''' </summary>
    Private Sub CarregaDadosEtiqueta()
        'Corrige a tag associada

        Dim S_Tamanho As TagTamanho = LabelTamanho.Tag  ' Extrai dados da Tag associada ao tamanho (Cod

        ' VARIAVEIS PARA SUBSTITUIR NOME ANTIGO POR NOVO NOME
        Dim ntp As String = String.Empty  'Novo Tipo Peca
        ' nc, ntp and nt stay empty unless the lookup below returns them, giving a description
        ' such as "FUNDO  -  - ".
        Dim nc As String = String.Empty   'Nova Cor
        Dim nt As String = String.Empty   'Novo Tamanho

        ' The connection is closed in Finally whether or not the query succeeds.
        Dim myconnection As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try

            myconnection.Open()

            ' The piece code is bound as a parameter to LIKE without added wildcards, so only
            ' codes matching it as a pattern are returned. Only the first row read is used.
            Dim mysqlComand As New SqlCommand("SELECT DISTINCT [StrCodTpPeca],[StrCodCor],[StrCodTamanho] " & _
                                              "FROM [View_RecepcaoPecas_V3] WHERE [Peca] LIKE @Peca ", myconnection)
            mysqlComand.Parameters.AddWithValue("@Peca", S_Tamanho.CodPeca)

            Dim mysqlDatareader As SqlClient.SqlDataReader = mysqlComand.ExecuteReader
            ' If no row exists, Read returns False and each column access throws. Each access has
            ' its own Try, so one missing or unconvertible column leaves only that part empty, and
            ' the label is still printed.
            mysqlDatareader.Read()
            Try
                ntp = mysqlDatareader("StrCodTpPeca")
            Catch ex As Exception

            End Try

            Try
                nc = mysqlDatareader("StrCodCor")
            Catch ex As Exception

            End Try

            Try
                nt = mysqlDatareader("StrCodTamanho")
            Catch ex As Exception

            End Try

            mysqlDatareader.Close()

        Catch ex As Exception

        Finally
            myconnection.Close()
        End Try


        ' FIM DA SUBSTITUICAO

        FormRst9EtiquetaCydaro.BarcodeProfessional2.Code = "(00)" & SSCC
        ' The barcode gets the "(00)" application identifier in front of the SSCC, which is the
        ' GS1 prefix for an SSCC.
        FormRst9EtiquetaCydaro.LabelArtigoCodigo.Text = TextBoxCodArtigo.Text

        FormRst9EtiquetaCydaro.LabelArtigoDescricao.Text = TextBoxNomeArtigo.Text
        FormRst9EtiquetaCydaro.LabelClienteCod.Text = ComboBoxCodCliente.Text

        FormRst9EtiquetaCydaro.LabelData.Text = Format(Now(), "yyyy-MM-dd")
        FormRst9EtiquetaCydaro.LabelLote.Text = TextBoxLote.Text


        FormRst9EtiquetaCydaro.LabelPecaCodigo.Text = S_Tamanho.CodPeca

        ' The description format is "FUNDO <colour> - <type> - <size>". With colour "AZUL", type
        ' "T1" and size "M", it reads "FUNDO AZUL - T1 - M".
        FormRst9EtiquetaCydaro.LabelPecaDescricao.Text = "FUNDO " & nc & " - " & ntp & " - " & nt

        ' The same description is kept in TextBoxNomePeca so the summary grid and later reprints
        ' show it without a new query.
        TextBoxNomePeca.Text = "FUNDO " & nc & " - " & ntp & " - " & nt
        FormRst9EtiquetaCydaro.LabelQtd.Text = TextBoxQtd.Text
        FormRst9EtiquetaCydaro.LabelTam.Text = LabelTamanho.Text

        FormRst9EtiquetaCydaro.LabelNomeCliente.Text = ComboBoxNomeCliente.Text
        ' Only the last 16 characters of the SSCC are printed as readable text under the barcode.
        FormRst9EtiquetaCydaro.Label_SSCC_NUM.Text = Microsoft.VisualBasic.Right(SSCC, 16)
        FormRst9EtiquetaCydaro.LabelPartida.Text = TextBoxPartida.Text
    End Sub

    ''' <summary>
    ''' Rebuilds the summary grid's column layout.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        CriaGrelhaResumo()

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click


    End Sub


    ''' <summary>
    ''' Reprints the label of the selected summary row without writing any stock or movement, as the
    ''' confirmation text states.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click

        Dim o As Integer
        o = MessageBox.Show("Seleccionou a opção de Reimpressão de Etiquetas." & vbNewLine & _
                            " Esta Opção não insere qualquer tipo de Stock ou movimento de Armazem." & vbNewLine & _
                            " Deseja mesmo Reimprimir a Etiqueta Seleccionada?", "Reimpressão etiquetas?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        ' Nothing happens if the user answers No or no row is selected.
        If o = vbYes AndAlso DataGridView2.CurrentRow IsNot Nothing Then
            'Preenhce Label com os dados da Grelha de Resumo
            LimpaEtiqueta()
            FormRst9EtiquetaCydaro.BarcodeProfessional2.Code = "(00)" & DataGridView2.CurrentRow.Cells("SSCC").Value
            FormRst9EtiquetaCydaro.LabelArtigoCodigo.Text = DataGridView2.CurrentRow.Cells("CodArtigo").Value
            FormRst9EtiquetaCydaro.LabelArtigoDescricao.Text = DataGridView2.CurrentRow.Cells("NomeArtigo").Value
            ' Client code and name come from the current combo boxes, not from the grid row, and
            ' the date is today's, so a reprint carries the current values.
            FormRst9EtiquetaCydaro.LabelClienteCod.Text = ComboBoxCodCliente.Text

            FormRst9EtiquetaCydaro.LabelData.Text = Format(Now(), "yyyy-MM-dd")
            FormRst9EtiquetaCydaro.LabelLote.Text = DataGridView2.CurrentRow.Cells("Lote").Value
            FormRst9EtiquetaCydaro.LabelPecaCodigo.Text = DataGridView2.CurrentRow.Cells("CodPeca").Value
            FormRst9EtiquetaCydaro.LabelPecaDescricao.Text = DataGridView2.CurrentRow.Cells("NomePeca").Value
            FormRst9EtiquetaCydaro.LabelQtd.Text = DataGridView2.CurrentRow.Cells("Qtd").Value
            FormRst9EtiquetaCydaro.LabelTam.Text = DataGridView2.CurrentRow.Cells("TAM").Value
            FormRst9EtiquetaCydaro.LabelNomeCliente.Text = ComboBoxNomeCliente.Text
            FormRst9EtiquetaCydaro.Label_SSCC_NUM.Text = Microsoft.VisualBasic.Right(DataGridView2.CurrentRow.Cells("SSCC").Value, 16)
            FormRst9EtiquetaCydaro.LabelPartida.Text = DataGridView2.CurrentRow.Cells("Partida").Value
            FormRst9EtiquetaCydaro.Show()
        End If
    End Sub


    ''' <summary>
    ''' Deletes an SSCC through eliminaSSCC. With an empty summary grid the SSCC is typed or scanned
    ''' in; otherwise the selected grid row is used.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click

        Dim myRstSSCC As New obj_RstMovSSCC

        'Elimina O SSCC previamente criado com esta opcao, 
        'nunca deve ser utilizada com performment quando se quer eliminar etiquetas.
        'muito necessario quando se podia transferir etiqueta
        Dim strerror As String = ""

        ' A VARIAVEL texto será associada ao resto do SSCC
        ' coloquei 18 caraceteres ate ao final e apenas apresento 17
        ' para não mostrar a última que é o numero de controlo
        ' a ultima  variavel é para "SIM"
        ' para só mostrar uma vez o ultimo caracter de controlo do modulo 10
        Dim Texto As String
        ' Texto1 is the first 17 of the last 18 characters and Texto22 is the last character. For
        ' "(00)123456789012345678" that gives "12345678901234567" and "8", and their join is the
        ' last 18 characters passed to eliminaSSCC.
        Dim Texto1 As String
        Dim Texto22 As String
        Dim SSCC As String

        If DataGridView2.Rows.Count = 0 Then

            ' The input box starts with a single space. Cancel returns "", which does nothing,
            ' while accepting the untouched space is reported as an empty field.
            Texto = InputBox("SSCC: ", "BE TRACE", " ")
            Texto1 = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(Texto, 18), 17)
            Texto22 = Microsoft.VisualBasic.Right(Texto, 1)

            If Texto = "" Then
            ElseIf Texto = " " Then
                MsgBox("O campo SSCC não pode ser vazio.", MsgBoxStyle.Critical, "Be Trace")

            Else
                If MessageBox.Show("Deseja Eliminar Etiqueta." & vbNewLine & "SSCC : (00) " & Texto1 & " " & Texto22 & vbNewLine & _
                                   " Esta opção elimina a etiqueta, retire-a do lote e coloque a Etiqueta Correcta.",
                                    "Eliminar SSCC?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = vbYes Then

                    myRstSSCC.eliminaSSCC(Texto1 + Texto22, strerror, "Modulo: Entradas" & vbNewLine & _
                                          "User: " & BETRACEDLL.Class_RstGlobais.GlobalUtilizador & vbNewLine & _
                                          "Data: " & Date.Now)
                    If strerror = "" Then
                        MsgBox("Eliminou com sucesso")

                    Else
                        MsgBox(strerror)
                    End If
                End If

            End If
        Else
            ' Grid path: the SSCC comes from the selected row of the summary grid.
            SSCC = DataGridView2.CurrentRow.Cells("SSCC").Value

            If MessageBox.Show("Deseja Eliminar Etiqueta." & vbNewLine & "SSCC : " & SSCC & vbNewLine & _
                               " Esta Opção elimina a etiqueta, retire-a do lote e coloque a Etiqueta Correcta.",
                               "Eliminar SSCC?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = vbYes Then

                myRstSSCC.eliminaSSCC(DataGridView2.CurrentRow.Cells("SSCC").Value, strerror,
                                      "Modulo: Entradas" & vbNewLine & _
                                      "User: " & BETRACEDLL.Class_RstGlobais.GlobalUtilizador & vbNewLine & _
                                          "Data: " & Date.Now)

                If strerror = "" Then
                    ' On success the row is kept but painted orange-red, marking the deleted SSCC
                    ' while leaving it visible in the session summary.
                    DataGridView2.CurrentRow.DefaultCellStyle.BackColor = Color.OrangeRed
                Else
                    MsgBox(strerror)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Orders are only reloaded once a client is chosen, since the list depends on both the year
    ''' and the client.
    ''' </summary>
    Private Sub ComboBoxExercicio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxExercicio.SelectedIndexChanged
        If ComboBoxCodCliente.Text = "" Then
        Else
            CarregaEncomendas()

        End If
    End Sub

    ''' <summary>
    ''' Clicking the field clears it. When the on-screen keyboard setting is on, a modal keyboard
    ''' opens, and typing into the field is handled by that form.
    ''' </summary>
    Private Sub TextBoxPartida_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxPartida.MouseClick
        TextBoxPartida.Text = ""


        If BETRACEDLL.Class_RstGlobais.Teclado = True Then

            Dim formKeyboard As New FormRst2Keyboard

            formKeyboard.ShowDialog()
            'os eventos que permitem digitar no edittext estao associdados ao FORMRST2KEYBOARD

        End If

    End Sub


    ''' <summary>
    ''' Reloads the batch list on demand.
    ''' </summary>
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click

        CarregaPartidas()
    End Sub

    '
    '     Pesagens
    '
    Private Sub TimerBalanca_Tick(sender As Object, e As EventArgs) Handles TimerBalanca.Tick
        ' Each tick recomputes TextBoxPeso from the mode stored in its Tag. In any other mode the
        ' field is left as it is.
        Dim peso = FormRst0Principal.PesoBalanca
        If TextBoxPeso.Tag = TipoPesagem.Palete Then
            ' Pallet weight is the reference weight per piece times the quantity, for example 0.25
            ' × 40 = "10.0000". Any non-numeric input shows 0 instead of raising from the timer.
            Try
                Dim pecas = CDbl(TextBoxQtd.Text)
                Dim pesoRef = New Decimal(CDbl(TextBoxPesoRef.Text))
                Dim pesoPalete As Decimal = pesoRef * pecas
                TextBoxPeso.Text = FormatNumber(pesoPalete, 4)
            Catch ex As Exception
                TextBoxPeso.Text = FormatNumber(0, 4)
            End Try
        End If
        If TextBoxPeso.Tag = TipoPesagem.Carro Then
            ' Cart weight is the base reading minus the live scale reading. With a base of 120.5
            ' and a reading of 20.5 it shows "100.0000", the weight taken off the cart.
            TextBoxPeso.Text = FormatNumber(CDbl(TextBoxPesoBase.Text) - peso, 4)
        End If
    End Sub

    ''' <summary>
    ''' Hides every weighing control and marks weighing as not applicable, so the timer stops
    ''' writing TextBoxPeso.
    ''' </summary>
    Private Sub Pesagens_HideAll()
        LabelPesoRef.Visible = False
        TextBoxPesoRef.Visible = False

        LabelPesoBase.Visible = False
        TextBoxPesoBase.Visible = False

        LabelPeso.Visible = False
        TextBoxPeso.Visible = False
        TextBoxPeso.Tag = TipoPesagem.NaoAplicavel

        btnCarro.Visible = False
        btnCarro.Enabled = False
        btnPalete.Visible = False
        btnPalete.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns to mode selection: all fields hidden, both mode buttons offered, and the mode
    ''' undefined until one is chosen.
    ''' </summary>
    Private Sub Pesagens_Reset()
        Pesagens_HideAll()
        btnCarro.Visible = True
        btnCarro.Enabled = True
        btnPalete.Visible = True
        btnPalete.Enabled = True
        TextBoxPeso.Tag = TipoPesagem.NaoDefinido

    End Sub

    ''' <summary>
    ''' Cart mode shows base and resulting weight and disables its own button; the Tag it sets is
    ''' what the timer and Button12_Click read.
    ''' </summary>
    Private Sub Pesagens_ShowCarro()
        Pesagens_Reset()
        LabelPesoRef.Visible = False
        TextBoxPesoRef.Visible = False
        LabelPesoBase.Visible = True
        TextBoxPesoBase.Visible = True
        LabelPeso.Visible = True
        TextBoxPeso.Visible = True
        btnCarro.Enabled = False
        TextBoxPeso.Tag = TipoPesagem.Carro
    End Sub

    ''' <summary>
    ''' Pallet mode shows reference and resulting weight and disables its own button.
    ''' </summary>
    Private Sub Pesagens_ShowPalete()
        Pesagens_Reset()
        LabelPesoRef.Visible = True
        TextBoxPesoRef.Visible = True
        LabelPesoBase.Visible = False
        TextBoxPesoBase.Visible = False
        LabelPeso.Visible = True
        TextBoxPeso.Visible = True
        btnPalete.Enabled = False
        TextBoxPeso.Tag = TipoPesagem.Palete
    End Sub

    Private Sub btnCarro_Click(sender As Object, e As EventArgs) Handles btnCarro.Click
        Pesagens_ShowCarro()
    End Sub

    ''' <summary>
    ''' A size must be selected because the reference-weight calculation reads the size tag. The
    ''' calculation only opens automatically when no reference weight is set yet.
    ''' </summary>
    Private Sub btnPalete_Click(sender As Object, e As EventArgs) Handles btnPalete.Click
        If LabelTamanho.Tag Is Nothing Then
            MessageBox.Show("Selecione o tamanho.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Pesagens_ShowPalete()
        If CDbl(TextBoxPesoRef.Text) = 0 Then
            CalculoPesoReferencia()
        End If

    End Sub

    ''' <summary>
    ''' Lets the user recalculate the reference weight on demand, with the same size requirement.
    ''' </summary>
    Private Sub LabelPesoRef_Click(sender As Object, e As EventArgs) Handles LabelPesoRef.Click
        If LabelTamanho.Tag Is Nothing Then
            MessageBox.Show("Selecione o tamanho.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        CalculoPesoReferencia()
    End Sub

    ''' <summary>
    ''' Captures the current scale reading as the cart's base weight.
    ''' </summary>
    Private Sub LabelPesoBase_Click(sender As Object, e As EventArgs) Handles LabelPesoBase.Click
        Dim peso = FormRst0Principal.PesoBalanca
        TextBoxPesoBase.Text = FormatNumber(peso, 4)
    End Sub

    ''' <summary>
    ''' Opens the calculation dialog with piece code, order number and size code. The reference
    ''' weight is only replaced if the dialog closes with OK.
    ''' </summary>
    Private Sub CalculoPesoReferencia()
        Dim S_Tamanho As TagTamanho = LabelTamanho.Tag  ' Extrai dados da Tag associada ao tamanho (Cod)

        Dim formPesoReferencia As New FormPesoReferenciaCalculo(S_Tamanho.CodPeca, ComboBoxNumEnc.Text, S_Tamanho.CodTamanho)
        If formPesoReferencia.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBoxPesoRef.Text = formPesoReferencia.TextBoxPesoRef.Text
        End If

    End Sub

End Class

' Records the "Saida Estufa" step for an SSCC read at a station with two machine sides. Pressing
' Enter in the SSCC box normalises the code, and carregaSSCC reads it from
' View_ListaSSCCEmProducao into form fields for the left or right side, chosen by matching the
' machine code. ActualizaVariaveisForm then copies those fields to the labels, text boxes and
' pictures. The car button validates the user, car and quantities, and calls FinalisaSSCC to run
' the database steps and send quantity alerts. Only after FinalisaSSCC succeeds does it record
' non-conforming pieces and clear the SSCC fields.
Imports System.Data.SqlClient
Imports BETRACEDLL

Partial Public Class Form2EstufaSaida
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxUser1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelCodDesenho1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelCodDesenho2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxMaq1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMaq2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxQtdNC As System.Windows.Forms.TextBox
    Friend WithEvents LabelRstIdade As System.Windows.Forms.Label
    Friend WithEvents LabelRstIdade2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxQTDEstampada As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanelResultado As System.Windows.Forms.Panel
    Friend WithEvents LabelInfoResult As System.Windows.Forms.Label

    ''' <summary>
    ''' Fields for the left side, filled only when the SSCC's machine matches TextBoxMaq1.
    ''' </summary>
    Private CodArtigo As String, DescArtigo As String, Peca As String, CodDesenho1 As String, TargetIdade As String
    ''' <summary>
    ''' Fields for the right side, filled only when the SSCC's machine matches TextBoxMaq2.
    ''' </summary>
    Private CodArtigo2 As String, DescArtigo2 As String, Peca2 As String, CodDesenho2 As String, TargetIdade2 As String
    ''' <summary>
    ''' Data that both sides share, held as strings; numeric defaults such as 0 are stored as "0"
    ''' through implicit conversion.
    ''' </summary>
    Private SSCC As String, Lote As String, Tamanho As String, QtdInicial As String, QuantidadeEstampada As String, QtdAtual As String, QuantidadeNC As String
    ''' <summary>
    ''' Set while loading from TextBoxUser1 or TextBoxUser2, depending on the side the SSCC matched,
    ''' and passed to the production calls in FinalisaSSCC.
    ''' </summary>
    Private utilizadorMaquinaCodigo As String

    Private Sub TextBoxSSCC_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxSSCC.KeyDown

        ' Only Enter triggers a load; an empty box just keeps the focus.
        If e.KeyCode = Keys.Enter Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Focus()
            ElseIf Len(TextBoxSSCC.Text) >= 18 Then
                'Se já estiver igual á tabela só carrega o SSCC
                Dim SSCCSemPais As String = ""
                ' A code that already starts with the country prefix, with or without the leading
                ' "3", is passed on unchanged.
                If Strings.Left(TextBoxSSCC.Text, 4) = "3" & Class_RstGlobais.CodPaisEAN Then
                    SSCCSemPais = TextBoxSSCC.Text
                ElseIf Strings.Left(TextBoxSSCC.Text, 3) = Class_RstGlobais.CodPaisEAN Then
                    SSCCSemPais = TextBoxSSCC.Text
                Else
                    Dim arrs(2) As String
                    If Strings.Left(TextBoxSSCC.Text.Contains("3" & Class_RstGlobais.CodPaisEAN), 8) Then
                        ' With a limit of 2, Split cuts at the first occurrence of the prefix, so
                        ' arrs(1) holds everything after it; the prefix is then put back so any
                        ' leading scanner characters are dropped.
                        arrs = Split(TextBoxSSCC.Text, "3" & Class_RstGlobais.CodPaisEAN, 2)
                        SSCCSemPais = "3" & Class_RstGlobais.CodPaisEAN & arrs(1)
                    ElseIf Strings.Left(TextBoxSSCC.Text.Contains(Class_RstGlobais.CodPaisEAN), 7) Then
                        arrs = Split(TextBoxSSCC.Text, Class_RstGlobais.CodPaisEAN, 2)
                        SSCCSemPais = Class_RstGlobais.CodPaisEAN & arrs(1)
                    End If
                End If

                ' If no branch above matched, SSCCSemPais stays empty and the lookup finds no row.
                carregaSSCC(SSCCSemPais)
                ActualizaVariaveisForm()
            ElseIf Len(TextBoxSSCC.Text) <= 9 Then

                'Se só leu o codigo interno, é necessario acrescentar o codigo do pais e o do fabricante
                Dim StrCodigo As String = TextBoxSSCC.Text
                Dim NumCaracteres As Integer = Len(StrCodigo)
                ' Left-pads the internal code to 10 digits, e.g. "12345" runs the loop 5 times and
                ' becomes "0000012345", before the country and registration codes are put in
                ' front.
                For c As Integer = 1 To 10 - NumCaracteres
                    StrCodigo = 0 & StrCodigo
                Next
                StrCodigo = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor & StrCodigo
                ' The box is cleared here; ActualizaVariaveisForm writes the loaded SSCC back into
                ' it, or leaves it empty if loading failed.
                TextBoxSSCC.Text = ""
                carregaSSCC(StrCodigo)
                ActualizaVariaveisForm()
                TextBoxSSCC.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every Exit Sub inside the outer Try still runs the Finally block, so the connection is
    ''' closed on each exit path.
    ''' </summary>
    Private Sub carregaSSCC(ByVal SSCCaCarregar As String)
        Dim conSQL As New SqlConnection(Class_RstGlobais.conexao)
        Dim CodMaquina As String = String.Empty
        conSQL.Open()
        Dim resultado As String = String.Empty
        Dim MovProdu As New Obj_RstMovProducao

        Try
            Dim sqlr As New SqlCommand("select * from View_ListaSSCCEmProducao where sscc = @sscc ", conSQL)
            sqlr.Parameters.AddWithValue("@sscc", SSCCaCarregar)
            Dim rstSSCC As SqlDataReader = sqlr.ExecuteReader

            ' The result of Read is not checked; when no row exists, reading sscc below throws,
            ' and that case is reported as TrataInfo(3).
            rstSSCC.Read()

            Try
                SSCC = rstSSCC!sscc
            Catch ex As Exception
                TrataInfo(3, "")
                Exit Sub
            End Try

            Try
                ' An SSCC already marked as finished clears the box and the SSCC field and stops,
                ' so neither side's fields are touched.
                If rstSSCC!BitConcluido Then
                    TextBoxSSCC.Text = ""
                    SSCC = ""
                    TrataInfo(2, "")
                    Exit Sub
                End If
            Catch

            End Try

            'Se tiver Maquina
            Try
                ' CodMaquina keeps its empty default when the column can't be read, and such an
                ' SSCC can then only match a machine box whose last two characters are empty.
                CodMaquina = rstSSCC!CodMaquina
            Catch

            End Try
            'SE PASSAR NO FILTRO LE OS DADOS DO SSCC
            If Strings.Right(CodMaquina, 2) = Strings.Right(TextBoxMaq1.Text, 2) Then
                ' Each column is read in its own Try, so a null or missing value leaves that field
                ' at its previous value instead of stopping the load.
                Try
                    CodArtigo = rstSSCC!ArtigoCodigo
                Catch

                End Try
                Try
                    DescArtigo = rstSSCC!ArtigoDescricao
                Catch

                End Try
                Try
                    Peca = rstSSCC!Peca
                Catch

                End Try
                Try
                    CodDesenho1 = rstSSCC!CodDesenho
                Catch

                End Try
                Try
                    TargetIdade = rstSSCC!StrTargetIdades
                Catch

                End Try

                utilizadorMaquinaCodigo = TextBoxUser1.Text
                ' This only warns; loading goes on, and the car button checks the user code again
                ' before finishing.
                If Len(utilizadorMaquinaCodigo) <> 4 Then
                    MsgBox("Insira um utilizador valido e volte a Ler o SSCC")
                End If

            ElseIf Strings.Right(CodMaquina, 2) = Strings.Right(TextBoxMaq2.Text, 2) Then

                Try
                    CodArtigo2 = rstSSCC!ArtigoCodigo
                Catch

                End Try

                Try
                    DescArtigo2 = rstSSCC!ArtigoDescricao
                Catch

                End Try

                Try
                    Peca2 = rstSSCC!Peca
                Catch

                End Try


                Try
                    CodDesenho2 = rstSSCC!CodDesenho
                Catch

                End Try
                Try
                    TargetIdade2 = rstSSCC!StrTargetIdades
                Catch

                End Try

                utilizadorMaquinaCodigo = TextBoxUser2.Text
                If Len(utilizadorMaquinaCodigo) <> 4 Then
                    MsgBox("Insira um utilizador valido e volte a Ler o SSCC")
                End If
            Else
                ' The SSCC is cleared so that ActualizaVariaveisForm empties the box; shared
                ' fields such as Lote keep the values from the previous load.
                MsgBox("O Lote nao corresponde a Maquina de Estampar seleccionada.")
                SSCC = ""
                Exit Sub
            End If


            ' The shared fields below get explicit defaults when a column can't be read, unlike
            ' the per-side fields above.
            Try
                Lote = rstSSCC!Lote
            Catch
                Lote = ""
            End Try

            Try
                ' The stamped quantity and the current quantity both come from fltQtdActual, so
                ' both boxes start with the same value.
                QuantidadeEstampada = rstSSCC!fltQtdActual
            Catch
                QuantidadeEstampada = 0
            End Try

            Try
                QtdAtual = rstSSCC!fltQtdActual
            Catch
                QtdAtual = 0
            End Try

            Try
                Tamanho = rstSSCC!Tamanho
            Catch
                Tamanho = ""
            End Try

            Try
                QuantidadeNC = rstSSCC!QtdNC
            Catch
                QuantidadeNC = 0
            End Try

            rstSSCC.Close()
            conSQL.Close()
        Catch
            ' Any error outside the per-field Try blocks, such as a failed query, ends up here.
            MsgBox("Nao foi possivel carregar o SSCC!")
        Finally
            conSQL.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Copies every field for both sides and the shared fields into the controls, so one call
    ''' refreshes the whole form, whichever side was loaded.
    ''' </summary>
    Private Sub ActualizaVariaveisForm()

        LabelCodArtigo.Text = CodArtigo
        LabelDescArtigo.Text = DescArtigo
        LabelPeca.Text = Peca
        LabelCodDesenho1.Text = CodDesenho1
        LabelRstIdade.Text = TargetIdade
        LabelCodArtigo2.Text = CodArtigo2
        LabelDescArtigo2.Text = DescArtigo2
        LabelPeca2.Text = Peca2
        LabelCodDesenho2.Text = CodDesenho2
        LabelRstIdade2.Text = TargetIdade2

        LabelLote.Text = Lote
        LabelTamanho.Text = Tamanho


        TextBoxQtd.Text = QtdAtual
        TextBoxQtdNC.Text = QuantidadeNC
        TextBoxQTDEstampada.Text = QuantidadeEstampada

        ' The picture path for each side comes from its drawing code, so a side with no drawing
        ' gets whatever getImageLocation returns for an empty or unset code.
        PictureBox1.ImageLocation = Class_RstGlobais.getImageLocation(CodDesenho1)
        PictureBox2.ImageLocation = Class_RstGlobais.getImageLocation(CodDesenho2)

        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox2.Visible = True
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.Visible = True

        TextBoxSSCC.Text = SSCC



    End Sub
    ''' <summary>
    ''' Resets the left-side controls plus the shared SSCC, lot, size and quantity controls; the
    ''' stamped-quantity box is not reset.
    ''' </summary>
    Private Sub LimpaInfoEsquerda()
        LabelCodArtigo.Text = ""
        LabelDescArtigo.Text = ""
        LabelPeca.Text = ""
        LabelCodDesenho1.Text = ""
        LabelRstIdade.Text = ""
        PictureBox1.Image = PictureBox1.InitialImage
        TextBoxSSCC.Text = ""
        LabelLote.Text = ""
        LabelTamanho.Text = ""
        TextBoxQtd.Text = "0"
        TextBoxQtdNC.Text = "0"
    End Sub
    ''' <summary>
    ''' Resets the right-side controls and the same shared controls that LimpaInfoEsquerda resets.
    ''' </summary>
    Private Sub LimpaInfoDireita()
        LabelCodArtigo2.Text = ""
        LabelDescArtigo2.Text = ""
        LabelPeca2.Text = ""
        LabelCodDesenho2.Text = ""
        LabelRstIdade2.Text = ""
        PictureBox2.Image = PictureBox2.InitialImage
        TextBoxSSCC.Text = ""
        LabelLote.Text = ""
        LabelTamanho.Text = ""
        TextBoxQtd.Text = "0"
        TextBoxQtdNC.Text = "0"
    End Sub
    ''' <summary>
    ''' Clears only the SSCC-level fields; article and drawing fields are kept, so
    ''' ActualizaVariaveisForm afterwards still shows the article labels and pictures.
    ''' </summary>
    Private Sub LimpaVariaveisSSCC()
        SSCC = ""
        QtdInicial = 0
        Lote = ""
        Tamanho = ""
        QtdAtual = 0
        QuantidadeEstampada = 0
        QuantidadeNC = 0
    End Sub
    ''' <summary>
    ''' Loads the mail settings and the recipients for the profile, then sends the message. Profile
    ''' 4 also logs alert type 1 and profile 5 logs alert type 2; other profiles only send mail.
    ''' </summary>
    Private Sub EnviaMail(ByVal Perfil As Integer, ByVal Assunto As String, ByVal Corpo As String)
        Dim Erro As String = String.Empty
        Obj_EnviaEmails.CarregaDadosEnvioMails()
        Obj_EnviaEmails.CarregaDestinatariosMail(Perfil)
        Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, Assunto, Corpo, "BE TRACE - ALERTA", Erro)

        Dim alerts As New Obj_Alertas
        If Perfil = 4 Then
            alerts.InsertAlert(1, Assunto, Corpo, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)
        ElseIf Perfil = 5 Then
            alerts.InsertAlert(2, Assunto, Corpo, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)
        End If


        ' Erro is shown only when it is not empty after the send and alert calls.
        If Erro <> String.Empty Then
            MsgBox(Erro)
        End If
    End Sub
    ''' <summary>
    ''' Returns False without changing anything when the SSCC is already produced, was never
    ''' started, is eliminated, or the user declines a quantity mismatch. Otherwise it records the
    ''' steps, sends any alerts and returns True, even when FimProducaoSSCC reported a message.
    ''' </summary>
    Private Function FinalisaSSCC(ByVal ssccFinal As String, carro As Integer, ByVal qtdNConf As Integer, ByVal recuperar As Boolean) As Boolean

        Dim Mproducao As New Obj_RstMovProducao

        Dim Msg As String = ""
        Dim Existe As Boolean = False

        Dim eliminado As Boolean

        Dim EstufaON As Boolean = False
        Dim SSCCProdUzido As Boolean = False

        Mproducao.VerificaSSCCInicioEstampagem(ssccFinal, Existe)
        Mproducao.VerificaSSCCEliminado(ssccFinal, eliminado)

        Dim QtdRececionada As Integer
        Mproducao.VerificaQtdRececionada(ssccFinal, QtdRececionada)

        Mproducao.VerificaSSCCEntradaEstufa(ssccFinal, EstufaON)
        Mproducao.VerificaSSCCProduzido(ssccFinal, SSCCProdUzido)
        ' The checks run in this order, so an SSCC that is both produced and eliminated is
        ' reported as produced.
        If SSCCProdUzido = True Then
            TrataInfo(2, "")
            TextBoxSSCC.Text = ""
            Timer1.Enabled = True
            Return False
        ElseIf Existe = False Then
            TrataInfo(3, "")
            Timer1.Enabled = True
            Return False
        ElseIf eliminado = True Then
            TrataInfo(3, "O Lote está Eliminado. Verifique p.f.")
            Timer1.Enabled = True
            Return False
        Else
            'SE PASSAR NO SSCC VALIDO VERIFICA A QUANTIDADE LIDA NO SSCC COM A QUANTIDADE COLOCADA NO ECRÃ
            If QtdRececionada <> CInt(TextBoxQtd.Text) Then
                Dim msgBoxResults As MsgBoxResult = MsgBox("Inseriu uma quantidade diferente da rececionada. " & vbCrLf & "Quantidade Rececionada é " & QtdRececionada & ". Deseja continuar?", MsgBoxStyle.YesNo)
                If msgBoxResults = MsgBoxResult.No Or msgBoxResults = MsgBoxResult.Cancel Then
                    Return False
                End If
            End If

            Dim RecupPai As String = String.Empty
            Mproducao.VerificaSSCCEsquecidoSaidaEstufa(ssccFinal, Msg, RecupPai)
            ' This only warns about an earlier SSCC that should have left first; processing
            ' continues.
            If Not (RecupPai = ssccFinal Or RecupPai = "") Then
                MsgBox("O SSCC '" & RecupPai & "' deveria ter dado saída na Estufa antes do SSCC '" & ssccFinal & "'." & vbCrLf & "Por favor, verifique se já deu saída na Estufa do SSCC: " & RecupPai)
            End If

            Dim DesenhoPO As String = Mproducao.ConsultaDesenhoSSCC(ssccFinal)

            ' If the SSCC never had an entry step, one is recorded first using the stamped
            ' quantity, so that the exit below has a matching entry.
            If EstufaON = False Then
                Mproducao.EntEstufaSSCC(ssccFinal, TextBoxQTDEstampada.Text, utilizadorMaquinaCodigo, Msg)
            End If

            Mproducao.FimProducaoSSCC(ssccFinal, TextBoxQtd.Text, carro, utilizadorMaquinaCodigo, "Saida Estufa", Msg, TextBoxQTDEstampada.Text)
            If Msg = "" Then
                TrataInfo(1, "")
                Timer1.Enabled = True
            Else
                TrataInfo(4, Msg)
                Timer1.Enabled = True
            End If

            Dim objMovSSCC As New obj_RstMovSSCC
            Dim difQtd As Double = 0
            Dim QtdActual As Integer = 0
            Dim DifQtdPcs As Integer = 0
            ' difQtd is the percentage difference and DifQtdPcs the difference in pieces, both
            ' used to decide whether to send the quantity alert.
            objMovSSCC.VerificaQtdEstampada(ssccFinal, difQtd, QtdRececionada, QtdActual, DifQtdPcs)

            Dim objUser As New Obj_Artigos
            Dim CodigoClienteCOD As String = ""
            Dim NomeClienteCOD As String = ""
            objUser.ProcuraDadosCliente(ssccFinal, CodigoClienteCOD, NomeClienteCOD)

            Dim asunto As String
            Dim Corpo As String
            Dim flagEmailEnviado As Boolean

            asunto = "Contoso BeTrace - ALERTAS - Quantidade Estampada '" + ssccFinal + "'"
            Corpo = "ALERTA : Deu Saída na Estufa o SSCC " + ssccFinal + " com diferença de " + difQtd.ToString("F0") + "% da Quantidade Rececionada." + vbCrLf +
                "- Código Cliente: " & CodigoClienteCOD & vbCrLf +
                "- Nome Cliente: " & NomeClienteCOD & vbCrLf +
                "- Quantidade Rececionada: " + QtdRececionada.ToString + vbCrLf +
                "- Quantidade Estampada: " & QtdActual & vbCrLf +
                vbCrLf +
                "Alterou no Eticadata: False"

            flagEmailEnviado = False

            ' Select Case True takes the first case that holds, so the bands run up to 20, 21 to
            ' 100, 101 to 200, and above 200 received pieces.
            Select Case True
                Case QtdRececionada <= 20
                    ' For small lots the rounded percentage also counts, e.g. difQtd 62.4 formats
                    ' to "62", which converts to 62 and is at least 50, so the mail is sent even
                    ' if only 3 pieces differ.
                    If difQtd.ToString("F0") >= 50 Or difQtd.ToString("F0") <= -50 Or
                            DifQtdPcs >= 5 Or DifQtdPcs <= -5 Then
                        EnviaMail(4, asunto, Corpo)
                        flagEmailEnviado = True
                    End If

                Case QtdRececionada <= 100
                    ' E.g. 80 received and DifQtdPcs -12 falls in this band; 12 reaches the limit
                    ' of 10, so profile 4 is mailed.
                    If DifQtdPcs >= 10 Or DifQtdPcs <= -10 Then
                        EnviaMail(4, asunto, Corpo)
                        flagEmailEnviado = True
                    End If
                Case QtdRececionada <= 200
                    If DifQtdPcs >= 15 Or DifQtdPcs <= -15 Then
                        EnviaMail(4, asunto, Corpo)
                        flagEmailEnviado = True
                    End If
                Case Else

                    If DifQtdPcs >= 20 Or DifQtdPcs <= -20 Then
                        EnviaMail(4, asunto, Corpo)
                        flagEmailEnviado = True
                    End If


            End Select

            ' The warning is recorded only when a quantity alert mail was sent.
            If flagEmailEnviado Then Mproducao.WarningQtd(ssccFinal, DesenhoPO, flagEmailEnviado, utilizadorMaquinaCodigo, "")

            Dim countQtdNCInterna As Integer = getQtdNC_Interna()
            ' The non-conforming alert is built only when the internal count is positive, and the
            ' size band below decides whether it is sent.
            If countQtdNCInterna > 0 Then
                asunto = "Contoso BeTrace - ALERTAS - Quantidade Não Conforme '" + ssccFinal + "'"
                Corpo = "ALERTA : Deu Saída na Estufa o SSCC " + ssccFinal + " com " & countQtdNCInterna & " peças não conformes." + vbCrLf +
                "- Código Cliente: " & CodigoClienteCOD & vbCrLf +
                "- Nome Cliente: " & NomeClienteCOD & vbCrLf +
                "- Cód. Desenho: " + DesenhoPO + vbCrLf +
                vbCrLf +
                "- Quantidade Estampada: " & QtdActual & vbCrLf +
                "- Quantidade Não Conforme Interna: " & countQtdNCInterna & vbCrLf +
                "- Quantidade Não Conforme Total: " & qtdNConf & vbCrLf +
                vbCrLf +
                "Lote vai ser recuperado: " & If(recuperar, "sim", "não")
                ' The bands use the stamped quantity, e.g. QtdActual 300 with 15 internal
                ' non-conforming pieces falls in the 500 band and reaches its limit of 15, so
                ' profile 5 is mailed.
                Select Case True
                    Case QtdActual <= 20
                        If countQtdNCInterna >= 2 Then EnviaMail(5, asunto, Corpo)
                    Case QtdActual <= 100
                        If countQtdNCInterna >= 10 Then EnviaMail(5, asunto, Corpo)
                    Case QtdActual <= 500
                        If countQtdNCInterna >= 15 Then EnviaMail(5, asunto, Corpo)
                    Case Else
                        If countQtdNCInterna >= 20 Then EnviaMail(5, asunto, Corpo)
                End Select
            End If

            Return True
        End If

    End Function

    ''' <summary>
    ''' Validates the input, finishes the SSCC, records non-conforming pieces and then clears the
    ''' form, in that order.
    ''' </summary>
    Private Sub ButtonCarroOk1_Click(sender As Object, e As System.EventArgs) Handles ButtonCarroOk1.Click
        Dim Msg As String = String.Empty

        Dim MovProd As New Obj_RstMovProducao

        Dim QuantiadeNC As Integer
        Dim QuantidadePecas As Integer = 0
        Dim QuantidadeEstamp As Integer = 0

        ' The text is converted to an Integer implicitly; text that can't be converted resets the
        ' box to "0".
        Try
            QuantiadeNC = TextBoxQtdNC.Text
        Catch
            TextBoxQtdNC.Text = "0"
            QuantiadeNC = 0
        End Try

        ' If either conversion fails, both quantities become 0, and the checks below then stop
        ' with a "insira a quantidade" message.
        Try
            QuantidadePecas = TextBoxQtd.Text
            QuantidadeEstamp = TextBoxQTDEstampada.Text
        Catch
            QuantidadePecas = 0
            QuantidadeEstamp = 0
        End Try

        If TextBoxUser1.Text = "" Then
            MsgBox("Insira primeiro o codigo do Funcionario.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf TextBoxUser1.Text.Length > 4 Then
            MsgBox("Utilizador inválido, por favor corrija-o.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf ButtonCarroOk1.Text = "0" Then
            MsgBox("Ainda não indicou o numero do Carro. Indique e repita a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf TextBoxSSCC.Text = "" Then
            MsgBox("Por Favor, digite o SSCC Primeiro", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Len(TextBoxUser1.Text) <> 4 Then
            MsgBox("Por Favor, digite o Codigo de Utilizador Valido", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf QuantidadePecas = 0 And QuantiadeNC = 0 Then
            MsgBox("Por favor, insira a quantidade.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf QuantidadeEstamp = 0 Then
            MsgBox("Por favor, insira a quantidade.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf QuantidadePecas + getQtdNC_Estampada() > QuantidadeEstamp Then
            MsgBox("Quantidades incorretas, por favor verifique.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        ' Uses the SSCC field set by carregaSSCC, not the box text, and converts the button text
        ' to the car number.
        If FinalisaSSCC(SSCC, ButtonCarroOk1.Text, QuantiadeNC, False) Then

            If QuantiadeNC > 0 Then
                MovProd.ActualizaQtdNaoConforme(SSCC, QuantiadeNC, ButtonCarroOk1.Text, TextBoxUser1.Text, False, "Saida Estufa", Msg)
                ' On an error the method stops before clearing, so the form still shows the SSCC;
                ' FinalisaSSCC has already recorded the exit by then.
                If Msg <> "" Then
                    MsgBox(Msg)
                    Exit Sub
                End If
            End If

            ' Clears the SSCC-level data and refreshes the form, which empties the SSCC box; the
            ' lists of lots per car are then refreshed.
            LimpaVariaveisSSCC()
            ActualizaVariaveisForm()
            TextBoxQtd.Text = 0
            TextBoxQtdNC.Text = 0
            LabelLote.Text = ""
            LabelTamanho.Text = ""
            ActualizaLotesCarros()
            TextBoxSSCC.Focus()
        End If
    End Sub
End Class

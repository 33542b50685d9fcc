' Consumes stock for a test paint mix and prints its label. The loop in AdicionaArtigoTeste takes
' one stock SSCC per pass from the selected warehouse until the requested quantity is covered.
' Each pass records the amount used as a line under the test SSCC and adds it to the running
' weight shown in LabelTotalBalancaTeste. The form's controls carry the shared state: the total
' label holds the running sum, and LabelSSCCTeste's Tag and Text identify the test SSCC that the
' print button later labels. Expired lots need the user's confirmation and also raise an email and
' a database alert.
Imports BETRACEDLL.Class_RstGlobais


Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' QtdUtilizada and TotalBalancaTemp are ByVal and are overwritten before they are read, so the
    ''' caller's values have no effect and get nothing back. The running total starts from the label
    ''' text and is written back to the label on each pass.
    ''' </summary>
    Private Sub AdicionaArtigoTeste(ByVal Artigo As String, ByVal QtdPendente As Double, ByVal QtdUtilizada As Double, ByVal TotalBalancaTemp As Double)
        Dim _dtValidade As Date
        ' The same connection object is opened and closed on every pass, and a new command is
        ' built each time.
        Dim SqlConnection_StockTmp As New SqlClient.SqlConnection(conexao)
        Dim SqlReader_StockTmp As SqlClient.SqlDataReader

        Dim TotalBalancaUsada As Double = CDbl(LabelTotalBalancaTeste.Text)
        Dim ObjMovSSCC As obj_RstMovSSCC
        Dim _erro As String

        ' Each pass queries stock again, so the next pass works with whichever row the view
        ' returns first at that moment.
        While QtdPendente > 0
            Dim _strCodigoSSCC As String = ""
            Dim _strDescricaoArtigo As String = ""
            Dim _fltQtdDisponivel As Double = 0
            Dim _strNumLote As String = ""

            Try
                SqlConnection_StockTmp.Open()
                Dim SqlCommand_StockTmp As New SqlClient.SqlCommand
                SqlCommand_StockTmp.Connection = SqlConnection_StockTmp
                ' Only the first row is read. Ordering by dtmDataTransArm makes it the stock with
                ' the earliest value in that column.
                SqlCommand_StockTmp.CommandText = "SELECT [strIA_00_SSCC],[strArtigoDescricao],[fltQtdActual],[strIA_10_Lote] FROM [View_ListaSSCCEmStockTMP_ValidadeAbertura] WHERE [strCodArmazem] = @strCodArmazem AND [strArtigoCodigo] = @strArtigoCodigo ORDER BY [dtmDataTransArm]"
                ' Convert.ToString turns a missing combo selection into an empty string instead of
                ' Nothing, and the If on the next line does the same for a Nothing article code.
                SqlCommand_StockTmp.Parameters.AddWithValue("@strCodArmazem", Convert.ToString(ComboBoxArmazemTeste.SelectedItem))
                SqlCommand_StockTmp.Parameters.AddWithValue("@strArtigoCodigo", If(Artigo, ""))

                SqlReader_StockTmp = SqlCommand_StockTmp.ExecuteReader
                If SqlReader_StockTmp.HasRows Then
                    SqlReader_StockTmp.Read()
                    ' Each column is read in its own Try, so a bad value (for example DBNull)
                    ' keeps that variable's default. Only the SSCC code gets an explicit ""
                    ' fallback.
                    Try
                        _strCodigoSSCC = SqlReader_StockTmp("strIA_00_SSCC")
                    Catch ex As Exception
                        _strCodigoSSCC = ""
                    End Try
                    Try
                        _strDescricaoArtigo = SqlReader_StockTmp("strArtigoDescricao")
                    Catch ex As Exception

                    End Try
                    Try
                        _fltQtdDisponivel = SqlReader_StockTmp("fltQtdActual")
                    Catch ex As Exception

                    End Try
                    Try
                        _strNumLote = SqlReader_StockTmp("strIA_10_Lote")
                    Catch ex As Exception

                    End Try
                Else
                    MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazemTeste.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoTeste.Text & "'!" & vbNewLine & "Por favor transfira stock primeiro!")
                    SqlReader_StockTmp.Close()
                    Exit Sub
                End If
                SqlReader_StockTmp.Close()
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                Exit Sub
            Finally
                SqlConnection_StockTmp.Close()
            End Try

            ' This also catches a quantity that could not be read and stayed at 0, and it ends the
            ' whole loop, not just this pass.
            If _fltQtdDisponivel <= 0 Then
                MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazemTeste.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoTeste.Text & "'!" & vbNewLine & "Por favor transfira stock primeiro!")
                Exit Sub
            End If

            Dim ObjRstDesenho As New Obj_RstDesenho

            ObjMovSSCC = New obj_RstMovSSCC
            Dim ObjMovLotes As New obj_RstMovLotes
            ' The lot's expiry date is looked up by article and lot number into _dtValidade.
            ObjMovLotes.ProcuraValidade(Artigo, _strNumLote, _dtValidade)

            Dim Result As MsgBoxResult
            ' Only the date part of now is compared, so stock that expires today is still accepted
            ' without a prompt.
            If _dtValidade < Date.Now.Date Then
                Result = MsgBox("Data de validade do SSCC " & _strCodigoSSCC & " expirou!" & vbNewLine & "Data de Validade: " & Format(_dtValidade, "dd-MM-yyyy") & vbNewLine & "Deseja continuar?", MsgBoxStyle.YesNo)

                ' The SSCC is copied to the clipboard after the modal prompt closes, whatever the
                ' answer.
                My.Computer.Clipboard.SetText(_strCodigoSSCC)

                If Result <> vbYes Then
                    Exit Sub
                End If

                '##########################################################################################################################################################################################################################
                '# GRAVAÇÃO DA MENSAGEM PARA ENVIO DE EMAIL DE ALERTA
                Dim _strMensagemErro As String = String.Empty
                Obj_EnviaEmails.CarregaDadosEnvioMails()
                ' The argument 5 selects the recipient group that is loaded before the send.
                Obj_EnviaEmails.CarregaDestinatariosMail(5)

                Obj_EnviaEmails.EnviarMail(Mail_To, Mail_CC, Mail_BCC, "OBVATO BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbCrLf & "- Código Componente: " & Artigo & vbNewLine & "- SSCC: " & _strCodigoSSCC & vbNewLine & "- Descrição Componente: " & _strDescricaoArtigo & vbNewLine & "- Data Validade: " & Format(_dtValidade, "dd-MM-yyyy") & vbNewLine & "- Utilizador: " & GlobalUtilizador & vbNewLine & "- Data: " & Date.Now, "BE TRACE - ALERTA", _strMensagemErro)

                ' EnviarMail reports failure through _strMensagemErro. The failure is only shown
                ' to the user and does not stop the consumption.
                If _strMensagemErro <> String.Empty Then
                    MsgBox(_strMensagemErro)
                End If

                '# ALERTA ENVIADO PARA A BASE DE DADOS
                Dim ObjAlerta As New Obj_Alertas
                ObjAlerta.InsertAlert(2, "OBVATO BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbCrLf & "- Código Componente: " & Artigo & vbNewLine & "- SSCC: " & _strCodigoSSCC & vbNewLine & "- Descrição Componente: " & _strDescricaoArtigo & vbNewLine & "- Data Validade: " & Format(_dtValidade, "dd-MM-yyyy") & vbNewLine & "- Utilizador: " & GlobalUtilizador & vbNewLine & "- Data: " & Date.Now, 1, GlobalUtilizador, MacAddress, Me.Tag)
                '##########################################################################################################################################################################################################################

            End If
            _erro = ""
            ' The label text is saved so it can be restored if a later step in this pass fails.
            Dim TotalBalancaAnterior As String = LabelTotalBalancaTeste.Text


            Try
                ''adiciona valor ao total da balanca
                TotalBalancaTemp = TotalBalancaUsada

                ' The quantity used is the smaller of the stock available and the quantity
                ' pending. Example: 5 pending, 3 available, label 10 gives 3 used, label 13, and 2
                ' still pending for the next pass.
                If _fltQtdDisponivel >= QtdPendente Then
                    QtdUtilizada = QtdPendente
                    'Somatório Total Balanção
                    TotalBalancaTemp += QtdUtilizada
                Else
                    QtdUtilizada = _fltQtdDisponivel
                    'Somatório Total Balanção
                    TotalBalancaTemp += QtdUtilizada
                End If

                TotalBalancaUsada = TotalBalancaTemp
                LabelTotalBalancaTeste.Text = TotalBalancaUsada

                TableLayoutPadPanelTeste.BackColor = Color.Transparent

            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            End Try

            ''########################
            '' ***** Cria o SSCC ******


            Dim CodArtigo As String = "TESTE"
            Dim DescArtigo As String = GetDescArtigoByArtigo(CodArtigo)

            ' The test SSCC is created only when the label's Tag is 0. Otherwise lines are added
            ' to the SSCC that the Tag and Text already identify. The bucket weight from
            ' LabelPesoBaldeTeste is passed as a number formatted for a query.
            If LabelSSCCTeste.Tag = 0 Then
                ObjMovSSCC.NovoSSCC(LabelSSCCTeste.Tag, LabelSSCCTeste.Text, CodArtigo, DescArtigo, "", "", "", "", "", 0, 0, 0, DoubleToQuery(CDbl(LabelPesoBaldeTeste.Text)), GlobalUtilizador, "Tintas", False, ScrArmazem, "", "", "", _erro, Decimal.Zero, Decimal.Zero, False)
                If _erro <> "" Then
                    MsgBox("Erro ao Criar SSCC!" & vbNewLine & _erro)
                    LabelTotalBalancaTeste.Text = TotalBalancaAnterior
                    Exit Sub
                End If
            End If

            'Coloca o idLinha a zeros
            ObjMovSSCC.NovoSSCCLin(0, LabelSSCCTeste.Tag, LabelSSCCTeste.Text, 1, _strCodigoSSCC, QtdUtilizada, GlobalUtilizador, 1, _erro)
            If _erro <> "" Then
                MsgBox("Erro ao Criar Linha de Produção!" & vbNewLine & _erro)
                LabelTotalBalancaTeste.Text = TotalBalancaAnterior
                Exit Sub
            End If

            '***** Actualiza Pedido ******
            ObjRstDesenho.AlteraQtdTinta(LabelSSCCTeste.Text, LabelTotalBalancaTeste.Text, GlobalUtilizador, _erro)
            If _erro <> "" Then
                MsgBox("Erro ao Atualizar Quantidade!" & vbNewLine & _erro)
                LabelTotalBalancaTeste.Text = TotalBalancaAnterior
                ' _erro is cleared so the removal below reports on its own. The line just added is
                ' then removed to undo this pass before exiting.
                _erro = ""
                ObjMovSSCC.EliminaSSCCLin(_strCodigoSSCC, LabelSSCCTeste.Text, "", GlobalUtilizador, 0, _erro)
                Exit Sub
            End If

            ' Subtracting the amount used ends the loop once QtdPendente reaches 0. That happens
            ' on the first pass whose stock covers the rest.
            QtdPendente -= QtdUtilizada

        End While

    End Sub
    Private Sub ButtonImprimeTeste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImprimeTeste.Click
        ' No label is printed until a test SSCC number is shown.
        If LabelSSCCTeste.Text = "" Then
            MsgBox("Impossivel imprimir etiqueta.", MsgBoxStyle.Exclamation, "Be-Trace")
            Return
        End If
        Dim ObjCriaLinPLC As New Obj_RstImpressao
        ObjCriaLinPLC.ImprimeEtiquetaTintas(LabelSSCCTeste.Text)

        ' The default instance of FormRst9Etiqueta2 is shown and redrawn after the print call
        ' returns.
        FormRst9Etiqueta2.Show()
        FormRst9Etiqueta2.Refresh()
    End Sub

End Class

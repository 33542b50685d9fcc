Imports BETRACEDLL.Class_RstGlobais
Imports System.Data.SqlClient

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    'ADICIONA ARTIGO PRODUZIDO
    Private Sub AdicionaArtigoProducao(Artigo As String, QtdPendente As Double, QtdUtilizada As Double, TotalBalancaTemp As Double)
        Dim ValidadeSSCC As DateTime
        Dim ValidadeSSCCDesenho As DateTime
        Dim TotalBalancaTemp_ As Double
        Dim ArtigoEncontrado As Boolean
        Dim ConstrConxSSCCPartido As SqlConnection
        Dim Obj_RstMovLotes_ As Obj_RstMovLotes
        Dim Obj_RstDesenho_ As Obj_RstDesenho
        Dim Obj_RstMovSSCC_ As obj_RstMovSSCC
        Dim i As Integer
        Dim SSCCOrigem As String
        Dim ArtigoDescricao As String
        Dim QtdActualOrigem As Double
        Dim StrResult As String
        Dim StrAuxLote As String
        Dim StrAuxLoteDesenho As String
        Dim DataExpiracao As DateTime
        Dim dr As SqlDataReader
        Dim CommandGetStockArmz As SqlCommand
        Dim intDiasValidade As Integer

        ' The label text is converted implicitly, so non-numeric text throws here.
        TotalBalancaTemp_ = LabelTotalBalanca.Text

        'procura se o artigo em questão é existe na fórmula
        ArtigoEncontrado = False
        ' The first row whose Art cell matches is enough; duplicates in the formula are not
        ' counted.
        For i = 0 To (Me.DataGridViewFormula.Rows.Count - 1)
            If Artigo = Me.DataGridViewFormula.Rows(i).Cells("Art").Value Then
                ArtigoEncontrado = True
                Exit For
            End If
        Next

        'se não encontrar o artigo na fórmula, não aceita e envia mensagem de erro
        If ArtigoEncontrado = False Then
            MsgBox("Artigo não se encontra na fórmula.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        'Envia para rstmovlin e rstmovlot
        ConstrConxSSCCPartido = New SqlConnection(conexao)
        'procura um SSCC no armazem efetivo que contenha o artigo descrito na célula da coluna Artigo
        While QtdPendente > 0
            ' Reset on every pass so a failed read does not reuse the previous pallet's values.
            SSCCOrigem = ""
            ArtigoDescricao = ""
            QtdActualOrigem = 0
            StrAuxLote = ""
            intDiasValidade = 365

            'Abre conexão com base de dados
            Try         'Try1
                ConstrConxSSCCPartido.Open()
                CommandGetStockArmz = New SqlCommand
                CommandGetStockArmz.Connection = ConstrConxSSCCPartido
                ' Ordering by transfer date puts the oldest pallet first, and each pass reads only
                ' that first row.
                CommandGetStockArmz.CommandText = "SELECT [strIA_00_SSCC],[strArtigoDescricao],[fltQtdActual]," &
                "[strIA_10_Lote],[CA_Validade] " &
                "FROM [View_ListaSSCCEmStockTMP_VA] " &
                "WHERE [strCodArmazem] = @Armazem " &
                "AND [strArtigoCodigo] = @Artigo " &
                "ORDER BY [dtmDataTransArm]"
                ' No selection sends an empty string instead of Nothing, because AddWithValue with
                ' Nothing leaves the parameter unsupplied.
                CommandGetStockArmz.Parameters.AddWithValue("@Armazem", If(CStr(ComboBoxArmazem.SelectedItem), ""))
                CommandGetStockArmz.Parameters.AddWithValue("@Artigo", If(Artigo, ""))
                dr = CommandGetStockArmz.ExecuteReader()
                If dr.HasRows Then 'IF RECORD EXISTS
                    dr.Read()

                    'OBTEM SSCC DE ORIGEM a partir do campo strIA_00_SSCC
                    Try
                        SSCCOrigem = dr("strIA_00_SSCC")
                    Catch ex As Exception
                        SSCCOrigem = ""
                    End Try

                    'OBTEM A DESCRIÇÃO DO ARTIGO a partir do campo strArtigoDescricao
                    Try : ArtigoDescricao = dr("strArtigoDescricao")
                    Catch : End Try

                    'OBTEM QUANTIDADE DISPONIVEL DO ARTIGO NO SSCC a partir do campo fltQtdActual
                    Try : QtdActualOrigem = dr("fltQtdActual")
                    Catch : End Try

                    'OBTEM STRIA10LOTE a partir do campo strIA_10_Lote
                    Try : StrAuxLote = dr("strIA_10_Lote")
                    Catch : End Try

                    'Obtem campo dias validade
                    Try
                        intDiasValidade = dr("CA_Validade")
                        ' Zero or an unreadable value falls back to 365 days.
                        If intDiasValidade = 0 Then
                            intDiasValidade = 365
                        End If
                    Catch ex As Exception
                        intDiasValidade = 365
                    End Try
                Else
                    'NÃO EXISTE STOCK NO ARMAZEM EFETIVO PARA ESTE ARTIGO
                    'envia mensagem de erro
                    MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazem.SelectedItem & "' para o Artigo '" & TextBoxCodArtigo.Text & "'!" & vbCrLf & "Por favor transfira stock primeiro!", MsgBoxStyle.OkOnly, "Be-Trace")
                    ' Leaving here keeps what earlier passes already recorded, but skips the
                    ' refresh, recalculation and alert check at the end.
                    dr.Close()
                    Exit Sub
                End If

                dr.Close()

            Catch ex As Exception      'catch1
                'connection failed!
                MsgBox("Erro ao obter stock!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Be-Trace")
                Exit Sub
            Finally                  'finally1
                ' The connection is closed after every pass and opened again on the next one.
                ConstrConxSSCCPartido.Close()
            End Try                  'Try1

            If QtdActualOrigem <= 0 Then
                MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazem.SelectedItem & "' para o Artigo '" & TextBoxCodArtigo.Text & "'!" & vbCrLf & "Por favor transfira stock primeiro!", MsgBoxStyle.OkOnly, "Be-Trace")
                Exit Sub
            End If

            Obj_RstDesenho_ = New Obj_RstDesenho
            Obj_RstMovSSCC_ = New obj_RstMovSSCC
            Obj_RstMovLotes_ = New obj_RstMovLotes

            'Procura data de validade do lote para efeitos de alerta de SSCC Fora de validade
            Obj_RstMovLotes_.ProcuraValidade(Artigo, StrAuxLote, ValidadeSSCC)
            'ALERTA SSCC Fora de Validade
            If ValidadeSSCC < Date.Now.Date Then
                Dim RespostaValidade As MsgBoxResult
                RespostaValidade = MsgBox("Data de validade do SSCC " & SSCCOrigem & " expirou!" & vbCrLf &
                          "Data de Validade: " & Format(ValidadeSSCC, "dd-MM-yyyy") & vbCrLf &
                          "Deseja continuar?", vbYesNo, "Be-Trace")
                ' The SSCC goes to the clipboard before the answer is checked, so it is available
                ' even when the operator stops.
                My.Computer.Clipboard.SetText(SSCCOrigem)
                ' Declining stops before the e-mail and alert, and before any consumption is
                ' recorded for this pallet.
                If RespostaValidade <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                Dim StrResultMail As String
                StrResultMail = String.Empty
                Obj_EnviaEmails.CarregaDadosEnvioMails()
                Obj_EnviaEmails.CarregaDestinatariosMail(5)
                Obj_EnviaEmails.EnviarMail(Mail_To, Mail_CC, Mail_BCC, "JC BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbCrLf &
                          "- Código Desenho: " & LabelCodDesenho.Text & vbCrLf &
                          "- SSCC: " & SSCCOrigem & vbCrLf &
                          "- Código Componente: " & Artigo & vbCrLf &
                          "- Descrição Componente: " & ArtigoDescricao & vbCrLf &
                          "- Data Validade: " & Format(ValidadeSSCC, "dd-MM-yyyy") & vbCrLf &
                          "- Utilizador: " & GlobalUtilizador & vbCrLf &
                          "- Data: " & Date.Now, "BE TRACE - ALERTA", StrResultMail)

                ' A non-empty result means the e-mail failed; it is shown but the addition goes
                ' on.
                If StrResultMail <> String.Empty Then
                    MsgBox(StrResultMail)
                End If
                'REGISTA O EVENTO NOS ALERTAS
                Dim Alerta As Obj_Alertas
                Alerta = New Obj_Alertas
                Alerta.InsertAlert(2, "JC BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbCrLf &
                          "- Código Desenho: " & LabelCodDesenho.Text & vbCrLf &
                          "- SSCC: " & SSCCOrigem & vbCrLf &
                          "- Código Componente: " & Artigo & vbCrLf &
                          "- Descrição Componente: " & ArtigoDescricao & vbCrLf &
                          "- Data Validade: " & Format(ValidadeSSCC, "dd-MM-yyyy") & vbCrLf &
                          "- Utilizador: " & GlobalUtilizador & vbCrLf &
                          "- Data: " & Date.Now, 1, GlobalUtilizador, MacAddress, Tag)
            End If
            'CriaMovSSCC
            StrResult = ""
            'GuardaTotalBalanca - LabelTotalBalanca.Text
            TotalBalancaTemp = TotalBalancaTemp_
            ' Takes the smaller of pending and available. Example: 12 pending and 5 on the pallet
            ' uses 5 and leaves 7 for the next pallet.
            If QtdActualOrigem >= QtdPendente Then
                'Todo o stock QtdPendente foi utilizado
                QtdUtilizada = QtdPendente
            Else
                'Utiliza todo o stock disponivel no SSCC QtdActualOrigem
                QtdUtilizada = QtdActualOrigem
            End If

            ' The running total restarts each pass from the label value, not from the
            ' TotalBalancaTemp argument, so the caller's value is ignored. Example: label 40, pass
            ' of 5 gives 45, next pass of 7 gives 52.
            TotalBalancaTemp = TotalBalancaTemp + QtdUtilizada
            TotalBalancaTemp_ = TotalBalancaTemp
            TableLayoutPanelPad.BackColor = Color.Transparent

            'Cria SSCC Desenho e Obtem Lote Desenho
            'Obtem Descrição do Artigo
            ArtigoDescricao = GetDescArtigoByArtigo(LabelArtigo.Text)
            'Lote Desenho
            StrAuxLoteDesenho = "L" & Format(Date.Now, "yyMMdd")
            'Data Validade Lote do SSCC Origem
            intDiasValidade = GetDiasValidade(ValidadeSSCC, intDiasValidade)
            ' Batch expiry counts from today, using the days returned from the source lot's
            ' validity and the product's days.
            DataExpiracao = Date.Now.AddDays(intDiasValidade)

            ' A Tag of 0 means the batch has no pallet yet, so only then are the pallet and its
            ' lot created.
            If LabelSSCC.Tag = 0 Then
                ' Cria Novo SSCC
                Obj_RstMovSSCC_.NovoSSCC(LabelSSCC.Tag, LabelSSCC.Text, LabelArtigo.Text, ArtigoDescricao, "", "", "", "", UCase(StrAuxLoteDesenho), 0, 0, 0, LabelRstPesoBalde.Text, GlobalUtilizador, "Tintas", False, "COR01", "", "", "", StrResult, 0, 0, False)

                If Not StrResult = "" Then
                    MsgBox("Erro ao Criar SSCC!" & vbCrLf & StrResult)
                    Exit Sub
                End If

                'cria ou muda a validade
                Obj_RstMovLotes_.GravaLote(0, UCase(StrAuxLoteDesenho), LabelArtigo.Text, Format(DataExpiracao, "yyMMdd"), Format(DataExpiracao, "yyMMdd"))
            End If
            Obj_RstMovLotes_.ProcuraValidadeSSCC(LabelSSCC.Text, ValidadeSSCCDesenho, LabelArtigo.Text, StrAuxLoteDesenho)
            ' A positive difference means the batch lot expires after this component's date, so
            ' the lot's expiry is moved earlier. It only ever moves earlier, never later, across
            ' components.
            If DateDiff(DateInterval.Day, DataExpiracao, ValidadeSSCCDesenho) > 0 Then
                Obj_RstMovLotes_.AlteraValidade(StrAuxLoteDesenho, LabelArtigo.Text, DataExpiracao, "TINTAS: Alteração de fórmula", GlobalUtilizador, False, StrResult)
                If Not StrResult = "" Then
                    MsgBox("Erro ao Alterar Validade!" & vbCrLf & StrResult)
                    Exit Sub
                End If
            End If

            ' Cria Linha Movimentação
            Obj_RstMovSSCC_.NovoSSCCLin(0, LabelSSCC.Tag, LabelSSCC.Text, 1, SSCCOrigem, QtdUtilizada, GlobalUtilizador, 1, StrResult)

            If Not StrResult = "" Then
                MsgBox("Erro ao Criar Linha de Produção!" & vbCrLf & StrResult)
                Exit Sub
            End If

            'atualiza quantidade
            Obj_RstDesenho_.AlteraQtdTinta(LabelSSCC.Text, TotalBalancaTemp_, GlobalUtilizador, StrResult)

            If Not StrResult = "" Then
                MsgBox("Erro ao Atualizar Quantidade!" & vbCrLf & StrResult)
                Exit Sub
            End If

            ' The label shows the new total after every pallet, once its pass is recorded.
            LabelTotalBalanca.Text = TotalBalancaTemp_
            'Subtrai ao valor a adicionar o total já adicionado
            QtdPendente = QtdPendente - QtdUtilizada
        End While

        ' Errors from the alert check are swallowed so they never undo or stop the addition.
        Try
            'Chama envio e receção de lista de artigos para verificação de alertas
            Dim Obj_RstMovLin_ As Obj_RstMovLin
            Dim ListaArtigos As List(Of String)

            'Novo Objeto
            Obj_RstMovLin_ = New Obj_RstMovLin
            'Constroi lista de artigos a enviar
            ListaArtigos = New List(Of String)
            ' Sends the scanned text box content, not the Artigo argument.
            ListaArtigos.Add(TextBoxCodArtigo.Text)
            'Envia para verificação de alerta
            Obj_RstMovLin_.VerificaArtigoAlerta(ListaArtigos, LabelSSCC.Text, "Tintas")
        Catch ex As Exception
            'Não permite que receção seja parada por devolução de alerta
        End Try

        CarregaConsumosProd()
        RecalculaFormula(Artigo)

        'Limpa caixas de texto
        LabelUltimaAdicao.Text = "0"
        TextBoxCodArtigo.Text = ""
        TableLayoutPanelPad.BackColor = Color.Transparent
        ' Puts the warehouse back to the default for the next scan.
        Me.ComboBoxArmazem.SelectedItem = BETRACEDLL.Class_RstGlobais.ScrArmazem
    End Sub

End Class

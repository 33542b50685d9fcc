' Adds a chosen component to the paint mix recorded under the production SSCC shown on the form,
' taking the quantity from stock in the selected warehouse. The button handler validates the
' inputs, applies the specification-book rules, sends a risk alert when needed, and checks that
' the warehouse holds enough stock. AdicionaArtigoPasta then takes stock from source SSCCs, oldest
' transfer first, until the planned quantity is covered, writing one production line per source.
' CarregaProducao then refills the grid. The production SSCC's Tag, its text and the scale-total
' label carry state between these steps and across loop passes.
Imports BETRACEDLL.Class_RstGlobais

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    Private Sub ButtonAdicionarProd_Click(sender As Object, e As EventArgs) Handles ButtonAdicionarProd.Click
        'Validate
        'quantidade
        If LabelUltimaAdicaoProd.Text = "" Or LabelUltimaAdicaoProd.Text = "0" Then
            MsgBox("Selecione a Quantidade!")
            LabelUltimaAdicaoProd.Focus()
            Exit Sub
        End If

        If TextBoxCodArtigoProd.Text = "" Then
            MsgBox("Selecione o Artigo!")
            TextBoxCodArtigoProd.Focus()
            Exit Sub
        End If

        Dim PesoBalde As Double = 0

        ' The label text is converted implicitly; non-numeric text throws, is caught, and leaves
        ' 0, so the check below rejects it.
        Try
            PesoBalde = LabelPesoBaldeProd.Text
        Catch ex As Exception
            PesoBalde = 0
        End Try

        If LabelPesoBaldeProd.Text = "" Or PesoBalde = 0 Then
            MsgBox("Selecione o Peso do Balde!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim TotalBalancaTemp As Double = 0
        ' Both variables hold the same requested amount: QtdPendente is compared with stock below,
        ' and QtdPlaneada is what the consumption loop receives as its pending quantity.
        Dim QtdPendente As Double = LabelUltimaAdicaoProd.Text
        Dim QtdUtilizada As Double = 0
        Dim QtdPlaneada As Double = LabelUltimaAdicaoProd.Text

        Dim Artigo As String = TextBoxCodArtigoProd.Text
        Dim RiscoArtigo As Boolean = False
        Dim RiscoCadernoEncargos As Boolean = False
        Dim ArtigoNoCadernoEncargos As Boolean = False

        Dim CadernoEncargos As String = LabelCadernoEncargos.Text

        GetRiscoArtigo(Artigo, RiscoArtigo)
        ' The specification-book flags decide the outcome: a component listed there blocks the add
        ' outright, while a risk flag only triggers an alert email and the add goes on.
        GetRiscoCadernoEncargos(CadernoEncargos, RiscoCadernoEncargos, ArtigoNoCadernoEncargos)

        If ArtigoNoCadernoEncargos = True Then
            MsgBox("O Artigo Selecionado, não é permitido inserir no Caderno de encargos deste Desenho.")
            Exit Sub
        End If

        If RiscoCadernoEncargos = True Then
            Dim Erro As String = String.Empty

            ' Mail settings and recipient group 5 are loaded before the send; a send failure comes
            ' back through Erro and is only shown, it does not stop the add.
            Obj_EnviaEmails.CarregaDadosEnvioMails()
            Obj_EnviaEmails.CarregaDestinatariosMail(5)

            Call Obj_EnviaEmails.EnviarMail(Mail_To, Mail_CC, Mail_BCC, "OBVATO BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO de RISCO UTILIZADO " & vbNewLine &
                                    "- Código Desenho: " & LabelCodDesenho.Text & vbNewLine &
                                    "- SSCC: " & LabelSSCC.Text & vbNewLine &
                                    "- Código Componente: " & Artigo & vbNewLine &
                                    "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                    "- Data: " & Date.Now,
                                    "BE TRACE - ALERTA", Erro)

            If Erro <> String.Empty Then
                MsgBox(Erro)
            End If

        End If

        'Obter Stock disponível
        Dim cn = New SqlClient.SqlConnection(conexao)

        Dim StockDisponivelGlobal As Double = 0

        ' A connection or query error is shown to the user and the add is abandoned.
        Try
            cn.Open()
            Dim cmd As New SqlClient.SqlCommand
            Dim dr As SqlClient.SqlDataReader
            cmd.Connection = cn
            ' The total is summed over every SSCC of this article in the warehouse; an aggregate
            ' without GROUP BY returns one row even when nothing matches, so an empty result gives
            ' NULL, the silent conversion failure leaves 0, and the shortage message further down
            ' is shown.
            cmd.CommandText = "SELECT SUM([fltQtdActual]) AS 'fltQtdActual' FROM [View_ListaSSCCEmStockTMP] WHERE [strCodArmazem] = @Armazem" &
                " AND [strArtigoCodigo] = @Artigo"
            ' Concatenating with "" turns a missing selection into an empty string instead of
            ' Nothing.
            cmd.Parameters.AddWithValue("@Armazem", ComboBoxArmazemProd.SelectedItem & "")
            cmd.Parameters.AddWithValue("@Artigo", Artigo)

            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                dr.Read()
                Try
                    StockDisponivelGlobal = dr("fltQtdActual")
                Catch ex As Exception

                End Try

                ' Jumps past the Else branch so the reader is closed on the success path.
                GoTo Continuar
            Else
                MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazemProd.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoProd.Text & "'!" & vbNewLine &
                       "Por favor transfira stock primeiro!")
                dr.Close()
                Exit Sub
            End If
Continuar:
            dr.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace,
                           MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        Finally
            cn.Close()
        End Try

        ' Example: summed stock 12.5 against a request of 15 is refused; against 10 the
        ' consumption loop runs.
        If StockDisponivelGlobal < QtdPendente Then
            MsgBox("Não existe Stock suficiente no Armazém '" & ComboBoxArmazemProd.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoProd.Text & "'!" & vbNewLine &
                   "Por favor transfira stock primeiro!")
        Else
            'Adiciona Artigo à pasta
            Call AdicionaArtigoPasta(Artigo, QtdPlaneada, QtdUtilizada, TotalBalancaTemp)
            ' After a successful add the inputs are cleared, the warehouse returns to ScrArmazem
            ' and saving becomes possible.
            LabelUltimaAdicaoProd.Text = ""
            TextBoxCodArtigoProd.Text = ""
            ComboBoxArmazemProd.SelectedItem = ScrArmazem
            ButtonGravaProd.Enabled = True
        End If

        ' The grid is reloaded whether or not the add went through.
        Call CarregaProducao()

        ' Shows the total consumption of the production SSCC, resolved to its id, with 4 decimal
        ' places.
        LabelPesoDesperdicioMisturadorProd.Text = FormatNumber(GetTotalConsumos(Converte_SSCC_String_Para_ID(LabelSSCCProd.Text)), 4)
    End Sub

    ''' <summary>
    ''' Consumes QtdPendente from source SSCCs in passes, each pass re-querying the warehouse and
    ''' using the first row by transfer date; the QtdUtilizada and TotalBalancaTemp arguments are
    ''' overwritten before use. Any error or refusal exits the loop, and lines written in earlier
    ''' passes stay recorded.
    ''' </summary>
    Private Sub AdicionaArtigoPasta(ByVal Artigo As String, ByVal QtdPendente As Double, ByVal QtdUtilizada As Double, ByVal TotalBalancaTemp As Double)
        'Artigo 1º - SEMPRE

        Dim DtValidade As Date
        Dim cn = New SqlClient.SqlConnection(conexao)
        ' The running scale total starts from the label and is carried in this local across
        ' passes, with the label rewritten each pass.
        Dim TotalBalanca As Double = LabelTotalBalancaProd.Text
        Dim PesoBalde As Double = LabelPesoBaldeProd.Text

        'Repete ciclo até qtdPendente = 0,00
        While QtdPendente > 0
            Dim SSCC_Code_Origem As String = ""
            Dim Artigo_Descricao As String = ""
            Dim Qtd_Actual As Double = 0
            Dim Lote As String = ""
            Dim CA_Validade As Integer = 0

            Try
                ' The same connection object is reopened each pass and closed in Finally, so every
                ' query starts from a closed connection.
                cn.Open()
                Dim cmd As New SqlClient.SqlCommand
                Dim dr As SqlClient.SqlDataReader
                cmd.Connection = cn
                cmd.CommandText = "SELECT [strIA_00_SSCC],[strArtigoDescricao],[fltQtdActual],[strIA_10_Lote],[CA_Validade] FROM [View_ListaSSCCEmStockTMP_ValidadeAbertura] WHERE [strCodArmazem] = @Armazem" &
                    " AND [strArtigoCodigo] = @Artigo ORDER BY [dtmDataTransArm]"
                cmd.Parameters.AddWithValue("@Armazem", ComboBoxArmazemProd.SelectedItem & "")
                cmd.Parameters.AddWithValue("@Artigo", Artigo)

                dr = cmd.ExecuteReader()
                If dr.HasRows Then
                    dr.Read()
                    Try
                        SSCC_Code_Origem = dr("strIA_00_SSCC")
                    Catch ex As Exception
                        SSCC_Code_Origem = ""
                    End Try
                    Try
                        Artigo_Descricao = dr("strArtigoDescricao")
                    Catch ex As Exception

                    End Try
                    Try
                        Qtd_Actual = dr("fltQtdActual")
                    Catch ex As Exception

                    End Try
                    Try
                        Lote = dr("strIA_10_Lote")
                    Catch ex As Exception

                    End Try
                    ' A zero or NULL opening-validity value falls back to 365; both paths jump to
                    ' close the reader.
                    Try
                        CA_Validade = dr("CA_Validade")
                        If CA_Validade = 0 Then
                            CA_Validade = 365
                        End If
                        GoTo Continuar
                    Catch ex As Exception
                        CA_Validade = 365
                        GoTo Continuar
                    End Try
                Else
                    MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazemProd.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoProd.Text & "'!" & vbNewLine &
                           "Por favor transfira stock primeiro!")
                    dr.Close()
                    Exit Sub
                End If
Continuar:
                dr.Close()

            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace,
                           MsgBoxStyle.Critical, "Be-Trace")
                Exit Sub
            Finally
                cn.Close()
            End Try

            ' A first row with no positive quantity ends the loop, since nothing could be consumed
            ' from it.
            If Qtd_Actual <= 0 Then
                MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazemProd.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoProd.Text & "'!" & vbNewLine &
                       "Por favor transfira stock primeiro!")
                Exit Sub
            End If

            Dim ObjRstDesenho As New Obj_RstDesenho
            Dim Obj_RstMovSSCC As New obj_RstMovSSCC
            Dim objRstMovLotes As New obj_RstMovLotes

            ' Looks up the expiry date of the source lot for this article.
            objRstMovLotes.ProcuraValidade(Artigo, Lote, DtValidade)

            ' An expired source needs the user's confirmation; its SSCC is copied to the clipboard
            ' either way, Yes sends the mail and records an alert before continuing, and No
            ' abandons the remaining quantity.
            If DtValidade < Date.Now.Date Then
                Dim Result As MsgBoxResult = MsgBox("Data de validade do SSCC " & SSCC_Code_Origem & " expirou!" & vbNewLine &
                                 "Data de Validade: " & Format(DtValidade, "dd-MM-yyyy") & vbNewLine &
                                 "Deseja continuar?", MsgBoxStyle.YesNo)

                My.Computer.Clipboard.SetText(SSCC_Code_Origem)

                If Result = MsgBoxResult.Yes Then
                    Dim ErroMail As String = String.Empty

                    Obj_EnviaEmails.CarregaDadosEnvioMails()
                    Obj_EnviaEmails.CarregaDestinatariosMail(5)

                    Call Obj_EnviaEmails.EnviarMail(Mail_To, Mail_CC, Mail_BCC, "OBVATO BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbNewLine &
                                    "- Código Componente: " & Artigo & vbNewLine &
                                    "- SSCC: " & SSCC_Code_Origem & vbNewLine &
                                    "- Descrição Componente: " & Artigo_Descricao & vbNewLine &
                                    "- Data Validade: " & Format(DtValidade, "dd-MM-yyyy") & vbNewLine &
                                    "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                    "- Data: " & Date.Now,
                                    "BE TRACE - ALERTA", ErroMail)

                    If ErroMail <> String.Empty Then
                        MsgBox(ErroMail)
                    End If

                    Dim ObjAlerta As New Obj_Alertas
                    Call ObjAlerta.InsertAlert(2, "OBVATO BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbNewLine &
                                    "- Código Componente: " & Artigo & vbNewLine &
                                    "- SSCC: " & SSCC_Code_Origem & vbNewLine &
                                    "- Descrição Componente: " & Artigo_Descricao & vbNewLine &
                                    "- Data Validade: " & Format(DtValidade, "dd-MM-yyyy") & vbNewLine &
                                    "- Utilizador: " & GlobalUtilizador & vbNewLine &
                                    "- Data: " & Date.Now, 1, GlobalUtilizador, MacAddress, Me.Tag)
                Else
                    Exit Sub
                End If
            End If

            Dim Erro As String = ""
            ' Kept so every failure path below can put the scale total label back to what it
            ' showed before this pass.
            Dim TotalBalancaAnterior As String = LabelTotalBalancaProd.Text
            Try

                'Ao concluir transfere as quantidades para as produtos internas
                '-----------------------------------------------------------------BALANÇA-----------------------------------------------------
                TotalBalancaTemp = TotalBalanca

                'Verifica se SSCC utilizado é superior ou igual ao que existe em stock
                If Qtd_Actual >= QtdPendente Then
                    'Passa a quantidade total
                    QtdUtilizada = QtdPendente
                Else
                    'Passa a quantidade que existe em stock
                    QtdUtilizada = Qtd_Actual
                End If

                TotalBalancaTemp += QtdUtilizada
                TotalBalanca = TotalBalancaTemp

                ' The label is updated before the database writes; AlteraQtdTinta later reads this
                ' new total from it.
                LabelTotalBalancaProd.Text = TotalBalanca
                TableLayoutPadPanelProd.BackColor = Color.Transparent

            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace,
                           MsgBoxStyle.Critical, "Be-Trace")
            End Try

            Dim Artigo_CodArtigo As String = Me.LabelArtigoProd.Text
            Dim Artigo_Descricao_Mov As String = GetDescArtigoByArtigo(Artigo_CodArtigo)
            ' The production lot is "L" followed by today's two-digit year, month and day, so all
            ' passes on the same day share one lot.
            Dim lote_Prod As String = "L" & Format(Date.Now, "yyMMdd")
            ' The production validity is today plus the days GetDiasValidade derives from the
            ' source expiry and the opening-validity value.
            Dim DiasValidade = GetDiasValidade(DtValidade, CA_Validade)
            Dim DtValidade_Prod = Date.Now.AddDays(DiasValidade)
            Dim ValidadeLote As Date

            'Insere Linha de Produção
            If Me.LabelSSCCProd.Tag = 0 Then
                Obj_RstMovSSCC.NovoSSCC(Me.LabelSSCCProd.Tag, Me.LabelSSCCProd.Text, Me.LabelArtigoProd.Text,
                                            Artigo_Descricao_Mov, "", "",
                                            "", "", UCase(lote_Prod), 0, 0, 0, PesoBalde, GlobalUtilizador, "Tintas", False, ScrArmazem, "", "", "", Erro, 0, 0, False)
                If Erro <> "" Then
                    MsgBox("Erro ao Criar SSCC!" & vbNewLine & Erro)
                    LabelTotalBalancaProd.Text = TotalBalancaAnterior
                    Exit Sub
                End If

                objRstMovLotes.GravaLote(0, UCase(lote_Prod), Me.LabelArtigoProd.Text, Format(DtValidade_Prod, "yyMMdd"), Format(DtValidade_Prod, "yyMMdd"))
            End If

            ' Reads the validity currently stored for the production lot so it can be compared
            ' with the one just computed.
            objRstMovLotes.ProcuraValidadeSSCC(Me.LabelSSCCProd.Text, ValidadeLote, Me.LabelArtigoProd.Text, lote_Prod)

            ' When the stored validity falls later than the new one, e.g. stored 30 days later, it
            ' is shortened to the new date, so the mix never outlives its shortest-lived
            ' component.
            If DateDiff(DateInterval.Day, DtValidade_Prod, ValidadeLote) > 0 Then
                Call objRstMovLotes.AlteraValidade(lote_Prod, Me.LabelArtigoProd.Text, DtValidade_Prod, "TINTAS: Alteração de fórmula", GlobalUtilizador, False, Erro)
                If Erro <> "" Then
                    MsgBox("Erro ao Alterar Validade!" & vbNewLine & Erro)
                    LabelTotalBalancaProd.Text = TotalBalancaAnterior
                    Exit Sub
                End If
            End If
            ' Records this pass's consumption as one line linking the source SSCC to the
            ' production SSCC.
            Obj_RstMovSSCC.NovoSSCCLin(0, Me.LabelSSCCProd.Tag, Me.LabelSSCCProd.Text, 1, SSCC_Code_Origem, QtdUtilizada, GlobalUtilizador, 1, Erro)
            If Erro <> "" Then
                MsgBox("Erro ao Criar Linha de Produção!" & vbNewLine & Erro)
                LabelTotalBalancaProd.Text = TotalBalancaAnterior
                Exit Sub
            End If


            ' If the paint quantity cannot be updated, the line just created is removed and the
            ' label restored, so the stored lines and the total stay in step.
            ObjRstDesenho.AlteraQtdTinta(Me.LabelSSCCProd.Text, LabelTotalBalancaProd.Text, GlobalUtilizador, Erro)
            If Erro <> "" Then
                MsgBox("Erro ao Atualizar Quantidade!" & vbNewLine & Erro)
                Erro = ""
                Obj_RstMovSSCC.EliminaSSCCLin(SSCC_Code_Origem, Me.LabelSSCCProd.Text, UCase(lote_Prod), GlobalUtilizador, 0, Erro)
                LabelTotalBalancaProd.Text = TotalBalancaAnterior
                Exit Sub
            End If

            ' Only reached when every write of this pass succeeded; the loop continues while any
            ' quantity remains.
            QtdPendente -= QtdUtilizada
        End While
    End Sub

    ''' <summary>
    ''' Fills the grid with the lines of the production SSCC that are not marked deleted (flag
    ''' NULL). Rows are grouped by origin, lot and article, and the quantity column is part of the
    ''' grouping too: two lines of 2 from the same source show as one row of 4, while lines of 2 and
    ''' 3 show as two rows.
    ''' </summary>
    Private Sub CarregaProducao()

        DataGridViewProdInterna.Rows.Clear()

        Dim cn = New SqlClient.SqlConnection(conexao)
        Dim Qtd As Double
        Dim ArtSSCC As String
        Dim strLote As String

        Try
            cn.Open()
            Dim cmd As New SqlClient.SqlCommand
            Dim dr As SqlClient.SqlDataReader
            cmd.Connection = cn
            cmd.CommandText = "SELECT [strM2004SSCCOrigem],[strM2004Lote],[strM2004CodArtigo],SUM([fltM2004Quantidade]) AS 'fltM2004Quantidade' FROM [M02_SSCC_Lin] " &
            " WHERE [strM2003SSCCCab] = @SSCCCab AND [bitM2004Eliminado] IS NULL GROUP BY [strM2004SSCCOrigem],[strM2004Lote],[strM2004CodArtigo],[fltM2004Quantidade] "
            cmd.Parameters.AddWithValue("@SSCCCab", LabelSSCCProd.Text)


            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                Do
                    ' The outer loop walks every result set the reader returns, and the inner loop
                    ' reads each row of the current set.
                    While dr.Read
                        ArtSSCC = ""
                        Qtd = 0
                        Dim SSCC As String = ""
                        strLote = ""
                        ' Fields are read in order inside one Try, so a NULL stops the remaining
                        ' reads; the row is still added, with empty text or 0 for the fields not
                        ' reached.
                        Try
                            ArtSSCC = dr("strM2004CodArtigo")
                            Qtd = dr("fltM2004Quantidade")
                            SSCC = dr("strM2004SSCCOrigem")
                            strLote = dr("strM2004Lote")
                        Catch ex As Exception

                        End Try

                        Try
                            Me.DataGridViewProdInterna.Rows.Add(ArtSSCC, SSCC, Qtd, strLote)
                        Catch ex As Exception

                        End Try

                    End While
                Loop While dr.NextResult()
                dr.Close()
            End If

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace,
                           MsgBoxStyle.Critical, "Be-Trace")
        Finally
            cn.Close()
        End Try
    End Sub
End Class

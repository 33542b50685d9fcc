' Handles the add step of a colour-kitchen mixing screen. The operator picks a bucket weight, a
' quantity, a layer and a component, and ButtonAdicionar_Click validates these and records the
' component against the mix. The component text is read in one of three ways by its length. A
' 10-to-14-character article code goes through risk checks and a warehouse stock check. An
' 18-plus-character barcode is trimmed to an SSCC, and a shorter value is looked up as an SSCC
' header id. BitAmostra chooses sample or production handling in both adding and removing, and the
' palette buttons only prepare the component text until ButtonAdicionar is pressed.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order: bucket weight, then quantity, component and layer. Each failure
    ''' shows a message and returns before any database lookup in this method. The quantity label
    ''' then feeds the requested amounts, and the length of TextBoxCodArtigo picks one of three
    ''' paths. A text of 15 to 17 characters matches none of them and goes straight to the
    ''' consumption total refresh at the end.
    ''' </summary>
    Private Sub ButtonAdicionar_Click(sender As Object, e As EventArgs) Handles ButtonAdicionar.Click
        ' When an associated SSCC and an article are shown but this mix has no SSCC of its own
        ' yet, UpdateCabSSCC is called with 0 and the associated SSCC. This happens before any
        ' validation, so it runs even if the add is rejected below.
        If LabelSSCCAssociado.Text <> String.Empty And LabelArtigo.Text <> String.Empty And LabelSSCC.Text = String.Empty Then
            UpdateCabSSCC(0, LabelSSCCAssociado.Text)
        End If

        Dim Balde As Double = 0
        ' Text that CDbl cannot convert is treated as weight 0, so the check below rejects it with
        ' the same message as a missing weight.
        Try
            Balde = CDbl(LabelRstPesoBalde.Text)
        Catch ex As Exception
            Balde = 0
        End Try

        If LabelRstPesoBalde.Text = "" Or Balde = 0 Then
            MsgBox("Selecione o Peso do Balde!", MsgBoxStyle.Exclamation, "Be-Trace")
            Return
        End If

        ' Only the exact texts "" and "0" are rejected here; the label text is converted to a
        ' number further down.
        If LabelUltimaAdicao.Text = "" Or LabelUltimaAdicao.Text = "0" Then
            MsgBox("Selecione a Quantidade!", MsgBoxStyle.Exclamation, "Be-Trace")
            LabelUltimaAdicao.Focus()
            Return
        End If

        If TextBoxCodArtigo.Text = "" Then
            MsgBox("Selecione o Artigo!", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxCodArtigo.Focus()
            ' Besides focusing the box, the box's own mouse-click handler is invoked directly with
            ' this button's sender and arguments, so whatever that handler does on a click also
            ' runs here.
            TextBoxCodArtigo_MouseClick(sender, e)
            Return
        End If


        If LabelCamada.Text = "" Then
            MsgBox("Selecione a Camada!", MsgBoxStyle.Exclamation, "Be-Trace")
            Return
        End If

        ' One connection serves whichever lookup branch runs; each branch opens it inside its own
        ' Try and closes it in Finally.
        Dim conn As New SqlClient.SqlConnection(conexao)

        ' QtdTotalCorrigidaInt and QtdTotalArmazemDecimal both take the quantity label's value.
        ' The first is compared with stock and passed to the SSCC paths, and the second goes to
        ' the article add methods. QtdSSCC and QtdEstadoPalete are passed on as 0.0.
        Dim QtdSSCC As Double = 0.0
        Dim QtdTotalCorrigidaInt As Double = LabelUltimaAdicao.Text
        Dim QtdEstadoPalete As Double = 0.0
        Dim QtdTotalArmazemDecimal As Double = LabelUltimaAdicao.Text
        Dim obj As New Obj_Artigos
        Dim GOTSArtigo As Boolean = False


        ' Article-code path for 10 to 14 characters, which covers the fixed codes such as
        ' MP.01.0038 (10 characters) that the palette buttons place in the box.
        If (TextBoxCodArtigo.Text.Length >= 10 And TextBoxCodArtigo.Text.Length < 15) Then
            Dim CodigoArtigo As String = TextBoxCodArtigo.Text
            Dim QteStock As Double = 0R
            Dim Risco, AlertaRisco, ImpedeRisco As Boolean
            Risco = False
            AlertaRisco = False
            ImpedeRisco = False
            Dim CadernoEncargos As String = LabelCadernoEncargos.Text

            ' The two risk lookups write their flags through ByRef parameters set to False just
            ' above, so a lookup that fails or finds no row leaves those flags False.
            GetRiscoArtigo(CodigoArtigo, Risco)

            GetRiscoCadernoEncargos(CadernoEncargos, AlertaRisco, ImpedeRisco)

            obj.isGOTS(CodigoArtigo, GOTSArtigo)

            ' The article's risk flag only acts together with the specification's flags.
            ' ImpedeRisco blocks the add, and AlertaRisco sends an alert mail and lets the add
            ' continue. With neither flag set, a risky article is added without notice.
            ' ImpedeRisco is tested first, so it wins when both are set.
            If Risco = True Then
                If ImpedeRisco = True Then
                    MsgBox("O Artigo Selecionado está identificado como sendo de RISCO, não é permitido inserir no Caderno de encargos deste Desenho. Por favor informe O Dep. Qualidade !!!")
                    Exit Sub
                ElseIf AlertaRisco = True Then
                    Dim envioerro As String = String.Empty
                    ' Mail settings and recipient list 5 are loaded before sending. A send error
                    ' comes back in envioerro and is only displayed; it does not stop the add.
                    Call Obj_EnviaEmails.CarregaDadosEnvioMails() 'Envia Mail Alerta
                    Call Obj_EnviaEmails.CarregaDestinatariosMail(5)
                    Obj_EnviaEmails.EnviarMail(Mail_To, Mail_CC, Mail_BCC, "ZX BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO de RISCO UTILIZADO " & vbCrLf & "- Código Desenho: " & LabelCodDesenho.Text & vbCrLf & "- SSCC: " & LabelSSCC.Text & vbCrLf & "- Código Componente: " & CodigoArtigo & vbCrLf & "- Utilizador: " & GlobalUtilizador & vbCrLf & "- Data: " & Date.Now(), "BE TRACE - ALERTA", envioerro)
                    If envioerro <> String.Empty Then
                        MsgBox(envioerro)
                    End If

                End If


            End If


            Try

                conn.Open()
                Dim MySQLCommand As New SqlCommand
                MySQLCommand.Connection = conn
                ' Sums the current quantity of this article across the selected warehouse's stock
                ' rows. When nothing matches, SUM yields a NULL value, CDbl fails, and QteStock
                ' stays 0, so the shortfall check below refuses the add.
                MySQLCommand.CommandText = "SELECT SUM([fltQtdActual]) AS 'fltQtdActual' FROM [View_ListaSSCCEmStockTMP] WHERE [strCodArmazem] = @Armazem AND [strArtigoCodigo] = @Artigo"
                MySQLCommand.Parameters.AddWithValue("@Armazem", Convert.ToString(ComboBoxArmazem.SelectedItem))
                MySQLCommand.Parameters.AddWithValue("@Artigo", CodigoArtigo)
                Dim Reader As SqlDataReader = MySQLCommand.ExecuteReader

                If Reader.HasRows Then
                    Reader.Read()
                    Try
                        QteStock = CDbl(Reader.Item("fltQtdActual"))
                    Catch ex As Exception
                        Exit Try
                    End Try
                Else
                    MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazem.SelectedItem & "' para o Artigo '" & CodigoArtigo & "'!" & vbNewLine & "Por favor transfira stock primeiro!")
                    Reader.Close()
                    Exit Sub
                End If
                Reader.Close()

            Catch ex As Exception

                ' A database error is shown to the operator and the add is abandoned.
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                Exit Sub

            Finally
                conn.Close()
            End Try
            ' The requested quantity must not exceed summed stock. With 2.5 in stock, a request of
            ' 3 is refused and a request of 2.5 is accepted. The save button is enabled here only
            ' after one of the add calls.
            If (QteStock < QtdTotalCorrigidaInt) Then
                MsgBox("Não existe Stock suficiente no Armazém '" & ComboBoxArmazem.SelectedItem & "' para o Artigo '" & CodigoArtigo & "'!" & vbNewLine & "Por favor transfira stock primeiro!")
            Else
                ' BitAmostra selects whether the component is recorded against a sample or a
                ' production mix; both calls receive the same four values.
                If BitAmostra Then
                    AdicionaArtigoAmostra(CodigoArtigo, QtdTotalArmazemDecimal, QtdEstadoPalete, QtdSSCC)
                Else
                    AdicionaArtigoProducao(CodigoArtigo, QtdTotalArmazemDecimal, QtdEstadoPalete, QtdSSCC)
                End If

                ButtonGrava.Enabled = True
            End If
        ElseIf TextBoxCodArtigo.Text.Length >= 18 Then
            Dim strSSCCArtigo As String = String.Empty
            Dim arrSSCC As String()
            arrSSCC = New String(2) {}

            If Len(TextBoxCodArtigo.Text) >= 18 Then
                If Strings.Left(TextBoxCodArtigo.Text, 4) = "3" & CodPaisEAN Then

                    strSSCCArtigo = TextBoxCodArtigo.Text

                Else
                    If Strings.Left(TextBoxCodArtigo.Text, 3) = CodPaisEAN Then

                        strSSCCArtigo = TextBoxCodArtigo.Text

                    Else
                        ' The Boolean from Contains passes through Left as the text "True" or
                        ' "False" and is converted back. This branch is therefore taken exactly
                        ' when the prefix occurs somewhere in the text.
                        If Strings.Left(TextBoxCodArtigo.Text.Contains("3" & CodPaisEAN), 8) Then
                            arrSSCC = Split(TextBoxCodArtigo.Text, "3" & CodPaisEAN, 2, CompareMethod.Binary)
                            ' Split with a limit of 2 cuts at the first occurrence only, so a
                            ' later repeat of the prefix stays inside arrSSCC(1).
                            strSSCCArtigo = "3" & CodPaisEAN & arrSSCC(1)
                        ElseIf Strings.Left(TextBoxCodArtigo.Text.Contains(CodPaisEAN), 7) Then
                            arrSSCC = Split(TextBoxCodArtigo.Text, CodPaisEAN, 2, CompareMethod.Binary)
                            strSSCCArtigo = CodPaisEAN & arrSSCC(1)
                        End If
                    End If
                End If

            End If

            ' If none of the prefix rules matched, strSSCCArtigo still holds its starting value
            ' when passed here.
            Call AdicionaArtigoAmostraBySSCC(strSSCCArtigo, QtdTotalCorrigidaInt)
        ElseIf TextBoxCodArtigo.Text.Length < 10 Then
            Dim strSSCC As String = TextBoxCodArtigo.Text
            Dim strSSCCId As String = ""
            Dim SqlCmd As New SqlClient.SqlCommand
            Dim readerSSCC As SqlDataReader

            Try

                conn.Open()

                SqlCmd.Connection = conn
                SqlCmd.CommandText = "SELECT [strIA_00_SSCC] FROM [View_ListaSSCCEmStockTMP_VA] WHERE [intIdCabSSCC] = @IdCabSSCC"
                SqlCmd.Parameters.AddWithValue("@IdCabSSCC", strSSCC)

                readerSSCC = SqlCmd.ExecuteReader

                ' Read is called before HasRows is tested. With no row, the operator is told to
                ' rescan and the method ends, and Finally still closes the connection.
                readerSSCC.Read()
                If readerSSCC.HasRows Then
                    strSSCCId = readerSSCC.Item("strIA_00_SSCC")
                Else
                    MsgBox("Erro ao ler ID do SSCC!" & vbNewLine & "Por favor verifique se está a ler corretamente o SSCC!", MsgBoxStyle.OkOnly, "Be-Trace")
                    Exit Sub
                End If
                readerSSCC.Close()
            Catch ex As Exception
                Exit Try
            Finally
                conn.Close()
            End Try

            Call AdicionaArtigoAmostraBySSCC(strSSCCId, QtdTotalCorrigidaInt)

        End If
        ' The mix's consumption total is refreshed after every path that reaches this line,
        ' including the insufficient-stock case, which adds nothing.
        LabelPesoDesperdicioMisturador.Text = FormatNumber(GetTotalConsumos(Converte_SSCC_String_Para_ID(LabelSSCC.Text)), 4)


    End Sub
    ''' <summary>
    ''' Reads the CA_Risco flag of one article from the first matching row. A value that will not
    ''' convert gives False, and no row gives False. A connection or query error is swallowed and
    ''' leaves risco as the caller passed it.
    ''' </summary>
    Private Sub GetRiscoArtigo(artigo As String, ByRef risco As Boolean)

        Dim _ConnString As SqlClient.SqlConnection
        Dim myReader As SqlDataReader
        _ConnString = New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try

            _ConnString.Open()
            Dim MySQLCMD As New SqlCommand With {
                .Connection = _ConnString,
                .CommandText = "SELECT  [strCodigo],[CA_Risco]  FROM .[View_ERP_ListaArtigosComCA_Risco]  where strcodigo = @Artigo"
            }
            MySQLCMD.Parameters.AddWithValue("@Artigo", artigo)
            myReader = MySQLCMD.ExecuteReader

            If myReader.HasRows Then
                myReader.Read()
                Try
                    risco = myReader.Item("CA_Risco")
                Catch ex As Exception
                    risco = False
                    Exit Try
                End Try
            Else
                risco = False
            End If
            myReader.Close()
        Catch ex As Exception

        Finally

            _ConnString.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Follows the same pattern as GetRiscoArtigo for a specification code and returns AlertaRisco
    ''' and ImpedeRisco independently. A flag that fails to convert becomes False without affecting
    ''' the other. On a query error, both keep the caller's values.
    ''' </summary>
    Private Sub GetRiscoCadernoEncargos(CadernoEncargos As String, ByRef AlertaRisco As Boolean, ByRef ImpedeRisco As Boolean)

        Dim _ConnString As SqlClient.SqlConnection
        Dim myReader As SqlDataReader
        _ConnString = New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try

            _ConnString.Open()
            Dim MySQLCMD As New SqlCommand With {
                .Connection = _ConnString,
                .CommandText = "SELECT [strCodigo],[StrDescicao],[AlertaRisco],[ImpedeRisco] FROM [View_ListaCadernosEncargos_Risco]  where strCodigo = @CadernoEncargos"
            }
            MySQLCMD.Parameters.AddWithValue("@CadernoEncargos", CadernoEncargos)
            myReader = MySQLCMD.ExecuteReader

            If myReader.HasRows Then
                myReader.Read()
                Try
                    AlertaRisco = myReader.Item("AlertaRisco")
                Catch ex As Exception
                    AlertaRisco = False
                    Exit Try
                End Try
                Try
                    ImpedeRisco = myReader.Item("ImpedeRisco")
                Catch ex As Exception
                    ImpedeRisco = False
                    Exit Try
                End Try
            Else
                ImpedeRisco = False
                AlertaRisco = False
            End If
            myReader.Close()
        Catch ex As Exception

        Finally

            _ConnString.Close()

        End Try

    End Sub

    Private Sub BtnUp_Click(sender As Object, e As EventArgs) Handles BtnUp.Click
        ' The move is made by making the SSCC cell of the previous row the current cell. On the
        ' first row nothing happens.
        If DataGridViewConsumos.Rows.Count <> 0 Then
            If DataGridViewConsumos.CurrentRow.Index <> 0 Then
                DataGridViewConsumos.CurrentCell = DataGridViewConsumos.Rows(DataGridViewConsumos.CurrentRow.Index - 1).Cells("SSCC")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selection down one row by making the next row's SSCC cell current; nothing happens
    ''' on the last row. Any exception, for example when there is no current row, ends the handler
    ''' silently.
    ''' </summary>
    Private Sub BtnDown_Click(sender As Object, e As EventArgs) Handles BtnDown.Click
        Dim rowsCount As Integer = DataGridViewConsumos.Rows.Count
        Try
            If DataGridViewConsumos.CurrentRow.Index <> rowsCount - 1 Then
                DataGridViewConsumos.CurrentCell = DataGridViewConsumos.Rows(DataGridViewConsumos.CurrentRow.Index + 1).Cells("SSCC")
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected consumption line after a Yes/No confirmation, using the row's SSCC,
    ''' article and lot cells. Without a current row nothing happens.
    ''' </summary>
    Private Sub ButtonEliminaSSCC_Click(sender As Object, e As EventArgs) Handles BtnEliminaSSCC.Click
        Dim filtro As String = String.Empty
        Dim Artigo As String = String.Empty
        Dim Lote As String = String.Empty

        If DataGridViewConsumos.CurrentRow Is Nothing Then
            Exit Sub
        End If

        ' The SSCC cell value is used both in the confirmation text and as the key for the removal
        ' call.
        filtro = DataGridViewConsumos.CurrentRow.Cells("SSCC").Value
        Artigo = DataGridViewConsumos.CurrentRow.Cells("Artigo").Value
        Lote = DataGridViewConsumos.CurrentRow.Cells("Lote").Value

        If MsgBox("Deseja retirar o SSCC " & filtro & " da formula?" & vbCrLf & "Artigo: " & Artigo & vbCrLf & "O componente irá retornar ao recipiente de origem.", vbYesNo, "Be-Trace") = vbYes Then

            Dim strMensagem As String = ""
            Dim objSSCC As New Obj_RstDesenho
            Dim objSSCC2 As New obj_RstMovSSCC
            Dim fltQtd As Double = 0.0
            ' Sample mixes delete the formula line keyed by the id in LabelFormula.Tag, then
            ' reload formulas and consumptions. Production mixes remove the SSCC line using this
            ' mix's SSCC and the row's lot, reload production consumptions and recalculate the
            ' formula for the row's article.
            If BitAmostra = True Then
                objSSCC.EliminaLinhaFormula(CInt(LabelFormula.Tag), filtro, fltQtd, GlobalUtilizador, strMensagem)
                Call CarregaFormulas()
                Call CarregaConsumos()
            Else
                objSSCC2.EliminaSSCCLin(filtro, LabelSSCC.Text, Lote, GlobalUtilizador, fltQtd, strMensagem)
                Call CarregaConsumosProd()
                RecalculaFormula(Artigo)

            End If
            ' Scale and consumption totals are refreshed before any error text is shown, so they
            ' reflect whatever the removal call left in the database.
            LabelTotalBalanca.Text = FormatNumber(GetQtdTinta(LabelSSCC.Text), 4)
            LabelPesoDesperdicioMisturador.Text = FormatNumber(GetTotalConsumos(Converte_SSCC_String_Para_ID(LabelSSCC.Text)), 4)

            If strMensagem <> "" Then
                MsgBox(strMensagem, MsgBoxStyle.Critical, "Erro ao eliminar SSCC!")
            End If


        End If

    End Sub

#Region "Botões"


    ''' <summary>
    ''' Palette buttons each refuse to act until a bucket weight is chosen. They then tint the pad
    ''' with their own colour and write a fixed article code into TextBoxCodArtigo. Each code is 10
    ''' characters long, so ButtonAdicionar takes the article path with its risk and stock checks.
    ''' </summary>
    Private Sub BtnC1_Click(sender As Object, e As EventArgs) Handles BtnC1.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC1.BackColor
        TextBoxCodArtigo.Text = "MP.01.0038"


    End Sub
    Private Sub BtnC2_Click(sender As Object, e As EventArgs) Handles BtnC2.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC2.BackColor
        TextBoxCodArtigo.Text = "MP.01.0028"
    End Sub
    Private Sub BtnC3_Click(sender As Object, e As EventArgs) Handles BtnC3.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC3.BackColor
        TextBoxCodArtigo.Text = "MP.01.0019"
    End Sub
    Private Sub BtnC4_Click(sender As Object, e As EventArgs) Handles BtnC4.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC4.BackColor
        TextBoxCodArtigo.Text = "MP.01.0020"

    End Sub
    Private Sub BtnC5_Click(sender As Object, e As EventArgs) Handles BtnC5.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC5.BackColor
        TextBoxCodArtigo.Text = "MP.01.0033"

    End Sub
    Private Sub BtnC6_Click(sender As Object, e As EventArgs) Handles BtnC6.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC6.BackColor
        TextBoxCodArtigo.Text = "MP.01.0039"

    End Sub
    Private Sub BtnC7_Click(sender As Object, e As EventArgs) Handles BtnC7.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC7.BackColor
        TextBoxCodArtigo.Text = "MP.01.0035"

    End Sub
    Private Sub BtnC8_Click(sender As Object, e As EventArgs) Handles BtnC8.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        TableLayoutPanelPad.BackColor = BtnC8.BackColor
        TextBoxCodArtigo.Text = "MP.01.0042"

    End Sub
    Private Sub BtnC9_Click(sender As Object, e As EventArgs) Handles BtnC9.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnC9.BackColor
        TextBoxCodArtigo.Text = "MP.01.0024"
    End Sub

    ''' <summary>
    ''' The P buttons follow the same pattern with MP.02 codes.
    ''' </summary>
    Private Sub BtnP1_Click(sender As Object, e As EventArgs) Handles BtnP1.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP1.BackColor
        TextBoxCodArtigo.Text = "MP.02.9974"
    End Sub
    Private Sub BtnP2_Click(sender As Object, e As EventArgs) Handles BtnP2.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP2.BackColor
        TextBoxCodArtigo.Text = "MP.02.9979"

    End Sub
    Private Sub BtnP3_Click(sender As Object, e As EventArgs) Handles BtnP3.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP3.BackColor
        TextBoxCodArtigo.Text = "MP.02.9982"

    End Sub
    Private Sub BtnP4_Click(sender As Object, e As EventArgs) Handles BtnP4.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP4.BackColor
        TextBoxCodArtigo.Text = "MP.02.9983"

    End Sub
    Private Sub BtnP5_Click(sender As Object, e As EventArgs) Handles BtnP5.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP5.BackColor
        TextBoxCodArtigo.Text = "MP.02.9976"

    End Sub
    Private Sub BtnP6_Click(sender As Object, e As EventArgs) Handles BtnP6.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP6.BackColor
        TextBoxCodArtigo.Text = "MP.02.9973"

    End Sub
    Private Sub BtnP7_Click(sender As Object, e As EventArgs) Handles BtnP7.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP7.BackColor
        TextBoxCodArtigo.Text = "MP.02.9977"

    End Sub
    Private Sub BtnP8_Click(sender As Object, e As EventArgs) Handles BtnP8.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP8.BackColor
        TextBoxCodArtigo.Text = "MP.02.9972"

    End Sub
    Private Sub BtnP9_Click(sender As Object, e As EventArgs) Handles BtnP9.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnP9.BackColor
        TextBoxCodArtigo.Text = "MP.02.9988"

    End Sub

    ''' <summary>
    ''' The single E button follows the same pattern with an MP.03 code.
    ''' </summary>
    Private Sub BtnE1_Click(sender As Object, e As EventArgs) Handles BtnE1.Click
        If CDbl(LabelRstPesoBalde.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnE1.BackColor
        TextBoxCodArtigo.Text = "MP.03.0035"

    End Sub


#End Region



End Class

' Adds a component, identified by its SSCC, to the paint formula of the current drawing layer, and
' handles the planned-quantity panel and the consumption grid. Adding a component first reads the
' SSCC's stock row and checks quantity and lot expiry; an expired lot raises an email and an alert
' record if the user continues. It then creates the formula header when the layer has none,
' shortens the formula validity if needed, adds the SSCC line and the formula line, and updates
' the ink total. Form labels carry shared state in their Text and Tag (formula id, SSCC id and
' code, layer id). Each object call reports errors through DestSSCC, which counts as a failure
' when it is non-empty.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Imports BETRACEDLL.ModG3

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' QtdUtilizada is the amount taken from the given SSCC. Every failure shows a message and
    ''' exits, so later steps run only when every earlier one succeeded. Only a failed
    ''' NovaFormulaLin or EditaReceitaCamada undoes earlier work.
    ''' </summary>
    Private Sub AdicionaArtigoAmostraBySSCC(SSCC As String, QtdUtilizada As Double)
        Dim CodArtigo As String
        Dim DescArtigo As String
        Dim QtdActual As Double
        Dim Lote As String
        Dim Validade As Integer
        Dim ObsArtigo As String
        Dim TotalBalanca As Double
        Dim ret As String
        Dim ObjDesenho As Obj_RstDesenho
        Dim ObjMovSSCC As obj_RstMovSSCC
        Dim ObjMovLotes As obj_RstMovLotes
        Dim validadeLote As Date
        Dim DestSSCC As String
        Dim ObsFormula As String
        Dim CountFormulas As Integer
        Dim ArtigoInterno As String
        Dim Desig As String
        Dim ValidadeInt As String
        Dim NovaData As Date
        Dim CursorCN As SqlConnection = New SqlConnection(conexao)
        Dim CmdSQL As SqlCommand
        Dim read As SqlDataReader
        Dim SQL As String

        CodArtigo = ""
        DescArtigo = ""
        QtdActual = 0
        Lote = ""
        Validade = 0
        ObsArtigo = ""
        ' The running scale total is read from the label text by implicit conversion. QtdUtilizada
        ' is added to it after the quantity check, and it is written back to the label only once
        ' every database step has succeeded.
        TotalBalanca = LabelTotalBalanca.Text

        Try
            CursorCN.Open()
            ' Several rows may match, ordered by warehouse transfer date, but only the first one
            ' is read below.
            SQL = "SELECT [strIA_00_SSCC],[strArtigoCodigo],[strArtigoDescricao],[fltQtdActual],[strIA_10_Lote],[CA_Validade],[StrObsArtigo] " _
                & "FROM [View_ListaSSCCEmStockTMP_VA] " _
                & "WHERE [strCodArmazem] = @Armazem " _
                & "AND [strIA_00_SSCC] = @SSCC " _
                & "ORDER BY [dtmDataTransArm]"
            CmdSQL = New SqlCommand() With {.Connection = CursorCN, .CommandText = SQL}
            CmdSQL.Parameters.AddWithValue("@Armazem", Convert.ToString(ComboBoxArmazem.SelectedItem))
            ' A Nothing SSCC is sent as an empty string, so the query finds no rows instead of
            ' failing on a null parameter.
            CmdSQL.Parameters.AddWithValue("@SSCC", If(SSCC, ""))
            read = CmdSQL.ExecuteReader

            If read.HasRows Then
                read.Read()

                ' Each column is read in its own Try. A DBNull or a failed conversion leaves that
                ' variable at its initial value and the other columns are still read; only SSCC is
                ' explicitly reset to empty.
                Try
                    SSCC = read.Item("strIA_00_SSCC")
                Catch ex As Exception
                    SSCC = ""
                End Try

                Try
                    CodArtigo = read.Item("strArtigoCodigo")
                Catch ex As Exception

                End Try

                Try
                    DescArtigo = read.Item("strArtigoDescricao")
                Catch ex As Exception

                End Try

                Try
                    QtdActual = read.Item("fltQtdActual")
                Catch ex As Exception

                End Try

                Try
                    Lote = read.Item("strIA_10_Lote")
                Catch ex As Exception

                End Try

                Try
                    ' A validity of 0, or a value that cannot be read, becomes 365 days, so later
                    ' date arithmetic always has a positive default.
                    Validade = read.Item("CA_Validade")
                    If Validade = 0 Then
                        Validade = 365
                    End If
                Catch ex As Exception
                    Validade = 365
                End Try

                Try
                    ObsArtigo = read.Item("StrObsArtigo")
                Catch ex As Exception

                End Try
            Else
                ' No stock row for this warehouse and SSCC ends the method; the Finally block
                ' still closes the connection.
                MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazem.SelectedItem & "' para o Artigo '" & TextBoxCodArtigo.Text & "'!" & vbNewLine & "Por favor transfira stock primeiro!", MsgBoxStyle.OkOnly, "Be-Trace")
                read.Close()
                Exit Sub
            End If
            read.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        Finally
            CursorCN.Close()
        End Try

        ObjDesenho = New Obj_RstDesenho
        ObjMovSSCC = New obj_RstMovSSCC
        ObjMovLotes = New obj_RstMovLotes

        ' Using the whole SSCC is allowed. For example, with QtdActual 2.5, a QtdUtilizada of 2.5
        ' passes, but 3 is refused.
        If QtdActual < QtdUtilizada Then
            MsgBox("Erro quantidade SSCC." & vbNewLine _
                   & "Quantidade a adicionar maior do que a quantidade que se encontra no SSCC '" & SSCC & "'" & vbNewLine _
                   & "- Quantidade a adicionar: " & FormatNumber(QtdUtilizada, 4) & vbNewLine _
                   & "- Quantidade SSCC: " & FormatNumber(QtdActual, 4), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Be-Trace")
            Exit Sub
        Else
            TotalBalanca += QtdUtilizada
        End If

        NovaData = Date.Now

        'Obtem a data de validade atual do LOte
        validadeLote = NovaData.Date
        ' validadeLote starts at today's date. Only a date strictly before today counts as expired
        ' below, so a result left at today never triggers the expiry prompt.
        ObjMovLotes.ProcuraValidade(CodArtigo, Lote, validadeLote)

        'Verifica se o Lote está fora da validade
        If validadeLote < Date.Now.Date Then
            Dim ResultMsgLote As MsgBoxResult = MsgBox("Data de validade do SSCC " & SSCC & " expirou!" & vbNewLine _
                                                       & "Data de Validade: " & Format(validadeLote, "dd-MM-yyyy") & vbNewLine _
                                                       & "Deseja continuar?", MsgBoxStyle.YesNo, "Be-Trace")
            ' The SSCC is copied to the clipboard whatever the answer, as long as it is not empty.
            If SSCC <> "" Then
                My.Computer.Clipboard.SetText(SSCC)
            End If

            ' Continuing with an expired lot sends a mail to recipient group 5 and records an
            ' alert of type 2 with the same text. A send error comes back in ret and is shown, but
            ' it does not stop the addition. Answering No exits before anything is written.
            If ResultMsgLote = MsgBoxResult.Yes Then
                ret = String.Empty
                Obj_EnviaEmails.CarregaDadosEnvioMails()
                Obj_EnviaEmails.CarregaDestinatariosMail(5)
                Obj_EnviaEmails.EnviarMail(Mail_To, Mail_CC, Mail_BCC, "JC BeTrace - ALERTAS - TINTAS SSCC: " & SSCC, "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbNewLine _
                                           & "- Código Desenho: " & LabelCodDesenho.Text & vbNewLine _
                                           & "- SSCC: " & SSCC & vbNewLine _
                                           & "- Código Componente: " & CodArtigo & vbNewLine _
                                           & "- Descrição Componente: " & DescArtigo & vbNewLine _
                                           & "- Data Validade: " & Format(validadeLote, "dd-MM-yyyy") & vbNewLine _
                                           & "- Utilizador: " & GlobalUtilizador & vbNewLine _
                                           & "- Data: " & Date.Now, "BE TRACE - ALERTA", ret)
                If ret <> String.Empty Then MsgBox(ret, MsgBoxStyle.OkOnly)

                Dim ObjNewAlert As Obj_Alertas = New Obj_Alertas
                ObjNewAlert.InsertAlert(2, "JC BeTrace - ALERTAS - TINTAS SSCC: " & SSCC, "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbNewLine _
                                           & "- Código Desenho: " & LabelCodDesenho.Text & vbNewLine _
                                           & "- SSCC: " & SSCC & vbNewLine _
                                           & "- Código Componente: " & CodArtigo & vbNewLine _
                                           & "- Descrição Componente: " & DescArtigo & vbNewLine _
                                           & "- Data Validade: " & Format(validadeLote, "dd-MM-yyyy") & vbNewLine _
                                           & "- Utilizador: " & GlobalUtilizador & vbNewLine _
                                           & "- Data: " & Date.Now, 1, GlobalUtilizador, MacAddress, Tag)
            Else
                Exit Sub
            End If
        End If

        DestSSCC = ""
        ObsFormula = "Formula Criada para o Desenho: " & LabelCodDesenho.Text & vbNewLine _
                   & "- Versão: " & LabelVersao.Text & vbNewLine _
                   & "- Camada: " & LabelCamada.Text
        CountFormulas = GetCountFormulas(LabelCodDesenho.Text)
        ' The first character of the drawing code is dropped and a sequence number one above the
        ' existing formula count is appended. For example, drawing "D1234" with 2 formulas gives
        ' "T1234.3".
        ArtigoInterno = "T" & LabelCodDesenho.Text.Remove(0, 1) & "." & (CountFormulas + 1)
        Desig = "Tinta " & LabelCamada.Text & " para a criação do Desenho " & LabelCodDesenho.Text
        ' The internal lot is "L" followed by today's two-digit year, month and day, so every
        ' formula built on the same day shares it.
        ValidadeInt = "L" & Format(DateTime.Now, "yyMMdd")

        ' Atribui o valor de dias de validade para a fórmula (Data produção + dias de validade)
        Validade = GetDiasValidade(validadeLote, Validade)
        NovaData = Date.Now
        ' The formula expiry is now plus the day count from GetDiasValidade, keeping the current
        ' time of day. With 365 days it falls one year from now.
        Dim validadeForm As Date = NovaData.AddDays(Validade)

        'SE A FÓRMULA AINDA NÃO ESTÁ CRIADA, CRIA-A
        If LabelFormula.Tag = 0 Then
            ObjDesenho.NovaFormulaCab(LabelFormula.Tag, LabelCamada.Text, ObsFormula, "", GlobalUtilizador, LabelSSCC.Tag, LabelSSCC.Text, ArtigoInterno, Desig, 0, LabelRstPesoBalde.Text, ValidadeInt, Format(validadeForm, "yyMMdd"), "COR01", DestSSCC)
            LabelArtigo.Text = ArtigoInterno
            If DestSSCC <> "" Then
                MsgBox("Erro ao Criar Formula!" & vbNewLine & DestSSCC, MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            ' If linking the new formula to the layer fails, the header just created is deleted
            ' before exiting, so a retry starts again from a Tag of 0.
            ObjDesenho.EditaReceitaCamada(LabelCamada.Tag, LabelFormula.Tag, GlobalUtilizador, DestSSCC)
            If DestSSCC <> "" Then
                MsgBox("Erro ao Atribuir Fórmula à Camada" & vbNewLine & DestSSCC, MsgBoxStyle.OkOnly)
                ObjDesenho.EliminaFormula(LabelFormula.Tag, "")
                Exit Sub
            End If
        End If

        'ALTERA A DATA DE VALIDADE DA FORMULA
        Dim verValidadeForm As Date

        'Obtem a data de validade atual da formula
        ObjMovLotes.ProcuraValidadeSSCC(LabelSSCC.Text, verValidadeForm, ArtigoInterno, ValidadeInt)

        'Altera a data de validade apenas se for menor do que a actual
        If DateDiff(DateInterval.Day, validadeForm, verValidadeForm) > 0 Then
            ObjMovLotes.AlteraValidade(ValidadeInt, ArtigoInterno, validadeForm, "TINTAS: Alteração de fórmula", GlobalUtilizador, False, DestSSCC)
            If DestSSCC <> "" Then
                MsgBox("Erro ao Alterar Validade da Fórmula!" & vbNewLine & DestSSCC, MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If


        'ADICIONA LINHA COM SSCC À FÓRMULA (SE NÃO ADICIONADO AINDA)
        Dim verIDLinNumerico As Integer = 0
        ' verIDLinNumerico starts at 0 and is passed to NovoSSCCLin. The same variable is handed
        ' to EliminaLinha if the formula line fails.
        ObjMovSSCC.NovoSSCCLin(verIDLinNumerico, LabelSSCC.Tag, LabelSSCC.Text, 1, SSCC, QtdUtilizada, GlobalUtilizador, 1, DestSSCC)
        If DestSSCC <> "" Then
            MsgBox("Erro ao Criar Linha da Fórmula!" & vbNewLine & DestSSCC, MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        'ADICIONA ARTIGO À FÓRMULA
        Dim IDLin As Integer = 0
        ' The component type comes from characters 4 and 5 of the article code. For example,
        ' "ABC12XYZ" gives Left 5 "ABC12", then Right 2 "12".
        ObjDesenho.NovaFormulaLin(IDLin, LabelFormula.Tag, GetIdTpComp(Strings.Right(Strings.Left(CodArtigo, 5), 2)), CodArtigo, QtdUtilizada, GlobalUtilizador, ComboBoxArmazem.SelectedItem, SSCC, DestSSCC)
        If DestSSCC <> "" Then
            MsgBox("Erro ao Criar Linha da Formula!" & vbNewLine & DestSSCC, MsgBoxStyle.OkOnly)

            'Elimina a linha do SSCC na formula que não foi possível atualizar
            ObjDesenho.EliminaLinha(verIDLinNumerico, IDLin, GlobalUtilizador, DestSSCC)

            Exit Sub
        End If

        'ATUALIZA QUANTIDADE DE TINTA
        ObjDesenho.AlteraQtdTinta(LabelSSCC.Text, TotalBalanca, GlobalUtilizador, DestSSCC)
        If DestSSCC <> "" Then
            MsgBox("Erro ao Atualizar Quantidade!" & vbNewLine & DestSSCC, MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Only after every write has succeeded is the screen reset: the new total is shown, the
        ' article entry is cleared, the warehouse returns to ScrArmazem, and both grids are
        ' reloaded from the database.
        LabelTotalBalanca.Text = TotalBalanca
        LabelUltimaAdicao.Text = "0"
        TextBoxCodArtigo.Text = ""
        TableLayoutPanelPad.BackColor = Color.Transparent
        ComboBoxArmazem.SelectedItem = ScrArmazem
        CarregaFormulas()
        CarregaConsumos()
    End Sub

    ''' <summary>
    ''' The typed text is only parsed, to reject input that is not numeric; the text itself is then
    ''' reformatted to four decimals for display. The numeric pad only inserts commas, so parsing
    ''' relies on the current culture reading a comma as the decimal separator.
    ''' </summary>
    Private Sub ButtonValidaQtdPlaneada_Click(sender As Object, e As EventArgs) Handles ButtonValidaQtdPlaneada.Click
        Try
            Dim TestaQtd As Double = CDbl(TextBoxQtdPlaneada.Text)
        Catch ex As Exception
            MsgBox("Erro ao ler quantidade. Por favor, volte a inserir.", MsgBoxStyle.Critical, "Be-Trace")
            TextBoxQtdPlaneada.Text = ""
            Exit Sub
        End Try

        Label21.Visible = True
        LabelQtdPlaneada.Visible = True
        LabelQtdPlaneada.Text = FormatNumber(TextBoxQtdPlaneada.Text, 4)
        TextBoxQtdPlaneada.Text = ""
        PanelQtdPlaneada.SendToBack()
        PanelQtdPlaneada.Visible = False

        ' Formulas are reloaded after the planned quantity is shown, so the refreshed grid comes
        ' after the new label value.
        CarregaFormulas()
    End Sub

    ''' <summary>
    ''' Cancelling hides the planned-quantity label as well as the panel, and it does not reload
    ''' formulas.
    ''' </summary>
    Private Sub ButtonCancelaQtdPlaneada_Click(sender As Object, e As EventArgs) Handles ButtonCancelaQtdPlaneada.Click
        Label21.Visible = False
        LabelQtdPlaneada.Visible = False
        TextBoxQtdPlaneada.Text = ""
        PanelQtdPlaneada.SendToBack()
        PanelQtdPlaneada.Visible = False
    End Sub


    '############################################
    '#### EVENTOS dos botoes do numberpad
    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click   '#V# BOTAO PONTO
        ' At most one comma can be entered, which keeps the text parseable as a single decimal
        ' number.
        If Not TextBoxQtdPlaneada.Text.Contains(",") Then TextBoxQtdPlaneada.Text += ","
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click   '#V# BOTAO LIMPAR
        TextBoxQtdPlaneada.Text = ""
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click   '#V# BOTĂO 0
        ' Digits are appended to the end with no length limit; input is validated only when the
        ' planned quantity is confirmed.
        TextBoxQtdPlaneada.Text += "0"
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click   '#V# BOTĂO 1
        TextBoxQtdPlaneada.Text += "1"
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click   '#V# BOTĂO 2
        TextBoxQtdPlaneada.Text += "2"
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click   '#V# BOTĂO 3
        TextBoxQtdPlaneada.Text += "3"
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click   '#V# BOTĂO 4
        TextBoxQtdPlaneada.Text += "4"
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click   '#V# BOTĂO 5
        TextBoxQtdPlaneada.Text += "5"
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click   '#V# BOTĂO 6
        TextBoxQtdPlaneada.Text += "6"
    End Sub

    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click   '#V# BOTĂO 7
        TextBoxQtdPlaneada.Text += "7"
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click   '#V# BOTĂO 8
        TextBoxQtdPlaneada.Text += "8"
    End Sub

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click   '#V# BOTĂO 9
        TextBoxQtdPlaneada.Text += "9"
    End Sub

    ' ########################################

    Private Sub CarregaConsumosProd()

        ' The grid is cleared before connecting, so a failed query leaves it empty instead of
        ' showing stale rows.
        DataGridViewConsumos.Rows.Clear()

        Dim CursorCN As SqlConnection = New SqlConnection(conexao)
        Dim CmdSQL As SqlCommand
        Dim read As SqlDataReader
        Dim SQL As String

        Try
            CursorCN.Open()
            SQL = " SELECT [strM2004SSCCOrigem],[strM2004Lote],[strM2004CodArtigo],[fltM2004Quantidade],[strDescricao]" _
                & "FROM [View_ListaConsumosProducao] " _
                & "WHERE [strM2003SSCCCab] = @SSCCCab"
            CmdSQL = New SqlCommand() With {.Connection = CursorCN, .CommandText = SQL}
            CmdSQL.Parameters.AddWithValue("@SSCCCab", LabelSSCC.Text)
            read = CmdSQL.ExecuteReader

            If read.HasRows Then
                ' The outer loop walks every result set the reader returns; this single SELECT
                ' yields one.
                Do
                    While read.Read
                        Dim CodArtigo As String = ""
                        Dim Quantidade As Double = Nothing
                        Dim SscCOR As String = ""
                        Dim LoteOR As String = ""
                        Dim Desigantiga As String = ""

                        ' All five columns share one Try. A failure on one column leaves that
                        ' column and every later one at its default (Quantidade becomes 0), and
                        ' the row is still added with those values.
                        Try
                            CodArtigo = read.Item("strM2004CodArtigo")
                            Quantidade = read.Item("fltM2004Quantidade")
                            SscCOR = read.Item("strM2004SSCCOrigem")
                            LoteOR = read.Item("strM2004Lote")
                            Desigantiga = read.Item("strDescricao")
                        Catch ex As Exception

                        End Try

                        Try
                            DataGridViewConsumos.Rows.Add(CodArtigo, Desigantiga, SscCOR, Quantidade, LoteOR)
                        Catch ex As Exception
                        End Try
                    End While
                Loop While read.NextResult()
                ' The reader is closed only when rows were returned. The Finally block closes the
                ' connection in every case, including after an error message.
                read.Close()
            End If
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            CursorCN.Close()
        End Try
    End Sub

End Class

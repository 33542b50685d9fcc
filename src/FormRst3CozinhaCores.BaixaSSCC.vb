' Loads a pallet or bucket by its SSCC from the stock view into the form's labels, and moves it to
' warehouse COR01 when it sits elsewhere. That move posts a stock-transfer document through the
' Eticadata ERP and then records the new warehouse in M01_SSCC_Cab. The labels filled by
' CarregaSSCC feed the later steps. LabelQtdAtual is the base for the quantity-to-remove
' calculations in the TextBoxQtdNova handlers. LabelRstSSCC, LabelQtdARetirar and GroupBox7.Text
' decide which stock exit ButtonValidaBaixa_Click performs. The TC and TP buttons pick an article
' code for the test panel, but only once a bucket weight is shown.
Option Strict Off
Option Explicit On

Imports Eticadata.Generics
Imports Eticadata.BaseCode
Imports Eticadata.ERP
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports BETRACEDLL.Class_Artigoscs
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports BETRACEDLL.Class_BD_RST
Imports BETRACEDLL.Class_BaseDados
Imports BETRACEDLL.Class_Main
Imports BETRACEDLL.Class_Resources
Imports BETRACEDLL.Class_RstGlobais
Imports BETRACEDLL


Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "MATERIAIS   /   MATERIAIS NÃO PRODUTIVOS     -     SSCC - CARREGA"

    ''' <summary>
    ''' Runs in two stages. First it reads the SSCC typed in TextBoxSSCC and fills the labels and
    ''' panel, stopping early if the view has no row. Then, after the connection is closed, it posts
    ''' a transfer to COR01 if the loaded warehouse differs. The same connection object is reopened
    ''' for the SQL update.
    ''' </summary>
    Private Sub CarregaSSCC()


        ' Formatted into LabelRstDataValidade after ProcuraValidade has been called with it.
        Dim myDateVal As Date
        Dim vBitEliminado As Boolean = False
        Dim vSSCC As String = String.Empty


        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        ' This connection is used for the lookup and reopened later for the M01_SSCC_Cab update
        ' once the ERP transfer succeeds.
        Dim cn As New System.Data.SqlClient.SqlConnection(CStr(Class_RstGlobais.conexao))
        Dim dr As SqlDataReader


        Try

            'ESTADO CONEXÃO
            cn.Open()

            '-> PROGRESS BAR
            FormRst0Principal.ToolStripProgressBar1.Value = 20

            '---------------------------------------------------------------
            '  PROCURA NA BASE DE DADOS RST ART. APROVADO COM ESTE CODIGO
            '---------------------------------------------------------------

            Dim cmd As New SqlCommand("select strIA_00_SSCC,strArtigoCodigo,strIA_01_GTIN,strArtigoDescricao,strIA_10_Lote,fltQtdActual,fltPeso,dtmInicioProducao,strCodArmazem from [View_ListaSSCCEmStockMP]  where strIA_00_SSCC = @SSCC ", cn)
            ' The SSCC goes in as a parameter, so the text is matched exactly as typed, without
            ' being built into the SQL.
            cmd.Parameters.AddWithValue("@SSCC", TextBoxSSCC.Text)

            ' Reports progress at 20 and 30 around this call, reaches 100 on success and is reset
            ' to 0 on every exit path.
            dr = cmd.ExecuteReader

            '-> PROGRESS BAR
            FormRst0Principal.ToolStripProgressBar1.Value = 30

            'SE NÃO ENCONTRAR SSCC ESTADO ACABADO
            'SE ENCONTRAR SSCC CARREGADO NAS TEXTBOX E LABELS, ESTADO MATÉRIA PRIMA
            dr.Read()

            '-----------------------------------------------
            '  NÃO EXISTE SSCC ÓU NÃO TEM STOCK NESTE MOMENTO
            '-----------------------------------------------

            If Not dr.HasRows Then

                ' No row from the view means the SSCC is unknown or has no current stock. The tab
                ' is cleared, and Exit Sub still passes through Finally, which closes the
                ' connection and restores the cursor.
                MsgBox("Artigo não é Matéria Prima ou foi Eliminado.")

                '-> CORTA LEITURA E RETORNA
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                LimpaTabConsumos()
                Exit Sub

            End If

            '--------------------------
            '  CARREGA LABELS COM DADOS
            '--------------------------


            'SSCC 
            Try
                ' Each column is read in its own Try. A null or unreadable value leaves only that
                ' label unchanged, and the remaining fields still load.
                vSSCC = dr.Item("strIA_00_SSCC")
                LabelRstSSCC.Text = vSSCC
                ' "(00)" is the GS1 application identifier for an SSCC, so this label shows the
                ' code in human-readable barcode form.
                LabelRstCodBarSSCC.Text = "(00)" & vSSCC
            Catch ex As Exception

            End Try

            'CÓDIGO
            Try
                LabelRstCodArtigo.Text = dr.Item("strArtigoCodigo")
            Catch ex As Exception

            End Try

            'DESCRITIVO
            Try
                LabelRstDescritivo.Text = dr.Item("strArtigoDescricao")
            Catch ex As Exception

            End Try

            'QUANTIDADE
            Try
                ' LabelQtdAtual is the figure that TextChanged and Validating subtract the new
                ' quantity from. For example, 20 minus a typed 14,5 gives 5,5 in LabelQtdARetirar.
                LabelRstQtd.Text = dr.Item("fltQtdActual")
                LabelQtdAtual.Text = dr.Item("fltQtdActual")
            Catch ex As Exception

            End Try

            'QUANTIDADE
            Try
                LabelRstQtdBalde.Text = dr.Item("fltPeso")
                LabelQtdBalde.Text = dr.Item("fltPeso")
            Catch ex As Exception

            End Try

            'LOTE
            Try
                LabelRstLote.Text = dr.Item("strIA_10_Lote")
            Catch ex As Exception

            End Try

            Try
                ' Looks up the expiry from the article code and lot placed in the labels just
                ' above, so it must run after both are loaded.
                Dim MovLotes As New obj_RstMovLotes
                MovLotes.ProcuraValidade(LabelRstCodArtigo.Text, LabelRstLote.Text, myDateVal)
                LabelRstDataValidade.Text = Format(myDateVal, "dd-MM-yyyy")
            Catch ex As Exception

            End Try

            'ARMAZEM
            Try
                LabelRstArmazem.Text = dr.Item("strCodArmazem")
            Catch ex As Exception

            End Try

            'ELIMINADO
            Try
                vBitEliminado = dr.Item("bitEliminado")
            Catch ex As Exception

            End Try

            ' The warning label is shown or hidden on every load, so it never carries over from a
            ' previously scanned SSCC.
            If vBitEliminado = True Then

                LabelRstEliminado.Visible = True

            Else
                LabelRstEliminado.Visible = False

            End If

            '-> PAINEL COM DADOS POPULADOS VISIVEIS NO FORMULÁRIO ( aprovado)
            PanelRstEtiqueta.Visible = True


            '-> PROGRESS BAR
            FormRst0Principal.ToolStripProgressBar1.Value = 100

            ' Reached only on the full-success path. The Finally below closes the connection on
            ' all paths.
            dr.Close()

        Catch ex As Exception

            ' Any failure in the lookup shows the message, source and stack, then leaves the
            ' method. No transfer is attempted after an error.
            MsgBox("Erro: " & ex.Message & vbLf &
                         "Fonte:" & ex.Source & vbLf &
                         "Detalhe:" & ex.StackTrace)

            FormRst0Principal.ToolStripProgressBar1.Value = 0
            Exit Sub

        Finally

            ' Runs after the normal path and after both Exit Sub calls above, so the connection is
            ' closed before it is reopened at the transfer stage.
            cn.Close()
            Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try


        '-> PROGRESS BAR
        FormRst0Principal.ToolStripProgressBar1.Value = 0
        ' Rewrites the box with the SSCC as stored in the view, using the value read from the row.
        TextBoxSSCC.Text = vSSCC


        ' Everything below runs only for a successful load whose warehouse is not COR01. A bucket
        ' already in COR01 ends the method here.
        If LabelRstArmazem.Text <> "COR01" Then


            Dim myNumero As Integer

            MsgBox("Balde encontra-se no armazém '" & LabelRstArmazem.Text & "'. Vai ser transferido para o armazém 'COR01'.")

            Dim myStockMov As Eticadata.ERP.MovStock
            ' Creates a new ERP stock movement of document type TRFST in the global section. Its
            ' header number is kept for the success message.
            myStockMov = Class_RstGlobais.myEtiApp.Movimentos.MovStocks.GetNew("TRFST", Class_RstGlobais.secçao)

            ' The header source is the warehouse just read, while the single line below targets
            ' COR01.
            myStockMov.Cabecalho.ArmazemOrigem = LabelRstArmazem.Text
            myNumero = myStockMov.Cabecalho.Numero

            Dim myIndex As Integer
            ' Adds a line after the existing ones, then takes Count as the index of that new last
            ' line for the Altera calls.
            myStockMov.AddLin(myStockMov.Lines.Count + 1)
            myIndex = myStockMov.Lines.Count
            myStockMov.AlteraArmazem(myIndex, "COR01", True, True)
            ' Fills the line in order: article, then the full current quantity from LabelRstQtd,
            ' then the lot for that article. The whole bucket is transferred.
            myStockMov.AlteraArtigo(myIndex, LabelRstCodArtigo.Text, True, False, False, CType(0, Eticadata.ERP.EtiEnums.TpProcuraArtigo), False, False)
            myStockMov.AlteraQuantidade(myIndex, CDbl(LabelRstQtd.Text), False, False, False)
            myStockMov.AlteraLote(myIndex, LabelRstCodArtigo.Text, LabelRstLote.Text, False, False, False, False)

            'STOCK MOV VALIDO?
            If myStockMov.Lines.Count > 0 Then

                Try


                    'GRAVAÇÃO TRANSFERENCIA STOCK
                    If myStockMov.Validate(True) Then


                        ' After Update, an empty EtiErrorCode is the only condition that lets the
                        ' local M01_SSCC_Cab row be changed.
                        Class_RstGlobais.myEtiApp.Movimentos.MovStocks.Update(myStockMov, False, True)

                        If String.IsNullOrEmpty(myStockMov.EtiErrorCode) Then

                            ' Reopens the connection closed in the earlier Finally, to record the
                            ' new warehouse, transfer time and user against this SSCC.
                            Try

                                '-> ESTADO CONEXÃO
                                cn.Open()

                                Dim cmd2 As New SqlCommand

                                'ACTUALIZA STOCK
                                cmd2.Connection = cn

                                Dim cmd2Query As String =
                                "UPDATE [M01_SSCC_Cab] SET strCodArmazem = 'COR01',dtmDataTransArm = GETDATE(), strUserTransArm = @Utilizador" _
                                & " WHERE strIA_00_SSCC = @SSCC"
                                cmd2.CommandText = cmd2Query
                                ' If(...) replaces Nothing with an empty string, so each parameter
                                ' always carries a value when the command executes.
                                cmd2.Parameters.AddWithValue("@Utilizador", If(BETRACEDLL.Class_RstGlobais.GlobalUtilizador, String.Empty))
                                cmd2.Parameters.AddWithValue("@SSCC", If(vSSCC, String.Empty))
                                ' A failure here is shown and the connection closed. Execution
                                ' then continues to the success message, because the ERP document
                                ' has already been saved.
                                cmd2.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("Erro: " & ex.Message & vbLf &
                                        "Fonte:" & ex.Source & vbLf &
                                        "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                            Finally
                                cn.Close()
                            End Try


                        Else

                            ' An ERP error after Update resets the progress bar and leaves the
                            ' method. The success message and LabelRstArmazem update are skipped.
                            MsgBox("Erro no documento de tranferência de stock: " & myStockMov.EtiErrorDescription,
                                       MsgBoxStyle.Critical, "Eticadata")

                            '-> PROGRESS BAR
                            FormRst0Principal.ToolStripProgressBar1.Value = 0

                            Exit Sub

                        End If


                    Else

                        ' Validation failure exits without saving. LabelRstArmazem keeps the
                        ' original warehouse.
                        MsgBox("Erro no documento de tranferência de stock: " & myStockMov.EtiErrorDescription,
                                   MsgBoxStyle.Critical, "Eticadata")

                        Exit Sub

                    End If

                Catch ex As Exception
                    ' Any exception in the ERP calls tells the operator to do the transfer in the
                    ' transfers module instead, then exits.
                    MsgBox("Erro no documento de tranferência de stock: " & ex.Message & vbLf &
                       "Fonte:" & ex.Source & vbLf &
                       "Detalhe:" & ex.StackTrace & vbNewLine & "Por favor faça a transferência no módulo das transferências.", MsgBoxStyle.Critical, "Eticadata")
                    Exit Sub
                End Try


                ' myNumero was read from the header when the document was created.
                MsgBox("Stock Transferido com Sucesso!" & vbNewLine & "Documento Número: " & myNumero)

                ' Keeps the label in step with the database, so later steps on this form see the
                ' bucket as being in COR01.
                LabelRstArmazem.Text = "COR01"


            End If

        End If

    End Sub



    ' ------------------------------------
    '  BOTÃO VALIDA BAIXA - MP / MNP
    ' ----------------------------------

    Private Sub ButtonValidaBaixa_Click(sender As Object, e As EventArgs) Handles ButtonValidaBaixa.Click

        ' Performs the stock exit selected by GroupBox7.Text for the SSCC loaded in LabelRstSSCC.
        ' Whatever the outcome, it then resets the operation panel and the consumption tab.
        Dim vMotivo As String = String.Empty
        Dim MovSSCC As New obj_RstMovSSCC


        'SE NÃO TIVER SSCC Á LEITURA, NÃO EXECUTA O PROCEDIMENTO
        If TextBoxSSCC.Text = "" Then
            ' Without an SSCC nothing has been loaded, so the handler stops before any quantity
            ' parsing.
            MsgBox("Selecione o SSCC!", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxSSCC.Focus()
            Exit Sub
        End If


        If TextBoxQtdNova.Text = "" Then

            ' An empty box becomes "0" so CDec below can parse it. When Teclado is on and
            ' BitBalanca is off, this assignment also runs TextChanged. That recomputes
            ' LabelQtdARetirar as the current quantity minus 0, so a current 12,5 gives 12,5.
            TextBoxQtdNova.Text = "0"

        End If

        Dim FltQtdNova As Decimal = CDec(TextBoxQtdNova.Text)
        ' LabelQtdARetirar is current minus new, as computed by the TextBoxQtdNova handlers. For
        ' example, a current 20 with a new 14 gives 6.
        Dim FltQtdRetida As Decimal = CDec(LabelQtdARetirar.Text)
        Dim vMsgErro As String = String.Empty


        ' Uses the SSCC shown in the loaded labels rather than the input box, so the exit applies
        ' to the bucket whose data is displayed.
        Dim vSSCC As String = LabelRstSSCC.Text

        '----------------------------------------------------------
        '  SAIDA DE STOCK / BAIXA TODA A QUNATIDADE DO MATERIAL
        '----------------------------------------------------------
        If GroupBox7.Text = "Desperdicio" Then

            vMotivo = "Desperdício em balde." & vbNewLine &
                      "SSCC: " & vSSCC
            ' The waste branch calls SaidaStock with 0 as its quantity argument and no zero check.
            ' Unlike the other branches, it ignores the typed quantity.
            MovSSCC.SaidaStock(vSSCC, 0, vMotivo, vMsgErro)


            '---------------------------
            '  QUEBRA / VARIAÇÃO PESO
            ' --------------------------
        ElseIf GroupBox7.Text = "Consumo" Then

            ' This is a numeric comparison with 0, so a computed "0,0" (for example 5,0 − 5, since
            ' Decimal keeps the scale) is also refused.
            If FltQtdRetida <> 0 Then

                vMotivo = "Saida de Stock por consumo em produção." & vbNewLine &
                          "SSCC: " & vSSCC

                ' Consumption also passes 0 to SaidaStock. The bucket is returned to the kitchen
                ' only if this call leaves vMsgErro empty.
                MovSSCC.SaidaStock(vSSCC, 0, vMotivo, vMsgErro)

                If vMsgErro <> "" Then
                    MsgBox(vMsgErro, MsgBoxStyle.Critical, "Be Trace")
                    ' Cleared after display so the common error check further down does not show
                    ' the same message twice.
                    vMsgErro = ""
                Else

                    'ACTUALIZA SSCC NA COZINHNA
                    MovSSCC.RetornaBaldeParaCozinha(vSSCC, 0, "COR01", Class_RstGlobais.GlobalUtilizador, vMsgErro)


                    'EMAIL COM ERRO
                    If vMsgErro <> "" Then

                        '  CODIGO ENVIO EMAIL
                        ' _____________________________
                        Dim vMsgErroEmail As String = String.Empty

                        ' Called before the recipient and message are set, in the same order the
                        ' EnviarMail call below relies on.
                        Call Obj_EnviaEmails.CarregaDadosEnvioMails()
                        ' This overwrites the shared global Mail_To. Any later code that reads
                        ' Mail_To will see this value.
                        Class_RstGlobais.Mail_To = "alertas@exemplo.example"
                        Dim Assunto As String = "XPTO BeTrace - ALERTAS" & " - " & "ERRO RETORNO BALDE DE TINTA" & ": "
                        Dim Msg As String = "ALERTA : Erro ao retornar balde tinta à cozinha de cores" & vbNewLine _
                                        & "- SSCC: " & vSSCC & vbNewLine _
                                        & "- Quantidade: " & 0 & vbNewLine & vbNewLine _
                                        & vMsgErro
                        ' Send errors come back in vMsgErroEmail, which is not shown. The original
                        ' vMsgErro stays set and is displayed to the user further down.
                        Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, _
                                                   Class_RstGlobais.Mail_CC, _
                                                   Class_RstGlobais.Mail_BCC, _
                                                   Assunto, _
                                                   Msg, _
                                                   "BE TRACE - ALERTA", _
                                                   vMsgErroEmail)

                    End If

                End If

            Else

                MsgBox("Não pode retirar 0Kg à quantidade.")

            End If

        ElseIf GroupBox7.Text = "Quebra" Then

            If FltQtdRetida <> 0 Then

                vMotivo = "Quebra em armazém." & vbNewLine &
                          "SSCC: " & vSSCC

                ' Breakage is the only branch that passes the typed new quantity (FltQtdNova) to
                ' SaidaStock instead of 0.
                MovSSCC.SaidaStock(vSSCC, FltQtdNova, vMotivo, vMsgErro)

            Else

                MsgBox("Não pode retirar 0Kg à quantidade.")

            End If

        End If


        '-> ANALISE ERROS VARIAÇÃO PESO
        If vMsgErro <> String.Empty Then
            ' Shows any error left by SaidaStock in the waste or breakage branches. In
            ' consumption, it shows an error from the kitchen return.
            MsgBox(vMsgErro, MsgBoxStyle.Exclamation, "Be-Trace")
        End If


        '--------------------
        '  LIMPA OPERAÇÕES
        '  -------------------

        GroupBox7.Text = ""
        ' Reached after every branch, and when GroupBox7.Text matches none of the three modes. The
        ' panel is closed even when the exit failed.
        GroupBox7.Enabled = False
        GroupBox7.BackColor = SystemColors.Control
        BitConsProducao = False
        LimpaTabConsumos()

    End Sub


    '-----------------
    '  CANCELA BAIXA
    '-----------------
    Private Sub ButtonCancelaBaixa_Click(sender As Object, e As EventArgs) Handles ButtonCancelaBaixa.Click

        '------------------
        '  LIMPA OPERAÇÃO
        '------------------
        GroupBox7.Text = ""
        ' Uses the same reset sequence as the end of ButtonValidaBaixa_Click, so cancelling leaves
        ' the form in the same state as a finished exit.
        GroupBox7.Enabled = False
        GroupBox7.BackColor = SystemColors.Control
        BitConsProducao = False
        LimpaTabConsumos()

    End Sub


    '------------------------
    '  EVENTO TEXT CHANGED
    ' -----------------------

    Private Sub TextBoxQtdNova_TextChanged(sender As Object, e As EventArgs) Handles TextBoxQtdNova.TextChanged

        ' SE TECLADO VIRTUAL TIVER PREMIDO DÁ PERMISSÃO AO TEXCHANGED
        ' _____________________________________________________________

        'EVITA IGUAALDADE DA CONTAGEM NOS DOIS EVENTOS
        If (BitBalanca = True) Then Exit Sub


        ' The label is recalculated on every keystroke only while the global Teclado flag is on.
        ' Otherwise the new figure is applied in Validating. When BitBalanca is set, the text and
        ' the label are left as they are.
        If BETRACEDLL.Class_RstGlobais.Teclado Then

            If TextBoxQtdNova.Text = "" Then
                ' An empty box means nothing to remove yet, so the label shows 0 rather than a
                ' parse error.
                LabelQtdARetirar.Text = "0"
                Exit Sub
            End If

            Try

                '---------------------------------------------------
                '   PREVINE VIRGULA EM SITIO INDICADO, CONVERTE TEXTO
                ' ---------------------------------------------------
                Dim vTextoTemp As String = String.Empty

                ' Typing "." first turns the box into "0,", so a following 5 gives "0,5". Any
                ' other dot is turned into a comma, and the text is then checked as a
                ' comma-decimal number.
                If TextBoxQtdNova.Text.StartsWith(".") Then

                    vTextoTemp = "0,"

                Else
                    vTextoTemp = TextBoxQtdNova.Text.Replace(".", ",")

                End If

                '--------------------------------------
                '   CONVERTE VALOR PARA VERIFICAR DECIMAL
                ' --------------------------------------
                Dim vTest As Decimal = CDec((vTextoTemp))

                '-----------------------------------
                '  RESUME TEXTBOX INICIO NO VIRGULA
                '----------------------------------
                TextBoxQtdNova.Text = vTextoTemp
                ' Assigning Text re-raises TextChanged once. The rewritten text has no dots, so
                ' that second pass leaves it unchanged. The caret is moved to the end, because the
                ' assignment resets it, and the next key is appended.
                TextBoxQtdNova.SelectionStart = TextBoxQtdNova.Text.Length

            Catch ex As Exception
                ' On a parse failure the box is emptied. That runs TextChanged again and takes the
                ' empty-text path, setting the label to 0.
                MsgBox("Erro ao ler quantidade, por favor digite de novo", MsgBoxStyle.Critical, "Be-Trace")
                TextBoxQtdNova.Text = ""
                LabelQtdARetirar.Text = "0"
            End Try

            '------------------------
            '  CALCULO ACTUALIZADO
            '------------------------
            Try
                ' Example: a current 20 with "14,5" typed gives 5,5. If either text does not
                ' parse, the label falls back to 0.
                LabelQtdARetirar.Text = CDec(LabelQtdAtual.Text) - CDec(TextBoxQtdNova.Text)
            Catch ex As Exception
                LabelQtdARetirar.Text = "0"
            End Try

        End If

    End Sub

    '-------------------------------------
    '  EVENTO VALIDATE DA TEXTBOX NOVO KG
    '------------------------------------
    Private Sub TextBoxQtdNova_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxQtdNova.Validating

        '---------------------------------------------------
        '   PREVINE VIRGULA EM SITIO INDICADO, CONVERTE TEXTO
        ' ---------------------------------------------------
        Dim vTextoTemp As String = TextBoxQtdNova.Text.Replace(".", ",")


        Try
            ' Uses the same dot-to-comma conversion as TextChanged, without the leading-dot rule.
            Dim vTest As Decimal = CDec((vTextoTemp))
        Catch ex As Exception
            MsgBox("Erro ao ler quantidade, por favor digite de novo.", MsgBoxStyle.Critical, "Be-Trace")
            TextBoxQtdNova.Text = ""
            LabelQtdARetirar.Text = "0"
            ' The event is not cancelled, so focus still leaves the box after an invalid entry is
            ' cleared.
            Exit Sub
        End Try


        ' Writes back the comma form, so ButtonValidaBaixa_Click's CDec reads the same text that
        ' was checked here.
        TextBoxQtdNova.Text = vTextoTemp

        ' TOTAL RESTANTE ACTUALIZADO
        ' ___________________________
        LabelQtdARetirar.Text = (CDec(LabelQtdAtual.Text) - CDec(TextBoxQtdNova.Text))

    End Sub

    ' --------------------------------------------
    '  EVENTO CLICK - APENAS PARA DEZINIFECTAR O EVENTO TEXT CHANGED
    ' ----------------------------------------------------------------
    Private Sub TextBoxQtdNova_Click(sender As Object, e As EventArgs) Handles TextBoxQtdNova.Click

        If BETRACEDLL.Class_RstGlobais.Teclado Then


        End If


    End Sub


    '----------------------------------------------------
    '  EVENTO MOUSE CLICK - LIMPA TEXTBOX NOVO STOCK
    ' ---------------------------------------------------
    Private Sub TextBoxSSCC_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxSSCC.MouseClick
        ' Clearing on click means a new scan or typed code starts from an empty box instead of
        ' being appended to the previous SSCC.
        TextBoxSSCC.Text = ""
    End Sub

    Private Sub BtnTC1_Click(sender As Object, e As EventArgs) Handles BtnTC1.Click
        ' With Option Strict Off, the label text is converted to a number for this comparison. A
        ' zero weight blocks the choice. Otherwise the button's colour is copied to the test panel
        ' and its article code is placed in TextBoxCodArtigoTeste.
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC1.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0038"
        End If
    End Sub

    Private Sub BtnTC2_Click(sender As Object, e As EventArgs) Handles BtnTC2.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC2.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0028"
        End If
    End Sub

    Private Sub BtnTC3_Click(sender As Object, e As EventArgs) Handles BtnTC3.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC3.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0019"
        End If
    End Sub

    Private Sub BtnTC4_Click(sender As Object, e As EventArgs) Handles BtnTC4.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC4.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0020"
        End If
    End Sub

    Private Sub BtnTC5_Click(sender As Object, e As EventArgs) Handles BtnTC5.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC5.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0033"
        End If
    End Sub

    Private Sub BtnTC6_Click(sender As Object, e As EventArgs) Handles BtnTC6.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC6.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0039"
        End If
    End Sub

    Private Sub BtnTC7_Click(sender As Object, e As EventArgs) Handles BtnTC7.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC7.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0035"
        End If
    End Sub

    Private Sub BtnTC8_Click(sender As Object, e As EventArgs) Handles BtnTC8.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC8.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0042"
        End If
    End Sub

    Private Sub BtnTC9_Click(sender As Object, e As EventArgs) Handles BtnTC9.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTC9.BackColor
            TextBoxCodArtigoTeste.Text = "MP.01.0024"
        End If
    End Sub

    ''' <summary>
    ''' Works like the TC buttons, using the same weight check, panel colouring and article code
    ''' fill, but with its own code.
    ''' </summary>
    Private Sub BtnTP1_Click(sender As Object, e As EventArgs) Handles BtnTP1.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP1.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9974"
        End If
    End Sub

    Private Sub BtnTP2_Click(sender As Object, e As EventArgs) Handles BtnTP2.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP2.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9981"
        End If
    End Sub

    Private Sub BtnTP3_Click(sender As Object, e As EventArgs) Handles BtnTP3.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP3.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9982"
        End If
    End Sub

    Private Sub BtnTP4_Click(sender As Object, e As EventArgs) Handles BtnTP4.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP4.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9983"
        End If
    End Sub

    Private Sub BtnTP5_Click(sender As Object, e As EventArgs) Handles BtnTP5.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP5.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9976"
        End If
    End Sub

    Private Sub BtnTP6_Click(sender As Object, e As EventArgs) Handles BtnTP6.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP6.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9973"
        End If
    End Sub

    Private Sub BtnTP7_Click(sender As Object, e As EventArgs) Handles BtnTP7.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP7.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9977"
        End If
    End Sub

    Private Sub BtnTP8_Click(sender As Object, e As EventArgs) Handles BtnTP8.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP8.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9972"
        End If
    End Sub

    Private Sub BtnTP9_Click(sender As Object, e As EventArgs) Handles BtnTP9.Click
        If LabelPesoBaldeTeste.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
        Else
            TableLayoutPadPanelTeste.BackColor = BtnTP9.BackColor
            TextBoxCodArtigoTeste.Text = "MP.02.9988"
        End If
    End Sub


#End Region


End Class

' Runs the stamping exit station, where an operator enters an SSCC by keyboard, scanner or the
' on-screen keypad, loads that lot's production data and records its entry into the oven. Two
' machine slots, each with a machine box and a user box, feed two display panels. carregaSSCC
' reads the lot from the database into the form-level fields, matching the machine code's last two
' characters against either slot. ActualizaVariaveisForm then copies those fields onto the labels.
' A lot not yet in production can be started through insereProd, which reloads it afterwards,
' while EntraEstufaSSCC records the oven entry both at the end of a successful load and from
' Button2.
Imports System.Data.SqlClient
Public Class Form2EstampagemSaida
    ''' <summary>
    ''' Holds the SSCC as read from the view's "sscc" column, not the typed text. It is emptied when
    ''' the lot matches neither machine and by LimpaVariaveisSSCC, and ActualizaVariaveisForm writes
    ''' it back into TextBoxSSCC.
    ''' </summary>
    Dim SSCC As String = String.Empty
    ''' <summary>
    ''' Fields without the "2" suffix belong to the machine 1 (left) panel, and those with it to the
    ''' machine 2 (right) panel; carregaSSCC fills only the set whose machine matched.
    ''' </summary>
    Dim CodArtigo As String = String.Empty
    Dim CodArtigo2 As String = String.Empty
    Dim DescArtigo As String = String.Empty
    Dim DescArtigo2 As String = String.Empty
    Dim Lote As String = String.Empty
    Dim Tamanho As String = String.Empty
    ''' <summary>
    ''' Quantity shown in TextBoxQtd. It is taken from fltQtdActual, or from the QtdInicial column
    ''' when fltQtdActual is zero.
    ''' </summary>
    Dim QtdInicial As Integer = 0
    Dim EtdEstampada As Integer = 0
    ''' <summary>
    ''' The default "Desenho" is what getImageLocation receives for a panel until a lot has loaded a
    ''' design code into it.
    ''' </summary>
    Dim CodDesenho1 As String = "Desenho"
    Dim CodDesenho2 As String = "Desenho"
    Dim Peca As String = String.Empty
    Dim Peca2 As String = String.Empty
    Dim Carro1 As Integer
    Dim Carro2 As Integer
    Dim Maquina1 As String = String.Empty
    Dim Maquina2 As String = String.Empty
    ''' <summary>
    ''' User code of whichever slot matched the loaded lot. Only carregaSSCC sets it; Button2
    ''' requires it and EntraEstufaSSCC sends it with the oven entry.
    ''' </summary>
    Dim utilizadorMaquinaCodigo As String = String.Empty

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keypad digit 1. While LabelLote is empty (no lot loaded) digits go to the SSCC box,
    ''' otherwise to the quantity box. Empty text, or text that compares numerically equal to zero,
    ''' is replaced rather than appended to, so "00" followed by 1 gives "1" and "12" followed by 1
    ''' gives "121".
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 1
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 1
                Else
                    TextBoxSSCC.Text &= 1
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 1
            Else

                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 1
                Else
                    TextBoxQtd.Text &= 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 2, with the same routing and zero handling as Button24.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 2
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 2
                Else
                    TextBoxSSCC.Text &= 2
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 2
            Else

                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 2
                Else
                    TextBoxQtd.Text &= 2
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 3, with the same routing as Button24.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 3
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 3
                Else
                    TextBoxSSCC.Text &= 3
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 3
            Else

                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 3
                Else
                    TextBoxQtd.Text &= 3
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 4. Button21 to Button23 give 4 to 6 and Button18 to Button20 give 7 to 9, all
    ''' following Button24's pattern.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 4
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 4
                Else
                    TextBoxSSCC.Text &= 4
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 4
            Else

                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 4
                Else
                    TextBoxQtd.Text &= 4
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 5, with the same routing as Button24.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 5
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 5
                Else
                    TextBoxSSCC.Text &= 5
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 5
            Else

                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 5
                Else
                    TextBoxQtd.Text &= 5
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 6, with the same routing as Button24.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 6
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 6
                Else
                    TextBoxSSCC.Text &= 6
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 6
            Else

                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 6
                Else
                    TextBoxQtd.Text &= 6
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 7, with the same routing as Button24.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 7
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 7
                Else
                    TextBoxSSCC.Text &= 7
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 7
            Else
                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 7
                Else
                    TextBoxQtd.Text &= 7
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 8, with the same routing as Button24.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 8
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 8
                Else
                    TextBoxSSCC.Text &= 8
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 8
            Else
                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 8
                Else
                    TextBoxQtd.Text &= 8
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 9, with the same routing as Button24.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If LabelLote.Text = "" Then
            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 9
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 9
                Else
                    TextBoxSSCC.Text &= 9
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 9
            Else
                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 9
                Else
                    TextBoxQtd.Text &= 9
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The SSCC box is emptied, but the quantity box is set to "0" rather than left empty, so the
    ''' numeric comparisons the other keys make on it still succeed.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        'Limpar 
        If LabelLote.Text = "" Then
            TextBoxSSCC.Text = ""
        Else
            TextBoxQtd.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' A zero typed into an empty or zero-valued box leaves a single "0", so leading zeros never
    ''' build up; after "5" it appends, giving "50".
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        'O Zero
        If LabelLote.Text = "" Then

            If TextBoxSSCC.Text = "" Then
                TextBoxSSCC.Text = 0
            Else
                If TextBoxSSCC.Text = 0 Then
                    TextBoxSSCC.Text = 0
                Else
                    TextBoxSSCC.Text &= 0
                End If
            End If
        Else
            If TextBoxQtd.Text = "" Then
                TextBoxQtd.Text = 0
            Else
                If TextBoxQtd.Text = 0 Then
                    TextBoxQtd.Text = 0
                Else
                    TextBoxQtd.Text &= 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the last character of whichever box the keypad currently targets, so "123" becomes
    ''' "12" and "1" becomes empty. A value equal to zero is left as it is, and any exception raised
    ''' by the numeric comparison is swallowed, leaving the box unchanged.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        'Backspace
        If LabelLote.Text = "" Then
            Dim outputString As String = TextBoxSSCC.Text
            Try

                If outputString = 0 Then
                Else
                    If outputString = "" Then
                        TextBoxSSCC.Text = 0
                        outputString = 0
                    Else
                        TextBoxSSCC.Text = Microsoft.VisualBasic.Left(outputString, outputString.Length - 1)
                    End If

                End If
            Catch ex As Exception

            End Try
        Else
            Dim outputString As String = TextBoxQtd.Text
            Try

                If outputString = 0 Then
                Else
                    If outputString = "" Then
                        TextBoxQtd.Text = 0
                        outputString = 0
                    Else
                        TextBoxQtd.Text = Microsoft.VisualBasic.Left(outputString, outputString.Length - 1)
                    End If

                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Enter normalises what was typed or scanned into a full SSCC. Reads of 18 or more characters
    ''' are treated as complete barcodes, and reads of up to 9 characters are treated as a serial
    ''' that needs padding and a prefix. The green confirmation at the end runs on every Enter,
    ''' including lengths 10 to 17, which load nothing.
    ''' </summary>
    Private Sub TextBoxSSCC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxSSCC.KeyDown
        Dim SSCCFinal As String = ""
        If e.KeyCode = Keys.Enter Then

            ' A read that already starts with "3" plus the country code, or with the country code
            ' alone, is kept whole. Otherwise the prefix is searched for inside the read, and
            ' whatever came before it is dropped. If neither prefix is found, SSCCFinal stays
            ' empty and that empty value is what carregaSSCC receives.
            If Len(TextBoxSSCC.Text) >= 18 Then
                SSCCFinal = ""
                'ver se exite leitura completa 
                If Strings.Left(TextBoxSSCC.Text, 4) = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN Then
                    SSCCFinal = TextBoxSSCC.Text

                ElseIf Strings.Left(TextBoxSSCC.Text, 3) = BETRACEDLL.Class_RstGlobais.CodPaisEAN Then
                    SSCCFinal = TextBoxSSCC.Text
                Else
                    'Inverso
                    Dim LeiturasubString(2) As String

                    If Strings.Left(TextBoxSSCC.Text.Contains("3" + BETRACEDLL.Class_RstGlobais.CodPaisEAN), 8) Then
                        ' Split with a limit of 2 cuts at the first occurrence of the prefix, so
                        ' element 1 is everything after it and the prefix is then put back in
                        ' front. For example, "XY" + prefix + "123" becomes prefix + "123".
                        LeiturasubString = Split(TextBoxSSCC.Text, "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)
                        SSCCFinal = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & LeiturasubString(1)

                    ElseIf Strings.Left(TextBoxSSCC.Text.Contains(BETRACEDLL.Class_RstGlobais.CodPaisEAN), 7) Then
                        LeiturasubString = Split(TextBoxSSCC.Text, BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)
                        SSCCFinal = BETRACEDLL.Class_RstGlobais.CodPaisEAN & LeiturasubString(1)
                    End If
                End If

                ' carregaSSCC must run first, because it fills the fields that
                ' ActualizaVariaveisForm copies to the labels. The box is then cleared,
                ' overwriting the SSCC that ActualizaVariaveisForm just wrote into it.
                carregaSSCC(SSCCFinal)

                ActualizaVariaveisForm()

                TextBoxSSCC.Text = ""
                TextBoxSSCC.Focus()
            ElseIf Len(TextBoxSSCC.Text) <= 9 Then

                ' Pads the serial to 10 digits and prefixes "3", the country code and the
                ' registration code. For example, "123" has length 3, so Z is 7, giving
                ' "0000000123" before the prefix.
                SSCCFinal = TextBoxSSCC.Text
                Dim NumCaracteres As Integer = Len(SSCCFinal)
                Dim Z As Integer = 10 - NumCaracteres
                For i As Integer = 1 To Z
                    SSCCFinal = 0 & SSCCFinal
                Next
                SSCCFinal = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & BETRACEDLL.Class_RstGlobais.CodRegCodipor & SSCCFinal

                ' Here the box is cleared before loading, so ActualizaVariaveisForm afterwards
                ' shows the SSCC that carregaSSCC found.
                TextBoxSSCC.Text = ""
                carregaSSCC(SSCCFinal)

                ActualizaVariaveisForm()
                TextBoxSSCC.Focus()

            End If

            ' Visual confirmation of a read. TimerOK switches it back off on its first tick.
            GroupBox2.BackColor = Color.LightGreen
            TimerOK.Enabled = True
            LabelLotePicado.Visible = True

        End If
    End Sub


    ''' <summary>
    ''' Starts production for an SSCC that the view does not list as in production. It finds the
    ''' machine, picks the user of the slot showing that machine, runs the production checks, then
    ''' calls InicioProducaoSSCC. Finally it either reloads the SSCC or sends an alert.
    ''' </summary>
    Private Sub insereProd(ByVal ssccLido As String)
        Dim m_CartaoExistente As Boolean
        Dim m_SSCCespecial As Boolean

        Dim m_conexaoBD As SqlConnection = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim m_comandoBD As SqlCommand = New SqlCommand
        Dim m_Leitor As SqlDataReader
        Dim m_Maquina As String = String.Empty
        Dim m_Utilizador As String = String.Empty
        m_conexaoBD.Open()
        Dim StrSql As String = String.Empty
        Dim m_IdMovimento As Integer = 0

        Dim m_contaMaq As Integer = 0
        Try

            m_comandoBD.Connection = m_conexaoBD
            ' Every row of every result set is read, and each row overwrites m_Maquina while
            ' m_contaMaq counts them. With exactly one row, that row's machine is used directly.
            m_comandoBD.CommandText = "SELECT StrCodMaquina FROM View_DesenhosEmProducao_SSCC WHERE strIA_00_SSCC = @sscc "
            m_comandoBD.Parameters.AddWithValue("@sscc", If(ssccLido, String.Empty))
            m_Leitor = m_comandoBD.ExecuteReader()

            Do
                While m_Leitor.Read()
                    Try
                        m_Maquina = m_Leitor("StrCodMaquina")
                        m_contaMaq = m_contaMaq + 1
                    Catch ex As Exception

                    End Try
                End While
            Loop While m_Leitor.NextResult()

            m_Leitor.Close()
        Catch ex As Exception
            MsgBox("O Lote não se encontra em produção! Verifique se foi iniciada a estampagem.")
            Exit Sub
        Finally
            m_conexaoBD.Close()
            m_Leitor = Nothing
            m_comandoBD = Nothing
            m_conexaoBD = Nothing
        End Try


        ' With no rows or several rows, the operator chooses the machine in a dialog, and only the
        ' last two characters of the chosen description are kept; a description ending in "07"
        ' yields "07".
        If m_contaMaq <> 1 Then
            Dim FormExc As New FormRst3MaquinasEstampagem
            FormExc.ShowDialog()
            m_Maquina = Microsoft.VisualBasic.Right(FormExc.DescMaquina, 2)
        End If

        ' The user of whichever slot's machine box ends in the same two characters starts the
        ' production. If neither slot shows that machine, the start is refused and the machine is
        ' named in the message.
        If m_Maquina = Microsoft.VisualBasic.Right(TextBoxMaq1.Text, 2) Then
            m_Utilizador = TextBoxUser1.Text
        ElseIf m_Maquina = Microsoft.VisualBasic.Right(TextBoxMaq2.Text, 2) Then
            m_Utilizador = TextBoxUser2.Text
        Else
            MsgBox("O Artigo encontra-se em produção na máquina " & m_Maquina & ".")
            Exit Sub
        End If

        Dim m_InOut As Boolean = False
        Dim m_DesenhoActual As String = String.Empty
        Dim MsgAviso As String = ""

        Dim Movimento As New Obj_RstMovProducao
        ' Each call fills its ByRef output; all of them run before any result is looked at. The
        ' flags are then tested in a fixed order: not in production, deleted, already started,
        ' then no production movement id for the machine.
        Movimento.ConsultaDesenhoEmProducao(m_Maquina, m_DesenhoActual, m_InOut, MsgAviso)
        Movimento.VerificaDesenhoSSCC(m_DesenhoActual, ssccLido, m_InOut)
        Movimento.VerificaSSCCEliminado(ssccLido, m_SSCCespecial)
        Movimento.VerificaSSCCInicioEstampagem(ssccLido, m_CartaoExistente)
        Movimento.VerificaIdMovimentoMaq(m_Maquina, m_IdMovimento)
        If m_InOut = False Then
            MsgBox("O Lote não se encontra em produção! Verifique se foi iniciada a estampagem.")
            Exit Sub
        Else
            If m_SSCCespecial Then
                MsgBox("SSCC eliminado, impossivel continuar.")
                Exit Sub
            Else

                If m_CartaoExistente = True Then
                    MsgBox("SSCC já se encontra em produção, impossivel continuar.")
                    Exit Sub
                Else
                    'iniciaProd
                    If m_IdMovimento = 0 Then
                        MsgBox("Erro ao carregar movimento de produção da máquina, por favor verifique se já iniciou produção na máquina.")
                        Exit Sub
                    Else

                        Movimento.InicioProducaoSSCC(m_Maquina, m_DesenhoActual, ssccLido, m_Utilizador, "Estampagem", m_IdMovimento, MsgAviso)

                    End If

                    ' With no warning, the SSCC is loaded again, and a successful load then goes
                    ' on to the oven entry. With a warning, an alert with profile 4 is mailed
                    ' instead and the SSCC is not reloaded.
                    If MsgAviso = "" Then
                        carregaSSCC(ssccLido)
                    Else
                        EnviaMail(4, "OBVATO BeTrace - ALERTAS - SSCC '" & ssccLido & "' INICIADO EM ESTUFA", "ALERTA : O SSCC " & ssccLido & " iniciou produção no módulo de estampagem." & vbCrLf & "- SSCC: " & ssccLido & vbCrLf & "- Máquina: " & m_Maquina & vbCrLf & "- Desenho: " & m_DesenhoActual & vbCrLf & "- Utilizador: " & m_Utilizador)

                    End If
                End If

            End If
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads mail settings and the recipients for the profile into the global Mail_To, Mail_CC and
    ''' Mail_BCC, then sends. It logs the alert as type 1 for profile 4 or type 2 for profile 5, and
    ''' logs nothing for other profiles. Any send error is shown only after the logging.
    ''' </summary>
    Private Sub EnviaMail(ByVal Perfil As Integer, ByVal Assunto As String, ByVal Corpo As String)
        Dim MsgErro As String = String.Empty
        Obj_EnviaEmails.CarregaDadosEnvioMails()
        Obj_EnviaEmails.CarregaDestinatariosMail(Perfil)
        Obj_EnviaEmails.EnviarMail(BETRACEDLL.Class_RstGlobais.Mail_To, BETRACEDLL.Class_RstGlobais.Mail_CC, BETRACEDLL.Class_RstGlobais.Mail_BCC, Assunto, Corpo, "BE TRACE - ALERTA", MsgErro)
        Dim Alerta As New Obj_Alertas
        If Perfil = 4 Then
            Alerta.InsertAlert(1, Assunto, Corpo, 1, BETRACEDLL.Class_RstGlobais.GlobalUtilizador, BETRACEDLL.Class_RstGlobais.MacAddress, Me.Tag)
        ElseIf Perfil = 5 Then
            Alerta.InsertAlert(2, Assunto, Corpo, 1, BETRACEDLL.Class_RstGlobais.GlobalUtilizador, BETRACEDLL.Class_RstGlobais.MacAddress, Me.Tag)
        End If
        If MsgErro <> String.Empty Then
            MsgBox(MsgErro)
        End If
    End Sub

    ''' <summary>
    ''' Loads one SSCC from View_ListaSSCCEmProducao into the form fields. A row without a readable
    ''' sscc or start date is treated as not in production, and the operator is offered insereProd.
    ''' A lot whose machine matches one of the slots fills that slot's fields, then the lot,
    ''' quantity and size, and the oven entry is recorded at once.
    ''' </summary>
    Private Sub carregaSSCC(ByVal SSCCaCarregar As String)
        Dim L_Maquina As String = String.Empty
        Dim m_conexaoBD As SqlConnection = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        m_conexaoBD.Open()
        Dim SQLquestion As String = String.Empty

        Try
            Dim m_comandoBD As SqlCommand = New SqlCommand("select * from View_ListaSSCCEmProducao where sscc = @sscc ", m_conexaoBD)
            m_comandoBD.Parameters.AddWithValue("@sscc", If(SSCCaCarregar, String.Empty))
            Dim m_declaracaoSQL As SqlDataReader

            m_declaracaoSQL = m_comandoBD.ExecuteReader()
            ' The result of Read is not tested. When no row matches, the column reads below throw,
            ' and their catches mark the lot as not in production.
            m_declaracaoSQL.Read()

            Dim Forminicia As Boolean = True

            Try

                SSCC = m_declaracaoSQL("sscc")
            Catch ex As Exception
                Forminicia = False
            End Try

            Try
                ' The converted date is not used afterwards; the conversion only proves that a
                ' start date exists, and a null or missing date marks the lot as not in
                ' production.
                Dim dataInicioProducao As DateTime = CDate(m_declaracaoSQL("dtmInicioProducao"))
            Catch ex As Exception
                Forminicia = False
            End Try

            If Forminicia = False Then

                ' Only Yes starts production; No and Cancel both just clear the SSCC box. Because
                ' insereProd can call carregaSSCC again, a lot that is still not in production
                ' prompts once more.
                If MsgBox("O Lote não se encontra em produção! Deseja iniciar a produção?", vbYesNoCancel, "Be-Trace") = MsgBoxResult.Yes Then
                    insereProd(SSCCaCarregar)
                    Exit Sub
                Else
                    TextBoxSSCC.Text = ""
                    Exit Sub
                End If

            End If


            ' If CodMaquina cannot be read, L_Maquina stays empty, and Right of an empty string is
            ' empty, so it matches a machine box that is also empty.
            Try
                L_Maquina = m_declaracaoSQL("CodMaquina")
            Catch ex As Exception

            End Try

            ' Only the last two characters are compared, so a code ending in "12" matches any
            ' machine description ending in "12". Machine 1 is tested first.
            If Strings.Right(L_Maquina, 2) = Microsoft.VisualBasic.Right(TextBoxMaq1.Text, 2) Then
                Try
                    CodArtigo = m_declaracaoSQL("ArtigoCodigo")
                Catch ex As Exception
                End Try
                Try
                    DescArtigo = m_declaracaoSQL("ArtigoDescricao")

                Catch ex As Exception
                End Try
                Try
                    Peca = m_declaracaoSQL("Peca")
                Catch ex As Exception
                End Try
                Try
                    CodDesenho1 = CStr(m_declaracaoSQL("CodDesenho"))
                Catch ex As Exception
                End Try

                ' User codes longer than 4 characters are rejected and the load stops before the
                ' oven entry. utilizadorMaquinaCodigo is left empty, which Button2 refuses.
                If TextBoxUser1.Text.Length > 4 Then
                    utilizadorMaquinaCodigo = ""
                    TextBoxUser1.Text = ""
                    MsgBox("Utilizador inválido. Por favor selecione um utilizador correto.", , "Be-Trace")
                    Exit Sub
                Else
                    utilizadorMaquinaCodigo = TextBoxUser1.Text
                End If
            ElseIf Strings.Right(L_Maquina, 2) = Microsoft.VisualBasic.Right(TextBoxMaq2.Text, 2) Then
                Try
                    CodArtigo2 = m_declaracaoSQL("ArtigoCodigo")
                Catch ex As Exception
                End Try
                Try
                    DescArtigo2 = m_declaracaoSQL("ArtigoDescricao")
                Catch ex As Exception
                End Try
                Try
                    Peca2 = m_declaracaoSQL("Peca")
                Catch ex As Exception
                End Try
                Try
                    CodDesenho2 = CStr(m_declaracaoSQL("CodDesenho"))
                Catch ex As Exception
                End Try

                If TextBoxUser2.Text.Length > 4 Then
                    utilizadorMaquinaCodigo = ""
                    TextBoxUser2.Text = ""
                    MsgBox("Utilizador inválido. Por favor selecione um utilizador correto.", , "Be-Trace")
                    Exit Sub
                Else
                    utilizadorMaquinaCodigo = TextBoxUser2.Text
                End If
            Else
                ' The lot belongs to neither selected machine, so nothing is loaded and no oven
                ' entry is made. Its code is dropped, so Button2 cannot enter it either.
                MsgBox("O Lote nao corresponde a Maquina de Estampar seleccionada.")
                SSCC = ""
                Exit Sub
            End If

            Try
                Lote = m_declaracaoSQL("Lote")
            Catch ex As Exception
                Lote = ""
            End Try

            ' This read has no Try of its own, so a missing or null fltQtdActual goes to the outer
            ' handler and its load-failure message. For example, with fltQtdActual 0 and
            ' QtdInicial 500 the quantity is 500, and with fltQtdActual 320 it is 320.
            If m_declaracaoSQL("fltQtdActual") = 0 Then
                Try
                    QtdInicial = m_declaracaoSQL("QtdInicial")
                Catch ex As Exception
                    QtdInicial = 0
                End Try
            Else
                Try
                    QtdInicial = m_declaracaoSQL("fltQtdActual")
                Catch ex As Exception
                    QtdInicial = 0
                End Try
            End If

            Try
                Tamanho = m_declaracaoSQL("Tamanho")

            Catch ex As Exception
                Tamanho = ""
            End Try

            ' The reader and connection are released before EntraEstufaSSCC does its own database
            ' work. Finally closes the connection again, which SqlConnection allows on an already
            ' closed connection.
            m_declaracaoSQL.Close()
            m_conexaoBD.Close()
            ' The SSCC from the view is passed, not the typed text, so the oven entry happens as
            ' soon as a load succeeds.
            EntraEstufaSSCC(SSCC)


        Catch ex As Exception
            ' Lot and size are reset so stale values are not shown. With LabelLote then empty, the
            ' keypad goes back to editing the SSCC.
            MsgBox("Nao foi possivel carregar o SSCC!")
            Lote = ""
            Tamanho = ""
        Finally
            m_conexaoBD.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the form fields of both panels onto the labels, the quantity box, the SSCC box and
    ''' the design images. Filling LabelLote here is what switches the keypad to editing the
    ''' quantity. It is called on Load, so before any read the images use the default design code.
    ''' </summary>
    Private Sub ActualizaVariaveisForm()

        LabelCodArtigo.Text = CodArtigo
        LabelCodDesenho.Text = CodDesenho1
        LabelDescArtigo.Text = DescArtigo
        LabelLote.Text = Lote
        LabelPeca2.Text = Peca2
        LabelCodArtigo2.Text = CodArtigo2
        LabelCodDesenho2.Text = CodDesenho2
        LabelDescArtigo2.Text = DescArtigo2
        LabelPeca.Text = Peca
        LabelTamanho.Text = Tamanho
        ' Assigning the Integer relies on implicit conversion to text, so 0 shows as "0".
        TextBoxQtd.Text = QtdInicial
        PictureBox1.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(CodDesenho1)
        PictureBox2.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(CodDesenho2)
        TextBoxSSCC.Text = SSCC
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox1.Visible = True
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        PictureBox2.Visible = True
    End Sub

    ''' <summary>
    ''' Clears only the left panel's controls. CodArtigo, DescArtigo, Peca and CodDesenho1 keep
    ''' their values, so the next ActualizaVariaveisForm shows them again unless a load replaced
    ''' them.
    ''' </summary>
    Private Sub LimpaEsquerda()
        LabelCodArtigo.Text = ""
        LabelCodDesenho.Text = ""
        LabelPeca.Text = ""
        LabelDescArtigo.Text = ""
        PictureBox1.Image = PictureBox1.InitialImage
    End Sub

    ''' <summary>
    ''' Clears only the right panel's controls; the machine 2 fields are kept, in the same way as in
    ''' LimpaEsquerda.
    ''' </summary>
    Private Sub LimpaDireita()
        LabelPeca2.Text = ""
        LabelCodArtigo2.Text = ""
        LabelCodDesenho2.Text = ""
        LabelDescArtigo2.Text = ""
        PictureBox2.Image = PictureBox2.InitialImage
    End Sub

    ''' <summary>
    ''' Only the SSCC and quantity are reset. Article, design and lot fields of both slots survive,
    ''' and utilizadorMaquinaCodigo stays set for the next entry.
    ''' </summary>
    Private Sub LimpaVariaveisSSCC()
        SSCC = ""
        QtdInicial = 0
    End Sub

    ''' <summary>
    ''' Maximises the window and shows the initial field values, including default images for both
    ''' panels.
    ''' </summary>
    Private Sub Form2EstampagemSaida_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        ActualizaVariaveisForm()

    End Sub


    ''' <summary>
    ''' Manual oven entry for the SSCC in the box. It needs a user code that a successful load set,
    ''' of at most 4 characters, and a quantity that is not empty or numerically zero ("00" counts
    ''' as zero). The typed quantity only gates the call, because EntraEstufaSSCC records the
    ''' quantity it reads itself.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If TextBoxSSCC.Text = "" Then
            MsgBox("Por Favor, digite o SSCC Primeiro", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If utilizadorMaquinaCodigo = "" Then
            MsgBox("Por Favor, digite o utilizador", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If utilizadorMaquinaCodigo.Length() > 4 Then
                MsgBox("Utilizador inválido, por favor insira novamente.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        If TextBoxQtd.Text = "" OrElse TextBoxQtd.Text = 0 Then
            MsgBox("Por favor, insira a quantidade.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        EntraEstufaSSCC(TextBoxSSCC.Text)


        ' After the entry, the SSCC and quantity are cleared and the panels redrawn. Resetting
        ' LabelLote sends the keypad back to the SSCC box.
        LimpaVariaveisSSCC()
        ActualizaVariaveisForm()
        TextBoxSSCC.Focus()
        TextBoxQtd.Text = 0
        LabelLote.Text = ""
        LabelTamanho.Text = ""
    End Sub

    ''' <summary>
    ''' Records an SSCC's oven entry. The lot must have a start of stamping and must not be deleted,
    ''' and either failure stops with a message. An earlier SSCC that still lacks its oven entry
    ''' only produces a warning, and the entry still goes ahead. The quantity from
    ''' VerificaQtdRececionada is the one recorded and then shown in the quantity box.
    ''' </summary>
    Private Sub EntraEstufaSSCC(ByVal ssccEnt As String)

        Dim obj As New Obj_RstMovProducao
        Dim msg As String = ""
        Dim FluxoInicioEstampagem As Boolean = False
        obj.VerificaSSCCInicioEstampagem(ssccEnt, FluxoInicioEstampagem)
        Dim m_SSCCEliminado As Boolean
        obj.VerificaSSCCEliminado(ssccEnt, m_SSCCEliminado)
        Dim Qtd As Integer
        obj.VerificaQtdRececionada(ssccEnt, Qtd)
        If FluxoInicioEstampagem = False Then
            MsgBox("O Lote não tem inicio de estampagem!")
            Exit Sub
        Else
            If m_SSCCEliminado = True Then
                MsgBox("O Lote foi Eliminado!")
                Exit Sub
            End If
        End If

        Dim SSCCFaltaEntEstufa As String = String.Empty
        obj.VerificaSSCCEsquecidoEntradaEstufa(ssccEnt, msg, SSCCFaltaEntEstufa)
        ' An empty result or the same SSCC means nothing earlier is missing; any other SSCC is
        ' named in a warning only.
        If (SSCCFaltaEntEstufa = ssccEnt) Or (SSCCFaltaEntEstufa = "") Then
        Else
            MsgBox("O SSCC '" & SSCCFaltaEntEstufa & "' deveria ter dado entrada na Estufa antes do SSCC '" & ssccEnt & "'." & vbCrLf & "Por favor, verifique se já deu entrada na Estufa do SSCC: " & SSCCFaltaEntEstufa)
        End If


        ' msg is the same variable that was passed to the earlier check, so whatever it holds
        ' after this call is shown.
        obj.EntEstufaSSCC(ssccEnt, Qtd, utilizadorMaquinaCodigo, msg)
        If msg <> "" Then
            MsgBox(msg)
        End If
        TextBoxQtd.Text = Qtd
        LabelLote.Text = ""
        LabelTamanho.Text = ""
    End Sub

    ''' <summary>
    ''' Clicking the SSCC box starts a fresh entry: the quantity goes to "0" and emptying LabelLote
    ''' routes the keypad back to the SSCC.
    ''' </summary>
    Private Sub TextBoxSSCC_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxSSCC.MouseClick
        TextBoxSSCC.Text = ""
        TextBoxQtd.Text = 0
        LabelLote.Text = ""
        LabelTamanho.Text = ""
    End Sub

    ''' <summary>
    ''' Machine 1 is chosen through a dialog, and the left panel is cleared so it does not show data
    ''' from the previous machine.
    ''' </summary>
    Private Sub TextBoxMaq1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxMaq1.MouseClick

        Dim FormExc As New FormRst3MaquinasEstampagem
        FormExc.ShowDialog()
        TextBoxMaq1.Text = FormExc.DescMaquina
        LimpaEsquerda()
        TextBoxSSCC.Focus()
    End Sub

    ''' <summary>
    ''' Machine 2 is chosen through the same dialog, and the right panel is cleared.
    ''' </summary>
    Private Sub TextBoxMaq2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxMaq2.MouseClick


        Dim FormExc As New FormRst3MaquinasEstampagem
        FormExc.ShowDialog()
        TextBoxMaq2.Text = FormExc.DescMaquina
        LimpaDireita()
        TextBoxSSCC.Focus()
    End Sub
    ''' <summary>
    ''' The user code is replaced only when the keypad dialog reports a valid entry; cancelling
    ''' keeps the previous code.
    ''' </summary>
    Private Sub TextBoxUser1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxUser1.MouseClick


        Dim FormExc As New FormRst3TecladoUser
        FormExc.LabelPergunta.Text = "Introduza o código de utilizador"
        FormExc.ShowDialog()
        If FormExc.valid Then
            TextBoxUser1.Text = FormExc.user
        End If
        TextBoxSSCC.Focus()
    End Sub

    ''' <summary>
    ''' Same dialog for the machine 2 user, replacing the code only on a valid entry.
    ''' </summary>
    Private Sub TextBoxUser2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxUser2.MouseClick


        Dim FormExc As New FormRst3TecladoUser
        FormExc.LabelPergunta.Text = "Introduza o código de utilizador"
        FormExc.ShowDialog()
        If FormExc.valid Then
            TextBoxUser2.Text = FormExc.user
        End If
        TextBoxSSCC.Focus()
    End Sub

    ''' <summary>
    ''' Loads the SSCC on button press, with the same normalisation as Enter. Short codes of up to
    ''' 10 characters are accepted here, and a code of exactly 10 gets no padding. Full reads are
    ''' not cleared from the box, and there is no green confirmation.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBoxSSCC.Text = "" Then
            TextBoxSSCC.Focus()
        Else
            If Len(TextBoxSSCC.Text) >= 18 Then
                Dim SSCCFinal As String = ""
                'ver se exite leitura completa 
                If Strings.Left(TextBoxSSCC.Text, 4) = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN Then
                    SSCCFinal = TextBoxSSCC.Text

                ElseIf Strings.Left(TextBoxSSCC.Text, 3) = BETRACEDLL.Class_RstGlobais.CodPaisEAN Then
                    SSCCFinal = TextBoxSSCC.Text
                Else
                    'Inverso
                    Dim LeiturasubString(2) As String

                    If Strings.Left(TextBoxSSCC.Text.Contains("3" + BETRACEDLL.Class_RstGlobais.CodPaisEAN), 8) Then
                        LeiturasubString = Split(TextBoxSSCC.Text, "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)
                        SSCCFinal = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & LeiturasubString(1)

                    ElseIf Strings.Left(TextBoxSSCC.Text.Contains(BETRACEDLL.Class_RstGlobais.CodPaisEAN), 7) Then
                        LeiturasubString = Split(TextBoxSSCC.Text, BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)
                        SSCCFinal = BETRACEDLL.Class_RstGlobais.CodPaisEAN & LeiturasubString(1)
                    End If
                End If
                carregaSSCC(SSCCFinal)
                ActualizaVariaveisForm()
            ElseIf Len(TextBoxSSCC.Text) <= 10 Then
                ' For example, "4567" has length 4, so Z is 6, giving "0000004567" before the "3",
                ' country and registration prefixes.
                Dim Novocodigo As String = TextBoxSSCC.Text
                Dim NumCaracteres As Integer = Len(Novocodigo)
                Dim Z As Integer = 10 - NumCaracteres
                For i As Integer = 1 To Z
                    Novocodigo = 0 & Novocodigo
                Next
                Novocodigo = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & BETRACEDLL.Class_RstGlobais.CodRegCodipor & Novocodigo
                TextBoxSSCC.Text = ""
                carregaSSCC(Novocodigo)


                ActualizaVariaveisForm()
                TextBoxSSCC.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A machine description that ValidaMaq rejects is cleared when focus leaves the box.
    ''' </summary>
    Private Sub TextBoxMaq1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaq1.Leave

        Dim x As New Obj_RstMovProducao
        If x.ValidaMaq(TextBoxMaq1.Text) = False Then
            TextBoxMaq1.Text = ""
        End If
    End Sub

    Private Sub TextBoxMaq2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMaq2.Leave

        Dim x As New Obj_RstMovProducao
        If x.ValidaMaq(TextBoxMaq2.Text) = False Then
            TextBoxMaq2.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' A user code that ValidaUtilizador rejects is cleared. utilizadorMaquinaCodigo only changes
    ''' on the next load.
    ''' </summary>
    Private Sub TextBoxUser1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxUser1.Leave

        Dim x As New Obj_RstMovProducao
        If x.ValidaUtilizador(TextBoxUser1.Text) = False Then
            TextBoxUser1.Text = ""
        End If
    End Sub

    Private Sub TextBoxUser2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxUser2.Leave

        Dim x As New Obj_RstMovProducao
        If x.ValidaUtilizador(TextBoxUser2.Text) = False Then
            TextBoxUser2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Acts as a one-shot delay: the first tick restores the panel colour, hides the confirmation
    ''' label and stops the timer.
    ''' </summary>
    Private Sub TimerOK_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOK.Tick
        GroupBox2.BackColor = Color.AliceBlue
        LabelLotePicado.Visible = False
        TimerOK.Enabled = False
    End Sub

End Class

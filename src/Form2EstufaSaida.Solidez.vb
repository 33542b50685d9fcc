' Drives three parts of this form: the cart counters, the non-conforming quantity entry and the
' colour-fastness (solidez) tests. Button1_Click turns a scan into a full SSCC and loads it. The
' NC dialog then adjusts that SSCC's quantities and calls ActualizaLotesCarros, which re-reads lot
' and piece totals for three carts through CarregaLotesCarro. For fastness tests, Button11_Click
' or Button12_Click picks a side and finds or starts a test, and CarregaTpSolidezCab fills its
' header. Button2_Click or Button3_Click choose the print type for a new test, Button7_Click
' validates and saves, and Button8_Click cancels. LabelRstCodArtigo.Tag records the side, the two
' button Tags hold test ids, and LabelEstampado and LabelIdade steer the checks and panels.
Imports System.Data.SqlClient

Partial Public Class Form2EstufaSaida
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes three carts: the first OK cart, the non-conforming cart and the second OK cart,
    ''' whose numbers are read from the button captions. Each block has its own Try, so a failure in
    ''' one block leaves that cart's labels unchanged without stopping the others. A failure can be
    ''' a non-numeric caption or label, or a database error. The labels' current values go in ByRef
    ''' and are written back, so when the query fails the labels keep their old text.
    ''' </summary>
    Private Sub ActualizaLotesCarros()
        Try
            Dim carro As Integer
            carro = ButtonCarroOk1.Text
            Dim QtdLotes As Integer
            Dim QtdPecas As Integer
            Dim PecasNC As Integer
            Dim QtdLotesTxt As System.Windows.Forms.Label = LabelCarro1QtdLotes
            Dim QtdPecasTxt As System.Windows.Forms.Label = LabelCarro1QtdPecas
            QtdLotes = QtdLotesTxt.Text
            QtdPecas = QtdPecasTxt.Text
            ' The literal 0 for PecasNC is passed through a temporary, so the NC total that
            ' CarregaLotesCarro reads is discarded for the OK carts.
            CarregaLotesCarro(carro, QtdLotes, QtdPecas, 0)
            QtdPecasTxt.Text = QtdPecas
            QtdLotesTxt.Text = QtdLotes
        Catch ex As Exception

        End Try


        Try
            Dim carroNC As Integer
            carroNC = ButtonCarroNC.Text
            Dim QtdLotesNC As Integer
            Dim QtdPecasNC As Integer
            Dim QtdPecasNCTot As Integer
            Dim QtdLotesTxtNC As System.Windows.Forms.Label = LabelCarroNCQtdLotes
            Dim QtdPecasNcTxt As System.Windows.Forms.Label = LabelCarroNCQtdPecasOk
            Dim QtdPecasNcTotTxt As System.Windows.Forms.Label = LabelCarroNCQtdPecasNC
            QtdLotesNC = QtdLotesTxtNC.Text
            QtdPecasNC = QtdPecasNcTxt.Text
            QtdPecasNCTot = QtdPecasNcTotTxt.Text
            ' Only the NC cart passes a variable as the fourth argument, so its non-conforming
            ' total comes back into LabelCarroNCQtdPecasNC.
            CarregaLotesCarro(carroNC, QtdLotesNC, QtdPecasNC, QtdPecasNCTot)

            QtdPecasNcTotTxt.Text = QtdPecasNCTot
            QtdPecasNcTxt.Text = QtdPecasNC
            QtdLotesTxtNC.Text = QtdLotesNC
        Catch ex As Exception

        End Try


        Try
            Dim carro2 As Integer
            carro2 = ButtonCarroOk2.Text
            Dim QtdLotes2 As Integer
            Dim QtdPecas2 As Integer
            Dim QtdLotesTxt2 As System.Windows.Forms.Label = LabelCarro2QtdLotes
            Dim QtdPecasTxt2 As System.Windows.Forms.Label = LabelCarro2QtdPecas
            QtdLotes2 = QtdLotesTxt2.Text
            QtdPecas2 = QtdPecasTxt2.Text
            CarregaLotesCarro(carro2, QtdLotes2, QtdPecas2, 0)
            QtdPecasTxt2.Text = QtdPecas2
            QtdLotesTxt2.Text = QtdLotes2
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the first row of View_ListaLotesPecasPorCarro for the cart and returns its Lotes,
    ''' Pecas and PecasNC through the ByRef arguments. Each column falls back to 0 on its own when
    ''' it can't be read or converted. That covers a NULL value, and also a cart with no row, since
    ''' Item throws when Read found nothing.
    ''' </summary>
    Private Sub CarregaLotesCarro(ByVal Carro As Integer, ByRef Lotes As Integer, ByRef Pecas As Integer, ByRef PecasNC As Integer)
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        ' Open sits outside the Try, so a connection failure reaches the caller, where
        ' ActualizaLotesCarros swallows it and keeps the old label values.
        conn.Open()
        Try
            Dim Cmd As SqlCommand = New SqlCommand("select * from View_ListaLotesPecasPorCarro where Carro = @Carro ", conn)
            Cmd.Parameters.AddWithValue("@Carro", CStr(Carro))
            Dim Resp As SqlDataReader = Cmd.ExecuteReader()

            Resp.Read()

            Try
                Lotes = Resp.Item("Lotes")
            Catch ex As Exception
                Lotes = 0
            End Try

            Try
                Pecas = Resp.Item("Pecas")
            Catch ex As Exception
                Pecas = 0
            End Try

            Try
                PecasNC = Resp.Item("PecasNC")
            Catch ex As Exception
                PecasNC = 0
            End Try
            Resp.Close()
            conn.Close()
        Catch ex As Exception

        Finally
            ' This also runs after the Close in the normal path; closing an already closed
            ' SqlConnection is allowed. A query error is swallowed, leaving the ByRef values as
            ' the caller passed them.
            conn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Opens the non-conforming quantity dialog for the loaded SSCC, and only while TextBoxSSCC has
    ''' text. Once the user confirms, it records the NC pieces against the NC cart and cuts the
    ''' current quantity by the change in the dialog's stamped NC count. It then saves both
    ''' quantities and refreshes the cart counters.
    ''' </summary>
    Private Sub TextBoxQtdNC_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxQtdNC.MouseClick

        If TextBoxSSCC.Text <> "" Then
            Dim form21QtdNaoConf As FormRst3QuantidadeNaoConf
            form21QtdNaoConf = New FormRst3QuantidadeNaoConf(SSCC, CInt(TextBoxQtd.Text), CInt(TextBoxQTDEstampada.Text))

            form21QtdNaoConf.TextBoxCarro.Text = ButtonCarroNC.Text

            ' Both counts are taken before ShowDialog so they can be compared with the values the
            ' dialog holds after the user edits them.
            Dim qtdNaoConfEstampada As Integer = CInt(form21QtdNaoConf.qtdNaoConf_Estampada)
            Dim qtdNaoConfNaoEstampada As Integer = CInt(form21QtdNaoConf.qtdNaoConf_NaoEstampada)

            form21QtdNaoConf.ShowDialog()
            If form21QtdNaoConf.ok = True Then
                Dim QtdPecas As Integer = 0
                Dim QtdLimpas As Integer = 0
                Dim movsProducao As Obj_RstMovProducao
                movsProducao = New Obj_RstMovProducao
                Dim msgErro As String

                Try
                    QtdPecas = CInt(form21QtdNaoConf.TextBoxQtd.Text)
                Catch ex As Exception
                    TextBoxQtdNC.Text = 0
                    QtdPecas = 0
                End Try

                Try

                    ' Every branch works out to the stamped NC count after the dialog minus the
                    ' one before it. For example, 5 before and 8 after gives 3, 0 before and 6
                    ' after gives 6, and 4 before and 0 after gives -4.
                    If qtdNaoConfEstampada = 0 Or form21QtdNaoConf.qtdNaoConf_Estampada = 0 Then
                        If qtdNaoConfEstampada > form21QtdNaoConf.qtdNaoConf_Estampada Then
                            QtdLimpas = form21QtdNaoConf.qtdNaoConf_Estampada - qtdNaoConfEstampada
                        Else
                            QtdLimpas = form21QtdNaoConf.qtdNaoConf_Estampada
                        End If
                    Else
                        QtdLimpas = form21QtdNaoConf.qtdNaoConf_Estampada - qtdNaoConfEstampada
                    End If
                Catch ex As Exception
                    'erro estampada
                End Try

                Try
                    If qtdNaoConfNaoEstampada = 0 Or form21QtdNaoConf.qtdNaoConf_NaoEstampada = 0 Then
                        If qtdNaoConfNaoEstampada > form21QtdNaoConf.qtdNaoConf_NaoEstampada Then
                            Dim qtdSuja As Integer = form21QtdNaoConf.qtdNaoConf_NaoEstampada - qtdNaoConfNaoEstampada
                        Else
                            Dim qtdSuja As Integer = form21QtdNaoConf.qtdNaoConf_NaoEstampada
                        End If
                    Else
                        Dim qtdSuja As Integer = Math.Abs(qtdNaoConfNaoEstampada - form21QtdNaoConf.qtdNaoConf_NaoEstampada)
                    End If
                Catch ex As Exception
                    'erro nao estampada
                End Try


                msgErro = String.Empty
                ' Registers the dialog's total NC pieces against the cart on ButtonCarroNC with
                ' origin "Saida Estufa". A non-empty msgErro skips the quantity updates and the
                ' cart refresh.
                movsProducao.ActualizaQtdNaoConforme(SSCC, QtdPecas, CInt(ButtonCarroNC.Text), utilizadorMaquinaCodigo, False, "Saida Estufa", msgErro)


                If msgErro <> "" Then
                    MsgBox(msgErro)
                Else

                    Try
                        Dim QtdPecaINT As Integer = CInt(TextBoxQtd.Text)
                        Dim QtdNCINT As Integer = CInt(TextBoxQTDEstampada.Text)

                        ' For example, 100 pieces with QtdLimpas 3 leaves 97, while a negative
                        ' QtdLimpas raises the quantity instead.
                        QtdPecaINT = QtdPecaINT - QtdLimpas
                        'nao necessario actualizar a quantidade estampada, pois nao sera utiliada em mais nenhum processo
                        TextBoxQtdNC.Text = QtdPecas
                        TextBoxQtd.Text = QtdPecaINT

                        movsProducao.ActualizaQtdAtual(SSCC, QtdPecaINT, msgErro)
                        movsProducao.ActualizaQtdEstampada(SSCC, TextBoxQTDEstampada.Text, msgErro)
                    Catch ex As Exception

                    End Try

                    ' Runs after the saves so the cart labels show the new totals, even when a
                    ' conversion or save in the block above throws.
                    ActualizaLotesCarros()
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Normalizes the typed or scanned code into a full SSCC before loading it. A code of 18 or
    ''' more characters is kept when it already starts with "3" plus the country code, or with the
    ''' country code alone. Otherwise everything before the first occurrence of either prefix is cut
    ''' off. A code of 10 characters or fewer is built up from a serial, and lengths 11 to 17 do
    ''' nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBoxSSCC.Text = "" Then
            TextBoxSSCC.Focus()
        Else
            If Len(TextBoxSSCC.Text) >= 18 Then
                Dim SSCCaux As String = ""
                If Strings.Left(TextBoxSSCC.Text, 4) = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN Then
                    SSCCaux = TextBoxSSCC.Text
                ElseIf Strings.Left(TextBoxSSCC.Text, 3) = BETRACEDLL.Class_RstGlobais.CodPaisEAN Then
                    SSCCaux = TextBoxSSCC.Text
                Else
                    Dim Lista(2) As String
                    ' Contains gives a Boolean, Left turns it into the text True or False, and the
                    ' If reads that back as a Boolean. So this branch runs exactly when the prefix
                    ' occurs somewhere in the text.
                    If Strings.Left(TextBoxSSCC.Text.Contains("3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN), 8) Then
                        ' Split with limit 2 cuts at the first occurrence only, so Lista(1) holds
                        ' everything after it and the prefix is added back. If neither prefix
                        ' occurs, SSCCaux stays empty and carregaSSCC receives an empty string.
                        Lista = Split(TextBoxSSCC.Text, "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)
                        SSCCaux = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & Lista(1)
                    ElseIf Strings.Left(TextBoxSSCC.Text.Contains(BETRACEDLL.Class_RstGlobais.CodPaisEAN), 7) Then
                        Lista = Split(TextBoxSSCC.Text, BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)
                        SSCCaux = BETRACEDLL.Class_RstGlobais.CodPaisEAN & Lista(1)
                    End If

                End If

                carregaSSCC(SSCCaux)
                ActualizaVariaveisForm()
            ElseIf Len(TextBoxSSCC.Text) <= 10 Then
                Dim SSCCAUX As String
                SSCCAUX = TextBoxSSCC.Text
                Dim tam As Integer = Len(SSCCAUX)
                ' Left-pads to 10 characters, so "123" becomes "0000000123", before "3", the
                ' country code and CodRegCodipor are put in front. Input of exactly 10 characters
                ' skips the loop.
                For i As Integer = 1 To 10 - tam
                    SSCCAUX = 0 & SSCCAUX
                Next
                SSCCAUX = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & BETRACEDLL.Class_RstGlobais.CodRegCodipor & SSCCAUX
                ' The box is cleared only in this short-code path; the long-code path leaves the
                ' scanned text in place.
                TextBoxSSCC.Text = ""
                carregaSSCC(SSCCAUX)
                ActualizaVariaveisForm()
                TextBoxSSCC.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Chooses plain print for a new test. The label text is what Button7_Click and
    ''' CarregaTpSolidezCab compare against.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        LabelEstampado.Text = "Estampado"
        TableLayoutPanel5.Visible = True
    End Sub

    ''' <summary>
    ''' Chooses fluorescent print for a new test, which makes Button7_Click require the extra
    ''' readings for the age.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        LabelEstampado.Text = "Estampado Florescente"
        TableLayoutPanel5.Visible = True
    End Sub

    ''' <summary>
    ''' Validates and saves the fastness readings, and a reading of 0 counts as not entered. Plain
    ''' print needs rubbing only, fluorescent "- 3" needs rubbing, water, perspiration and saliva,
    ''' and fluorescent "+ 3" needs all but saliva. Any other type and age combination returns with
    ''' no save and no message.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim msgErro As String = ""
        Dim IdTeste As Integer = 0
        ' A tag of 1 or 2 is set by Button11_Click or Button12_Click; with any other tag the id
        ' stays 0.
        If LabelRstCodArtigo.Tag = 1 Then
            IdTeste = Button11.Tag
        ElseIf LabelRstCodArtigo.Tag = 2 Then
            IdTeste = Button12.Tag
        End If

        If LabelEstampado.Text = "Estampado" Then
            If LabelIdade.Text = "" Then
                MsgBox("Selecione a Idade!")
                Return
            Else
                If NumericUpDownFriccao.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à fricção!")
                    NumericUpDownFriccao.Focus()
                    Return
                End If

            End If

        ElseIf LabelEstampado.Text = "Estampado Florescente" And LabelIdade.Text = "- 3" Then
            If LabelIdade.Text = "" Then
                MsgBox("Selecione a Idade!")
                Return
            Else
                If NumericUpDownFriccao.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à fricção!")
                    NumericUpDownFriccao.Focus()
                    Return
                End If

                If NumericUpDownAgua.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à água!")
                    NumericUpDownAgua.Focus()
                    Return
                End If

                If NumericUpDownTranspiracao.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à transpiração!")
                    NumericUpDownTranspiracao.Focus()
                    Return
                End If

                If NumericUpDownSaliva.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à saliva!")
                    NumericUpDownSaliva.Focus()
                    Return
                End If

            End If

        ElseIf LabelEstampado.Text = "Estampado Florescente" And LabelIdade.Text = "+ 3" Then
            If LabelIdade.Text = "" Then
                MsgBox("Selecione a Idade!")
                Return
            Else
                If NumericUpDownFriccao.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à fricção!")
                    NumericUpDownFriccao.Focus()
                    Return
                End If

                If NumericUpDownAgua.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à água!")
                    NumericUpDownAgua.Focus()
                    Return
                End If

                If NumericUpDownTranspiracao.Value = 0 Then
                    MsgBox("Insira a Solidez da cor à transpiração!")
                    NumericUpDownTranspiracao.Focus()
                    Return
                End If

            End If

        Else
            Return

        End If

        Dim OBJ As Obj_RstDesenho
        OBJ = New Obj_RstDesenho
        ' All four readings are sent whatever the type, so any that weren't required go as they
        ' stand.
        OBJ.InsereSolidez(LabelEstampado.Text, LabelIdade.Text, IdTeste, LabelRstCodArtigo.Text, LabelRstCodMaq.Text, CInt(TextBoxNumPartida.Text), BETRACEDLL.Class_RstGlobais.GlobalUtilizador, LabelModo.Text, NumericUpDownFriccao.Value, NumericUpDownAgua.Value, NumericUpDownTranspiracao.Value, NumericUpDownSaliva.Value, msgErro)
        If msgErro = "" Then
            ' On success the form is reset exactly as Button8_Click does, clearing the side marker
            ' and the type and age labels that the checks above depend on.
            LabelRstCodArtigo.Tag = 0
            Panel10.Visible = False
            Panel10.SendToBack()
            TableLayoutPanel3.Visible = False
            LabelEstampado.Text = ""
            LabelIdade.Text = ""
            NumericUpDownFriccao.Value = 0
            NumericUpDownAgua.Value = 0
            NumericUpDownTranspiracao.Value = 0
            NumericUpDownSaliva.Value = 0
        Else
            MsgBox(msgErro, vbCritical, "Erro")
        End If

    End Sub

    ''' <summary>
    ''' Cancels the test entry with the same reset as a successful save.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        LabelRstCodArtigo.Tag = 0
        Panel10.Visible = False
        Panel10.SendToBack()
        TableLayoutPanel3.Visible = False
        LabelEstampado.Text = ""
        LabelIdade.Text = ""
        NumericUpDownFriccao.Value = 0
        NumericUpDownAgua.Value = 0
        NumericUpDownTranspiracao.Value = 0
        NumericUpDownSaliva.Value = 0
    End Sub

    ''' <summary>
    ''' Starts or resumes a fastness test for the first set of controls once user, machine and
    ''' article are filled in. It looks for a test by article, machine and user, and failing that by
    ''' article and machine. With no match it starts a new test at run number 1 and shows the print
    ''' type choice. A match by article and machine loads the header and moves to the next run
    ''' number. A match that includes the user loads the header and keeps its run number, locked.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        If TextBoxUser1.Text = "" Then
            MsgBox("Selecione o Utilizador!")
            TextBoxUser1.Focus()
            Exit Sub
        Else
            If TextBoxMaq1.Text = "" Then
                MsgBox("Selecione a Máquina!")
                TextBoxMaq1.Focus()
                Exit Sub
            Else
                If LabelCodDesenho1.Text = "" Then
                    MsgBox("Selecione o Artigo!")
                    Exit Sub
                End If
            End If
        End If

        LabelRstCodArtigo.Text = LabelCodArtigo.Text
        LabelRstCodMaq.Text = TextBoxMaq1.Text
        ' Tag 1 tells Button7_Click to take the test id from Button11.Tag.
        LabelRstCodArtigo.Tag = 1
        TextBoxNumPartida.Text = ""

        LabelIdade.Text = LabelRstIdade.Text

        Button11.Tag = GetIdTesteSolidez(LabelRstCodArtigo.Text, LabelRstCodMaq.Text, TextBoxUser1.Text)
        If Button11.Tag = 0 Then
            Button11.Tag = GetIdTesteSolidezPartida(LabelRstCodArtigo.Text, LabelRstCodMaq.Text)
            If Button11.Tag = 0 Then
                TextBoxNumPartida.Enabled = False
                TextBoxNumPartida.Text = "1"
                TableLayoutPanelTpEstam.Visible = True
            Else
                CarregaTpSolidezCab(Button11.Tag)
                ' This must follow CarregaTpSolidezCab, which writes the stored run number into
                ' the same box. This line overwrites it with the next number: a last run of 4
                ' gives 5.
                TextBoxNumPartida.Text = GetLastNumPartida(LabelRstCodArtigo.Text, LabelRstCodMaq.Text) + 1
            End If

        Else
            TextBoxNumPartida.Enabled = False
            TableLayoutPanelTpEstam.Visible = False
            TableLayoutPanel3.Visible = True
            CarregaTpSolidezCab(Button11.Tag)
        End If
        Panel10.Visible = True
        Panel10.BringToFront()
    End Sub

    ''' <summary>
    ''' Works like Button11_Click for the second set of controls (user 2, machine 2,
    ''' LabelCodDesenho2). It sets LabelRstCodArtigo.Tag to 2 and keeps the test id in Button12.Tag,
    ''' which is where Button7_Click then reads it.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If TextBoxUser2.Text = "" Then
            MsgBox("Selecione o Utilizador!")
            TextBoxUser2.Focus()
            Exit Sub
        Else
            If TextBoxMaq2.Text = "" Then
                MsgBox("Selecione a Máquina!")
                TextBoxMaq2.Focus()
                Exit Sub
            Else
                If LabelCodDesenho2.Text = "" Then
                    MsgBox("Selecione o Artigo!")
                    Exit Sub
                End If
            End If
        End If

        LabelRstCodArtigo.Text = LabelCodDesenho2.Text
        LabelRstCodMaq.Text = TextBoxMaq2.Text
        LabelRstCodArtigo.Tag = 2
        TextBoxNumPartida.Text = ""

        LabelIdade.Text = LabelRstIdade2.Text

        Button12.Tag = GetIdTesteSolidez(LabelRstCodArtigo.Text, LabelRstCodMaq.Text, TextBoxUser2.Text)
        If Button12.Tag = 0 Then
            Button12.Tag = GetIdTesteSolidezPartida(LabelRstCodArtigo.Text, LabelRstCodMaq.Text)
            If Button12.Tag = 0 Then
                TextBoxNumPartida.Enabled = False
                TextBoxNumPartida.Text = "1"
                TableLayoutPanelTpEstam.Visible = True
            Else
                CarregaTpSolidezCab(Button12.Tag)
                ' Comes after CarregaTpSolidezCab for the same reason as on the first side: the
                ' next run number must overwrite the stored one.
                TextBoxNumPartida.Text = GetLastNumPartida(LabelRstCodArtigo.Text, LabelRstCodMaq.Text) + 1
            End If

        Else
            TextBoxNumPartida.Enabled = False
            TableLayoutPanelTpEstam.Visible = False
            TableLayoutPanel3.Visible = True
            CarregaTpSolidezCab(Button12.Tag)
        End If
        Panel10.Visible = True
        Panel10.BringToFront()
    End Sub

    ''' <summary>
    ''' Fills the age, print type and run number from the M09_Solidez_Cab row with the given id,
    ''' then shows the test panels for that type and age. Each field is read on its own. An
    ''' unreadable age falls back to GetTargetIdadeDesenho for the article, while an unreadable type
    ''' or run number leaves the current text. Other errors are shown with message, source and stack
    ''' trace, and the connection is closed in every case.
    ''' </summary>
    Private Sub CarregaTpSolidezCab(ByVal IntId As Integer)
        Dim Comando As SqlCommand
        Dim readerCmd As SqlDataReader
        Dim SQLConn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            SQLConn.Open()
            Comando = New SqlCommand
            Comando.Connection = SQLConn
            Comando.CommandText = "SELECT [BitFlorescente],[StrTargetIdade],[IntNumPartida] FROM [M09_Solidez_Cab] WHERE [IntId] = @IntId"
            Comando.Parameters.AddWithValue("@IntId", IntId)
            readerCmd = Comando.ExecuteReader()

            readerCmd.Read()

            Try
                LabelIdade.Text = readerCmd.Item("StrTargetIdade")
                ' Only the first three characters are kept, because the age checks here and in
                ' Button7_Click compare against "+ 3" and "- 3".
                LabelIdade.Text = Strings.Left(LabelIdade.Text, 3)
            Catch ex As Exception
                LabelIdade.Text = GetTargetIdadeDesenho(LabelRstCodArtigo.Text)
            End Try

            Try
                ' A NULL flag fails the Boolean conversion and leaves LabelEstampado as it was,
                ' and so does a missing row.
                If readerCmd.Item("BitFlorescente") Then
                    LabelEstampado.Text = "Estampado Florescente"
                Else
                    LabelEstampado.Text = "Estampado"
                End If
            Catch ex As Exception

            End Try

            Try
                ' When no row was read, Item throws, and the run number box keeps its current
                ' text.
                TextBoxNumPartida.Text = readerCmd.Item("IntNumPartida")
            Catch ex As Exception

            End Try

            readerCmd.Close()

            ' Plain print hides all six test panels. Fluorescent "+ 3" shows four and fluorescent
            ' "- 3" shows six. Any other age text leaves the panels as they were.
            If LabelEstampado.Text = "Estampado" Then
                Panel12.Visible = False
                Panel13.Visible = False
                Panel14.Visible = False
                Panel15.Visible = False
                Panel17.Visible = False
                Panel18.Visible = False
            ElseIf LabelEstampado.Text = "Estampado Florescente" And LabelIdade.Text = "+ 3" Then
                Panel12.Visible = True
                Panel13.Visible = True
                Panel14.Visible = False
                Panel15.Visible = True
                Panel17.Visible = True
                Panel18.Visible = False
            ElseIf LabelEstampado.Text = "Estampado Florescente" And LabelIdade.Text = "- 3" Then
                Panel12.Visible = True
                Panel13.Visible = True
                Panel14.Visible = True
                Panel15.Visible = True
                Panel17.Visible = True
                Panel18.Visible = True
            End If

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & Chr(10) & "Fonte:" & ex.Source & Chr(10) & "Detalhe:" & ex.StackTrace)
        Finally
            SQLConn.Close()
        End Try
    End Sub


End Class

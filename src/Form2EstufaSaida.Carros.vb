' Drives the oven-exit screen: a touch keypad, three car-number buttons, and user and machine
' pickers for the left and right sides. The digit buttons write into TextBoxSSCC while LabelLote
' is empty and into TextBoxQtd once it has text. Button4, Button5 and Button6 copy a number of up
' to three characters from TextBoxSSCC onto the caption of ButtonCarroOk1, ButtonCarroNC or
' ButtonCarroOk2, and a caption of "0" means no car was chosen. So the car number must be set
' before its car button is pressed. ButtonCarroOk2 and ButtonCarroNC check their inputs, call
' FinalisaSSCC and ActualizaQtdNaoConforme, then clear the shared SSCC state, refresh the form and
' the car lots, and reset the entry fields.
Partial Public Class Form2EstufaSaida
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Books a quantity on the car whose number is the caption of ButtonCarroNC, using the user
    ''' code kept in utilizadorMaquinaCodigo rather than TextBoxUser2. Every check that fails shows
    ''' a message and returns before any data is written or reset.
    ''' </summary>
    Private Sub ButtonCarroNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCarroNC.Click


        Dim QtdEstamp As Integer = 0
        Integer.TryParse(Me.TextBoxQTDEstampada.Text, QtdEstamp)

        ' The caption starts as "0" until Button5 copies a car number onto it.
        If ButtonCarroNC.Text = "0" Then
            MsgBox("Ainda não indicou o numero do Carro. Indique e repita a operação.")
            Exit Sub
        End If

        If TextBoxSSCC.Text = "" Then
            MsgBox("Por Favor, digite o SSCC Primeiro", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Only a code of exactly four characters is accepted; a code of 3 or 5 characters is
        ' rejected here.
        If Len(utilizadorMaquinaCodigo) <> 4 Then
            MsgBox("Por Favor, digite o Codigo de Utilizador Valido", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim NC As New Obj_RstMovProducao
        Dim Msg2 As String = String.Empty

        Dim Qtd As Integer


        ' CInt throws on empty or non-numeric text; the catch writes 0 back into the box, so for
        ' example "abc" becomes 0 and reaches the "insira a quantidade" branch below.
        Try
            Qtd = CInt(Me.TextBoxQtdNC.Text)
        Catch ex As Exception
            Me.TextBoxQtdNC.Text = 0
            Qtd = 0
        End Try

        If Qtd > 0 Then
            ' FinalisaSSCC is passed True on this path and False on the ButtonCarroOk2 path; a
            ' False result ends the handler with the fields still filled in.
            If Not FinalisaSSCC(SSCC, CInt(ButtonCarroNC.Text), Qtd, True) Then Exit Sub

            ' Msg2 starts empty and is checked right after the call; any text in it is shown and
            ' stops the handler before the reset below, so the operator still sees what was
            ' entered.
            NC.ActualizaQtdNaoConforme(SSCC, Qtd, CInt(ButtonCarroNC.Text), utilizadorMaquinaCodigo, True, "Saida Estufa", Msg2)
            If Not Msg2 = "" Then
                MsgBox(Msg2)
                Exit Sub
            End If

        Else
            MsgBox("Insira a Quantidade que se encontra Não Conforme")
            Exit Sub

        End If
        ' Reset order: clear the SSCC variables, reload the form values and car lots, then zero
        ' the quantity boxes and labels. With LabelLote empty again, the keypad writes into
        ' TextBoxSSCC.
        LimpaVariaveisSSCC()
        ActualizaVariaveisForm()

        ActualizaLotesCarros()

        Me.TextBoxQtd.Text = 0
        Me.TextBoxQtdNC.Text = 0
        Me.LabelLote.Text = ""
        Me.LabelTamanho.Text = ""

        TextBoxSSCC.Focus()

    End Sub

    ''' <summary>
    ''' Finalises the SSCC on the car whose number is ButtonCarroOk2's caption, credited to the user
    ''' in TextBoxUser2. TextBoxQtdNC may be 0 on this path; a non-conforming record is written only
    ''' when it is above zero.
    ''' </summary>
    Private Sub ButtonCarroOk2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCarroOk2.Click

        Dim Qtd As Integer
        Dim Msg2 As String = String.Empty
        Dim Nc As New Obj_RstMovProducao

        Dim QtdR As Integer = 0
        Dim QtdE As Integer = 0


        Try
            Qtd = CInt(Me.TextBoxQtdNC.Text)
        Catch ex As Exception
            Me.TextBoxQtdNC.Text = 0
            Qtd = 0
        End Try

        ' Both conversions share one Try, so if either fails both become 0. For example,
        ' TextBoxQtd "12" with an empty TextBoxQTDEstampada gives QtdR = 0 and QtdE = 0, and the
        ' "insira a quantidade" check below rejects it.
        Try
            QtdR = CInt(Me.TextBoxQtd.Text)
            QtdE = CInt(Me.TextBoxQTDEstampada.Text)
        Catch ex As Exception
            QtdR = 0
            QtdE = 0
        End Try


        ' The checks here and at the later Len test work together so that only a code of exactly
        ' four characters gets through.
        If TextBoxUser2.Text = "" Then
            MsgBox("Insira primeiro o codigo do Funcionario.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Me.TextBoxUser2.Text.Length > 4 Then
            MsgBox("Utilizador inválido, por favor corrija-o.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If ButtonCarroOk2.Text = "0" Then


            MsgBox("Ainda não indicou o numero do Carro. Indique e repita a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If TextBoxSSCC.Text = "" Then
            MsgBox("Por Favor, digite o SSCC Primeiro", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Len(Me.TextBoxUser2.Text) <> 4 Then
            MsgBox("Por Favor, digite o Código de Utilizador", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If QtdR = 0 Then
            MsgBox("Por favor, insira a quantidade.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If QtdE = 0 Then
            MsgBox("Por favor, insira a quantidade.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The entered quantity plus the value from getQtdNC_Estampada may not exceed the stamped
        ' quantity. Example: QtdE 100, QtdR 80, NC 30 gives 110 > 100, which is rejected; NC 20
        ' gives 100, which is allowed because equality passes.
        If QtdR + getQtdNC_Estampada() > QtdE Then
            MsgBox("Quantidades incorretas, por favor verifique.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        ' FinalisaSSCC runs before ActualizaQtdNaoConforme. If the second call returns a message,
        ' the finalise has already happened and the form is left unreset.
        If FinalisaSSCC(SSCC, CInt(ButtonCarroOk2.Text), Qtd, False) Then

            If Qtd > 0 Then
                Nc.ActualizaQtdNaoConforme(SSCC, Qtd, CInt(ButtonCarroOk2.Text), Me.TextBoxUser2.Text, False, "Saida Estufa", Msg2)
                If Not Msg2 = "" Then
                    MsgBox(Msg2)
                    Exit Sub
                End If
            End If
            LimpaVariaveisSSCC()
            ActualizaVariaveisForm()

            ActualizaLotesCarros()

            Me.TextBoxQtd.Text = 0
            Me.TextBoxQtdNC.Text = 0
            Me.LabelLote.Text = ""
            Me.LabelTamanho.Text = ""

            TextBoxSSCC.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Sets the car number for ButtonCarroOk1. An empty TextBoxSSCC leaves the caption as it was
    ''' but still clears the box and refreshes the car lots.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If Not Me.TextBoxSSCC.Text = "" Then

            ' Car numbers are limited to three characters, so "12" is accepted and "1234" is
            ' rejected before anything is cleared.
            If Me.TextBoxSSCC.Text.Length > 3 Then
                MsgBox("Carro inválido, por favor verifique o número do carro.", MsgBoxStyle.Exclamation, "Be Trace")
                Exit Sub
            Else
                ButtonCarroOk1.Text = Me.TextBoxSSCC.Text
            End If
        End If

        Me.TextBoxSSCC.Text = ""
        ActualizaLotesCarros()
        TextBoxSSCC.Focus()

    End Sub

    ''' <summary>
    ''' Same rule as Button4, but the number goes to the caption of ButtonCarroNC, which
    ''' ButtonCarroNC_Click reads.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click


        If Not Me.TextBoxSSCC.Text = "" Then

            If Me.TextBoxSSCC.Text.Length > 3 Then
                MsgBox("Carro inválido, por favor verifique o número do carro.", MsgBoxStyle.Exclamation, "Be Trace")
                Exit Sub
            Else
                ButtonCarroNC.Text = Me.TextBoxSSCC.Text
            End If
        End If

        Me.TextBoxSSCC.Text = ""
        ActualizaLotesCarros()
        TextBoxSSCC.Focus()

    End Sub

    ''' <summary>
    ''' Same rule as Button4, but the number goes to the caption of ButtonCarroOk2, which
    ''' ButtonCarroOk2_Click reads.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        If Not Me.TextBoxSSCC.Text = "" Then

            If Me.TextBoxSSCC.Text.Length > 3 Then
                MsgBox("Carro inválido, por favor verifique o número do carro.", MsgBoxStyle.Exclamation, "Be Trace")
                Exit Sub
            Else
                ButtonCarroOk2.Text = Me.TextBoxSSCC.Text
            End If
        End If

        Me.TextBoxSSCC.Text = ""
        ActualizaLotesCarros()
        TextBoxSSCC.Focus()

    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Loads the form values before the window is maximised.
    ''' </summary>
    Private Sub Form2EstufaSaida_Load(sender As Object, e As EventArgs) Handles Me.Load

        ActualizaVariaveisForm()
        Me.WindowState = FormWindowState.Maximized

    End Sub


    ''' <summary>
    ''' Keypad digit 1. The target box is TextBoxSSCC while LabelLote is empty, otherwise
    ''' TextBoxQtd. Empty text or a value of zero is replaced rather than appended to, so "" or "0"
    ''' becomes "1" and "12" becomes "121".
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 1
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 1
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 1
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 1
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 1
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 2, following the same target and leading-zero rule as digit 1.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 2
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 2
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 2
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 2
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 2
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 2
            End If
        End If


    End Sub

    ''' <summary>
    ''' Keypad digit 3, following the same rule as digit 1.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 3
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 3
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 3
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 3
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 3
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 3
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 4, following the same rule as digit 1.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 4
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 4
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 4
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 4
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 4
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 4
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 5, following the same rule as digit 1.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 5
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 5
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 5
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 5
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 5
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 5
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 6, following the same rule as digit 1.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 6
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 6
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 6
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 6
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 6
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 6
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 7, following the same rule as digit 1.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 7
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 7
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 7
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 7
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 7
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 7
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 8, following the same rule as digit 1.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 8
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 8
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 8
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 8
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 8
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 8
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 9, following the same rule as digit 1.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 9
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 9
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 9
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 9
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 9
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 9
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clear key: the SSCC box is emptied, while the quantity box is set to 0 so it stays numeric
    ''' for the CInt calls in the car handlers.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        If Me.LabelLote.Text = "" Then
            Me.TextBoxSSCC.Text = ""
        Else
            Me.TextBoxQtd.Text = 0
        End If


    End Sub

    ''' <summary>
    ''' Keypad digit 0. A value that is already zero stays "0", so no run of leading zeros can build
    ''' up; "15" becomes "150".
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        If Me.LabelLote.Text = "" Then
            If Me.TextBoxSSCC.Text = "" Then
                Me.TextBoxSSCC.Text = 0
            ElseIf CDbl(Me.TextBoxSSCC.Text) = 0 Then
                Me.TextBoxSSCC.Text = 0
            Else
                Me.TextBoxSSCC.Text = Me.TextBoxSSCC.Text & 0
            End If
        Else
            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 0
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 0
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 0
            End If
        End If


    End Sub

    ''' <summary>
    ''' Backspace key: drops the last character of the target box, so "1234" becomes "123" and "5"
    ''' becomes "". A value of zero is left alone, and any conversion error is swallowed, leaving
    ''' the text unchanged.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If Me.LabelLote.Text = "" Then
            Dim str As String = Me.TextBoxSSCC.Text
            Try
                If CDbl(str) = 0 Then
                ElseIf str = "" Then
                    Me.TextBoxSSCC.Text = 0
                    str = 0
                Else
                    Me.TextBoxSSCC.Text = Strings.Left(str, str.Length - 1)
                End If
            Catch ex As Exception
            End Try
        Else
            Dim str As String = Me.TextBoxQtd.Text
            Try
                If CDbl(str) = 0 Then
                ElseIf str = "" Then
                    Me.TextBoxQtd.Text = 0
                    str = 0
                Else
                    Me.TextBoxQtd.Text = Strings.Left(str, str.Length - 1)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clicking the SSCC box starts a new entry: it clears the shared SSCC field and every quantity
    ''' and label. Emptying LabelLote sends the keypad back to TextBoxSSCC.
    ''' </summary>
    Private Sub TextBoxSSCC_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxSSCC.MouseClick
        SSCC = ""
        Me.TextBoxSSCC.Text = ""
        Me.TextBoxQtd.Text = 0
        Me.TextBoxQtdNC.Text = 0
        Me.TextBoxQTDEstampada.Text = 0
        Me.LabelLote.Text = ""
        Me.LabelTamanho.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the user keypad dialog for the left side; the code is copied only when the dialog
    ''' reports valid. The SSCC variables and the left-side info are cleared either way.
    ''' </summary>
    Private Sub TextBoxUser1_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxUser1.MouseClick
        Dim Pass As New FormRst3TecladoUser
        Pass.LabelPergunta.Text = "Introduza o código de utilizador"
        Pass.ShowDialog()
        If Pass.valid = True Then
            TextBoxUser1.Text = Pass.user
            TextBoxMaq1.Focus()
        End If
        LimpaVariaveisSSCC()
        LimpaInfoEsquerda()
    End Sub

    Private Sub TextBoxUser1_Click(sender As Object, e As MouseEventArgs)
        TextBoxUser1.Text = ""
    End Sub

    ''' <summary>
    ''' Takes whatever DescMaquina holds after the machine dialog closes, then clears the SSCC
    ''' variables and the left-side info.
    ''' </summary>
    Private Sub TextBoxMaq1_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxMaq1.MouseClick
        Dim maq As New FormRst3MaquinasEstampagem
        maq.ShowDialog()
        TextBoxMaq1.Text = maq.DescMaquina
        LimpaVariaveisSSCC()
        LimpaInfoEsquerda()
    End Sub

    ''' <summary>
    ''' Right-side counterpart of the left user picker. TextBoxUser2 is what ButtonCarroOk2_Click
    ''' checks.
    ''' </summary>
    Private Sub TextBoxUser2_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxUser2.MouseClick
        Dim Pass As New FormRst3TecladoUser
        Pass.LabelPergunta.Text = "Introduza o código de utilizador"
        Pass.ShowDialog()
        If Pass.valid = True Then
            TextBoxUser2.Text = Pass.user
            TextBoxMaq2.Focus()
        End If
        LimpaVariaveisSSCC()
        LimpaInfoDireita()
    End Sub

    ''' <summary>
    ''' In WinForms, Click is raised before MouseClick, so the box is emptied before the picker
    ''' opens; if the dialog is not valid, it stays empty and ButtonCarroOk2 will refuse to run.
    ''' </summary>
    Private Sub TextBoxUser2_Click(sender As Object, e As MouseEventArgs) Handles TextBoxUser2.Click
        TextBoxUser2.Text = ""
    End Sub

    ''' <summary>
    ''' Right-side machine picker; it clears the SSCC variables and the right-side info after the
    ''' dialog closes.
    ''' </summary>
    Private Sub TextBoxMaq2_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxMaq2.MouseClick
        Dim maq As New FormRst3MaquinasEstampagem
        maq.ShowDialog()
        TextBoxMaq2.Text = maq.DescMaquina
        LimpaVariaveisSSCC()
        LimpaInfoDireita()
    End Sub

End Class

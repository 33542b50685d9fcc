''' <summary>
''' On-screen keyboard of the touch screens. The caller opens it modally from the field it
''' wants filled, and the keys type straight into the control that had the focus at that moment.
''' Enter closes the keyboard and sends the Enter key to that field.
''' The shared members build and serve the keys of the other touch keyboards too.
''' </summary>
Public Class FormRst2Keyboard

    Friend Shared ReadOnly TeclasTexto As String() = {"1", "2", "3", "4", "5", "6", "7", "8", "9", "0",
                                                      "Q", "W", "E", "R", "T", "Y", "U", "I", "O", "P",
                                                      "A", "S", "D", "F", "G", "H", "J", "K", "L", "Ç",
                                                      "Z", "X", "C", "V", "B", "N", "M", "-", ".", "/",
                                                      "Espaço", "←"}

    Private alvo As Control
    Private enviaEnter As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Taken before this form is shown, while the caller is still the active form.
        alvo = ControloActivo(Form.ActiveForm)
    End Sub

    Private Sub FormRst2Keyboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CriaTeclas(FlowLayoutPanelTeclas, TeclasTexto, AddressOf Tecla_Click)
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        If alvo IsNot Nothing Then Escreve(alvo, CType(sender, Button).Text)
    End Sub

    Private Sub ButtonEnter_Click(sender As Object, e As EventArgs) Handles ButtonEnter.Click
        enviaEnter = True
        Me.Close()
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

    Private Sub FormRst2Keyboard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The key is queued and reaches the field once the focus is back on the caller.
        If enviaEnter AndAlso alvo IsNot Nothing Then SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' The control with the focus on frm, looked for through the active MDI child and nested
    ''' containers. Nothing when no control has it.
    ''' </summary>
    Friend Shared Function ControloActivo(frm As Form) As Control
        If frm Is Nothing Then Return Nothing
        Dim c As Control = If(frm.ActiveMdiChild, frm)
        While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
            c = CType(c, ContainerControl).ActiveControl
        End While
        Return If(TypeOf c Is Form, Nothing, c)
    End Function

    ''' <summary>
    ''' One button per key in painel; keys with a longer name (Espaço) are twice as wide.
    ''' </summary>
    Friend Shared Sub CriaTeclas(painel As Control, teclas As String(), handler As EventHandler)
        painel.Controls.Clear()
        For Each t As String In teclas
            Dim b As New Button
            b.Text = t
            b.Size = New Size(If(t.Length > 1, 126, 60), 60)
            b.Font = New Font("Microsoft Sans Serif", 14.25!)
            b.TabStop = False
            b.UseVisualStyleBackColor = True
            AddHandler b.Click, handler
            painel.Controls.Add(b)
        Next
    End Sub

    ''' <summary>
    ''' Types one key into alvo: at the caret of a text box, at the end of any other control.
    ''' "←" erases the selection or the character before the caret; "Espaço" is a space.
    ''' </summary>
    Friend Shared Sub Escreve(alvo As Control, tecla As String)
        Dim texto As String = If(tecla = "Espaço", " ", tecla)
        If TypeOf alvo Is TextBoxBase Then
            Dim tb As TextBoxBase = CType(alvo, TextBoxBase)
            If tecla = "←" Then
                If tb.SelectionLength = 0 AndAlso tb.SelectionStart > 0 Then tb.Select(tb.SelectionStart - 1, 1)
                tb.SelectedText = ""
            Else
                tb.SelectedText = texto
            End If
        ElseIf tecla = "←" Then
            If alvo.Text.Length > 0 Then alvo.Text = alvo.Text.Substring(0, alvo.Text.Length - 1)
        Else
            alvo.Text &= texto
        End If
    End Sub

End Class

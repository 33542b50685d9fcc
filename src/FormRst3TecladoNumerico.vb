''' <summary>
''' Numeric touch keypad. The number is built in lblResultado, which the caller sets before and
''' reads after the dialog; C puts it back to 0.
''' </summary>
Public Class FormRst3TecladoNumerico

    Private Sub FormRst3TecladoNumerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormRst2Keyboard.CriaTeclas(FlowLayoutPanelTeclas, {"7", "8", "9", "4", "5", "6", "1", "2", "3", "C", "0", "←"}, AddressOf Tecla_Click)
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        Dim tecla As String = CType(sender, Button).Text
        Select Case tecla
            Case "C"
                lblResultado.Text = "0"
            Case "←"
                lblResultado.Text = If(lblResultado.Text.Length > 1, lblResultado.Text.Substring(0, lblResultado.Text.Length - 1), "0")
            Case Else
                lblResultado.Text = If(lblResultado.Text = "0", tecla, lblResultado.Text & tecla)
        End Select
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

End Class

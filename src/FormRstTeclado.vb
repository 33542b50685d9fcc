''' <summary>
''' On-screen keyboard behind Class_RstGlobais.callTeclado. The text is typed in TextBox1, and
''' the caller copies it to its field unless cancel is still True (Cancelar).
''' </summary>
Public Class FormRstTeclado

    Public cancel As Boolean = True

    Private Sub FormRstTeclado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormRst2Keyboard.CriaTeclas(FlowLayoutPanelTeclas, FormRst2Keyboard.TeclasTexto, AddressOf Tecla_Click)
        TextBox1.Select()
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        FormRst2Keyboard.Escreve(TextBox1, CType(sender, Button).Text)
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        cancel = False
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class

''' <summary>
''' Touch text input: the caller sets the question in LabelPergunta and reads the answer from
''' TextBoxResposta, which Cancelar leaves empty.
''' </summary>
Public Class FormRst3TecladoInput

    Private Sub FormRst3TecladoInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormRst2Keyboard.CriaTeclas(FlowLayoutPanelTeclas, FormRst2Keyboard.TeclasTexto, AddressOf Tecla_Click)
        TextBoxResposta.Select()
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        FormRst2Keyboard.Escreve(TextBoxResposta, CType(sender, Button).Text)
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        TextBoxResposta.Text = ""
        Me.Close()
    End Sub

End Class

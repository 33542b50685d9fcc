''' <summary>
''' Touch keypad asking for an operator code (the caller sets the question in LabelPergunta).
''' valid becomes True only for the login of a registered user, which user then holds.
''' </summary>
Public Class FormRst3TecladoUser

    Public valid As Boolean = False
    Public user As String = String.Empty

    Private Sub FormRst3TecladoUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormRst2Keyboard.CriaTeclas(FlowLayoutPanelTeclas, FormRst2Keyboard.TeclasTexto, AddressOf Tecla_Click)
        TextBoxCodigo.Select()
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        FormRst2Keyboard.Escreve(TextBoxCodigo, CType(sender, Button).Text)
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim codigo As String = TextBoxCodigo.Text.Trim
        Dim mov As New Obj_RstMovProducao
        If codigo <> "" AndAlso mov.ValidaUtilizador(codigo) Then
            valid = True
            user = codigo
            Me.Close()
        Else
            MsgBox("Utilizador inválido.", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxCodigo.Text = ""
            TextBoxCodigo.Select()
        End If
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class

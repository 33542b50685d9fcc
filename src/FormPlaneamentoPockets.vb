''' <summary>
''' Asks what to do with a handheld terminal ("pocket"): shut it down or restart it. result holds
''' the option picked, options.cancel when none was.
''' </summary>
Public Class FormPlaneamentoPockets

    Public Enum options
        cancel
        shutdown
        restart
    End Enum

    Public result As Integer = options.cancel

    Public Sub New(nome As String)
        InitializeComponent()
        LabelPocket.Text = nome
    End Sub

    Private Sub ButtonDesligar_Click(sender As Object, e As EventArgs) Handles ButtonDesligar.Click
        result = options.shutdown
        Me.Close()
    End Sub

    Private Sub ButtonReiniciar_Click(sender As Object, e As EventArgs) Handles ButtonReiniciar.Click
        result = options.restart
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class

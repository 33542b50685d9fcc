''' <summary>
''' Asks why a shipped pallet is corrected: the new delivery note and the reason. cancel stays
''' True unless OK is pressed with a reason.
''' </summary>
Public Class FormRst3Justificativo

    Public cancel As Boolean = True

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If TextBoxMotivo.Text.Trim = "" Then
            MsgBox("Indique o motivo.", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxMotivo.Select()
            Exit Sub
        End If
        cancel = False
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class

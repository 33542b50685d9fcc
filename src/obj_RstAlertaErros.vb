' Sends error alerts to support by email and shows the message box used when the current user
' lacks the privilege for an operation.
Imports System.Net.Mail

Public Class obj_RstAlertaErros

    Public Function EnviaSMS(ByVal mensagem As String) As Boolean
        Dim path As String = "https://myaccount.voipbuster.com/clx/sendsms.php?username=USERNAME&password=PASSWORD&from=Remetente&to=+000000000000&text="
        Dim StrPath As String = path & mensagem & ")"
        Return True
    End Function

    ''' <summary>
    ''' Sends a plain-text email through the configured SMTP server. Any failure is caught and
    ''' ignored, so the caller gets no sign that the email was not sent.
    ''' </summary>
    Public Sub Enviaemail(ByVal subject As String, ByVal messagetext As String)

        Try
            Using msg As New MailMessage("desenvolvimento@empresa.example", "suporte@empresa.example", subject, messagetext)
                Using client As New SmtpClient("mail.empresa.example")

                    client.Send(msg)
                End Using
            End Using
        Catch

        End Try


    End Sub

    ''' <summary>
    ''' Shows a modal warning that the user has no privilege for this operation and should call the
    ''' system administrator.
    ''' </summary>
    Public Sub MsgAlertaSemAcesso()
        MsgBox("Não Possui privilegio para executar esta operação. Chame o responsável de sistema.", MsgBoxStyle.Exclamation)
    End Sub

End Class

Imports System.Linq
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail

''' <summary>
''' Alert mails. CarregaDadosEnvioMails loads the SMTP settings of this installation,
''' CarregaDestinatariosMail puts the recipients of an alert profile in Class_RstGlobais.Mail_To,
''' Mail_CC and Mail_BCC, and EnviarMail sends through the SMTP server.
''' </summary>
Public Class Obj_EnviaEmails

    ''' <summary>
    ''' SMTP settings: server, port, account, password, sender address and whether to use SSL.
    ''' </summary>
    Public Class ConfMail
        Public Property Servidor As String = String.Empty
        Public Property Porta As Integer = 25
        Public Property Utilizador As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property Remetente As String = String.Empty
        Public Property SSL As Boolean = False
    End Class

    ''' <summary>
    ''' The settings EnviarMail uses, as last loaded by CarregaDadosEnvioMails.
    ''' </summary>
    Public Shared Property Configuracao As New ConfMail

    ''' <summary>
    ''' Reads the registry values MailSMTP, MailPorta, MailUser, MailPass, MailRemetente and
    ''' MailSSL. A value that is not set keeps its default (port 25, no SSL, empty otherwise).
    ''' </summary>
    Public Shared Sub CarregaDadosEnvioMails()
        Dim cfg As New ConfMail
        Dim myreg As New Obj_RstRegistry
        Dim servidor As String = cfg.Servidor
        Dim porta As Integer = cfg.Porta
        Dim utilizador As String = cfg.Utilizador
        Dim password As String = cfg.Password
        Dim remetente As String = cfg.Remetente
        Dim ssl As Boolean = cfg.SSL
        myreg.Consulta("MailSMTP", servidor)
        myreg.Consulta("MailPorta", porta)
        myreg.Consulta("MailUser", utilizador)
        myreg.Consulta("MailPass", password)
        myreg.Consulta("MailRemetente", remetente)
        myreg.Consulta("MailSSL", ssl)
        cfg.Servidor = servidor
        cfg.Porta = porta
        cfg.Utilizador = utilizador
        cfg.Password = password
        cfg.Remetente = remetente
        cfg.SSL = ssl
        Configuracao = cfg
    End Sub

    ''' <summary>
    ''' Sets Mail_To and Mail_CC to the addresses of alert profile perfil (Tbl_Alertas_Destinatarios,
    ''' strTipo TO/CC/BCC), joined with ';'. Mail_BCC is replaced only when the profile has BCC
    ''' addresses, so the default copy stays otherwise.
    ''' </summary>
    Public Shared Sub CarregaDestinatariosMail(ByVal perfil As Integer)
        Dim para As New List(Of String)
        Dim cc As New List(Of String)
        Dim bcc As New List(Of String)
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Using cmd As New SqlCommand("SELECT strEmail, strTipo FROM Tbl_Alertas_Destinatarios WHERE intPerfil = @Perfil AND bitInativo = 0", cn)
                cmd.Parameters.Add("@Perfil", SqlDbType.Int).Value = perfil
                Using dr As SqlDataReader = cmd.ExecuteReader
                    While dr.Read
                        If IsDBNull(dr("strEmail")) Then Continue While
                        Dim email As String = CStr(dr("strEmail")).Trim
                        Select Case If(IsDBNull(dr("strTipo")), "TO", CStr(dr("strTipo")).Trim.ToUpper)
                            Case "CC" : cc.Add(email)
                            Case "BCC" : bcc.Add(email)
                            Case Else : para.Add(email)
                        End Select
                    End While
                End Using
            End Using
        Catch ex As Exception
        Finally
            cn.Close()
        End Try

        Class_RstGlobais.Mail_To = String.Join(";", para)
        Class_RstGlobais.Mail_CC = String.Join(";", cc)
        If bcc.Count > 0 Then Class_RstGlobais.Mail_BCC = String.Join(";", bcc)
    End Sub

    ''' <summary>
    ''' Sends a plain-text mail. Each address list may hold several addresses separated by ';' or
    ''' ','. remetente is the sender's display name. Any failure comes back in erro; nothing is
    ''' thrown.
    ''' </summary>
    Public Shared Sub EnviarMail(ByVal para As String, ByVal cc As String, ByVal bcc As String, ByVal assunto As String, ByVal corpo As String, ByVal remetente As String, ByRef erro As String)
        Try
            Dim cfg As ConfMail = Configuracao
            If String.IsNullOrWhiteSpace(cfg.Servidor) Then
                erro = "Servidor de email não configurado."
                Exit Sub
            End If
            Dim endereco As String = If(String.IsNullOrWhiteSpace(cfg.Remetente), cfg.Utilizador, cfg.Remetente)

            Using mensagem As New MailMessage()
                mensagem.From = New MailAddress(endereco, If(remetente, String.Empty))
                For Each a As String In Enderecos(para) : mensagem.To.Add(a) : Next
                For Each a As String In Enderecos(cc) : mensagem.CC.Add(a) : Next
                For Each a As String In Enderecos(bcc) : mensagem.Bcc.Add(a) : Next
                If mensagem.To.Count + mensagem.CC.Count + mensagem.Bcc.Count = 0 Then
                    erro = "Sem destinatários para o email."
                    Exit Sub
                End If
                mensagem.Subject = If(assunto, String.Empty)
                mensagem.Body = If(corpo, String.Empty)
                mensagem.IsBodyHtml = False

                Using smtp As New SmtpClient(cfg.Servidor, cfg.Porta)
                    smtp.EnableSsl = cfg.SSL
                    If Not String.IsNullOrWhiteSpace(cfg.Utilizador) Then
                        smtp.Credentials = New NetworkCredential(cfg.Utilizador, cfg.Password)
                    End If
                    smtp.Send(mensagem)
                End Using
            End Using
        Catch ex As Exception
            erro = "Erro ao enviar email: " & ex.Message
        End Try
    End Sub

    Private Shared Function Enderecos(lista As String) As IEnumerable(Of String)
        If String.IsNullOrWhiteSpace(lista) Then Return New String() {}
        Return lista.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Trim).Where(Function(s) s <> "")
    End Function

End Class

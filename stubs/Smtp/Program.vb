' Stands in for the mail server that alerts are sent through: an SMTP server on 127.0.0.1 that speaks enough
' of the protocol for System.Net.Mail.SmtpClient (EHLO/HELO, AUTH PLAIN/LOGIN accepted as given, MAIL FROM,
' RCPT TO, DATA, RSET, NOOP, QUIT; no TLS) and keeps each message received as a .eml file in a folder.
' Usage: dotnet Smtp.dll <port> <folder>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' AUTH, MAIL, RCPT and DATA are accepted in any order and with any arguments. No login is required
''' before mail is taken, unlike a server that enforces SMTP authentication.
''' </summary>
Module Program

    Private _folder As String
    Private _received As Integer

    Function Main(args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: Smtp <port> <folder>")
            Return 2
        End If
        _folder = args(1)
        Directory.CreateDirectory(_folder)
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Do
            Dim client = listener.AcceptTcpClient()
            Dim session As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            session.Start()
        Loop
    End Function

    Private Sub Serve(client As TcpClient)
        Using stream = client.GetStream(),
              reader As New StreamReader(stream, New UTF8Encoding(False), False),
              writer As New StreamWriter(stream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
            Try
                writer.WriteLine("220 localhost SMTP ready")
                Do
                    Dim line = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim verb = line.Split(" "c)(0).ToUpperInvariant()
                    Select Case verb
                        Case "EHLO"
                            writer.WriteLine("250-localhost")
                            writer.WriteLine("250 AUTH PLAIN LOGIN")
                        Case "HELO"
                            writer.WriteLine("250 localhost")
                        Case "AUTH"
                            Dim words = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                            Dim mechanism = If(words.Length > 1, words(1).ToUpperInvariant(), "")
                            ' Any credentials pass, whether sent on the AUTH line or after the 334
                            ' prompt. A real SMTP server checks them and answers 535 when they are
                            ' wrong.
                            If mechanism = "PLAIN" Then
                                If words.Length < 3 Then
                                    writer.WriteLine("334 ")
                                    reader.ReadLine()
                                End If
                                writer.WriteLine("235 2.7.0 Authentication successful")
                            ElseIf mechanism = "LOGIN" Then
                                If words.Length < 3 Then
                                    writer.WriteLine("334 VXNlcm5hbWU6")
                                    reader.ReadLine()
                                End If
                                writer.WriteLine("334 UGFzc3dvcmQ6")
                                reader.ReadLine()
                                writer.WriteLine("235 2.7.0 Authentication successful")
                            Else
                                writer.WriteLine("504 5.5.4 Unrecognized authentication type")
                            End If
                        ' These always get 250, without checking the address or the command order.
                        ' A real server would refuse, for example, RCPT before MAIL with a 503
                        ' reply.
                        Case "MAIL", "RCPT", "RSET", "NOOP"
                            writer.WriteLine("250 OK")
                        Case "DATA"
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim message As New StringBuilder
                            Do
                                Dim dataLine = reader.ReadLine()
                                If dataLine Is Nothing OrElse dataLine = "." Then Exit Do
                                ' A leading dot was doubled by the client.
                                If dataLine.StartsWith("..") Then dataLine = dataLine.Substring(1)
                                message.Append(dataLine).Append(vbCrLf)
                            Loop
                            ' Only the message text is kept. The MAIL FROM and RCPT TO addresses
                            ' are not saved, so the recipients show only through the message's own
                            ' headers.
                            Dim name = String.Format("{0:yyyyMMdd-HHmmss-fff}-{1:0000}.eml", DateTime.Now, Interlocked.Increment(_received))
                            File.WriteAllText(Path.Combine(_folder, name), message.ToString(), New UTF8Encoding(False))
                            writer.WriteLine("250 OK")
                        Case "QUIT"
                            writer.WriteLine("221 Bye")
                            Exit Do
                        Case Else
                            writer.WriteLine("502 5.5.2 Command not implemented")
                    End Select
                Loop
            Catch ex As IOException
                ' The client went away.
            End Try
        End Using
        client.Close()
    End Sub

End Module

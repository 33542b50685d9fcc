' Stand-in for SQL Server: a small server on 127.0.0.1 that answers the program's
' System.Data.SqlClient connections over TDS and keeps each catalog in a SQLite file.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Reads options in pairs, then listens on the loopback port and serves each accepted connection
''' through a TdsSession on its own background thread.
''' </summary>
Module Program
    Private Const Usage As String =
        "usage: SqlServerStandIn --port N --user U --password P --data FOLDER [--catalog NAME=SCRIPT.sql]..."

    Function Main(args As String()) As Integer
        Text.Encoding.RegisterProvider(Text.CodePagesEncodingProvider.Instance)
        Dim i = 0
        While i < args.Length
            Dim a = args(i)
            Dim v = If(i + 1 < args.Length, args(i + 1), Nothing)
            Select Case a
                Case "--port" : Settings.Port = CInt(v)
                Case "--user" : Settings.User = v
                Case "--password" : Settings.Password = v
                Case "--data" : Catalogs.DataDir = v
                Case "--catalog"
                    Dim eq = v.IndexOf("="c)
                    If eq <= 0 Then Console.Error.WriteLine(Usage) : Return 2
                    Catalogs.Scripts(v.Substring(0, eq)) = Path.GetFullPath(v.Substring(eq + 1))
                Case Else
                    Console.Error.WriteLine(Usage) : Return 2
            End Select
            i += 2
        End While
        Directory.CreateDirectory(Catalogs.DataDir)
        Catalogs.DataDir = Path.GetFullPath(Catalogs.DataDir)
        Dim listener As New TcpListener(IPAddress.Loopback, Settings.Port)
        listener.Start()
        Console.WriteLine($"listening on 127.0.0.1:{Settings.Port}")
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            Dim session As New TdsSession(client)
            Dim th As New Thread(AddressOf session.Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Function
End Module

' Stands in for the scale on the serial port (setting COM_Balanca_A). It writes to a serial device (one end of a
' pty pair made by socat) a frame every 200 ms: "ST,GS,+0012.345kg" and CR LF, where ST/US says stable/unstable
' and GS/NT gross/net. The weight comes from a text file, read again for every frame, so it can be changed
' while this runs: a number in kg (decimal point), optionally followed by US (unstable) and/or NT (net),
' e.g. "12.345" or "0.850 US".
' Usage: dotnet Scale.dll <device> <weight file>
Imports System.Globalization
Imports System.IO
Imports System.Threading

Module Program

    Function Main(args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: Scale <device> <weight file>")
            Return 2
        End If
        Using port As New FileStream(args(0), FileMode.Open, FileAccess.Write)
            Do
                Dim frame = System.Text.Encoding.ASCII.GetBytes(ReadFrame(args(1)) & vbCrLf)
                port.Write(frame, 0, frame.Length)
                port.Flush()
                Thread.Sleep(200)
            Loop
        End Using
    End Function

    Function ReadFrame(path As String) As String
        Dim words As String() = {}
        Try
            words = File.ReadAllText(path).Split({" "c, vbTab, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Catch ex As IOException
        End Try
        Dim weight As Decimal
        If words.Length = 0 OrElse Not Decimal.TryParse(words(0), NumberStyles.Float, CultureInfo.InvariantCulture, weight) Then weight = 0
        Dim stability = If(words.Skip(1).Contains("US", StringComparer.OrdinalIgnoreCase), "US", "ST")
        Dim kind = If(words.Skip(1).Contains("NT", StringComparer.OrdinalIgnoreCase), "NT", "GS")
        Return String.Format(CultureInfo.InvariantCulture, "{0},{1},{2}{3:0000.000}kg", stability, kind, If(weight < 0, "-", "+"), Math.Abs(weight))
    End Function

End Module

' Fills a flow panel with one button per machine and handles clicks on those buttons. A left click
' highlights the machine, shows its name and passes its code on to load its planning. A right
' click asks, through a dialog, whether to shut down or restart the machine's terminal, then sends
' that order over the network through cmd.exe. The list maqs, filled by carregaMaquinas, is what
' the click handler searches to find a terminal's IP, so the buttons and the list must come from
' the same load. The other functions each open their own SQL connection to read sizes, quantities,
' production times or a shift average, and they swallow errors, mostly returning defaults instead.
Imports BETRACEDLL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports Eticadata.ERP
Imports System.Data.SqlClient
Imports Eticadata.BaseCode
Imports System.Resources
Imports System.Drawing.Imaging
Imports System.Text.RegularExpressions

Partial Public Class FormRst3Planeamento
    Inherits System.Windows.Forms.Form

    Private WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Empties the panel, replaces maqs with a new empty list and blanks the name label, so no
    ''' button or name from a previous load survives.
    ''' </summary>
    Private Sub limpaMaquinas()
        flpMaquinas.Controls.Clear()
        maqs = New List(Of maquina)
        lblMaquina.Text = ""
    End Sub
    ''' <summary>
    ''' Each button carries the machine code as its text, which the click handler matches against
    ''' maqs, and the machine name in Tag, which is shown on selection. MouseDown is used rather
    ''' than Click so the handler also sees the right button.
    ''' </summary>
    Private Sub carregaMaquinas()
        Call limpaMaquinas()
        Dim mClass As maquina
        mClass = New maquina
        maqs = mClass.getMaquinas
        Me.flpMaquinas.Controls.Clear()
        For Each m As maquina In maqs
            Dim btnNew As Button = New Button()
            btnNew.Tag = m.nome
            btnNew.Text = m.codigo
            btnNew.BackColor = Drawing.SystemColors.Control
            btnNew.Height = 50
            btnNew.Width = 50
            btnNew.Margin = New Padding(1)
            Me.flpMaquinas.Controls.Add(btnNew)
            AddHandler btnNew.MouseDown, AddressOf RespondeBotoesMaquina
        Next
        mClass = Nothing
    End Sub
    ''' <summary>
    ''' Runs command and arguments through cmd.exe and blocks until it ends. /C makes cmd exit after
    ''' the command, while /K would keep the window open and WaitForExit would then wait until the
    ''' user closes it. Every call in this class passes False.
    ''' </summary>
    Private Sub RunCommandCom(command As String, arguments As String, permanent As Boolean)
        Dim p As Process = New Process()
        Dim pi As ProcessStartInfo = New ProcessStartInfo()
        pi.Arguments = " " + If(permanent = True, "/K", "/C") + " " + command + " " + arguments
        pi.FileName = "cmd.exe"
        p.StartInfo = pi
        p.Start()
        p.WaitForExit()
    End Sub
    Private Sub RespondeBotoesMaquina(sender As Object, e As MouseEventArgs)
        Dim n As Button = DirectCast(sender, Button)

        ' A right click targets the machine's terminal. Its IP is looked up in maqs by the
        ' button's code, and the handler stops on an empty IP or one holding anything other than
        ' letters, digits, dots and hyphens, so only a plain host name or address reaches the
        ' command lines built below.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Dim ip As String = String.Empty
            For Each m As maquina In maqs
                If m.codigo = n.Text Then
                    ip = m.ip
                    Exit For
                End If
            Next

            If ip = "" Then
                MsgBox("Impossivel desligar, por favor configure o IP.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            If Not Regex.IsMatch(ip, "^[A-Za-z0-9.\-]+$") Then
                MsgBox("Impossivel desligar, por favor configure o IP.", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The dialog returns the chosen action in result; cancel does nothing, and any other
            ' value goes on to the network steps.
            Dim popup As New FormPlaneamentoPockets(n.Text)
            popup.ShowDialog()
            Dim [option] As Integer = popup.result

            If [option] = FormPlaneamentoPockets.options.cancel Then
            Else
                Try
                    ' A failed ping shows an error without running any command. Any h: mapping is
                    ' removed first so the new mapping of the terminal's C$ share with the stored
                    ' account doesn't fail on a drive already in use. That mapping authenticates
                    ' this session to the terminal before shutdown -m is sent, and the drive is
                    ' removed again afterwards.
                    If My.Computer.Network.Ping(ip) Then
                        RunCommandCom("net use h: /delete", "", False)
                        ' The terminals' share account is read from the settings (PocketUser, PocketPass).
                        Dim utilizador As String = "", password As String = ""
                        Dim myreg As New Obj_RstRegistry
                        myreg.Consulta("PocketUser", utilizador)
                        myreg.Consulta("PocketPass", password)
                        RunCommandCom("net use h: \\" & ip & "\c$ /user:" & utilizador & " " & password, "", False)
                        ' -s shuts down and -r restarts; -f forces running programs closed, and -t
                        ' 10 waits ten seconds before acting.
                        RunCommandCom("shutdown -m \\" & ip & " " & If([option] = FormPlaneamentoPockets.options.shutdown, "-s", "") & If([option] = FormPlaneamentoPockets.options.restart, "-r", "") & " -f -t 10", "", False)
                        RunCommandCom("net use h: /delete", "", False)
                    Else
                        MsgBox("ERRO: Impossivel conectar ao pocket.")
                    End If
                Catch ex As Exception
                    MsgBox("ERRO:" & ex.Message)
                End Try
            End If
        Else
            ' Left click: every button is reset to the system colour and the one with the clicked
            ' code is shaded gray, so exactly one stays highlighted. Then the machine name from
            ' Tag is shown and the code is passed to carregaPlaneamentoMaquina.
            For Each b As Control In flpMaquinas.Controls
                b.BackColor = Drawing.SystemColors.Control
            Next
            For Each b As Control In flpMaquinas.Controls
                If b.Text = n.Text Then
                    b.BackColor = Drawing.Color.FromArgb(172, 172, 172)
                End If
            Next

            lblMaquina.Text = n.Tag
            carregaPlaneamentoMaquina(n.Text)

        End If
    End Sub
    ''' <summary>
    ''' Returns the distinct size codes of a design, ignoring rows whose BitEliminado is not null.
    ''' All result sets are read, and a row whose value can't be read as a string is skipped. A
    ''' failure at connection or query returns whatever was gathered, possibly an empty list.
    ''' </summary>
    Private Function carregaTamanhosDesenho(ByVal desenho As String) As List(Of String)
        Dim conn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As SqlCommand = New SqlCommand
        Dim reader As SqlDataReader
        Dim lista As List(Of String) = New List(Of String)

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT Distinct StrCodTamanho FROM T99_0204_SubArtTam WHERE StrCodDesenho = @desenho AND BitEliminado IS NULL"
            cmd.Parameters.AddWithValue("@desenho", desenho)
            reader = cmd.ExecuteReader()
            Do
                Do While reader.Read()
                    Dim codTamanho As String = String.Empty
                    Try
                        codTamanho = reader("StrCodTamanho")
                        lista.Add(codTamanho)
                    Catch ex As Exception
                        'muito pouco provavel que nao funcione
                    End Try
                Loop
            Loop While reader.NextResult()
            reader.Close()
        Catch ex As Exception
            'continua
        Finally
            conn.Close()
            reader = Nothing
            cmd = Nothing
            conn = Nothing
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Returns the quantity still to be stamped for a design, taken from the first matching row.
    ''' With no row, a null value or any error, the result is 0.
    ''' </summary>
    Private Function carregaQtdFalta(ByVal desenho As String) As Integer
        Dim result As Integer = 0
        Dim conn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As SqlCommand = New SqlCommand
        Dim reader As SqlDataReader

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT qtdFalta FROM View_PLN_QuantidadePorEstampar WHERE codDesenho = @desenho"
            cmd.Parameters.AddWithValue("@desenho", desenho)
            reader = cmd.ExecuteReader()
            reader.Read()
            Try
                result = reader("qtdFalta")
            Catch ex As Exception
                result = 0
            End Try
            reader.Close()
        Catch ex As Exception
            'fica 0 e pronto
        Finally
            conn.Close()
            reader = Nothing
            cmd = Nothing
            conn = Nothing
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Writes the produced and missing quantities for a machine and design into qtdProd and
    ''' qtdFalta from the first matching row. A missing row or null value sets the affected one to
    ''' 0, while a failure before reading leaves both as the caller passed them.
    ''' </summary>
    Private Sub carregaQtdsProduzidas(ByVal maq As String, ByVal desenho As String, ByRef qtdProd As Integer, ByRef qtdFalta As Integer)
        Dim conn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As SqlCommand = New SqlCommand
        Dim reader As SqlDataReader

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT fltProduzida, fltFalta FROM View_PLN_QuantidadesProduzidas WHERE strMaquina = @maq AND strDesenho = @desenho"
            cmd.Parameters.AddWithValue("@maq", maq)
            cmd.Parameters.AddWithValue("@desenho", desenho)
            reader = cmd.ExecuteReader()
            reader.Read()
            Try
                qtdProd = reader("fltProduzida")
            Catch ex As Exception
                qtdProd = 0
            End Try
            Try
                qtdFalta = reader("fltFalta")
            Catch ex As Exception
                qtdFalta = 0
            End Try
            reader.Close()
        Catch ex As Exception
        Finally
            conn.Close()
            reader = Nothing
            cmd = Nothing
            conn = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the start and end of production of a design on a machine. An unreadable
    ''' value becomes the current time, so a missing row gives a span of about zero length.
    ''' </summary>
    Private Sub carregaTemposProducao(ByVal maq As String, ByVal desenho As String, ByRef inicio As DateTime, ByRef fim As DateTime)
        Dim conn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As SqlCommand = New SqlCommand
        Dim reader As SqlDataReader

        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT inicioProd, fimProd FROM View_PLN_ListaEstadoMaquina WHERE StrCodMaquina = @maq AND StrCodDesenho = @desenho"
            cmd.Parameters.AddWithValue("@maq", maq)
            cmd.Parameters.AddWithValue("@desenho", desenho)
            reader = cmd.ExecuteReader()
            reader.Read()
            Try
                inicio = reader("inicioProd")
            Catch ex As Exception
                inicio = Date.Now
            End Try
            Try
                fim = reader("fimProd")
            Catch ex As Exception
                fim = Date.Now
            End Try
            reader.Close()
        Catch ex As Exception
            'esta bem
        Finally
            conn.Close()
            reader = Nothing
            cmd = Nothing
            conn = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Picks the current shift from the clock, with the day of month as text: 06:00 to 13:59 is
    ''' shift 1, 14:00 to 21:59 is shift 2, and 22:00 to 05:59 is shift 3. For example, 15:30 on the
    ''' 9th gives turno 2 and dia 9.
    ''' </summary>
    Private Function CarregaMediaTurno(ByVal maq As String) As Integer
        Dim turno As String = String.Empty
        Dim dia As String = String.Empty


        If Date.Now.Hour >= 6 And Date.Now.Hour < 14 Then
            turno = "1"
            dia = Date.Now.Day.ToString
        ElseIf Date.Now.Hour >= 14 And Date.Now.Hour < 22 Then
            turno = "2"
            dia = Date.Now.Day.ToString
        ElseIf Date.Now.Hour >= 22 Or Date.Now.Hour < 6 Then
            turno = "3"
            If Date.Now.Hour >= 22 Then
                dia = Date.Now.Day.ToString
            Else
                dia = Date.Now.Day.ToString
            End If
        End If

        Dim pcsTurno As Integer
        Dim inicio As DateTime
        Dim fim As DateTime
        Dim conn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As SqlCommand = New SqlCommand
        Dim reader As SqlDataReader

        Try
            conn.Open()
            cmd.Connection = conn
            ' Sums the pieces produced on the machine in that shift and day and takes the earliest
            ' start and latest end; the grouping yields at most one row.
            cmd.CommandText = "SELECT SUM(fltProduzida) AS 'fltProduzida', MIN(Inicio) AS 'Inicio', MAX(Fim) AS 'Fim' FROM View_PLN_QuantidadesPorTurno WHERE strMaquina = @maq AND Turno = @turno AND Dia = @dia GROUP BY strMaquina, Turno, Dia"
            cmd.Parameters.AddWithValue("@maq", maq)
            cmd.Parameters.AddWithValue("@turno", turno)
            cmd.Parameters.AddWithValue("@dia", dia)
            reader = cmd.ExecuteReader()
            Do
                Do While reader.Read()
                    'faz so um registo
                    Try
                        pcsTurno = reader("fltProduzida")
                    Catch ex As Exception
                    End Try
                    Try
                        inicio = reader("Inicio")
                        fim = reader("Fim")
                    Catch ex As Exception
                    End Try
                Loop
            Loop While reader.NextResult()
            reader.Close()
        Catch ex As Exception
            'fica 0 e pronto
        Finally
            conn.Close()
            reader = Nothing
            cmd = Nothing
            conn = Nothing
        End Try

        'media entre os dois
        Dim minutos As Integer = 0
        ' Pieces per hour over the span between the first start and the last end, truncated. For
        ' example, 240 pieces from 06:00 to 08:00 gives 120 minutes and 240 / 120 * 60 = 120. With
        ' no row, or a zero-minute span, the division gives a non-finite value, CInt raises, and
        ' the default of 1 is returned.
        Dim media As Integer = 1
        Try
            minutos = DateDiff(DateInterval.Minute, inicio, fim)
            media = CInt(Fix((pcsTurno / minutos) * 60))
        Catch ex As Exception

        End Try

        'media
        Return media

    End Function
End Class

Imports System.Data.SqlClient

Public Class FormRst1Login

    ''' <summary>
    ''' Checks login and password against USR_RST2_T1001Utilizadores on the system catalog, fills the
    ''' Global* fields of Class_RstGlobais from the user's row and writes the login row to
    ''' USR_RST2_T000_Logs. Returns the message to show, or "" when the login is good.
    ''' </summary>
    Public Shared Function Autentica(ByVal login As String, ByVal password As String) As String
        ' Trim turns Nothing into "", so a missing, empty or blank login is refused before any
        ' connection is opened, and no log row is written.
        If Trim(login) = "" Then Return "Indique o utilizador."
        Using cn As New SqlConnection(Class_RstGlobais.conexaolog)
            cn.Open()
            Dim cmd As New SqlCommand("select * from USR_RST2_T1001Utilizadores where StrT1001Login=@login and StrT1001password=@password", cn)
            cmd.Parameters.AddWithValue("@login", login)
            ' A Nothing password is sent as an empty string, so both parameters always carry a
            ' value.
            cmd.Parameters.AddWithValue("@password", If(password, ""))
            Using dr As SqlDataReader = cmd.ExecuteReader
                ' Only the first matching row is read. Returning here still disposes the reader
                ' and the connection, and no log row is written for a failed attempt.
                If Not dr.Read Then Return "Utilizador ou palavra-passe errados."
                Class_RstGlobais.GlobalUtilizador = dr("StrT1001Login")
                Class_RstGlobais.GlobalUtilizadorNome = dr("StrT1001Utilizador")
                ' GlobalIDUtilizador, set here, is the id that RegistaLog writes below and on any
                ' later logout.
                Class_RstGlobais.GlobalIDUtilizador = dr("IntT1001IdUtilizador")
                Class_RstGlobais.GlobalIdPerfil = dr("IntT1001IdPerfil")
                Class_RstGlobais.GlobalSuperUtilizador = dr("Bln1001SuperUtilizador")
                Class_RstGlobais.GlobalAdministrador = dr("Bln1001Administrador")
                Class_RstGlobais.GlobalUtilizadorFormulas = dr("Bln1001Formulas")
                ' A NULL language becomes "", so GlobalUtilizadorLingua is never DBNull.
                Class_RstGlobais.GlobalUtilizadorLingua = If(IsDBNull(dr("Str1001Lingua")), "", dr("Str1001Lingua"))
            End Using
        End Using
        ' The log is written on its own connection after the reader is closed. If the insert
        ' fails, the Global fields are already set and the exception reaches the caller.
        RegistaLog(True)
        Return ""
    End Function

    ''' <summary>
    ''' Writes a login (True) or logout (False) row of the current user to USR_RST2_T000_Logs.
    ''' </summary>
    Public Shared Sub RegistaLog(ByVal entrada As Boolean)
        ' This relies on GlobalIDUtilizador already holding the current user. The time is the
        ' server's GETDATE, not the client clock.
        Using cn As New SqlConnection(Class_RstGlobais.conexaolog)
            cn.Open()
            Dim cmd As New SqlCommand("INSERT INTO USR_RST2_T000_Logs (IntT1000IdUtilizador, BitT1000In, DtmT1000Data) VALUES (@id, @in, GETDATE())", cn)
            cmd.Parameters.AddWithValue("@id", Class_RstGlobais.GlobalIDUtilizador)
            cmd.Parameters.AddWithValue("@in", entrada)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim msg As String
        Try
            ' Any exception, from the connection, a cast or the log insert, is shown as the
            ' message instead of closing the form.
            msg = Autentica(TextBoxLogin.Text, TextBoxPassword.Text)
        Catch ex As Exception
            msg = ex.Message
        End Try
        If msg <> "" Then
            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
            ' Only the password is cleared, so the login stays for another try.
            TextBoxPassword.Text = ""
            Return
        End If
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Both text boxes share this handler, and sender is the box that was clicked.
    ''' </summary>
    Private Sub TextBoxLogin_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxLogin.MouseClick, TextBoxPassword.MouseClick
        Class_RstGlobais.callTeclado(sender)
    End Sub

End Class

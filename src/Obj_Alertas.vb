' Creates user alerts for a department. InsertAlert first asks GetLoginsByDepartment for the
' logins that belong to the department, then writes one row to Tbl_Alertas for each login. The
' lookup uses the conexaolog connection string and the inserts use conexao, both taken from
' Class_RstGlobais. Each method opens and closes its own connection, so no state is shared between
' calls.
Imports BeTrace
Imports System.Data.SqlClient
Imports CYBEZODLL

Public Class Obj_Alertas

    ''' <summary>
    ''' Procura na base de dado o login dos User que pertencem a um departamento.
    ''' </summary>
    Public Function GetLoginsByDepartment(ByVal Department As Integer) As List(Of String)
        Dim L_Logins As New List(Of String)
        Dim SqlC As New SqlConnection
        Dim SqlCommand As New SqlCommand
        Dim SqlR As SqlDataReader
        Try
            SqlC.ConnectionString = Class_RstGlobais.conexaolog
            SqlC.Open()
            SqlCommand.Connection = SqlC
            ' The department is an Integer, so the concatenation adds only digits: for 5 the
            ' clause becomes WHERE [intIdDepartamento] = 5.
            SqlCommand.CommandText = "SELECT [StrT1001Login] FROM [USR_Rst3_View_DepartamentoUtilizador] WHERE [intIdDepartamento] = " & Department
            SqlR = SqlCommand.ExecuteReader
            ' The outer loop walks every result set the reader returns, not only the first one.
            Do
                Do While SqlR.Read
                    ' A row whose login cannot be added to the list, for example a DBNull value,
                    ' is skipped and reading goes on with the next row.
                    Try
                        L_Logins.Add(SqlR.Item("StrT1001Login"))
                    Catch ex As Exception

                    End Try
                Loop
            Loop While SqlR.NextResult
            SqlR.Close()
        Catch ex As Exception
            ' Any connection or query failure returns Nothing instead of an empty list, so callers
            ' must tell the two cases apart.
            L_Logins = Nothing
        Finally
            SqlC.Close()
            SqlR = Nothing
            SqlCommand = Nothing
            SqlC = Nothing
        End Try
        Return L_Logins
    End Function

    ''' <summary>
    ''' Insere alerta.
    ''' Pode ser enviado para apenas um departamento.
    ''' </summary>
    Public Sub InsertAlert(ByVal Departamento As Integer, ByVal Titulo As String, ByVal Mensagem As String, ByVal TipoAlerta As Integer, ByVal UserRegisto As String, ByVal Posto As String, ByVal Modulo As String)
        Dim SqlC As New SqlConnection
        Dim SqlCommand As New SqlCommand
        Dim L_Logins As New List(Of String)
        ' The lookup runs before the Try. If it returned Nothing, the For Each below throws inside
        ' the Try, which ends in the message box with no rows written.
        L_Logins = Me.GetLoginsByDepartment(Departamento)
        Try
            SqlC.ConnectionString = Class_RstGlobais.conexao
            SqlC.Open()
            SqlCommand.Connection = SqlC
            ' Each login gets its own row with the same title, message and department, and a
            ' department with no logins inserts nothing. There is no transaction, so rows written
            ' before a failure remain.
            For Each Login In L_Logins
                Dim StrSql As String = String.Empty
                StrSql = "INSERT INTO [dbo].[Tbl_Alertas] ([strUserAlerta],[strTitulo],[strMensagem],[dtmDataRegisto],[intDepartamento],[intTipoAlerta],[strUserRegisto],[strPosto],[strModulo])"
                StrSql = StrSql & " VALUES (@strUserAlerta,@strTitulo,@strMensagem,GETDATE()"
                StrSql = StrSql & ",@intDepartamento,@intTipoAlerta,@strUserRegisto,@strPosto,@strModulo)"
                SqlCommand.CommandText = StrSql
                ' The single command is reused on every pass, so its parameters are cleared first;
                ' otherwise the second pass would add the same parameter names again.
                SqlCommand.Parameters.Clear()
                SqlCommand.Parameters.AddWithValue("@strUserAlerta", If(Login, String.Empty))
                ' Apostrophes are removed from the title and the message before they are stored.
                SqlCommand.Parameters.AddWithValue("@strTitulo", If(Replace(Titulo, "'", ""), String.Empty))
                SqlCommand.Parameters.AddWithValue("@strMensagem", If(Replace(Mensagem, "'", ""), String.Empty))
                SqlCommand.Parameters.AddWithValue("@intDepartamento", Departamento)
                SqlCommand.Parameters.AddWithValue("@intTipoAlerta", TipoAlerta)
                SqlCommand.Parameters.AddWithValue("@strUserRegisto", If(UserRegisto, String.Empty))
                SqlCommand.Parameters.AddWithValue("@strPosto", If(Posto, String.Empty))
                SqlCommand.Parameters.AddWithValue("@strModulo", If(Modulo, String.Empty))
                SqlCommand.ExecuteNonQuery()
            Next
        Catch ex As Exception
            ' Errors are shown to the user in a dialog and are not returned to the caller.
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
        Finally
            SqlC.Close()
            SqlCommand = Nothing
            SqlC = Nothing
        End Try
    End Sub

End Class

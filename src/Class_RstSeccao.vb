' Loads, saves and lists rows of Tbl_Seccoes, keyed by the section code. gravar is the one write
' path: it validates the required fields, asks isNew whether the code already exists, runs insert
' or update, then reloads the row through getdata so the properties hold what the database stored,
' including server-set dates. Each private step always opens its own connection from
' Class_RstGlobais.conexao, but runs its command on the caller's connection and transaction when
' they are given, so a save can take part in a wider transaction. Failures are reported through
' message rather than thrown, and the shared methods return DataTables for lists.
Imports BETRACEDLL
Imports System.Data.SqlClient
Public Class Class_RstSeccao

#Region " Propriedades "
    ''' <summary>
    ''' The key column: isNew, update and getdata all match strCodigo against this value, and a
    ''' blank code fails validation.
    ''' </summary>
    Property Codigo As String = String.Empty
    Property Descricao As String = String.Empty
    ''' <summary>
    ''' Sort position; getView, getViewGestor and getOrdem all order by this column.
    ''' </summary>
    Property Ordem As Integer = 0
    Property Eliminado As Boolean = False
    ''' <summary>
    ''' At least one of Externo and Producao must be True, or validate_save rejects the save.
    ''' </summary>
    Property Externo As Boolean = False
    Property Producao As Boolean = False
    ''' <summary>
    ''' DataRegisto and DataAlteracao are filled only by getdata; insert and update stamp the
    ''' columns with GETDATE() and never read these properties.
    ''' </summary>
    Property DataRegisto As DateTime
    Property UserRegisto As String = String.Empty
    Property DataAlteracao As DateTime
    Property UserAlteracao As String = String.Empty
    ''' <summary>
    ''' Holds the last validation or database error text; gravar clears it at the start, so after a
    ''' save an empty value means no error was recorded.
    ''' </summary>
    Property message As String = String.Empty
    ''' <summary>
    ''' Row count from the last insert or update ExecuteNonQuery; stays 0 when validation or isNew
    ''' stops the save.
    ''' </summary>
    Property afected_rows As Integer = 0
#End Region


    ''' <summary>
    ''' Returns True only when insert or update finished without an exception. conn and trans are
    ''' passed unchanged to every step, so all four queries share the same transaction.
    ''' </summary>
    Public Function gravar(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim bRet As Boolean = False

        afected_rows = 0
        message = String.Empty
        If Not validate_save() Then Return bRet

        ' ** Operação INSERT ou UPDATE 
        Dim bNovo As Boolean = isNew(conn, trans)
        ' isNew returns False on a query error, which would otherwise send the save down the
        ' update path; the non-empty message is what stops it here.
        If Not String.IsNullOrEmpty(message) Then Return bRet
        If bNovo Then
            ' isNew sets message on any query error, and the save then stops before either
            ' path.
            bRet = insert(conn, trans)
        Else
            bRet = update(conn, trans)
        End If

        ' **
        ' ** Obtem detalhe da secção da base de dados
        ' **
        Dim strMsg As String = message
        getdata(conn, trans)
        If Not bRet Then message = strMsg

        Return bRet
    End Function

    ''' <summary>
    ''' Every failing check overwrites message, so only the last one's text is kept. For example, a
    ''' blank code with neither flag set leaves msg_save_error_select. The return expression tests
    ''' the same three conditions again.
    ''' </summary>
    Private Function validate_save() As Boolean
        If String.IsNullOrWhiteSpace(_Codigo) Then
            message = Mensagens.msg_save_error_cod
        End If
        If String.IsNullOrWhiteSpace(_Descricao) Then
            message = Mensagens.msg_save_error_desc
        End If
        If Not _Producao And Not _Externo Then
            message = Mensagens.msg_save_error_select
        End If

        Return Not (String.IsNullOrWhiteSpace(_Codigo) OrElse String.IsNullOrWhiteSpace(_Descricao) OrElse (Not _Producao And Not _Externo))
    End Function

    ''' <summary>
    ''' The query yields bit 1 when no row has this code and 0 when one does, and CBool turns that
    ''' into the result. On any exception it returns False and sets message.
    ''' </summary>
    Private Function isNew(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim bRet As Boolean = True
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand()

        ' Open sits outside the Try, so a failure to connect is thrown to the caller instead of
        ' being put in message. The local connection is opened even when conn is supplied, and
        ' Finally closes it.
        con.Open()
        ' SqlClient requires a command on a connection with a pending transaction to carry that
        ' transaction, so trans must accompany conn whenever one is open.
        cmd.Connection = If(conn Is Nothing, con, conn)
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "SELECT CASE WHEN EXISTS " &
                                    "(SELECT TOP 1 * FROM Tbl_Seccoes WHERE strCodigo = @Cod) " &
                                "THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            cmd.Parameters.Add("@Cod", SqlDbType.VarChar).Value = _Codigo

            bRet = CBool(cmd.ExecuteScalar())
        Catch ex As Exception
            bRet = False
            message = Mensagens.msg_save_error & ControlChars.NewLine &
                        "ERROR: " & ex.Message
        Finally
            con.Close()
            cmd = Nothing
            con = Nothing
        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Writes a new row with dtmDataRegisto from the server clock and the current user from
    ''' Class_RstGlobais.GlobalUtilizador; the alteration columns are not set.
    ''' </summary>
    Private Function insert(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim bRet As Boolean = True
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand()

        con.Open()
        cmd.Connection = If(conn Is Nothing, con, conn)
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "INSERT INTO Tbl_Seccoes " &
                                "(strCodigo, strDescricao, intOrdem, bitEliminado, dtmDataRegisto, strUserRegisto, bitProducao, bitExterno) " &
                              "VALUES " &
                                "(@Cod, @Desc, @Ordem, @Eliminado, GETDATE(), @User, @Producao, @Externo)"
            cmd.Parameters.Add("@Cod", SqlDbType.NVarChar).Value = _Codigo
            cmd.Parameters.Add("@Desc", SqlDbType.NVarChar).Value = _Descricao
            cmd.Parameters.Add("@Ordem", SqlDbType.Int).Value = _Ordem
            cmd.Parameters.Add("@Eliminado", SqlDbType.Bit).Value = _Eliminado
            cmd.Parameters.Add("@Externo", SqlDbType.Bit).Value = _Externo
            cmd.Parameters.Add("@Producao", SqlDbType.Bit).Value = _Producao
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

            afected_rows = cmd.ExecuteNonQuery()
            bRet = True

        Catch sEx As SqlException
            ' 2627 is SQL Server's violation of a primary key or unique constraint, which is
            ' reported with the duplicate message. Other SQL errors include the stack trace.
            If sEx.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & ControlChars.NewLine &
                          "ERROR: " & sEx.Message
            Else
                message = "Erro ao gravar ordem de produção." & ControlChars.NewLine &
                        "ERROR: " & sEx.Message & ControlChars.NewLine &
                        sEx.StackTrace
            End If
            bRet = False
        Catch ex As Exception
            bRet = False
            message = "Erro ao gravar ordem de produção." & ControlChars.NewLine &
                        "ERROR: " & ex.Message
        Finally
            con.Close()
            cmd = Nothing
            con = Nothing
        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Changes every editable column of the row whose strCodigo matches, and stamps the alteration
    ''' date and user. The code itself and the registration columns are left as they are.
    ''' </summary>
    Private Function update(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim bRet As Boolean = True
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand()

        con.Open()
        cmd.Connection = If(conn Is Nothing, con, conn)
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "UPDATE Tbl_Seccoes SET " &
                                    "strDescricao = @Descricao, " &
                                    "intOrdem = @Ordem, " &
                                    "bitProducao = @Producao, " &
                                    "bitExterno = @Externo, " &
                                    "bitEliminado = @Eliminado, " &
                                    "dtmDataAlteracao = GETDATE(), " &
                                    "strUserAlteracao = @User " &
                              "WHERE strCodigo = @Cod "
            cmd.Parameters.Add("@Cod", SqlDbType.NVarChar).Value = _Codigo
            cmd.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = _Descricao
            cmd.Parameters.Add("@Ordem", SqlDbType.Int).Value = _Ordem
            cmd.Parameters.Add("@Producao", SqlDbType.Bit).Value = _Producao
            cmd.Parameters.Add("@Externo", SqlDbType.Bit).Value = _Externo
            cmd.Parameters.Add("@Eliminado", SqlDbType.Bit).Value = _Eliminado
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

            afected_rows = cmd.ExecuteNonQuery()
            bRet = True

        Catch ex As Exception
            bRet = False
            message = "Erro ao gravar ordem de produção." & ControlChars.NewLine &
                        "ERROR: " & ex.Message
        Finally
            con.Close()
            cmd = Nothing
            con = Nothing
        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Reads the row for the current code into the properties. If none exists, Read returns False
    ''' and the first Item access throws. The catch then sets the not-found message and leaves the
    ''' remaining properties unchanged.
    ''' </summary>
    Private Sub getdata(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)
        ' Captured before the fields are overwritten, so the error text names the code that was
        ' searched for.
        Dim strCod As String = _Codigo
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand()
        Dim myReader As SqlDataReader = Nothing
        Dim myTable As New DataTable()

        con.Open()
        cmd.Connection = If(conn Is Nothing, con, conn)
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "SELECT strCodigo, strDescricao, intOrdem, bitEliminado, bitProducao, bitExterno, " &
                              "dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao " &
                              "FROM Tbl_Seccoes " &
                              "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = strCod
            myReader = cmd.ExecuteReader()

            myReader.Read()
            _Codigo = myReader.Item("strCodigo")
            _Descricao = myReader.Item("strDescricao")
            Ordem = myReader.Item("intOrdem")
            _Eliminado = myReader.Item("bitEliminado")
            _Producao = myReader.Item("bitProducao")
            _Externo = myReader.Item("bitExterno")
            ' A NULL date cannot be cast to DateTime, so the exception is swallowed and the
            ' property keeps its previous value. Because the date comes first, the matching user
            ' is also skipped in that case.
            Try
                _DataRegisto = myReader.Item("dtmDataRegisto")
                _UserRegisto = myReader.Item("strUserRegisto")
            Catch ex As Exception

            End Try
            Try
                _DataAlteracao = myReader.Item("dtmDataAlteracao")
                _UserAlteracao = myReader.Item("strUserAlteracao")
            Catch ex As Exception

            End Try
            myReader.Close()
        Catch ex As Exception
            message = "Código não válido." & ControlChars.NewLine &
                      "Nenhuma Ordem de Fabrico encontrada com o código: " & strCod
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            con.Close()
            myReader = Nothing
            cmd = Nothing
            con = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' With a blank tipo, returns every section. Any non-blank tipo returns only production
    ''' sections that are not deleted, adding a constant False Producao column; tipo's text itself
    ''' is never used. On a SqlException it shows a message box and returns the table as filled so
    ''' far.
    ''' </summary>
    Public Shared Function getView(Optional tipo As String = "") As DataTable
        Dim myTable As New DataTable()
        Dim strSQL As String = "SELECT " &
                                    "strCodigo AS [col_codigo], strDescricao AS [col_descricao]" &
                                    If(Not String.IsNullOrWhiteSpace(tipo), ", CAST(0 AS bit) AS [Producao] ", "") &
                               "FROM Tbl_Seccoes " &
                               If(Not String.IsNullOrWhiteSpace(tipo), "WHERE (bitProducao = '1') AND bitEliminado = 'False'", "") &
                               "ORDER BY intOrdem"

        Try
            ' Given a connection string, the adapter opens and closes its own connection inside
            ' Fill, so this list never joins a caller's transaction.
            Dim cmd As New SqlDataAdapter(strSQL, Class_RstGlobais.conexao)
            myTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            cmd.Fill(myTable)
        Catch sEx As SqlException
            MsgBox(sEx.Message)
        End Try

        Return myTable
    End Function

    ''' <summary>
    ''' Lists all sections, deleted ones included, with their flags. No return type is declared, so
    ''' callers receive an Object holding the DataTable.
    ''' </summary>
    Public Shared Function getViewGestor()
        Dim myTable As New DataTable()
        Dim strSQL As String = "SELECT " &
                                    "strCodigo AS [col_codigo], strDescricao AS [col_descricao], " &
                                    "intOrdem AS [col_ordem], bitProducao AS [col_producao], bitExterno AS [col_Externo], bitEliminado AS [col_eliminado] " &
                               "FROM Tbl_Seccoes " &
                               "ORDER BY intOrdem"

        Try
            Dim cmd As New SqlDataAdapter(strSQL, Class_RstGlobais.conexao)
            myTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            cmd.Fill(myTable)
        Catch sEx As SqlException
            MsgBox(sEx.Message)
        End Try

        Return myTable
    End Function

    Public Shared Function getSeccaoPorModelo(Optional modelo As String = "") As DataTable
        Dim myTable As New DataTable()
        Dim lstParam As New List(Of SqlParameter)
        Dim lstNomes As New List(Of String)
        If Not String.IsNullOrWhiteSpace(modelo) Then
            For Each strValor As String In modelo.Split(","c)
                strValor = strValor.Trim()
                ' Strips one pair of surrounding quotes and turns doubled quotes back into single
                ' ones. The length check stops a lone quote from being cut to a negative length.
                If strValor.Length >= 2 AndAlso strValor.StartsWith("'") AndAlso strValor.EndsWith("'") Then
                    strValor = strValor.Substring(1, strValor.Length - 2).Replace("''", "'")
                End If
                lstNomes.Add("@Modelo" & lstNomes.Count)
                lstParam.Add(New SqlParameter(lstNomes(lstNomes.Count - 1), strValor))
            Next
        End If
        ' CodModelo is not selected, so DISTINCT merges identical rows, such as one section
        ' matched by several listed models. col_chk is a constant 0 column.
        Dim strSQL As String = "SELECT distinct " &
                                    "CodSeccao AS [col_cod_seccao], DescSeccao AS [col_descricao], OrdemSeccao, 0 AS [col_chk] " &
                               "FROM View_Seccao_Modelo " &
                               If(String.IsNullOrWhiteSpace(modelo), "", "WHERE CodModelo IN (" & String.Join(", ", lstNomes) & ") ") &
                               "ORDER BY OrdemSeccao"

        Try
            Dim cmd As New SqlDataAdapter(strSQL, Class_RstGlobais.conexao)
            cmd.SelectCommand.Parameters.AddRange(lstParam.ToArray())
            myTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            cmd.Fill(myTable)
        Catch sEx As SqlException
            MsgBox(sEx.Message)
        End Try

        Return myTable
    End Function

    ''' <summary>
    ''' Returns every intOrdem value in ascending order, including duplicates and those of deleted
    ''' sections.
    ''' </summary>
    Public Shared Function getOrdem() As DataTable
        Dim myTable As New DataTable()
        Dim strSQL As String = "SELECT intOrdem FROM Tbl_Seccoes ORDER BY intOrdem"

        Try
            Dim cmd As New SqlDataAdapter(strSQL, Class_RstGlobais.conexao)
            myTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            cmd.Fill(myTable)
        Catch sEx As SqlException
            MsgBox(sEx.Message)
        End Try

        Return myTable
    End Function

#Region "Outros"
    ''' <summary>
    ''' Fixed texts that the save and validation steps assign to message.
    ''' </summary>
    Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_descritivo As String = "Descritivo não válido."
        Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
        Public Const msg_save_error_cod As String = "Existe um motivo sem código."
        Public Const msg_save_error_desc As String = "Existe um motivo sem descrição."
        Public Const msg_save_error_select As String = "Existe um motivo sem secção a aplicar o motivo."
        Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
        Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar modelo."
    End Structure
#End Region

End Class

' Maps one row of Tbl_Genero (code, description, deleted flag, and registration and change
' user/date) to an object and saves it back. The constructor that takes a code fills the fields
' through getdata. gravar validates the code and description, asks isNew whether the code already
' exists, runs insert or update, and reloads the row after a successful save. Each database method
' accepts an optional outside connection and transaction so it can join a caller's work, but still
' opens its own temporary connection from Class_RstGlobais.conexao. Failures surface through the
' message property, except in the shared getview, which lists all rows.
Imports System.Data
Imports System.Data.SqlClient
Imports BETRACEDLL

Public Class Class_RstGenero


    ''' <summary>
    ''' Key for every query's WHERE clause; the code constructor sets it before getdata runs, and
    ''' getdata overwrites it with the stored value.
    ''' </summary>
    Dim _Codigo As String = String.Empty
    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(ByVal value As String)
            _Codigo = value
        End Set
    End Property

    ''' <summary>
    ''' validate_save refuses a blank or whitespace-only value.
    ''' </summary>
    Dim _Descricao As String = String.Empty
    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set(ByVal value As String)
            _Descricao = value
        End Set
    End Property

    ''' <summary>
    ''' Written to bitEliminado on both insert and update; no method here removes a row.
    ''' </summary>
    Dim _Eliminado As Boolean = False
    Public Property Eliminado() As Boolean
        Get
            Return _Eliminado
        End Get
        Set(ByVal value As Boolean)
            _Eliminado = value
        End Set
    End Property

    Dim _UserRegisto As String = String.Empty
    Public Property UserRegisto() As String
        Get
            Return _UserRegisto
        End Get
        Set(ByVal value As String)
            _UserRegisto = value
        End Set
    End Property

    ''' <summary>
    ''' The database sets this with GETDATE() on insert, and getdata reads it back; neither insert
    ''' nor update writes a value assigned through the setter.
    ''' </summary>
    Dim _DataRegisto As DateTime? = Nothing
    Public Property DataRegisto() As DateTime?
        Get
            Return _DataRegisto
        End Get
        Set(ByVal value As DateTime?)
            _DataRegisto = value
        End Set
    End Property


    Dim _UserAlteracao As String = String.Empty
    Public Property UserAlteracao() As String
        Get
            Return _UserAlteracao
        End Get
        Set(ByVal value As String)
            _UserAlteracao = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until the row has been updated once, because insert leaves dtmDataAlteracao
    ''' unset.
    ''' </summary>
    Dim _DataAlteracao As DateTime? = Nothing
    Public Property DataAlteracao() As DateTime?
        Get
            Return _DataAlteracao
        End Get
        Set(ByVal value As DateTime?)
            _DataAlteracao = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the last error text; nothing clears it, so text from an earlier call can remain after
    ''' a later success.
    ''' </summary>
    Public Property message() As String = String.Empty

    ''' <summary>
    ''' Reset to 0 at the start of each gravar and set from ExecuteNonQuery in insert or update.
    ''' </summary>
    Public Property afected_rows() As Integer = 0


    Public Sub New()
    End Sub

    ''' <summary>
    ''' If no row has this code, message gets the not-found text and the other fields keep their
    ''' defaults.
    ''' </summary>
    Public Sub New(ByVal codigoGenero As String)
        _Codigo = codigoGenero
        getdata()
    End Sub

    ''' <summary>
    ''' Steps run in order: validate, existence check, insert or update, reload. The first failing
    ''' step returns False with message set.
    ''' </summary>
    Public Function gravar(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean

        Dim _res As Boolean = False
        afected_rows = 0

        ' Validation runs before any database access, so blank input never opens a connection.
        If Not validate_save() Then Return _res

        Dim temp As Boolean
        Try
            temp = isNew(conn, trans)
        Catch ex As Exception
            ' isNew has set message; nothing is saved.
            Return _res
        End Try
        If temp = True Then
            _res = insert(conn, trans)
        Else
            _res = update(conn, trans)
        End If
        ' Re-reads the record so the server-set dates and users show up in the properties after
        ' a successful save; a failed one keeps its message and the edited values.
        If _res Then getdata(conn, trans)

        Return _res

    End Function

    ''' <summary>
    ''' Both checks always run; when code and description are both blank, message ends up with the
    ''' description error because it is assigned last.
    ''' </summary>
    Private Function validate_save() As Boolean
        Dim valido As Boolean = True
        If String.IsNullOrWhiteSpace(_Codigo) Then
            message = Mensagens.msg_save_error_cod
            valido = False
        End If
        If String.IsNullOrWhiteSpace(_Descricao) Then
            message = Mensagens.msg_save_error_desc
            valido = False
        End If
        Return valido
    End Function

    ''' <summary>
    ''' The query answers 1 (True) when no row has this code, meaning "new". On any error message
    ''' is set and the error is rethrown, so gravar saves nothing.
    ''' </summary>
    Private Function isNew(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean

        Dim res As Boolean = True
        Dim tmpConn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmdTmp As New SqlCommand

        tmpConn.Open()
        ' The command uses the caller's connection when one is given, otherwise the temporary one;
        ' tmpConn is opened in both cases and closed in Finally. A transaction passed in must
        ' belong to that connection.
        cmdTmp.Connection = If(conn Is Nothing, tmpConn, conn)
        If trans IsNot Nothing Then cmdTmp.Transaction = trans

        Try
            cmdTmp.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Genero " &
                                        "WHERE strCodigo = @Cod) " &
                                        "THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

            cmdTmp.Parameters.Add("@Cod", SqlDbType.VarChar).Value = _Codigo

            ' The BIT result converts to Boolean. Example: if code "A1" already exists the query
            ' yields 0, so res is False and gravar calls update.
            res = cmdTmp.ExecuteScalar

        Catch ex As Exception
            res = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
            ' The rethrow reaches gravar's Catch, which returns False without trying insert or
            ' update.
            Throw
        Finally
            tmpConn.Close()
            cmdTmp = Nothing
            tmpConn = Nothing
        End Try

        Return res

    End Function

    Private Function insert(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean

        Dim res As Boolean = True
        Dim tmpConn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmdTmp As New SqlCommand

        tmpConn.Open()
        cmdTmp.Connection = If(conn Is Nothing, tmpConn, conn)
        If trans IsNot Nothing Then cmdTmp.Transaction = trans

        Try
            ' The registration date comes from the server clock and the user from
            ' Class_RstGlobais.GlobalUtilizador, not from this object's properties.
            cmdTmp.CommandText = "INSERT INTO Tbl_Genero " &
                                 "(strCodigo, strDescricao, dtmDataRegisto, strUserRegisto, bitEliminado) " &
                                 "VALUES (@Cod, @Desc, GETDATE(), @User, @Eliminado)"

            cmdTmp.Parameters.Add("@Cod", SqlDbType.NVarChar).Value = _Codigo
            cmdTmp.Parameters.Add("@Desc", SqlDbType.NVarChar).Value = _Descricao
            cmdTmp.Parameters.Add("@Eliminado", SqlDbType.NVarChar).Value = _Eliminado
            cmdTmp.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

            afected_rows = cmdTmp.ExecuteNonQuery
            res = True

        Catch ex As SqlException

            ' 2627 is SQL Server's unique-key violation number. It can occur, for example, when
            ' another session inserts the same code between isNew and this insert.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
            Else
                ' Other SQL errors also append the stack trace to message; non-SQL errors in the
                ' next Catch do not.
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
            End If
            res = False

        Catch ex As Exception
            res = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            tmpConn.Close()
            cmdTmp = Nothing
            tmpConn = Nothing
        End Try

        Return res

    End Function

    Private Function update(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean

        Dim res As Boolean = True
        Dim tmpConn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmdTmp As New SqlCommand

        tmpConn.Open()
        cmdTmp.Connection = If(conn Is Nothing, tmpConn, conn)
        If trans IsNot Nothing Then cmdTmp.Transaction = trans

        Try
            ' Only the description, flag and change columns are written; the registration columns
            ' keep their original values.
            cmdTmp.CommandText = "UPDATE Tbl_Genero " &
                                 "SET strDescricao = @Descricao, " &
                                 "bitEliminado = @Eliminado, " &
                                 "dtmDataAlteracao = GETDATE(), " &
                                 "strUserAlteracao = @User " &
                                 "WHERE strCodigo = @Cod "

            cmdTmp.Parameters.Add("@Cod", SqlDbType.NVarChar).Value = _Codigo
            cmdTmp.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = _Descricao
            cmdTmp.Parameters.Add("@Eliminado", SqlDbType.NVarChar).Value = _Eliminado
            cmdTmp.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

            ' If the code matched no row, this is 0 while res is still True, and the getdata that
            ' gravar calls next sets the not-found message.
            afected_rows = cmdTmp.ExecuteNonQuery
            res = True

        Catch ex As Exception
            res = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            tmpConn.Close()
            cmdTmp = Nothing
            tmpConn = Nothing
        End Try

        Return res

    End Function

    ''' <summary>
    ''' Fills the fields from the row whose code equals _Codigo.
    ''' </summary>
    Private Sub getdata(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)

        ' Copied before the fields are overwritten, so the not-found message shows the code that
        ' was requested.
        Dim CodGen As String = _Codigo
        Dim tmpConn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmdTmp As New SqlCommand
        Dim rstTmp As SqlDataReader
        Dim dadosTmp As New DataTable

        tmpConn.Open()
        cmdTmp.Connection = If(conn Is Nothing, tmpConn, conn)
        If trans IsNot Nothing Then cmdTmp.Transaction = trans

        Try
            cmdTmp.CommandText = "SELECT strCodigo, strDescricao, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, bitEliminado " &
                                 "FROM Tbl_Genero WHERE strCodigo = @Codigo "

            cmdTmp.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = CodGen

            rstTmp = cmdTmp.ExecuteReader
            ' Read's result is not checked. With no matching row, the Item reads below throw and
            ' the outer Catch sets the not-found message.
            rstTmp.Read()

            _Codigo = rstTmp.Item("strCodigo")
            _Descricao = rstTmp.Item("strDescricao")
            _Eliminado = rstTmp.Item("bitEliminado")

            ' A NULL in these columns makes the conversion throw, and the exception is swallowed
            ' so loading continues. A failure on the date also skips reading the user in the same
            ' block.
            Try
                _DataRegisto = rstTmp.Item("dtmDataRegisto")
                _UserRegisto = rstTmp.Item("strUserRegisto")
            Catch ex As Exception
            End Try

            Try
                _DataAlteracao = rstTmp.Item("dtmDataAlteracao")
                _UserAlteracao = rstTmp.Item("strUserAlteracao")
            Catch ex As Exception
            End Try

            rstTmp.Close()

        Catch ex As Exception
            message = "Código não válido." & vbNewLine & "Nenhum género encontrada com o código: " & CodGen
        Finally
            ' Closes the reader here too, covering the case where an exception skipped the close
            ' inside the Try.
            If rstTmp IsNot Nothing Then rstTmp.Close()
            tmpConn.Close()
            rstTmp = Nothing
            cmdTmp = Nothing
            tmpConn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns every row, deleted ones included, with columns aliased col_cod, col_desc and
    ''' col_eliminado and sorted by code. On a SqlException it shows a message box and returns an
    ''' empty table.
    ''' </summary>
    Public Shared Function getview() As DataTable
        Dim dt_genero As New DataTable
        Dim SQL As String

        SQL = "SELECT strCodigo AS [col_cod], strDescricao AS [col_desc], bitEliminado AS [col_eliminado] " &
              "FROM Tbl_Genero " &
              "ORDER BY strCodigo"

        Try

            Dim adp As New SqlDataAdapter(SQL, Class_RstGlobais.conexao)
            dt_genero.Locale = System.Globalization.CultureInfo.InvariantCulture
            adp.Fill(dt_genero)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt_genero

    End Function


    ''' <summary>
    ''' Portuguese user-facing texts; the save methods use them as the first part of message, before
    ''' the exception text.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_descritivo As String = "Descritivo não válido."
        Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
        Public Const msg_save_error_cod As String = "Erro no código do género."
        Public Const msg_save_error_desc As String = "Erro na descrição do género."
        Public Const msg_save_duplicated As String = "Erro ao gravar género. Chave duplicada."
        Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar modelo."

    End Structure

End Class

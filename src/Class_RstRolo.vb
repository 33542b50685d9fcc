' Represents one roll production record in Mov_Producao_Rolos and saves it through gravar. gravar
' validates the fields, then inserts or updates depending on whether a row already exists with the
' same order number and quantity to produce, and then reloads the fields by roll id and order
' number. The private steps take an optional caller connection and transaction so a save can join
' an outer transaction. Shared helpers read the earliest or latest produced quantity of an order,
' the highest roll id, and the distinct roll ids. Query failures inside the steps are caught and
' reported through message and afected_rows.
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Globalization

Public Class Class_RstRolo

    Public Property IdRolo As Integer = 0
    Public Property NumOf As String = String.Empty
    Public Property QtdAProduzir As Integer = 0
    Public Property QtdProduzida As Integer = 0
    Public Property QtdQuebras As Integer = 0
    Public Property HashLin As String = String.Empty
    Private _UserRegisto As String = String.Empty
    Private _DataRegisto As DateTime? = Nothing
    ''' <summary>
    ''' Holds the text of the last validation or database failure. gravar does not clear it, so an
    ''' older message can remain after a later successful save.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' Holds the number of rows touched by the last insert or update. It is reset to zero at the
    ''' start of each gravar.
    ''' </summary>
    Public Property afected_rows As Integer = 0

    ''' <summary>
    ''' Holds the user-facing texts that the save steps assign to message. The structure only groups
    ''' constants.
    ''' </summary>
    Public Structure Mensagens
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

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Returns, through the ByRef argument, the produced quantity of the most recently registered
    ''' row for the order. If no row matches, ExecuteScalar yields Nothing and overwrites the
    ''' argument; if an exception occurs, the argument keeps the caller's value.
    ''' </summary>
    Public Shared Sub getLastQtdProduzida(numOf As Object, ByRef qtdProduzida As Object)
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT TOP 1 fltQtdProduzida FROM [Mov_Producao_Rolos] WHERE [strNumOf] = @NumOf ORDER BY dtmDataRegisto DESC"
            cmd.Parameters.AddWithValue("@NumOf", If(CStr(numOf), String.Empty))
            qtdProduzida = cmd.ExecuteScalar
        Catch ex As Exception
            ' Do nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Works like getLastQtdProduzida but sorts ascending, so it returns the quantity of the
    ''' earliest registered row for the order.
    ''' </summary>
    Public Shared Sub getFirstQtdProduzida(numOf As Object, ByRef qtdProduzida As Object)
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT TOP 1 fltQtdProduzida FROM [Mov_Producao_Rolos] WHERE [strNumOf] = @NumOf ORDER BY dtmDataRegisto ASC"
            cmd.Parameters.AddWithValue("@NumOf", If(CStr(numOf), String.Empty))
            qtdProduzida = cmd.ExecuteScalar
        Catch ex As Exception
            ' Do nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' gravar returns the result of insert or update, or False when validation fails. getdata runs
    ''' after either branch, even when the write failed, and it changes the fields only if a row
    ''' with the current IdRolo and NumOf exists. Example: with NumOf "A" and QtdAProduzir 100 and
    ''' no matching row, insert runs and getdata then reads back the row for IdRolo and "A".
    ''' </summary>
    Public Function gravar(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim control As Boolean = False

        afected_rows = 0
        If Not validate_save() Then
            Return control
        End If

        If isNew(conn, trans) Then
            control = insert(conn, trans)
        Else
            control = update(conn, trans)
        End If

        getdata(conn, trans)

        Return control
    End Function

    ''' <summary>
    ''' Checks the fields in order and stops at the first failure, setting message. The Integer
    ''' fields reach IsNullOrWhiteSpace through implicit conversion to their string form.
    ''' </summary>
    Private Function validate_save() As Boolean

        If String.IsNullOrWhiteSpace(_IdRolo) Then
            message = Mensagens.msg_save_error_cod
            Return False
        End If

        If String.IsNullOrWhiteSpace(_NumOf) Then
            message = Mensagens.msg_save_error_desc
            Return False
        End If

        If String.IsNullOrWhiteSpace(_QtdAProduzir) Then
            message = Mensagens.msg_save_error_desc
            Return False
        End If

        If String.IsNullOrWhiteSpace(_QtdProduzida) Then
            message = Mensagens.msg_save_error_desc
            Return False
        End If

        If String.IsNullOrWhiteSpace(_QtdQuebras) Then
            message = Mensagens.msg_save_error_desc
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True when no row has the same order number and quantity to produce, so those two
    ''' values, not IdRolo, decide between insert and update. If the query throws, result becomes
    ''' False and gravar takes the update path.
    ''' </summary>
    Private Function isNew(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim result As Boolean = True
        Dim connLocal As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        connLocal.Open()
        ' A caller's connection must already be open, and trans must belong to it. The local
        ' connection is opened in both cases and closed in Finally.
        cmd.Connection = If(conn, connLocal)

        If trans IsNot Nothing Then _
        cmd.Transaction = trans

        Try
            cmd.CommandText = "SELECT CASE WHEN EXISTS " &
                "(SELECT TOP 1 * FROM Mov_Producao_Rolos WHERE strNumOf = @NumOf AND fltQtdAProduzir = @QtdAProduzir) " &
                "THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            ' Both values are sent as VarChar, and the server converts them when comparing with
            ' the stored columns.
            cmd.Parameters.Add("@QtdAProduzir", SqlDbType.VarChar).Value = _QtdAProduzir
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = _NumOf
            ' The CASE yields a bit, which converts to Boolean: 1 means new and 0 means existing.
            result = cmd.ExecuteScalar
        Catch ex As Exception
            result = False
        Finally
            connLocal.Close()
            cmd = Nothing
            connLocal = Nothing
        End Try

        Return result
    End Function

    Private Function insert(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim control As Boolean = True
        Dim connLocal As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        connLocal.Open()
        cmd.Connection = If(conn, connLocal)

        If trans IsNot Nothing Then _
        cmd.Transaction = trans
        Try
            cmd.CommandText = "INSERT INTO Mov_Producao_Rolos " &
                "(intIdRolo, strNumOf, fltQtdAProduzir, fltQtdProduzida, fltQtdQuebras, strHashLin, strUserRegisto, dtmDataRegisto) " &
                "VALUES (@IdRolo, @NumOf, @QtdAProduzir, @QtdProduzida, @QtdQuebras, @HashLin, @User, GETDATE())"

            ' Each property goes into its column of the same meaning. The quantities are sent as
            ' Float to match the flt-prefixed columns.
            cmd.Parameters.Add("@IdRolo", SqlDbType.NVarChar).Value = _IdRolo
            cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOf
            cmd.Parameters.Add("@QtdAProduzir", SqlDbType.Float).Value = _QtdAProduzir
            cmd.Parameters.Add("@QtdProduzida", SqlDbType.Float).Value = _QtdProduzida
            cmd.Parameters.Add("@QtdQuebras", SqlDbType.Float).Value = _QtdQuebras
            ' strHashLin gets a new GUID on every insert, and the HashLin property is not used for
            ' it.
            cmd.Parameters.Add("@HashLin", SqlDbType.NVarChar).Value = Guid.NewGuid.ToString
            ' The registering user comes from the global session value, and GETDATE stamps
            ' dtmDataRegisto on the server. getLastQtdProduzida and getFirstQtdProduzida sort by
            ' that timestamp.
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
            afected_rows = cmd.ExecuteNonQuery
            control = True
        Catch ex As SqlException
            ' SQL Server error 2627 is a primary key or unique constraint violation, and it is
            ' reported with the duplicate-key text. Other SQL errors also include the stack trace.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
            Else
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
            End If
            control = False
        Catch ex As Exception
            control = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            connLocal.Close()
            cmd = Nothing
            connLocal = Nothing
        End Try

        Return control
    End Function

    Private Function update(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim control As Boolean = True
        Dim connLocal As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        connLocal.Open()
        cmd.Connection = If(conn, connLocal)

        If trans IsNot Nothing Then _
        cmd.Transaction = trans
        Try
            ' Matches rows by the same order number and quantity pair that isNew tests, and
            ' changes only the produced and broken quantities; IdRolo and strHashLin keep their
            ' inserted values. If several rows share the pair, all of them are updated and
            ' afected_rows counts them.
            cmd.CommandText = "UPDATE Mov_Producao_Rolos SET fltQtdProduzida = @QtdProduzida, fltQtdquebras = @QtdQuebras " &
                "WHERE strNumOf = @NumOf AND fltQtdAProduzir = @QtdAProduzir"
            cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOf
            cmd.Parameters.Add("@QtdAProduzir", SqlDbType.NVarChar).Value = _QtdAProduzir
            cmd.Parameters.Add("@QtdProduzida", SqlDbType.NVarChar).Value = _QtdProduzida
            cmd.Parameters.Add("@QtdQuebras", SqlDbType.NVarChar).Value = _QtdQuebras
            afected_rows = cmd.ExecuteNonQuery
            control = True
        Catch ex As Exception
            control = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            connLocal.Close()
            cmd = Nothing
            connLocal = Nothing
        End Try

        Return control
    End Function

    ''' <summary>
    ''' Reloads the fields from the row matching IdRolo and NumOf, and reads only the first matching
    ''' row. If no row matches, Read returns False and the first column access throws, so the catch
    ''' writes the not-found message and the fields keep their values.
    ''' </summary>
    Private Sub getdata(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)
        Dim connLocal As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader = Nothing
        Dim dtblDetalleRolos As New DataTable
        connLocal.Open()
        cmd.Connection = If(conn, connLocal)

        If trans IsNot Nothing Then _
        cmd.Transaction = trans

        Try
            cmd.CommandText = "SELECT intIdRolo, strNumOf, fltQtdAProduzir, fltQtdProduzida, fltQtdQuebras FROM Mov_Producao_Rolos WHERE intIdRolo = @IdRolo AND strNumOf = @NumOf"
            cmd.Parameters.Add("@IdRolo", SqlDbType.NVarChar).Value = _IdRolo
            cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOf
            cmd.Parameters.Add("@QtdProduzida", SqlDbType.NVarChar).Value = _QtdProduzida
            cmd.Parameters.Add("@QtdQuebras", SqlDbType.NVarChar).Value = _QtdQuebras

            reader = cmd.ExecuteReader
            reader.Read()
            ' The float columns narrow into Integer properties with banker's rounding: 12.5
            ' becomes 12 and 13.5 becomes 14.
            _IdRolo = reader("intIdRolo")
            _NumOf = reader("strNumOf")
            _QtdProduzida = reader("fltQtdProduzida")
            _QtdAProduzir = reader("fltQtdAProduzir")
            _QtdQuebras = reader("fltQtdQuebras")
            reader.Close()

        Catch ex As Exception
            message = Mensagens.msg_invalid_codigo & vbNewLine & "Nenhum rolo encontrado com o id: " & _IdRolo & ",número o.f.:" & _NumOf & "e hash de lin."
        Finally
            ' Closes the reader on the exception path, where the Close inside Try was skipped.
            If reader IsNot Nothing Then reader.Close()
            connLocal.Close()
            reader = Nothing
            cmd = Nothing
            connLocal = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest intIdRolo in the whole table. An empty table gives Nothing, which
    ''' becomes 0 in the Integer argument, and any exception also sets 0.
    ''' </summary>
    Public Shared Sub getLastId(ByRef idRolo As Integer)
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT TOP 1 intIdRolo FROM Mov_Producao_Rolos ORDER BY intIdRolo DESC"
            idRolo = cmd.ExecuteScalar
        Catch ex As Exception
            idRolo = 0
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lists the distinct roll ids across all orders. A SqlException is shown in a message box and
    ''' an empty table is returned.
    ''' </summary>
    Public Shared Function getIdRolos() As DataTable
        Dim dt As New DataTable
        Dim sql As String

        sql = "SELECT DISTINCT " &
            "intIdRolo AS [col_id_rolo] " &
            "FROM Mov_Producao_Rolos "

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

End Class

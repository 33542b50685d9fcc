Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>
''' Small SQL helpers shared by the movement classes (obj_RstMovSSCC, obj_RstMovLotes,
''' Obj_RstMovProducao, Obj_RstMovFornecedorCab, Obj_RstMovLin, Obj_RstDesenho). Values always go
''' in as parameters, given as name/value pairs; Nothing and "" for a Date go in as NULL.
''' Commands run on the caller's connection and transaction when these are given, otherwise on a
''' connection of their own to Class_RstGlobais.conexao.
''' </summary>
Friend NotInheritable Class MovSql

    Private Sub New()
    End Sub

    Public Shared Function Cmd(sql As String, conn As SqlConnection, trans As SqlTransaction, p() As Object) As SqlCommand
        Dim c As New SqlCommand(sql, conn)
        If trans IsNot Nothing Then c.Transaction = trans
        For i = 0 To p.Length - 2 Step 2
            c.Parameters.AddWithValue(CStr(p(i)), If(p(i + 1) Is Nothing, DBNull.Value, p(i + 1)))
        Next
        Return c
    End Function

    ''' <summary>Runs work on the given connection, or on a new one that is closed afterwards.</summary>
    Private Shared Function Run(Of T)(conn As SqlConnection, trans As SqlTransaction, work As Func(Of SqlConnection, SqlTransaction, T)) As T
        If conn IsNot Nothing Then Return work(conn, trans)
        Using own As New SqlConnection(Class_RstGlobais.conexao)
            own.Open()
            Return work(own, Nothing)
        End Using
    End Function

    Public Shared Function Exec(sql As String, ParamArray p() As Object) As Integer
        Return ExecOn(Nothing, Nothing, sql, p)
    End Function

    Public Shared Function ExecOn(conn As SqlConnection, trans As SqlTransaction, sql As String, ParamArray p() As Object) As Integer
        Return Run(conn, trans, Function(c, t) Cmd(sql, c, t, p).ExecuteNonQuery())
    End Function

    Public Shared Function Scalar(sql As String, ParamArray p() As Object) As Object
        Return ScalarOn(Nothing, Nothing, sql, p)
    End Function

    ''' <summary>First column of the first row; Nothing when there is no row or the value is NULL.</summary>
    Public Shared Function ScalarOn(conn As SqlConnection, trans As SqlTransaction, sql As String, ParamArray p() As Object) As Object
        Dim v As Object = Run(conn, trans, Function(c, t) Cmd(sql, c, t, p).ExecuteScalar())
        If IsDBNull(v) Then Return Nothing
        Return v
    End Function

    Public Shared Function Table(sql As String, ParamArray p() As Object) As DataTable
        Return TableOn(Nothing, Nothing, sql, p)
    End Function

    Public Shared Function TableOn(conn As SqlConnection, trans As SqlTransaction, sql As String, ParamArray p() As Object) As DataTable
        Return Run(conn, trans, Function(c, t)
                                    Dim dt As New DataTable
                                    dt.Locale = CultureInfo.InvariantCulture
                                    Using r = Cmd(sql, c, t, p).ExecuteReader()
                                        dt.Load(r)
                                    End Using
                                    Return dt
                                End Function)
    End Function

    ''' <summary>The first row, or Nothing.</summary>
    Public Shared Function Row(sql As String, ParamArray p() As Object) As DataRow
        Return RowOn(Nothing, Nothing, sql, p)
    End Function

    Public Shared Function RowOn(conn As SqlConnection, trans As SqlTransaction, sql As String, ParamArray p() As Object) As DataRow
        Dim dt = TableOn(conn, trans, sql, p)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    ''' <summary>
    ''' Runs work in one transaction on a new connection: committed when it returns, rolled back
    ''' when it throws (the exception goes on to the caller).
    ''' </summary>
    Public Shared Sub InTransaction(work As Action(Of SqlConnection, SqlTransaction))
        Using conn As New SqlConnection(Class_RstGlobais.conexao)
            conn.Open()
            Dim trans = conn.BeginTransaction()
            Try
                work(conn, trans)
                trans.Commit()
            Catch
                Try
                    trans.Rollback()
                Catch
                End Try
                Throw
            End Try
        End Using
    End Sub

    ''' <summary>Number typed or shown on screen ("3,5", "3.5", 3.5); blank or not a number gives 0.</summary>
    Public Shared Function Num(value As Object) As Double
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
        If IsNumeric(value) AndAlso Not TypeOf value Is String Then Return CDbl(value)
        Dim s = CStr(value).Trim().Replace(",", ".")
        Dim d As Double
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
        Return 0
    End Function

    Public Shared Function Int(value As Object) As Integer
        Return CInt(Math.Round(Num(value)))
    End Function

    Public Shared Function Str(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
        Return CStr(value)
    End Function

    ''' <summary>
    ''' A Date, or text as a date: "yyMMdd" (as the label screens format it), "yyyyMMdd", a quoted
    ''' SQL literal from DateToQuery or the current culture's form. Anything else gives Nothing.
    ''' </summary>
    Public Shared Function ToDate(value As Object) As Object
        If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
        If TypeOf value Is Date Then Return value
        Dim s = CStr(value).Trim().Trim("'"c)
        If s = "" Then Return Nothing
        Dim d As Date
        If Date.TryParseExact(s, {"yyMMdd", "yyyyMMdd", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        If Date.TryParse(s, d) Then Return d
        Return Nothing
    End Function

    ''' <summary>Blank text goes in as NULL.</summary>
    Public Shared Function NullIfBlank(value As Object) As Object
        If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
        If TypeOf value Is String AndAlso CStr(value).Trim() = "" Then Return Nothing
        Return value
    End Function

    ''' <summary>
    ''' Adds a note on a new line of a free-text column of the rows where keyColumn = key. Table
    ''' and column names come from the calling code, never from the user.
    ''' </summary>
    Public Shared Sub AppendNote(conn As SqlConnection, trans As SqlTransaction, table As String, column As String, keyColumn As String, key As Object, note As String)
        If String.IsNullOrEmpty(note) Then Return
        Dim old = Str(ScalarOn(conn, trans, "SELECT TOP 1 [" & column & "] FROM [" & table & "] WHERE [" & keyColumn & "] = @Key", "@Key", key))
        ExecOn(conn, trans, "UPDATE [" & table & "] SET [" & column & "] = @Nota WHERE [" & keyColumn & "] = @Key",
               "@Nota", If(old = "", note, old & vbCrLf & note), "@Key", key)
    End Sub

End Class

' Stand-in for SQL Server: column types as SQL Server declares them, results, errors, and the
' conversions between SQLite's stored values and the values SQL Server would return.
Imports System.Globalization

''' <summary>
''' Maps declared column types to a small set of SQL Server type names and back to declarations, and
''' converts stored values into what a column of each type returns, formatting text and dates in the
''' invariant culture.
''' </summary>
Public Class ColumnInfo
    Public Name As String
    Public SqlType As String = "nvarchar"   ' int bigint smallint tinyint bit float real decimal datetime date time nvarchar varbinary
    Public Precision As Integer = 18
    Public Scale As Integer = 0

    Public Shared Function FromDecl(decl As String) As ColumnInfo
        If String.IsNullOrWhiteSpace(decl) Then Return Nothing
        Dim d = decl.Trim().ToUpperInvariant()
        Dim args As String() = {}
        Dim p = d.IndexOf("("c)
        If p >= 0 Then
            args = d.Substring(p + 1).TrimEnd(")"c, " "c).Split(","c)
            d = d.Substring(0, p).Trim()
        End If
        Dim c As New ColumnInfo
        Select Case d
            Case "INT", "INTEGER", "INT4" : c.SqlType = "int"
            Case "BIGINT", "INT8" : c.SqlType = "bigint"
            Case "SMALLINT" : c.SqlType = "smallint"
            Case "TINYINT" : c.SqlType = "tinyint"
            Case "BIT", "BOOLEAN" : c.SqlType = "bit"
            Case "FLOAT", "DOUBLE", "REAL" : c.SqlType = "float"
            Case "DECIMAL", "NUMERIC"
                c.SqlType = "decimal"
                If args.Length > 0 Then c.Precision = CInt(Val(args(0)))
                c.Scale = If(args.Length > 1, CInt(Val(args(1))), 0)
                If c.Precision <= 0 OrElse c.Precision > 38 Then c.Precision = 18
            Case "MONEY" : c.SqlType = "decimal" : c.Precision = 19 : c.Scale = 4
            Case "SMALLMONEY" : c.SqlType = "decimal" : c.Precision = 10 : c.Scale = 4
            ' smalldatetime, datetime2 and datetimeoffset all become datetime here, while SQL
            ' Server keeps them as distinct types, each with its own range and precision.
            Case "DATETIME", "SMALLDATETIME", "DATETIME2", "DATETIMEOFFSET" : c.SqlType = "datetime"
            Case "DATE" : c.SqlType = "date"
            Case "TIME" : c.SqlType = "time"
            Case "CHAR", "VARCHAR", "NCHAR", "NVARCHAR", "TEXT", "NTEXT", "SYSNAME", "XML", "UNIQUEIDENTIFIER", "CLOB" : c.SqlType = "nvarchar"
            Case "BINARY", "VARBINARY", "IMAGE", "ROWVERSION", "TIMESTAMP", "BLOB" : c.SqlType = "varbinary"
            Case Else : Return Nothing
        End Select
        Return c
    End Function

    ''' <summary>The family used by the translator: int, bit, float, decimal, datetime, text, binary.</summary>
    Public Shared Function Family(decl As String) As String
        Dim c = FromDecl(decl)
        If c Is Nothing Then Return Nothing
        Select Case c.SqlType
            Case "int", "bigint", "smallint", "tinyint" : Return "int"
            Case "real", "float" : Return "float"
            Case "date", "time" : Return "datetime"
            Case "nvarchar" : Return "text"
            Case "varbinary" : Return "binary"
            Case Else : Return c.SqlType
        End Select
    End Function

    Public Function ToDecl() As String
        Select Case SqlType
            Case "decimal" : Return $"DECIMAL({Precision},{Scale})"
            Case "nvarchar" : Return "NVARCHAR(MAX)"
            Case "varbinary" : Return "VARBINARY(MAX)"
            Case Else : Return SqlType.ToUpperInvariant()
        End Select
    End Function

    Public Function Clone(newName As String) As ColumnInfo
        Dim c = DirectCast(MemberwiseClone(), ColumnInfo)
        c.Name = newName
        Return c
    End Function
End Class

Public Class Outcome
    Public Columns As List(Of ColumnInfo)      ' Nothing when the statement returns no rows
    Public Rows As New List(Of Object())
    Public Count As Long
    Public CurCmd As UShort                    ' 0xC1 select, 0xC3 insert, 0xC4 delete, 0xC5 update
End Class

Public Class SqlServerError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly Severity As Byte
    Public ReadOnly State As Byte
    Public Logged As Boolean                   ' already written to the error log with its SQL

    Public Sub New(number As Integer, severity As Byte, message As String, Optional state As Byte = 1)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity : Me.State = state
    End Sub
End Class

Public Module Values
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    Private ReadOnly DateFormats As String() = {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-dd HH:mm",
        "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFFK",
        "yyyy-MM-dd HH:mm:ss.FFFFFFFzzz", "HH:mm:ss.FFFFFFF", "HH:mm"}

    Public Function DateText(d As Date) As String
        Return d.ToString(DateFormat, Inv)
    End Function

    Public Function TryDate(v As Object, ByRef d As Date) As Boolean
        If TypeOf v Is Date Then d = CDate(v) : Return True
        Dim s = TryCast(v, String)
        If s Is Nothing Then Return False
        s = s.Trim()
        If DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
        Return DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    Public Function LooksLikeDate(s As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(s, "^\d{4}-\d{2}-\d{2}([ T]\d{2}:\d{2}(:\d{2}(\.\d+)?)?)?$")
    End Function

    Public Function ToDouble(v As Object, ByRef r As Double) As Boolean
        Select Case True
            Case TypeOf v Is Long, TypeOf v Is Integer, TypeOf v Is Double, TypeOf v Is Decimal, TypeOf v Is Single, TypeOf v Is Short, TypeOf v Is Byte
                r = Convert.ToDouble(v, Inv) : Return True
            Case TypeOf v Is Boolean : r = If(CBool(v), 1, 0) : Return True
            Case TypeOf v Is String
                Dim s = CStr(v).Trim()
                If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then r = 1 : Return True
                If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then r = 0 : Return True
                Return Double.TryParse(s, NumberStyles.Float, Inv, r)
        End Select
        Return False
    End Function

    ''' <summary>Converts a stored value to what a column of the given type returns; Nothing is NULL.</summary>
    Public Function Coerce(v As Object, c As ColumnInfo) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        Dim dbl As Double
        Select Case c.SqlType
            Case "int", "bigint", "smallint", "tinyint"
                ' A value that does not convert gives NULL here, and an integer is not checked
                ' against the range of int, smallint or tinyint; SQL Server raises a conversion or
                ' an arithmetic overflow error in these cases.
                If Not ToDouble(v, dbl) Then Return Nothing
                Return CLng(Math.Truncate(dbl))
            Case "bit"
                If Not ToDouble(v, dbl) Then Return Nothing
                Return dbl <> 0
            Case "float", "real"
                If Not ToDouble(v, dbl) Then Return Nothing
                Return dbl
            Case "decimal"
                If TypeOf v Is Decimal Then Return Math.Round(CDec(v), c.Scale, MidpointRounding.AwayFromZero)
                If Not ToDouble(v, dbl) Then Return Nothing
                Try
                    Return Math.Round(CDec(dbl), c.Scale, MidpointRounding.AwayFromZero)
                Catch ex As OverflowException
                    Return Nothing
                End Try
            Case "datetime", "date", "time"
                Dim d As Date
                If Not TryDate(v, d) Then Return Nothing
                Return d
            Case "varbinary"
                If TypeOf v Is Byte() Then Return v
                Return System.Text.Encoding.UTF8.GetBytes(ValueText(v))
            Case Else
                If TypeOf v Is Byte() Then Return System.Text.Encoding.UTF8.GetString(DirectCast(v, Byte()))
                Return ValueText(v)
        End Select
    End Function

    Public Function ValueText(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
        If TypeOf v Is Date Then Return DateText(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, Inv)
    End Function

    ''' <summary>Infers a column's type from its values, as the last resort for expressions.</summary>
    Public Function InferFromValues(rows As List(Of Object()), ordinal As Integer) As ColumnInfo
        Dim anyLong = False, anyDbl = False, anyText = False, anyBlob = False, allDates = True, bigLong = False
        For Each r In rows
            Dim v = r(ordinal)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
            If TypeOf v Is Long Then
                anyLong = True
                If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then bigLong = True
            ElseIf TypeOf v Is Double Then
                anyDbl = True
            ElseIf TypeOf v Is Byte() Then
                anyBlob = True
            Else
                anyText = True
                If Not LooksLikeDate(CStr(v)) Then allDates = False
            End If
        Next
        Dim c As New ColumnInfo
        If anyText Then
            c.SqlType = If(allDates AndAlso Not anyLong AndAlso Not anyDbl, "datetime", "nvarchar")
        ElseIf anyBlob Then
            c.SqlType = "varbinary"
        ElseIf anyDbl Then
            c.SqlType = "float"
        ElseIf anyLong Then
            c.SqlType = If(bigLong, "bigint", "int")
        Else
            c.SqlType = "int"
        End If
        Return c
    End Function
End Module

' Stand-in for SQL Server: splits T-SQL text into tokens for the translator and the batch runner.
Imports System.Text

''' <summary>
''' Splits T-SQL text into tokens that carry their kind, text and source offsets, skipping
''' whitespace and comments. String and quoted-name tokens hold their content with doubled quotes
''' undone, and ToSqlite puts the quoting back for SQLite. SplitGo cuts a script into batches at GO
''' lines before lexing.
''' </summary>
Public Enum TokKind
    Ident    ' bare word (name or keyword)
    QIdent   ' [name] or "name"
    Str      ' 'text' or N'text'
    Num
    Bin      ' 0x... literal
    Var      ' @name or @@name
    Op       ' operators and punctuation
    Raw      ' SQLite text put in by the translator
End Enum

Public Class Token
    Public Kind As TokKind
    Public Text As String
    Public Pos As Integer
    Public EndPos As Integer

    Public Sub New(kind As TokKind, text As String, Optional pos As Integer = -1, Optional endPos As Integer = -1)
        Me.Kind = kind : Me.Text = text : Me.Pos = pos : Me.EndPos = endPos
    End Sub

    Public Function IsWord(ParamArray words() As String) As Boolean
        If Kind <> TokKind.Ident Then Return False
        For Each w In words
            If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsOp(op As String) As Boolean
        Return Kind = TokKind.Op AndAlso Text = op
    End Function

    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TokKind.Ident OrElse Kind = TokKind.QIdent
        End Get
    End Property

    Public ReadOnly Property Upper As String
        Get
            Return If(Kind = TokKind.Ident, Text.ToUpperInvariant(), "")
        End Get
    End Property

    Public Function ToSqlite() As String
        Select Case Kind
            Case TokKind.QIdent : Return """" & Text.Replace("""", """""") & """"
            Case TokKind.Str : Return "'" & Text.Replace("'", "''") & "'"
            Case TokKind.Bin : Return If(Text.Length = 0, "X''", "X'" & Text & "'")
            Case Else : Return Text
        End Select
    End Function

    Public Overrides Function ToString() As String
        Return ToSqlite()
    End Function
End Class

Public Module Lexer

    Public Function Lex(sql As String) As List(Of Token)
        Dim list As New List(Of Token)
        Dim i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim depth = 0
                While i < n
                    If sql(i) = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                        depth += 1 : i += 2
                    ElseIf sql(i) = "*"c AndAlso i + 1 < n AndAlso sql(i + 1) = "/"c Then
                        depth -= 1 : i += 2
                        If depth = 0 Then Exit While
                    Else
                        i += 1
                    End If
                End While
                Continue While
            End If
            Dim start = i
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c Then
                i += 1 : c = "'"c
            End If
            If c = "'"c Then
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                ' A string with no closing quote silently takes the rest of the input, where SQL
                ' Server rejects the batch with an unclosed quotation mark error.
                list.Add(New Token(TokKind.Str, sb.ToString(), start, i))
            ElseIf c = "["c Then
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If sql(i) = "]"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "]"c Then sb.Append("]"c) : i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                list.Add(New Token(TokKind.QIdent, sb.ToString(), start, i))
            ElseIf c = """"c Then
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If sql(i) = """"c Then
                        If i + 1 < n AndAlso sql(i + 1) = """"c Then sb.Append(""""c) : i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                list.Add(New Token(TokKind.QIdent, sb.ToString(), start, i))
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
                i += 2
                While i < n AndAlso Uri.IsHexDigit(sql(i)) : i += 1 : End While
                list.Add(New Token(TokKind.Bin, sql.Substring(start + 2, i - start - 2), start, i))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1)) AndAlso Not PrevIsOperand(list)) Then
                While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                If i < n AndAlso sql(i) = "."c Then
                    i += 1
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                If i + 1 < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso (Char.IsDigit(sql(i + 1)) OrElse ((sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) AndAlso i + 2 < n AndAlso Char.IsDigit(sql(i + 2)))) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                list.Add(New Token(TokKind.Num, sql.Substring(start, i - start), start, i))
            ElseIf c = "@"c Then
                i += 1
                If i < n AndAlso sql(i) = "@"c Then i += 1
                While i < n AndAlso IsWordChar(sql(i)) : i += 1 : End While
                list.Add(New Token(TokKind.Var, sql.Substring(start, i - start), start, i))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < n AndAlso IsWordChar(sql(i)) : i += 1 : End While
                list.Add(New Token(TokKind.Ident, sql.Substring(start, i - start), start, i))
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                Select Case two
                    Case "<=", ">=", "<>", "!=", "!<", "!>", "||", "+=", "-=", "*=", "/=", "::"
                        list.Add(New Token(TokKind.Op, two, start, i + 2)) : i += 2
                    Case Else
                        list.Add(New Token(TokKind.Op, c.ToString(), start, i + 1)) : i += 1
                End Select
            End If
        End While
        Return list
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c
    End Function

    Private Function PrevIsOperand(list As List(Of Token)) As Boolean
        If list.Count = 0 Then Return False
        Dim p = list(list.Count - 1)
        Return p.IsName OrElse p.IsOp(")")
    End Function

    ''' <summary>Splits a script into batches at lines holding only GO.</summary>
    Public Function SplitGo(script As String) As List(Of String)
        Dim batches As New List(Of String)
        Dim sb As New StringBuilder
        For Each line In script.Replace(vbCrLf, vbLf).Split(ChrW(10))
            ' A repeat count after GO is accepted but ignored, so the batch is kept once, while
            ' sqlcmd and SSMS run it that many times.
            If System.Text.RegularExpressions.Regex.IsMatch(line, "^\s*GO\s*(\d+\s*)?(--.*)?$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                batches.Add(sb.ToString()) : sb.Clear()
            Else
                sb.Append(line).Append(vbLf)
            End If
        Next
        batches.Add(sb.ToString())
        Return batches
    End Function

End Module

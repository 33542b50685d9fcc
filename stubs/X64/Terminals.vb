' Stands in for the RF terminal library of the X64 pocket terminals, whose calls the terminal screen
' (FormRst1X64Comunications) makes unqualified: T_RefreshScreen, DoScreen, T_InitScreen, T_SendScreen,
' TerminalOn, TerminalOf. Terminals are simulated: what a terminal's user submits is given with Submit (a test
' or a console feeds it), and the screens the program sends are kept, per terminal, for Sent to show.
' A received screen's fields are handed to the program by name: DoScreen sets the field or property of the
' same name (case ignored) on the object in Variables, the screen form.
Imports System.Reflection

Namespace X64Terminals

    Public Class TerminalScreen
        Public Property TerminalId As String
        Public Property Name As String
        Public Property Mode As Integer
        Public ReadOnly Property Fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    Public Module Terminals

        Private ReadOnly _lock As New Object
        Private ReadOnly _input As New List(Of TerminalScreen)
        Private ReadOnly _sent As New Dictionary(Of String, List(Of TerminalScreen))
        Private ReadOnly _on As New HashSet(Of String)
        Private _received As TerminalScreen
        Private _outgoing As TerminalScreen

        ' The object whose fields receive a submitted screen's field values.
        Public Property Variables As Object

        ' A terminal's user submits a screen, with its fields as "name=value".
        Public Sub Submit(terminalId As String, screenName As String, ParamArray fields As String())
            Dim screen As New TerminalScreen With {.TerminalId = terminalId, .Name = screenName}
            For Each f In fields
                Dim i = f.IndexOf("="c)
                screen.Fields(f.Substring(0, i)) = f.Substring(i + 1)
            Next
            SyncLock _lock
                _input.Add(screen)
            End SyncLock
        End Sub

        ' The terminal with a submitted screen waiting, or Nothing.
        Public Function Pending() As String
            SyncLock _lock
                Return _input.Select(Function(s) s.TerminalId).FirstOrDefault()
            End SyncLock
        End Function

        ' The screens sent to a terminal, oldest first.
        Public Function Sent(terminalId As String) As IList(Of TerminalScreen)
            SyncLock _lock
                Return If(_sent.ContainsKey(terminalId), _sent(terminalId).ToList(), New List(Of TerminalScreen))
            End SyncLock
        End Function

        Public Function IsOn(terminalId As String) As Boolean
            SyncLock _lock
                Return _on.Contains(terminalId)
            End SyncLock
        End Function

        ' Takes the oldest screen submitted by the terminal (by any terminal when TerminalId is empty) and gives
        ' its terminal and screen name.
        Public Sub T_RefreshScreen(ByRef TerminalId As String, ByRef ScrName As String)
            Dim id = TerminalId
            SyncLock _lock
                _received = _input.FirstOrDefault(Function(s) String.IsNullOrEmpty(id) OrElse s.TerminalId = id)
                If _received Is Nothing Then Return
                _input.Remove(_received)
            End SyncLock
            TerminalId = _received.TerminalId
            ScrName = _received.Name
        End Sub

        ' After T_RefreshScreen: the received screen's fields go to the same-named members of Variables.
        ' After T_InitScreen: the screen to send carries its name only.
        Public Sub DoScreen(ScrName As String)
            Dim screen = _received
            _received = Nothing
            If screen Is Nothing OrElse Variables Is Nothing Then Return
            Const flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
            For Each f In screen.Fields
                Dim field = Variables.GetType().GetField(f.Key, flags)
                If field IsNot Nothing Then
                    field.SetValue(Variables, Convert.ChangeType(f.Value, field.FieldType))
                    Continue For
                End If
                Dim prop = Variables.GetType().GetProperty(f.Key, flags)
                If prop IsNot Nothing Then prop.SetValue(Variables, Convert.ChangeType(f.Value, prop.PropertyType))
            Next
        End Sub

        ' Starts the screen to send to a terminal.
        Public Sub T_InitScreen(TerminalId As String, ScrName As String, Mode As Integer, Row As Integer, Column As Integer)
            _received = Nothing
            _outgoing = New TerminalScreen With {.TerminalId = TerminalId, .Name = ScrName, .Mode = Mode}
        End Sub

        ' Sends the screen started by T_InitScreen.
        Public Sub T_SendScreen()
            If _outgoing Is Nothing Then Return
            SyncLock _lock
                If Not _sent.ContainsKey(_outgoing.TerminalId) Then _sent(_outgoing.TerminalId) = New List(Of TerminalScreen)
                _sent(_outgoing.TerminalId).Add(_outgoing)
            End SyncLock
            _outgoing = Nothing
        End Sub

        ' Marks a terminal's user as logged on.
        Public Sub TerminalOn(TerminalId As String)
            SyncLock _lock
                _on.Add(TerminalId)
            End SyncLock
        End Sub

        ' Marks a terminal's user as logged off.
        Public Sub TerminalOf(TerminalId As String)
            SyncLock _lock
                _on.Remove(TerminalId)
            End SyncLock
        End Sub

    End Module

End Namespace

''' <summary>
''' Runs a screen's action and answers the modal dialogs it opens (message boxes, keypads), the way a user
''' would, so a test does not stop on them. Each dialog's text is kept for the test to check.
''' </summary>
Public Class Dialogos
    Public ReadOnly Textos As New List(Of String)
    Private ReadOnly resposta As Func(Of Form, DialogResult)

    Public Sub New(Optional resposta As Func(Of Form, DialogResult) = Nothing)
        Me.resposta = If(resposta, Function(f) DialogResult.OK)
    End Sub

    Public Shared Function Corre(acao As Action, Optional resposta As Func(Of Form, DialogResult) = Nothing) As List(Of String)
        Dim d As New Dialogos(resposta)
        d.Executa(acao)
        Return d.Textos
    End Function

    Public Sub Executa(acao As Action)
        Dim abertos As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.Modal AndAlso Not abertos.Contains(f) Then
                                           abertos.Add(f)
                                           Textos.Add(TextoDe(f))
                                           f.DialogResult = resposta(f)
                                       End If
                                   Next
                               End Sub
            t.Start()
            acao()
        End Using
    End Sub

    Private Shared Function TextoDe(c As Control) As String
        Dim s As String = c.Text
        ' Mono's message box draws its text itself and keeps it in a private field.
        If c.GetType.Name = "MessageBoxForm" Then
            For Each campo In c.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If campo.FieldType Is GetType(String) Then s &= " " & CStr(campo.GetValue(c))
            Next
        End If
        For Each filho As Control In c.Controls
            s &= " " & TextoDe(filho)
        Next
        Return s
    End Function
End Class

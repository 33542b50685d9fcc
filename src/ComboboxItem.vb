''' <summary>
''' Pairs a display string with an integer Id, and ToString returns DisplayText, so anything that
''' renders the object as text shows that label.
''' </summary>
Public Class ComboboxItem
    Public Property DisplayText As String
    Public Property Id As Integer

    Public Sub New(ByVal text As String, ByVal value As Integer)
        DisplayText = text
        Id = value
    End Sub

    Public Overrides Function ToString() As String
        Return DisplayText
    End Function

End Class

''' <summary>
''' Holds a single public parameterless method whose body runs no statements when called.
''' </summary>
Public Class Class_RstUtilitarios

    Public Sub AlteraImpressora()


    End Sub

End Class

''' <summary>
''' Adds one Comprador string field to the inherited entity fields.
''' </summary>
Public Class Class_RstFornecedor
    Inherits Class_RstEntidade
    Public Comprador As String

End Class

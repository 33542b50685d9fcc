' Extends Class_RstEntidade with two public string fields, Vendedor and Rota.
Imports Eticadata.BaseCode
Public Class Class_RstCliente
    Inherits Class_RstEntidade
    Public Vendedor As String
    Public Rota As String
End Class

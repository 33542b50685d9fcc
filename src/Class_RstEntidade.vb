''' <summary>
''' Plain data holder with public fields for an entity's code, name, address, contacts, tax number
''' and notes.
''' </summary>
Public Class Class_RstEntidade

    Public Codigo As Integer
    Public Nome As String
    Public MoradaL1 As String
    Public MoradaL2 As String
    Public Localidade As String
    Public Postal As String
    Public Telefone As String
    Public Fax As String
    Public NumContribuinte As String
    Public Obs As String
End Class

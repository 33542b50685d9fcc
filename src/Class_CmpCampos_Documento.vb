''' <summary>
''' Display labels for document line fields: quantity, unit price and three discounts.
''' </summary>
Public Class Class_CmpCampos_Documento

    Public Const Quantidade As String = "Quantidade"
    Public Const PrecoUnitario As String = "Preço Unitário"
    Public Const Desconto1 As String = "Desconto 1"
    Public Const Desconto2 As String = "Desconto 2"
    Public Const Desconto3 As String = "Desconto 3"

End Class

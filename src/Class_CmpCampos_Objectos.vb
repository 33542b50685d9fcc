''' <summary>
''' String constants holding database object names, one per constant, so code can refer to them by
''' name.
''' </summary>
Public Class Class_CmpCampos_Objectos

    Public Const Artigos As String = "Tbl_Gce_Artigos"
    Public Const Clientes As String = "Tbl_Clientes"
    Public Const Fornecedores As String = "Tbl_Fornecedores"
    Public Const Compras_Cab As String = "Mov_Compra_Cab"
    Public Const Compras_Lin As String = "Mov_Compra_Lin"
    Public Const Vendas_Cab As String = "Mov_Venda_Cab"
    Public Const Vendas_Lin As String = "Mov_Venda_Lin"

End Class

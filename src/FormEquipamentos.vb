#Region " Class RstEquipamento "

Partial Public Class FormEquipamentos

End Class

#End Region

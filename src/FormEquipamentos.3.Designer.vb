Partial Class FormEquipamentos
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class

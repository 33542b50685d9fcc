' The customer order report: shows the order whose hash is given in its Hash parameter, from the data of
' DataSet_EncomendasCliente.
Public Class Report_EncomendasCliente
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class

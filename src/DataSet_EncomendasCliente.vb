' The data of the customer order report (Report_EncomendasCliente): the order headers and lines, with the
' columns of the views VIEW_Report_EncomendasCliente_Cab and VIEW_EncomendaCliente_Lin that fill them.
' Each table also has a Hash column, the order's hash, by which the report's Hash parameter picks the order shown.
Public Class DataSet_EncomendasCliente
    Inherits DataSet

    Public Sub New()
        DataSetName = "DataSet_EncomendasCliente"

        Dim cab As DataTable = Tables.Add("VIEW_Report_EncomendasCliente_Cab")
        AddColumns(cab, GetType(Integer), "intId", "intNumero", "intERP_Numero")
        AddColumns(cab, GetType(String), "strSeccao", "strExercicio", "strTipoDoc", "strHash", "strCodCliente", "strNomeCliente",
                   "strNumExterno", "strCodPag", "strCodMoeda", "strObs", "strEstado", "strEstadoObs",
                   "strERP_Seccao", "strERP_Exercicio", "strERP_TipoDoc", "strERP_Numero")
        AddColumns(cab, GetType(Date), "dtmData", "dtmEstado", "dtmDataConcluida")
        AddColumns(cab, GetType(Boolean), "bitAnulado", "bitConcluida")
        AddColumns(cab, GetType(Decimal), "fltDesconto", "fltTotalDesconto", "fltTotal")
        cab.Columns.Add("Hash", GetType(String), "strHash")

        Dim lin As DataTable = Tables.Add("VIEW_EncomendaCliente_Lin")
        AddColumns(lin, GetType(String), "strCodCliente", "strNomeCliente", "strSeccao", "strExercicio", "strTipoDoc", "strHashCab",
                   "strCodArtigo", "strDescArtigo", "strUnidade", "strIVA")
        AddColumns(lin, GetType(Integer), "intNumero", "intLinha", "intPosicao", "intTipoLinha")
        AddColumns(lin, GetType(Decimal), "fltQtd", "fltPreco", "fltDesconto", "fltIVA", "fltTotalDesconto", "fltTotalLinha")
        lin.Columns.Add("Hash", GetType(String), "strHashCab")
    End Sub

    Private Shared Sub AddColumns(table As DataTable, type As Type, ParamArray names As String())
        For Each name In names
            table.Columns.Add(name, type)
        Next
    End Sub

End Class

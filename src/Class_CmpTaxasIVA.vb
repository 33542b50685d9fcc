''' <summary>
''' Converts the ERP's VAT rate list into code, description and rate values sorted by description.
''' It takes columns 0, 1 and 2 of each row in that order.
''' </summary>
Public Class Class_CmpTaxasIVA
    Private strCodTaxa As String = String.Empty
    Private strNomeTaxa As String = String.Empty
    Private dblValorTaxa As Double = 0

    Public Property codIVA() As String
        Get
            Return strCodTaxa
        End Get
        Set(value As String)
            strCodTaxa = value
        End Set
    End Property
    Public Property nomeTaxa() As String
        Get
            Return strNomeTaxa
        End Get
        Set(value As String)
            strNomeTaxa = value
        End Set
    End Property
    Public Property valorTaxa() As Double
        Get
            Return dblValorTaxa
        End Get
        Set(value As Double)
            dblValorTaxa = value
        End Set
    End Property


    Public Function GetTaxasIVA() As List(Of Class_CmpTaxasIVA)
        Dim lstTaxaIVA As New List(Of Class_CmpTaxasIVA)
        Dim dt As DataView = myEtiApp.Tabelas.TaxasIvas.GetLstTaxasIvas()
        For Each dr In dt
            Dim nTaxa As New Class_CmpTaxasIVA
            With nTaxa
                .codIVA = dr.Item(0).ToString
                .nomeTaxa = dr.Item(1).ToString
                ' The cell's text is converted implicitly to Double using the current culture's
                ' number format, so text such as 23 becomes 23.0, and text that is not a number
                ' throws an exception.
                .valorTaxa = dr.Item(2).ToString
            End With
            lstTaxaIVA.Add(nTaxa)
        Next
        ' The list is ordered by description text, not by the numeric rate.
        lstTaxaIVA.Sort(Function(x, y) x.nomeTaxa.CompareTo(y.nomeTaxa))
        Return lstTaxaIVA
    End Function
End Class

Partial Public Class FormRst2EntradaForn

    ''' <summary>
    ''' One line of the supplier order being received: ordered quantity and what has been received
    ''' against it so far on this screen.
    ''' </summary>
    Public Class Linha
        Public Property NumLinha As Integer
        Public Property CodArtigo As String
        Public Property QtdEncom As Double
        Public Property QtdRecebida As Double
    End Class

End Class

''' <summary>
''' Holds an item's identifiers, barcode, lot and validity details as public mutable fields with no
''' logic; DataValidade is a String, so no date parsing or checking happens here.
''' </summary>
Public Class Class_RstArtigo
    Public DiasValidade As Integer
    Public GTIN As String
    Public idArtigo As Integer
    Public codigo As String
    Public Descrição As String
    Public LoteFornecedor As String
    Public LoteInterno As String
    Public TipoLote As String
    Public DataValidade As String
    Public TipoArtigo As String
    Public MascaraLote As String
End Class

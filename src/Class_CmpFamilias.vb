''' <summary>
''' Turns the family list from the ERP tables object into code and name pairs sorted by name. Column
''' 0 of each row becomes the code and column 1 the name, and the calling instance's fields are not
''' used.
''' </summary>
Public Class Class_CmpFamilias
    Private strCodFamilia As String = String.Empty
    Private strNomeFamilia As String = String.Empty

    Public Property codFamilia As String
        Get
            Return strCodFamilia
        End Get
        Set(value As String)
            strCodFamilia = value
        End Set
    End Property

    Public Property nomeFamilia As String
        Get
            Return strNomeFamilia
        End Get
        Set(value As String)
            strNomeFamilia = value
        End Set
    End Property

    Public Function GetFamilias() As List(Of Class_CmpFamilias)
        Dim lstFam As New List(Of Class_CmpFamilias)
        Dim dt As DataView = myEtiApp.Tabelas.Familias.GetLstFamilias1(1)
        For Each dr In dt
            Dim nFamilia As New Class_CmpFamilias
            With nFamilia
                .codFamilia = dr.Item(0).ToString
                .nomeFamilia = dr.Item(1).ToString
            End With
            lstFam.Add(nFamilia)
        Next
        ' String.CompareTo is a culture-sensitive comparison, so the order follows the current
        ' culture rather than raw character codes.
        lstFam.Sort(Function(x, y) x.nomeFamilia.CompareTo(y.nomeFamilia))


        Return lstFam
    End Function

End Class

''' <summary>
''' Represents a category as a code and a name. GetCategorias builds a name-sorted list from the
''' DataView returned by myEtiApp.Tabelas.Categorias.GetLstCategorias.
''' </summary>
Public Class Class_CmpCategorias

    Private strCodCategoria As String = String.Empty
    Private strNomeCategoria As String = String.Empty

    Public Property codCategoria() As String
        Get
            Return Me.strCodCategoria
        End Get
        Set(ByVal value As String)
            Me.strCodCategoria = value
        End Set
    End Property

    Public Property nomeCategoria() As String
        Get
            Return Me.strNomeCategoria
        End Get
        Set(ByVal value As String)
            Me.strNomeCategoria = value
        End Set
    End Property

    Public Function GetCategorias() As List(Of Class_CmpCategorias)

        Dim lstCategorias As New List(Of Class_CmpCategorias)

        Dim dt As DataView = myEtiApp.Tabelas.Categorias.GetLstCategorias()

        For Each row In dt
            Dim estCategoria As New Class_CmpCategorias

            ' Columns are read by position, the first as the code and the second as the name.
            ' ToString turns a NULL cell into an empty string.
            estCategoria.codCategoria = row(0).ToString
            estCategoria.nomeCategoria = row(1).ToString

            lstCategorias.Add(estCategoria)
        Next

        ' Sorted by name using the culture-aware String.CompareTo.
        lstCategorias.Sort(Function(x, y) x.nomeCategoria.CompareTo(y.nomeCategoria))

        Return lstCategorias


    End Function

End Class

''' <summary>
''' Turns the ERP's list of active suppliers into supplier code and name pairs sorted by name. The
''' code comes from column 0 and the name from column 1 of each row. GetFornecedores builds fresh
''' objects and ignores the fields of the instance it is called on.
''' </summary>
Public Class Class_CmpFornecedores
    Private strCodFornecedor As String = String.Empty
    Private strNomeFornecedor As String = String.Empty
    Public Property codFornecedor As String
        Get
            Return strCodFornecedor
        End Get
        Set(value As String)
            strCodFornecedor = value
        End Set
    End Property

    Public Property nomeFornecedor As String
        Get
            Return strNomeFornecedor
        End Get
        Set(value As String)
            strNomeFornecedor = value
        End Set
    End Property

    Public Function GetFornecedores() As List(Of Class_CmpFornecedores)
        Dim lstFor As New List(Of Class_CmpFornecedores)
        Dim dt As DataView = myEtiApp.Tabelas.Fornecedores.GetLstFornecedoresActivos()
        For Each dr In dt
            Dim nFornecedor As New Class_CmpFornecedores
            With nFornecedor
                ' A DBNull cell becomes an empty string through ToString, so codes and names are
                ' never Nothing.
                .codFornecedor = dr.Item(0).ToString
                .nomeFornecedor = dr.Item(1).ToString
            End With
            lstFor.Add(nFornecedor)
        Next
        lstFor.Sort(Function(x, y) x.nomeFornecedor.CompareTo(y.nomeFornecedor))

        Return lstFor
    End Function


End Class

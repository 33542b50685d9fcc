' Builds a list of warehouse code and description pairs from the ERP warehouse table, sorted by
' description. Each item is a new instance of this class that only carries the two values. The
' instance GetArmazens is called on is used only to reach the method, and its own fields are left
' untouched.
Imports System.Data.SqlClient
Public Class Class_CmpArmazens
    Private strCodArmazem As String = String.Empty
    Private strNomeArmazem As String = String.Empty

    Public Property codArmazem As String
        Get
            Return strCodArmazem
        End Get
        Set(value As String)
            strCodArmazem = value
        End Set
    End Property

    Public Property nomeArmazem As String
        Get
            Return strNomeArmazem
        End Get
        Set(value As String)
            strNomeArmazem = value
        End Set
    End Property

    Public Function GetArmazens() As List(Of Class_CmpArmazens)
        Dim lstArmazens As New List(Of Class_CmpArmazens)
        Dim dt As DataView = myEtiApp.Tabelas.Armazens.GetLista()
        For Each dr In dt
            Dim nArmazem As New Class_CmpArmazens
            Dim linhaArmazem As Eticadata.ERP.Armazem
            With nArmazem
                ' Column 0 of each listed row is the key used to load the full warehouse record,
                ' and that record's Codigo and Descricao fill the item.
                linhaArmazem = myEtiApp.Tabelas.Armazens.Find(dr.Item(0).ToString)
                .codArmazem = linhaArmazem.Codigo
                .nomeArmazem = linhaArmazem.Descricao
            End With
            lstArmazens.Add(nArmazem)
        Next
        lstArmazens.Sort(Function(x, y) x.nomeArmazem.CompareTo(y.nomeArmazem))


        Return lstArmazens
    End Function


End Class

''' <summary>
''' Describes a document type with a code, a name and a warehouse code. GetDocumentos lists the
''' types whose CA_IMP and bitDispCompras flags are both 1. It reads them through the active
''' company's database connection and returns them sorted by name.
''' </summary>
Public Class Class_CmpTiposDocumentos

    Private strCodDocumento As String = String.Empty
    Private strNomeDocumento As String = String.Empty
    Private strCodArmazem As String = String.Empty

    Public Property codDocumento() As String
        Get
            Return Me.strCodDocumento
        End Get
        Set(ByVal value As String)
            Me.strCodDocumento = value
        End Set
    End Property

    Public Property nomeDocumento() As String
        Get
            Return Me.strNomeDocumento
        End Get
        Set(ByVal value As String)
            Me.strNomeDocumento = value
        End Set
    End Property

    Public Property codArmazem() As String
        Get
            Return Me.strCodArmazem
        End Get
        Set(ByVal value As String)
            Me.strCodArmazem = value
        End Set
    End Property

    Public Function GetDocumentos() As List(Of Class_CmpTiposDocumentos)

        Dim lstDocumentos As New List(Of Class_CmpTiposDocumentos)

        Dim conn As Eticadata.ERP.EtiConnNetBD = Class_RstGlobais.myEtiApp.ActiveEmpresa.GetConnectionBD()

        Dim dt As DataTable = conn.GetDataTable("Tbl_Tipos_Documentos", "SELECT strAbreviatura, strDescricao, strCodArmazem FROM Tbl_Tipos_Documentos WHERE CA_IMP = 1 AND bitDispCompras = 1 ")

        ' The rows are already held in the DataTable, so the connection is closed before the loop.
        conn.Close()

        For Each dr As DataRow In dt.Rows
            ' With the per-row Try, a row whose fields cannot convert to String, such as one
            ' holding a NULL, is skipped silently while the other rows are kept.
            Try
                Dim objDoc As New Class_CmpTiposDocumentos

                objDoc.codDocumento = dr("strAbreviatura")
                objDoc.nomeDocumento = dr("strDescricao")
                objDoc.codArmazem = dr("strCodArmazem")

                lstDocumentos.Add(objDoc)
            Catch ex As Exception

            End Try
        Next

        ' Sorted by description using the culture-aware String.CompareTo.
        lstDocumentos.Sort(Function(x, y) x.nomeDocumento.CompareTo(y.nomeDocumento))

        Return lstDocumentos

    End Function

End Class

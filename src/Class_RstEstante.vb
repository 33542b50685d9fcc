' Holds one row of Tbl_Armazens_Estantes (id, code, description and deleted flag), and the shared
' GetLista reads those rows into a list. GetLista opens its own SqlConnection from
' Class_RstGlobais.conecçao. That shared string must already contain the server, database and
' credentials, as LerRegistry or actualizaConecao build them, before the first call.
Imports System.Data.SqlClient
Public Class Class_RstEstante

#Region "Propriedades"

    Private intId As Integer
    Public Property id() As Integer
        Get
            Return Me.intId
        End Get
        Set(ByVal strNewValue As Integer)
            Me.intId = strNewValue
        End Set
    End Property

    Private strCodEstante As String
    Public Property codigo() As String
        Get
            Return Me.strCodEstante
        End Get
        Set(ByVal strNewValue As String)
            Me.strCodEstante = strNewValue
        End Set
    End Property
    Private strDescricao As String
    Public Property descricao() As String
        Get
            Return Me.strDescricao
        End Get
        Set(ByVal strNewValue As String)
            Me.strDescricao = strNewValue
        End Set
    End Property

    Private bitEliminado As Boolean
    Public Property eliminado() As Boolean
        Get
            Return Me.bitEliminado
        End Get
        Set(ByVal strNewValue As Boolean)
            Me.bitEliminado = strNewValue
        End Set
    End Property

#End Region
#Region "Construtores"

    ''' <summary>
    ''' By default only rows with bitEliminado = 0 are returned. Pass True to include the deleted
    ''' ones. The returned list is never Nothing and holds the rows read before any error, which is
    ''' shown in a message box.
    ''' </summary>
    Public Shared Function GetLista(Optional ByVal mostrarEliminados As Boolean = False) As List(Of Class_RstEstante)
        Dim result As New List(Of Class_RstEstante)
        Dim SQLConnect As New SqlConnection(Class_RstGlobais.conecçao)
        Dim SQLcmd As New SqlCommand
        Dim SQLdr As SqlDataReader

        Try
            SQLConnect.Open()
            SQLcmd.Connection = SQLConnect
            ' The WHERE filter is added only when deleted rows are hidden. With mostrarEliminados
            ' True there is no WHERE clause at all, so rows with any bitEliminado value are
            ' returned, NULL included.
            SQLcmd.CommandText = "SELECT IntId, " & _
                                                    "StrCodEstante, " & _
                                                    "StrDescricao, " & _
                                                    "bitEliminado " & _
                                            "FROM Tbl_Armazens_Estantes" & (If(mostrarEliminados = False, " WHERE bitEliminado = 0", ""))
            SQLdr = SQLcmd.ExecuteReader

            While SQLdr.Read
                Dim entidade As New Class_RstEstante
                ' SqlDataReader retries a name lookup case-insensitively after an exact miss, so
                ' "intId" matches the selected IntId column. Each value is converted implicitly to
                ' the property type. A NULL column raises an InvalidCastException, which ends the
                ' loop and goes to the Catch.
                entidade.id = SQLdr("intId")
                entidade.codigo = SQLdr("StrCodEstante")
                entidade.descricao = SQLdr("StrDescricao")
                entidade.eliminado = SQLdr("bitEliminado")
                result.Add(entidade)
            End While

            SQLdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            SQLConnect.Close()
            SQLdr = Nothing
            SQLcmd = Nothing
            SQLConnect = Nothing
        End Try
        Return result
    End Function

#End Region
End Class

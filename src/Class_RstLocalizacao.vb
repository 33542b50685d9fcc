' Holds one row of Tbl_ArmazensLocalizacoes, with warehouse, shelf, position, level, audit and
' deleted-state fields, plus a shared GetLista that reads locations through
' Class_RstGlobais.conecçao. GetLista selects only IntId, StrCodigo and StrCodArmazem. Objects it
' returns therefore keep default values in every other property, so code that needs estante,
' nivel, pushback or the audit fields cannot rely on this list for them.
Imports System.Data.SqlClient

Public Class Class_RstLocalizacao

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

    Private strCodigo As String
    Public Property codigo() As String
        Get
            Return Me.strCodigo
        End Get
        Set(ByVal strNewValue As String)
            Me.strCodigo = strNewValue
        End Set
    End Property

    Private strCodArmazem As String
    Public Property codArmazem() As String
        Get
            Return Me.strCodArmazem
        End Get
        Set(ByVal strNewValue As String)
            Me.strCodArmazem = strNewValue
        End Set
    End Property

    Private strEstante As String
    Public Property estante() As String
        Get
            Return Me.strEstante
        End Get
        Set(ByVal strNewValue As String)
            Me.strEstante = strNewValue
        End Set
    End Property

    Private strPosicao As String
    Public Property posicao() As String
        Get
            Return Me.strPosicao
        End Get
        Set(ByVal strNewValue As String)
            Me.strPosicao = strNewValue
        End Set
    End Property

    Private intNivel As Integer
    Public Property nivel() As Integer
        Get
            Return Me.intNivel
        End Get
        Set(ByVal strNewValue As Integer)
            Me.intNivel = strNewValue
        End Set
    End Property

    Private intQtdDimensoes As Integer
    Public Property qtdDimensoes() As Integer
        Get
            Return Me.intQtdDimensoes
        End Get
        Set(ByVal strNewValue As Integer)
            Me.intQtdDimensoes = strNewValue
        End Set
    End Property

    Private bitPushback As Boolean
    Public Property pushback() As Boolean
        Get
            Return Me.bitPushback
        End Get
        Set(ByVal strNewValue As Boolean)
            Me.bitPushback = strNewValue
        End Set
    End Property

    ''' <summary>
    ''' DateTime is a value type, so an unset audit date reads as the default DateTime rather than
    ''' Nothing. The same holds for dataAlteracao and dataEliminado.
    ''' </summary>
    Private dtmDataRegisto As DateTime
    Public Property dataRegisto() As DateTime
        Get
            Return Me.dtmDataRegisto
        End Get
        Set(ByVal strNewValue As DateTime)
            Me.dtmDataRegisto = strNewValue
        End Set
    End Property

    Private strUserRegisto As String
    Public Property userRegisto() As String
        Get
            Return Me.strUserRegisto
        End Get
        Set(ByVal strNewValue As String)
            Me.strUserRegisto = strNewValue
        End Set
    End Property

    Private dtmDataAlteracao As DateTime
    Public Property dataAlteracao() As DateTime
        Get
            Return Me.dtmDataAlteracao
        End Get
        Set(ByVal strNewValue As DateTime)
            Me.dtmDataAlteracao = strNewValue
        End Set
    End Property

    Private strUserAlteracao As String
    Public Property userAlteracao() As String
        Get
            Return Me.strUserAlteracao
        End Get
        Set(ByVal strNewValue As String)
            Me.strUserAlteracao = strNewValue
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

    Private dtmDataEliminado As DateTime
    Public Property dataEliminado() As DateTime
        Get
            Return Me.dtmDataEliminado
        End Get
        Set(ByVal strNewValue As DateTime)
            Me.dtmDataEliminado = strNewValue
        End Set
    End Property
    Private strUserEliminado As String
    Public Property userEliminado() As String
        Get
            Return Me.strUserEliminado
        End Get
        Set(ByVal strNewValue As String)
            Me.strUserEliminado = strNewValue
        End Set
    End Property

#End Region
#Region "Construtores"

    ''' <summary>
    ''' A Nothing, empty or whitespace codArmazem lists all warehouses. With mostrarEliminados True,
    ''' rows with bitEliminado 0 or 1 are returned. A NULL bitEliminado fails both comparisons, so
    ''' those rows are never returned. The list is never Nothing. An error is shown in a message
    ''' box, and the rows read before it are returned.
    ''' </summary>
    Public Shared Function GetLista(ByVal codArmazem As String, ByVal mostrarEliminados As Boolean) As List(Of Class_RstLocalizacao)
        Dim lista As New List(Of Class_RstLocalizacao)

        ' Each call builds a new connection from the current conecçao value, so settings rebuilt
        ' through Class_RstGlobais take effect on the next call.
        Dim SQLConnect As New SqlConnection(Class_RstGlobais.conecçao)
        Dim SQLcmd As New SqlCommand
        Dim SQLdr As SqlDataReader

        Try
            SQLConnect.Open()
            SQLcmd.Connection = SQLConnect
            ' The WHERE keyword is always written with a deleted-state condition, so the warehouse
            ' filter can simply be appended with AND.
            SQLcmd.CommandText = "SELECT" + _
                                                " [IntId]," + _
                                                " [StrCodigo]," + _
                                                " [StrCodArmazem]" + _
                                                " FROM [Tbl_ArmazensLocalizacoes] WHERE " + (If(Not mostrarEliminados, "bitEliminado = '0'", "(bitEliminado = '0' OR bitEliminado = '1')")) &
                                                (If(Not String.IsNullOrWhiteSpace(codArmazem), " AND StrCodArmazem = @codArmazem", ""))
            ' The parameter is added under the same test that put @codArmazem into the text, so
            ' the placeholder and its value always appear together. Changing one test without the
            ' other leaves either an undeclared parameter or an unused one.
            If Not String.IsNullOrWhiteSpace(codArmazem) Then SQLcmd.Parameters.AddWithValue("@codArmazem", codArmazem)

            SQLdr = SQLcmd.ExecuteReader
            While SQLdr.Read
                Dim objeto As New Class_RstLocalizacao
                ' Names are matched case-insensitively after an exact miss, so "intId" reads
                ' IntId. A NULL StrCodigo or StrCodArmazem fails the implicit String conversion
                ' with an InvalidCastException, which stops reading.
                objeto.id = SQLdr("intId")
                objeto.codigo = SQLdr("StrCodigo")
                objeto.codArmazem = SQLdr("StrCodArmazem")
                lista.Add(objeto)
            End While

            SQLdr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs whether or not reading succeeded. Closing a connection that never opened raises
            ' no error, so a failed Open still reaches Return.
            SQLConnect.Close()
            SQLdr = Nothing
            SQLcmd = Nothing
            SQLConnect = Nothing
        End Try

        Return lista
    End Function

#End Region
End Class

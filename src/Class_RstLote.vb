''' <summary>
''' Holds one batch record: batch code, item code, an expiry range, a technical sheet number and the
''' audit fields for who registered or changed it. All properties are plain get/set over private
''' fields, with no checks or conversions. The shared GetLista fills new instances straight from the
''' Mov_Lotes table. It uses the connection string held in BETRACEDLL.Class_RstGlobais.conexao, so
''' that value must be set before the call.
''' </summary>
Public Class Class_RstLote

    Private _Id As Integer = 0
    Private _Lote As String = String.Empty
    Private _Artigo As String = String.Empty
    ''' <summary>
    ''' With no initializer, both expiry dates start at the Date default (1/1/0001 00:00) until
    ''' something assigns them.
    ''' </summary>
    Private _ValidadeMin As Date
    Private _ValidadeMax As Date
    Private _NumFichaTecnica As Integer = 0
    Private _DataRegisto As Date
    Private _UserRegisto As String = String.Empty
    ''' <summary>
    ''' Unlike DataRegisto, this date is nullable, so a missing change date stays Nothing rather
    ''' than becoming the Date default.
    ''' </summary>
    Private _DataAlteracao As Date? = Nothing
    Private _UserAlteracao As String = String.Empty

    Public Property Id As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            Me._Id = value
        End Set
    End Property

    Public Property Lote As String
        Get
            Return Me._Lote
        End Get
        Set(value As String)
            Me._Lote = value
        End Set
    End Property

    Public Property Artigo As String
        Get
            Return Me._Artigo
        End Get
        Set(value As String)
            Me._Artigo = value
        End Set
    End Property

    Public Property ValidadeMin As Date
        Get
            Return Me._ValidadeMin
        End Get
        Set(value As Date)
            Me._ValidadeMin = value
        End Set
    End Property

    Public Property ValidadeMax As Date
        Get
            Return Me._ValidadeMax
        End Get
        Set(value As Date)
            Me._ValidadeMax = value
        End Set
    End Property

    Public Property NumFichaTecnica As Integer
        Get
            Return Me._NumFichaTecnica
        End Get
        Set(value As Integer)
            Me._NumFichaTecnica = value
        End Set
    End Property

    Public Property DataRegisto As Date
        Get
            Return Me._DataRegisto
        End Get
        Set(value As Date)
            Me._DataRegisto = value
        End Set
    End Property

    Public Property UserRegisto As String
        Get
            Return Me._UserRegisto
        End Get
        Set(value As String)
            Me._UserRegisto = value
        End Set
    End Property

    Public Property DataAlteracao As Date?
        Get
            Return Me._DataAlteracao
        End Get
        Set(value As Date?)
            Me._DataAlteracao = value
        End Set
    End Property

    Public Property UserAlteracao As String
        Get
            Return Me._UserAlteracao
        End Get
        Set(value As String)
            Me._UserAlteracao = value
        End Set
    End Property

    ''' <summary>
    ''' Builds one entry per distinct row of Mov_Lotes and returns an empty list when there are
    ''' none. Only Lote, Artigo, ValidadeMin and ValidadeMax are filled, so Id and NumFichaTecnica
    ''' stay 0 and the user fields stay empty. A batch with no expiry or item keeps the empty value.
    ''' A database error is shown in a message box, and the rows read before it are returned.
    ''' </summary>
    Public Shared Function GetLista() As List(Of Class_RstLote)

        Dim lista As List(Of Class_RstLote) = New List(Of Class_RstLote)()
        Dim Ligacao As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim CmdSelect As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim rst As Class_RstLote

        Try
            Ligacao.Open()
            CmdSelect.Connection = Ligacao
            ' DISTINCT covers all four columns together. Three movement rows for batch L1 and item
            ' A with the same dates give one entry. If one of those rows has a different expiry,
            ' the result is two entries.
            CmdSelect.CommandText = "SELECT DISTINCT strLote, StrCodArtigo, dtmDataValidadeMin, dtmDataValidadeMax FROM Mov_Lotes"
            dr = CmdSelect.ExecuteReader
            Do While dr.Read
                rst = New Class_RstLote
                ' CStr fails on a null batch code, which ends the loop in the Catch block.
                ' ToString turns a null item code into an empty string instead.
                rst.Lote = CStr(dr("strLote"))
                rst.Artigo = dr("StrCodArtigo").ToString()
                ' A null date column skips the assignment, so that property keeps its Date
                ' default.
                If Not IsDBNull(dr("dtmDataValidadeMin")) Then rst.ValidadeMin = CDate(dr("dtmDataValidadeMin"))
                If Not IsDBNull(dr("dtmDataValidadeMax")) Then rst.ValidadeMax = CDate(dr("dtmDataValidadeMax"))
                lista.Add(rst)
            Loop
            dr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed in Finally, so it is released on both the normal path and
            ' the error path before the list is returned.
            Ligacao.Close()
            dr = Nothing
            CmdSelect = Nothing
            Ligacao = Nothing
        End Try

        Return lista

    End Function

End Class

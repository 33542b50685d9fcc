''' <summary>
''' Holds one state-change record for an SSCC (row id, SSCC code, state, registration time and user)
''' and defines the state codes 1 to 9 kept in intEstado. The shared getEstadoSSCC works on its own:
''' it reads the newest state row straight from Mov_SSCC_Estados through the global connection
''' string, and it neither fills nor reads the instance properties.
''' </summary>
Public Class Class_RstEstadoSSCC

    ''' <summary>
    ''' The codes run from 1 to 9, so the 0 that getEstadoSSCC returns when it finds no row or fails
    ''' can be told apart from any real state.
    ''' </summary>
    Public Const CONFECAO As Integer = 1
    Public Const CONFERIDO As Integer = 2
    Public Const CONFORME As Integer = 3
    Public Const NAO_CONFORME As Integer = 4
    Public Const PARA_ESCOLHA As Integer = 5
    Public Const PARA_DEVOLUCAO As Integer = 6
    Public Const A_ABATER As Integer = 7
    Public Const DEVOLVIDO As Integer = 8
    Public Const ABATIDO As Integer = 9

    Private _Id As Integer = 0
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal vNewValue As Integer)
            Me._Id = vNewValue
        End Set
    End Property

    Private _SSCC As String = String.Empty
    Public Property SSCC() As String
        Get
            Return Me._SSCC
        End Get
        Set(ByVal vNewValue As String)
            Me._SSCC = vNewValue
        End Set
    End Property

    Private _IdEstado As Integer = 0
    Public Property IdEstado() As Integer
        Get
            Return Me._IdEstado
        End Get
        Set(ByVal vNewValue As Integer)
            Me._IdEstado = vNewValue
        End Set
    End Property

    Private _DataRegisto As DateTime
    Public Property DataRegisto() As DateTime
        Get
            Return Me._DataRegisto
        End Get
        Set(ByVal vNewValue As DateTime)
            Me._DataRegisto = vNewValue
        End Set
    End Property

    Private _UserRegisto As String = String.Empty
    Public Property UserRegisto() As String
        Get
            Return Me._UserRegisto
        End Get
        Set(ByVal vNewValue As String)
            Me._UserRegisto = vNewValue
        End Set
    End Property

    Public Shared Function getEstadoSSCC(ByVal sscc As String) As Integer
        Dim Resultado As Integer = 0
        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' TOP 1 with dtmDataRegisto DESC picks the most recently registered entry, so when one
            ' SSCC has several state rows only the latest one counts.
            cmd.CommandText = "SELECT TOP 1 intEstado FROM Mov_SSCC_Estados WHERE strSSCC = @SSCC ORDER BY dtmDataRegisto DESC"
            cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
            ' ExecuteScalar gives Nothing when no row matches, and CInt turns that into 0; a NULL
            ' intEstado or a failed open or query throws instead, and the empty Catch leaves
            ' Resultado at 0.
            Resultado = CInt(cmd.ExecuteScalar)
        Catch ex As Exception

        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return Resultado
    End Function
End Class

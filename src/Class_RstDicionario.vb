' Loads translation dictionary entries and per-profile form access settings from SQL Server, using
' the connection string held in Class_RstGlobais.conecçaolog. Each instance serves both as a
' record, through its properties, and as a loader. GetDicionarioBase and GetDicionario each open
' their own connection, turn every row into a new instance and return the list. The two shared
' methods each read one profile-form row. Every method catches database errors and falls back to a
' default result rather than throwing.
Imports System.Data.SqlClient
Imports BeTrace.Class_RstGlobais

Public Class Class_RstDicionario

    Dim intId As Integer = 0
    Dim strHash As String = String.Empty
    Dim strNomeForm As String = String.Empty
    Dim strNomeCampo As String = String.Empty
    ''' <summary>
    ''' tamanho stays 0 for entries loaded by GetDicionario, because its query has no size column.
    ''' </summary>
    Dim intTamanho As Integer = 0
    Dim strLingua As String = String.Empty
    Dim strTexto As String = String.Empty
    ''' <summary>
    ''' nivel returns 9 for entries that were never filled from the levels view, such as those built
    ''' by GetDicionario.
    ''' </summary>
    Dim intNivel As String = 9

    Public Property id() As Integer
        Get
            Return intId
        End Get
        Set(ByVal value As Integer)
            intId = value
        End Set
    End Property

    Public Property hash() As String
        Get
            Return strHash
        End Get
        Set(ByVal value As String)
            strHash = value
        End Set
    End Property

    Public Property nomeForm() As String
        Get
            Return strNomeForm
        End Get
        Set(ByVal value As String)
            strNomeForm = value
        End Set
    End Property

    Public Property nomeCampo() As String
        Get
            Return strNomeCampo
        End Get
        Set(ByVal value As String)
            strNomeCampo = value
        End Set
    End Property

    Public Property tamanho() As Integer
        Get
            Return intTamanho
        End Get
        Set(ByVal value As Integer)
            intTamanho = value
        End Set
    End Property

    Public Property lingua() As String
        Get
            Return strLingua
        End Get
        Set(ByVal value As String)
            strLingua = value
        End Set
    End Property

    Public Property texto() As String
        Get
            Return strTexto
        End Get
        Set(ByVal value As String)
            strTexto = value
        End Set
    End Property

    Public Property nivel() As Integer
        Get
            Return intNivel
        End Get
        Set(ByVal value As Integer)
            intNivel = value
        End Set
    End Property

    ''' <summary>
    ''' Returns every entry from the levels view, including size and level. It returns an empty list
    ''' if the connection or query fails, and a partial list if the failure happens mid-read.
    ''' </summary>
    Public Function GetDicionarioBase() As List(Of Class_RstDicionario)

        Dim lstDic As New List(Of Class_RstDicionario)
        Dim cn As New SqlConnection(Class_RstGlobais.conecçaolog)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try

            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT intId, strHash, strForm, strCampo, intTamanho, strLingua, strTexto, intNivel FROM USR_Rst3_View_DicionarioNiveis"
            dr = cmd.ExecuteReader

            ' The outer loop walks every result set the command returns, and the inner loop reads
            ' each row of the current set, so a single SELECT makes one outer pass.
            Do
                While dr.Read
                    ' A row with a NULL or unconvertible column makes its cast throw, so only that
                    ' row is skipped and the remaining rows still load.
                    Try
                        Dim vDic As New Class_RstDicionario
                        vDic.id = CInt(dr("intId"))
                        vDic.hash = CStr(dr("strHash"))
                        vDic.nomeForm = CStr(dr("strForm"))
                        vDic.nomeCampo = CStr(dr("strCampo"))
                        vDic.tamanho = CInt(dr("intTamanho"))
                        vDic.lingua = CStr(dr("strLingua"))
                        vDic.texto = CStr(dr("strTexto"))
                        vDic.nivel = CInt(dr("intNivel"))
                        lstDic.Add(vDic)
                    Catch ex As Exception

                    End Try
                End While
            Loop While dr.NextResult

            dr.Close()

        Catch ex As Exception

        Finally
            ' This runs on success and failure alike, so the connection is closed even when Open
            ' or ExecuteReader threw.
            cn.Close()
            dr = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

        Return lstDic

    End Function

    ''' <summary>
    ''' Uses the same row handling as GetDicionarioBase but keeps only one language, and tamanho and
    ''' nivel keep their defaults of 0 and 9.
    ''' </summary>
    Public Function GetDicionario(lingua As String) As List(Of Class_RstDicionario)

        Dim lstDic As New List(Of Class_RstDicionario)
        Dim cn As New SqlConnection(Class_RstGlobais.conecçaolog)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try

            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT intId, strHash, strForm, strCampo, strLingua, strTexto FROM USR_RST3_Dicionario WHERE strLingua = @lingua"
            ' A null language is sent as an empty string, so it matches only rows whose language
            ' is empty.
            cmd.Parameters.AddWithValue("@lingua", If(lingua, String.Empty))
            dr = cmd.ExecuteReader

            Do
                While dr.Read
                    Try
                        Dim vDic As New Class_RstDicionario
                        vDic.id = CInt(dr("intId"))
                        vDic.hash = CStr(dr("strHash"))
                        vDic.nomeForm = CStr(dr("strForm"))
                        vDic.nomeCampo = CStr(dr("strCampo"))
                        vDic.lingua = CStr(dr("strLingua"))
                        vDic.texto = CStr(dr("strTexto"))
                        lstDic.Add(vDic)
                    Catch ex As Exception

                    End Try
                End While
            Loop While dr.NextResult

            dr.Close()

        Catch ex As Exception

        Finally
            cn.Close()
            dr = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

        Return lstDic
    End Function

    ''' <summary>
    ''' Returns the access level stored for the profile and form, or 1 when no row matches or the
    ''' query fails. When several rows match, only the first one read is used.
    ''' </summary>
    Public Shared Function GetNivelFormulario(idPerfil As Integer, nomeForm As String) As Integer

        Dim habilitador As Integer = 1
        Dim cn As New SqlConnection(Class_RstGlobais.conecçaolog)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try

            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT intNivel FROM USR_RST3_PerfisFormularios WHERE intIdPerfil = " & idPerfil & " AND strNomeFormulario = @nomeForm"
            cmd.Parameters.AddWithValue("@nomeForm", If(nomeForm, String.Empty))
            dr = cmd.ExecuteReader

            ' When no row matches, Read returns False and the column access below throws, which
            ' leaves habilitador at 1.
            dr.Read()

            Try
                habilitador = CInt(dr("intNivel"))
            Catch ex As Exception

            End Try

            dr.Close()

        Catch ex As Exception

        Finally
            cn.Close()
            dr = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

        Return habilitador

    End Function

    ''' <summary>
    ''' Fills the three flags by reference from the profile-form row.
    ''' </summary>
    Public Shared Sub GetFormPermissions(idPerfil As Integer, nomeForm As String, ByRef bitCriar As Boolean, ByRef bitAlterar As Boolean, ByRef bitEliminar As Boolean)

        Dim cn As New SqlConnection(Class_RstGlobais.conecçaolog)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try

            cn.Open()
            cmd.Connection = cn
            ' Reads the same table and key as GetNivelFormulario, so the level and the flags come
            ' from the same profile-form row.
            cmd.CommandText = "SELECT bitCriar, bitAlterar, bitEliminar FROM USR_RST3_PerfisFormularios WHERE intIdPerfil = " & idPerfil & " AND strNomeFormulario = @nomeForm"
            cmd.Parameters.AddWithValue("@nomeForm", If(nomeForm, String.Empty))
            dr = cmd.ExecuteReader

            dr.Read()

            ' If no row was found or a column is NULL, all three flags are set to False. If the
            ' connection or query itself fails, control never reaches this block and the flags
            ' keep whatever values the caller passed in.
            Try
                bitCriar = CBool(dr("bitCriar"))
                bitAlterar = CBool(dr("bitAlterar"))
                bitEliminar = CBool(dr("bitEliminar"))
            Catch ex As Exception
                bitCriar = False
                bitAlterar = False
                bitEliminar = False
            End Try
            dr.Close()


        Catch ex As Exception

        Finally
            cn.Close()
            dr = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

    End Sub



End Class

''' <summary>
''' Maps one team row of Tbl_Equipa, keyed by strCodigo, to an object and back, and also offers
''' shared queries that return display tables of teams, genders, age groups and families. A caller
''' either passes a code to the constructor, which calls getdata to load that row, or starts empty
''' and sets properties. It then calls gravar, which validates, asks isNew whether the code already
''' exists, runs insert or update, and finally calls getdata again to refresh every field from the
''' database. Failures are not thrown to the caller: they come back as a False result with text in
''' message, and afected_rows carries the count from the last write. Each database method opens and
''' closes its own connection using BETRACEDLL.Class_RstGlobais.conexao.
''' </summary>
Public Class Class_RstEquipa

    ''' <summary>
    ''' Stays 0 until getdata reads intId; insert and update never send it, so its value always
    ''' comes from the database.
    ''' </summary>
    Private _Id As Integer = 0
    Private _Codigo As String = String.Empty
    ''' <summary>
    ''' Insert fills this with a new uppercase GUID string; update writes back whatever is here,
    ''' which is the loaded value unless a caller has changed it.
    ''' </summary>
    Private _Hash As String = String.Empty
    Private _Abreviatura As String = String.Empty
    Private _Nome As String = String.Empty
    Private _Inativo As Boolean = False
    Private _Genero As String = String.Empty
    Private _Escalao As String = String.Empty
    Private _Epoca As String = String.Empty
    'Registo
    Private _DataRegisto As DateTime
    Private _UserRegisto As String = String.Empty
    'Alteraçao
    Private _DataAlteracao As DateTime
    Private _UserAlteracao As String = String.Empty

    '-- Properties --
    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property

    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(ByVal value As String)
            _Codigo = value
        End Set
    End Property

    Public Property Hash() As String
        Get
            Return _Hash
        End Get
        Set(ByVal value As String)
            _Hash = value
        End Set
    End Property

    Public Property Abreviatura() As String
        Get
            Return _Abreviatura
        End Get
        Set(ByVal value As String)
            _Abreviatura = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return _Nome
        End Get
        Set(ByVal value As String)
            _Nome = value
        End Set
    End Property

    Public Property Inativo() As Boolean
        Get
            Return _Inativo
        End Get
        Set(ByVal value As Boolean)
            _Inativo = value
        End Set
    End Property

    Public Property Genero() As String
        Get
            Return _Genero
        End Get
        Set(ByVal value As String)
            _Genero = value
        End Set
    End Property

    Public Property Escalao() As String
        Get
            Return _Escalao
        End Get
        Set(ByVal value As String)
            _Escalao = value
        End Set
    End Property

    Public Property Epoca() As String
        Get
            Return _Epoca
        End Get
        Set(ByVal value As String)
            _Epoca = value
        End Set
    End Property

    Public Property DataRegisto() As DateTime
        Get
            Return _DataRegisto
        End Get
        Set(ByVal value As DateTime)
            _DataRegisto = value
        End Set
    End Property

    Public Property UserRegisto() As String
        Get
            Return _UserRegisto
        End Get
        Set(ByVal value As String)
            _UserRegisto = value
        End Set
    End Property

    Public Property DataAlteracao() As DateTime
        Get
            Return _DataAlteracao
        End Get
        Set(ByVal value As DateTime)
            _DataAlteracao = value
        End Set
    End Property

    Public Property UserAlteracao() As String
        Get
            Return _UserAlteracao
        End Get
        Set(ByVal value As String)
            _UserAlteracao = value
        End Set
    End Property

    'Error messages
    Public Structure Mensagens
        ''' <summary>
        ''' Text constants that validation and the save path copy into message, sometimes with the
        ''' exception text appended after a line break.
        ''' </summary>
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_abreviatura As String = "Abreviatura da equipa não válida."
        Public Const msg_invalid_nome As String = "Nome da equipa não válido."
        Public Const msg_invalid_genero As String = "Género da equipa não válido."
        Public Const msg_save_error As String = "Erro ao gravar equipa."
        Public Const msg_save_duplicated As String = "Erro ao gravar equipa. Chave duplicada."
        Public Const msg_delete_success As String = "Equipa eliminar com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar equipa."
    End Structure
    ''' <summary>
    ''' Holds the last error text, set by validation, save and load failures; read it after gravar
    ''' returns False or after the code constructor finds nothing.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' Rows reported by the last insert or update ExecuteNonQuery; gravar resets it to 0, so a save
    ''' stopped by validation reads 0.
    ''' </summary>
    Public Property afected_rows As Integer = 0

    '-- Construtores --
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads at once; if no row has this code, getdata sets message and the other fields keep their
    ''' defaults, e.g. Id stays 0 while Codigo keeps the passed code.
    ''' </summary>
    Public Sub New(ByVal codigo As String)
        _Codigo = codigo
        getdata()
    End Sub


    ''' <summary>
    ''' Returns True only when validation passes and insert or update completes without an
    ''' exception; the result ignores afected_rows, so an update that touches zero rows still
    ''' returns True.
    ''' </summary>
    Public Function gravar() As Boolean
        Dim blnreturn As Boolean = False
        afected_rows = 0

        If Not validate_save() Then
            Return blnreturn
        End If

        ' isNew returns False when its own query fails, so a connection error here takes the
        ' update branch, whose failure then sets message.
        If isNew() Then
            blnreturn = insert()
        Else
            blnreturn = update()
        End If

        ' Reloads after either branch so Id, Hash and the audit dates and users match what the
        ' database now holds, including server-generated values such as the GETDATE() timestamps.
        getdata()
        Return blnreturn
    End Function

    ''' <summary>
    ''' Checks Codigo, Abreviatura, Nome and Genero in that order and stops at the first blank one,
    ''' so only one message is reported; whitespace-only counts as blank, while Escalao and Epoca
    ''' may be empty.
    ''' </summary>
    Private Function validate_save() As Boolean
        If String.IsNullOrWhiteSpace(_Codigo) Then
            message = Mensagens.msg_save_error
            Return False
        End If

        If String.IsNullOrWhiteSpace(_Abreviatura) Then
            message = Mensagens.msg_invalid_abreviatura
            Return False
        End If

        If String.IsNullOrWhiteSpace(_Nome) Then
            message = Mensagens.msg_invalid_nome
            Return False
        End If

        If String.IsNullOrWhiteSpace(_Genero) Then
            message = Mensagens.msg_invalid_genero
            Return False
        End If

        'Return sucess
        Return True

    End Function

    ''' <summary>
    ''' Returns True when no Tbl_Equipa row has this code and False when one does; the query casts
    ''' its answer to BIT so ExecuteScalar yields a Boolean that CBool converts directly.
    ''' </summary>
    Private Function isNew() As Boolean
        Dim blnreturn As Boolean = True

        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            ' open connection
            cn.Open()

            ' cmd
            cmd.Connection = cn
            ' The CASE is inverted on purpose: an existing row gives 0 (not new), no row gives 1
            ' (new).
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Equipa WHERE strCodigo = @Codigo) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo

            blnreturn = CBool(cmd.ExecuteScalar())

        Catch ex As Exception
            ' Any failure is reported as "not new", which steers gravar toward update rather than
            ' insert.
            blnreturn = False
        Finally
            ' clean up
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return blnreturn
    End Function

    Private Function insert() As Boolean
        Dim blnreturn As Boolean = True

        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        'get key
        Dim g As Guid = New Guid
        ' ToString gives the 36-character hyphenated GUID form and UCase uppercases its letters;
        ' this is assigned before the Try, so _Hash holds the new value even if the insert then
        ' fails.
        g = Guid.NewGuid
        _Hash = UCase(g.ToString)

        Try
            ' open connection
            cn.Open()

            ' cmd
            cmd.Connection = cn

            'INSERT
            cmd.CommandText = "INSERT INTO Tbl_Equipa (strCodigo, strHash, strAbreviatura, strNome, bitInativo, dtmDataRegisto, strUserRegisto, strGenero, strEscalao, strEpoca) " &
                              "VALUES (@Codigo, @Hash, @Abreviatura, @Nome, @Inativo, GETDATE(), @User, @Genero, @Escalao, @Epoca)"
            ' The registration date comes from GETDATE() on the database server, not the client
            ' clock; the alteration columns are left null for update to fill later.
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = _Hash
            cmd.Parameters.Add("@Abreviatura", SqlDbType.VarChar).Value = _Abreviatura
            cmd.Parameters.Add("@Nome", SqlDbType.VarChar).Value = _Nome
            cmd.Parameters.Add("@Inativo", SqlDbType.VarChar).Value = _Inativo
            cmd.Parameters.Add("@Genero", SqlDbType.VarChar).Value = _Genero
            cmd.Parameters.Add("@Escalao", SqlDbType.VarChar).Value = _Escalao
            cmd.Parameters.Add("@Epoca", SqlDbType.VarChar).Value = _Epoca
            ' The registering user is the global user name, not a property of this object.
            cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador

            afected_rows = cmd.ExecuteNonQuery()

            blnreturn = True

        Catch ex As SqlClient.SqlException
            ' SQL Server error 2627 is a primary key or unique constraint violation, e.g. another
            ' session inserted the same code between isNew and this insert.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex.Message
            Else
                ' Other SQL errors also append the stack trace to message.
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message & vbCrLf & ex.StackTrace
            End If

            blnreturn = False
        Catch ex As Exception
            ' Non-SQL errors, such as a failure to open the connection, get the plain save message
            ' with the exception text.
            blnreturn = False
            message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
        Finally
            ' clean up
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return blnreturn
    End Function

    Private Function update() As Boolean
        Dim blnreturn As Boolean = True

        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try
            ' open connection
            cn.Open()

            ' cmd
            cmd.Connection = cn

            'UPDATE
            cmd.CommandText = "UPDATE Tbl_Equipa " &
                              "SET strHash = @Hash, " &
                              "strAbreviatura = @Abreviatura, " &
                              "strNome = @Nome, " &
                              "bitInativo = @Inativo, " &
                              "strGenero = @Genero, " &
                              "strEscalao = @Escalao, " &
                              "strEpoca = @Epoca, " &
                              "dtmDataAlteracao = GETDATE(), " &
                              "strUserAlteracao = @User " &
                              "WHERE strCodigo = @Codigo "
            'PARAM
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            ' The row is found by strCodigo, so the code itself is never changed here; changing
            ' Codigo on a loaded object makes isNew True and gravar inserts a second row instead.
            cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = _Hash
            cmd.Parameters.Add("@Abreviatura", SqlDbType.VarChar).Value = _Abreviatura
            cmd.Parameters.Add("@Nome", SqlDbType.VarChar).Value = _Nome
            cmd.Parameters.Add("@Inativo", SqlDbType.VarChar).Value = _Inativo
            cmd.Parameters.Add("@Genero", SqlDbType.VarChar).Value = _Genero
            cmd.Parameters.Add("@Escalao", SqlDbType.VarChar).Value = _Escalao
            cmd.Parameters.Add("@Epoca", SqlDbType.VarChar).Value = _Epoca
            ' The user recorded as the editor is the global user, as in insert.
            cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
            ' execute
            afected_rows = cmd.ExecuteNonQuery()

            ' Set even when ExecuteNonQuery matched no row; check afected_rows to know whether
            ' anything was written.
            blnreturn = True

        Catch ex As Exception
            blnreturn = False
            message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
        Finally
            ' clean up
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return blnreturn
    End Function

    ''' <summary>
    ''' Fills every field from the row whose strCodigo equals _Codigo; the code is copied first so
    ''' the failure message names the code that was searched.
    ''' </summary>
    Private Sub getdata()
        Dim tmpCodigo As String = _Codigo

        Dim cn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        Try
            ' open connection
            cn.Open()

            ' cmd
            cmd.Connection = cn
            cmd.CommandText = "SELECT intId, strCodigo, strHash, strAbreviatura, strNome, strGenero, strEscalao, strEpoca, bitInativo, " &
                              "dtmDataRegisto, strUserRegisto, " &
                              "dtmDataAlteracao, strUserAlteracao " &
                              "FROM Tbl_Equipa " &
                              "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo

            ' execute
            dr = cmd.ExecuteReader()
            ' The result of Read is not checked: when no row matches, the first field access below
            ' throws and the outer Catch sets the not-found message, leaving all fields unchanged.
            dr.Read()

            ' intId, strCodigo, strHash and bitInativo are read without DBNull checks, so a null
            ' in any of them also ends in the not-found message after earlier fields were already
            ' assigned.
            _Id = dr("intId")
            _Codigo = dr("strCodigo")
            _Hash = dr("strHash")
            ' Null text columns become empty strings, matching the field defaults.
            _Abreviatura = If(IsDBNull(dr("strAbreviatura")), String.Empty, dr("strAbreviatura"))
            _Nome = If(IsDBNull(dr("strNome")), String.Empty, dr("strNome"))
            _Genero = If(IsDBNull(dr("strGenero")), String.Empty, dr("strGenero"))
            _Escalao = If(IsDBNull(dr("strEscalao")), String.Empty, dr("strEscalao"))
            _Epoca = If(IsDBNull(dr("strEpoca")), String.Empty, dr("strEpoca"))
            _Inativo = dr("bitInativo")

            'Registo
            Try
                ' A null date cannot convert to DateTime, so the assignment throws and this inner
                ' Catch skips the pair; the fields keep their earlier values, DateTime.MinValue on
                ' a fresh object.
                _DataRegisto = dr("dtmDataRegisto")
                _UserRegisto = dr("strUserRegisto")
            Catch ex As Exception

            End Try

            'Alteração
            Try
                ' These columns stay null until the first update, so for rows that were only
                ' inserted this block always falls into its Catch.
                _DataAlteracao = dr("dtmDataAlteracao")
                _UserAlteracao = dr("strUserAlteracao")
            Catch ex As Exception

            End Try

            'Close dataReader
            dr.Close()

        Catch ex As Exception
            ' Reached for any error in the load, including connection failures, not only when the
            ' code is missing.
            message = "Código não válido." & vbCrLf & "Nenhuma equipa encontrada com o código: " & tmpCodigo
        Finally
            ' clean up
            cn.Close()
            dr = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns all teams for a list or grid, with Portuguese column aliases as headers; rows are
    ''' not filtered on bitInativo, so inactive teams are included.
    ''' </summary>
    Public Shared Function getLista(Optional ByVal mostrarEliminados As Boolean = False) As DataTable
        ' create data table
        Dim dt As New DataTable
        Dim sqlQuery As String

        sqlQuery =
            "SELECT strCodigo AS [Código], " &
            "strNome as [Nome], " &
            "strAbreviatura AS [Abreviatura], " &
            "bitInativo AS [Inativo] " &
            "FROM Tbl_Equipa " &
            "ORDER BY strCodigo ASC"

        Try
            ' create data adapter
            Dim da As New SqlClient.SqlDataAdapter(sqlQuery, BETRACEDLL.Class_RstGlobais.conexao)
            ' fill dt
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            ' Fill opens and closes the connection itself; on a SqlException a message box shows
            ' the error and the empty table is returned, while other exception types reach the
            ' caller.
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function


    Public Shared Function getView() As DataTable
        ' create data table
        Dim dt As New DataTable
        Dim sqlQuery As String

        ' Same shape as getLista without the abbreviation column.
        sqlQuery = "SELECT strCodigo AS [Código], strNome AS [Nome], bitInativo AS [Inativo] FROM Tbl_Equipa ORDER BY strCodigo"

        Try
            ' create data adapter
            Dim da As New SqlClient.SqlDataAdapter(sqlQuery, BETRACEDLL.Class_RstGlobais.conexao)
            ' fill dt
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    Public Shared Function getViewGenero() As DataTable
        ' create data table
        Dim dt As New DataTable
        Dim sqlQuery As String

        ' Genders come from Tbl_Genero, with bitEliminado shown under the Inativo header so the
        ' grid columns match the team views.
        sqlQuery = "SELECT strCodigo AS [Código], strDescricao AS [Descrição], bitEliminado AS [Inativo] FROM Tbl_Genero ORDER BY strCodigo"

        Try
            ' create data adapter
            Dim da As New SqlClient.SqlDataAdapter(sqlQuery, BETRACEDLL.Class_RstGlobais.conexao)
            ' fill dt
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    Public Shared Function getViewEscalao() As DataTable
        ' create data table
        Dim dt As New DataTable
        Dim sqlQuery As String

        ' There is no ORDER BY, so row order is whatever the server returns.
        sqlQuery = "SELECT strEscalao AS [Escalão], strIdade AS [Idade], strCodigo AS [Código] FROM Tbl_Escalao"

        Try
            ' create data adapter
            Dim da As New SqlClient.SqlDataAdapter(sqlQuery, BETRACEDLL.Class_RstGlobais.conexao)
            ' fill dt
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    Public Shared Function getFamiliaPorEquipa(ByVal codEquipa As String)
        ' create data table
        Dim dt As New DataTable
        Dim sqlQuery As String

        ' DISTINCT collapses repeated families when the view returns one team-family pair more
        ' than once; the col_ aliases are the column names callers read from the table.
        sqlQuery = "SELECT DISTINCT " &
                   "CodFamilia AS [col_cod_familia], " &
                   "DescFamilia AS [col_desc_familia] " &
                   "FROM View_Equipa_Familia " &
                   "WHERE CodEquipa = @CodEquipa " &
                   "ORDER BY CodFamilia"

        Try
            ' create data adapter
            Dim da As New SqlClient.SqlDataAdapter(sqlQuery, BETRACEDLL.Class_RstGlobais.conexao)
            ' A Nothing argument is sent as an empty string, so the parameter always carries a
            ' value when the query runs.
            da.SelectCommand.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = If(codEquipa, String.Empty)
            ' fill dt
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

End Class

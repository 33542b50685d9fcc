''' <summary>
''' Maps one shipment header of Mov_Expedicao_Cab plus the Mov_Expedicao_Lin rows sharing its
''' strNumero, and offers shared queries for lookup grids, intId navigation and single-value reads.
''' An instance is loaded by the numExp constructor, or filled through properties and written by
''' gravar or updateExpedicaoGuia, each returning a Boolean while message and afected_rows carry the
''' reason and row count. Each method builds a connection from Class_RstGlobais.conexao, though the
''' save helpers run on a caller's conn and trans when given. The nested linha class repeats the
''' validate, isNew, insert-or-update, reload sequence for lines keyed by SSCC and also updates
''' Mov_SSCC_Cab.
''' </summary>
Public Class Class_RstExpedicao
    ''' <summary>
    ''' Only the constructors set this to empty; later methods overwrite it when they fail and leave
    ''' it alone when they succeed, so an earlier failure text can still be here after a successful
    ''' call. Read it only after a False return.
    ''' </summary>
    Property message As String
    ''' <summary>
    ''' Row count from the most recent ExecuteNonQuery of this instance. gravar and
    ''' updateExpedicaoGuia reset it to 0 first, so a save stopped by validation reports 0 rather
    ''' than a count left from an earlier call.
    ''' </summary>
    Property afected_rows As Integer

    ''' <summary>
    ''' Key of the header: isNew, update, getdata, getListaArtigos and updateGuiaNaExpedicao all
    ''' select or change rows by strNumero equal to this value.
    ''' </summary>
    Private _Numero As String = String.Empty                ' varchar(25) NULL,
    Private _DataExpedicao As Nullable(Of Date) = Nothing  ' datetime NULL,
    Private _NumeroOf As String = String.Empty              ' varchar(25) NULL,
    Private _CodConfecao As String = String.Empty
    Private _DescConfecao As String = String.Empty
    Private _Matricula As String = String.Empty
    Private _CodMeioExpedicao As String = String.Empty
    Private _CodDocumentoERP As String = String.Empty
    Private _NumDocERP As String = String.Empty
    ''' <summary>
    ''' Has no initializer, so it is Nothing after New() and stays Nothing until getdata completes;
    ''' code that iterates it on a new or unloaded instance must check for Nothing first.
    ''' </summary>
    Private _LstArtigos As List(Of linha)
    ''' <summary>
    ''' The database sets dtmDataRegisto with GETDATE() on insert; this field only gets that value
    ''' when getdata reloads the row.
    ''' </summary>
    Private _DataRegisto As Nullable(Of Date) = Nothing    ' datetime NULL,
    Private _UserRegisto As String = String.Empty           ' varchar(50) NULL,
    ''' <summary>
    ''' Written as GETDATE() by update and updateGuiaNaExpedicao; the in-memory value changes only
    ''' on a reload through getdata.
    ''' </summary>
    Private _DataAlteracao As Nullable(Of Date) = Nothing  ' datetime NULL,
    Private _UserAlteracao As String = String.Empty         ' varchar(50) NULL,
    ''' <summary>
    ''' Held as text: the False initializer becomes the string "False" through VB's implicit
    ''' conversion, getdata stores bitEliminado here as "True" or "False", and update sends it back
    ''' in a Bit parameter.
    ''' </summary>
    Private _Eliminado As String = False                    ' varchar(100) NULL)

    Public Property Numero() As String
        Get
            Return _Numero
        End Get
        Set(ByVal Value As String)
            _Numero = Value
        End Set
    End Property

    Public Property DataExpedicao() As Nullable(Of Date)
        Get
            Return _DataExpedicao
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _DataExpedicao = Value
        End Set
    End Property

    Public Property NumeroOf() As String
        Get
            Return _NumeroOf
        End Get
        Set(ByVal Value As String)
            _NumeroOf = Value
        End Set
    End Property
    Public Property CodConfecao() As String
        Get
            Return _CodConfecao
        End Get
        Set(ByVal Value As String)
            _CodConfecao = Value
        End Set
    End Property
    Public Property DescConfecao() As String
        Get
            Return _DescConfecao
        End Get
        Set(ByVal Value As String)
            _DescConfecao = Value
        End Set
    End Property

    Public Property Matricula() As String
        Get
            Return _Matricula
        End Get
        Set(ByVal Value As String)
            _Matricula = Value
        End Set
    End Property

    Public Property CodMeioExpedicao() As String
        Get
            Return _CodMeioExpedicao
        End Get
        Set(ByVal Value As String)
            _CodMeioExpedicao = Value
        End Set
    End Property

    Public Property CodDocumentoERP() As String
        Get
            Return _CodDocumentoERP
        End Get
        Set(ByVal Value As String)
            _CodDocumentoERP = Value
        End Set
    End Property

    Public Property NumDocERP() As String
        Get
            Return _NumDocERP
        End Get
        Set(ByVal Value As String)
            _NumDocERP = Value
        End Set
    End Property

    ''' <summary>
    ''' getdata replaces the whole list through this setter with the result of getListaArtigos;
    ''' assigning a list here does not save any lines, since gravar writes only the header.
    ''' </summary>
    Public Property LstArtigos() As List(Of linha)
        Get
            Return _LstArtigos
        End Get
        Set(ByVal Value As List(Of linha))
            _LstArtigos = Value
        End Set
    End Property

    Public Property DataRegisto() As Nullable(Of Date)
        Get
            Return _DataRegisto
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _DataRegisto = Value
        End Set
    End Property

    Public Property UserRegisto() As String
        Get
            Return _UserRegisto
        End Get
        Set(ByVal Value As String)
            _UserRegisto = Value
        End Set
    End Property

    Public Property DataAlteracao() As Nullable(Of Date)
        Get
            Return _DataAlteracao
        End Get
        Set(ByVal Value As Nullable(Of Date))
            _DataAlteracao = Value
        End Set
    End Property

    Public Property UserAlteracao() As String
        Get
            Return _UserAlteracao
        End Get
        Set(ByVal Value As String)
            _UserAlteracao = Value
        End Set
    End Property

    Public Property Eliminado() As String
        Get
            Return _Eliminado
        End Get
        Set(ByVal Value As String)
            _Eliminado = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates an empty header with no database access; properties must be set before gravar, and
    ''' LstArtigos remains Nothing.
    ''' </summary>
    Public Sub New()
        message = String.Empty
        afected_rows = 0
    End Sub

    ''' <summary>
    ''' Loads at once through getdata. If no header has this number, the first column read throws
    ''' inside getdata, message gets the not-found text and the fields keep their defaults, so
    ''' callers detect a missing number by checking message.
    ''' </summary>
    Public Sub New(numExp As String)
        message = String.Empty
        afected_rows = 0
        _Numero = numExp

        ' get data
        getdata()
    End Sub

    ''' <summary>
    ''' VB names are case-insensitive, so GetClientesProducao below is this function's own return
    ''' variable. Returns distinct client code and name pairs from production orders as col_codigo
    ''' and col_descricao; only SqlException is caught, shown in a message box, and the table
    ''' returned holds whatever was filled before the failure, usually no rows.
    ''' </summary>
    Public Shared Function getClientesProducao() As DataTable
        GetClientesProducao = New DataTable
        ' Both conditions are needed: strCodCliente <> '' drops empty codes, and IS NOT NULL drops
        ' rows where the code is absent.
        Dim sql As String = "SELECT DISTINCT strCodCliente AS [col_codigo], strNomeCliente AS [col_descricao] FROM Mov_OrdemProducao_Cab WHERE strCodCliente <> '' AND strCodCliente IS NOT NULL "
        Try
            Dim da As SqlClient.SqlDataAdapter
            ' The adapter is given a connection string, so it builds its own connection, and Fill
            ' opens and closes it.
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            ' Set before Fill so that sorting, filtering and comparisons on the table follow the
            ' invariant culture rather than the current user's culture.
            GetClientesProducao.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(GetClientesProducao)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same two-column shape as getClientesProducao, read from
    ''' View_Expedicao_Confecao_Cliente_Of_NaoRecebido with DISTINCT and no extra filter.
    ''' </summary>
    Public Shared Function getClientesExpedicaoRececao() As DataTable
        getClientesExpedicaoRececao = New DataTable
        Dim sql As String = "SELECT DISTINCT strCodCliente AS [col_codigo], strNomeCliente AS [col_descricao] FROM View_Expedicao_Confecao_Cliente_Of_NaoRecebido "
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            getClientesExpedicaoRececao.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getClientesExpedicaoRececao)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' No DISTINCT and no ORDER BY, so duplicates and row order come straight from
    ''' View_ERP_Meios_Expedicao.
    ''' </summary>
    Public Shared Function getMeiosExpedicao() As DataTable
        getMeiosExpedicao = New DataTable
        Dim sql As String = "SELECT strCodigo AS [col_codigo], strDescricao AS [col_descricao] FROM View_ERP_Meios_Expedicao "
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            getMeiosExpedicao.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getMeiosExpedicao)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes only the guide fields (plate, shipping method and ERP document code) plus alteration
    ''' audit to the existing header; it never inserts, never reloads the object and does not write
    ''' _NumDocERP.
    ''' </summary>
    Public Function updateExpedicaoGuia() As Boolean
        Dim result As Boolean = False

        ' reset afected rows
        afected_rows = 0

        ' Validation may change _Matricula before the update and sets message itself when it
        ' returns False.
        If validate_update_guia() = False Then
            Return result
        End If

        ' True means the statement ran, not that a row changed: an unknown _Numero matches
        ' nothing, leaving afected_rows at 0 while the result is still True.
        result = updateGuiaNaExpedicao()

        Return result
    End Function

    ''' <summary>
    ''' Checks run in order and the first failure sets message and stops: the plate is optional,
    ''' while the ERP document code and the shipping method are required. The two message texts are
    ''' the same as Mensagens.msg_save_error_cod_doc_erp and msg_save_error_meio_exp.
    ''' </summary>
    Private Function validate_update_guia() As Boolean


        ' Whitespace or Nothing becomes "", so the column receives an empty string instead of a
        ' null or blank text.
        If String.IsNullOrWhiteSpace(_Matricula) Then
            _Matricula = ""
        End If


        If String.IsNullOrWhiteSpace(_CodDocumentoERP) Then
            message = "Erro ao gravar guia. Sem Código do documento erp."
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodMeioExpedicao) Then
            message = "Erro ao gravar guia. Sem meio de expedição erp."
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' Always uses its own connection and no transaction, so this update commits on its own
    ''' regardless of any transaction the caller holds.
    ''' </summary>
    Private Function updateGuiaNaExpedicao() As Boolean
        Dim result As Boolean = True
        ' sql conn and command objects
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            ' Opening inside the Try means a connection failure is reported through message and a
            ' False result instead of an exception.
            conn.Open()

            com.Connection = conn
            com.CommandText = "UPDATE Mov_Expedicao_Cab " +
            "SET [strMatricula] = @Matricula, " +
            "[strCodMeioExpedicao] = @MeioExpedicao, " +
            "[strCodDocERP] = @CodDocERP, " +
            "dtmDataAlteracao = GETDATE(), " +
            "strUserAlteracao = @User " +
            "WHERE [strNumero] = @NumeroExp "
            com.Parameters.Add("@NumeroExp", SqlDbType.NVarChar).Value = _Numero
            com.Parameters.Add("@Matricula", SqlDbType.NVarChar).Value = _Matricula
            com.Parameters.Add("@MeioExpedicao", SqlDbType.NVarChar).Value = _CodMeioExpedicao
            com.Parameters.Add("@CodDocERP", SqlDbType.NVarChar).Value = _CodDocumentoERP
            ' The user name comes from the shared GlobalUtilizador value, so it must be set before
            ' any save; the same applies to every insert and update in this class.
            com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
            afected_rows = com.ExecuteNonQuery()

            result = True

        Catch ex As Exception
            result = False
            ' The text matches Mensagens.msg_save_error, with the exception message appended on a
            ' new line.
            message = "Erro ao gravar ordem de produção." + vbNewLine + "ERROR: " + ex.Message

        Finally
            ' Runs even when Open failed; SqlConnection.Close on a connection that is not open
            ' does nothing.
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Saves the header in three steps. It validates, then inserts or updates depending on whether
    ''' strNumero already exists, then reloads the object from the database after a successful save.
    ''' The reload makes server-set values such as dtmDataRegisto (GETDATE()) visible on the object. With no
    ''' conn/trans each step uses its own connection, so the steps do not run as one unit.
    ''' </summary>
    Public Function gravar(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                           Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean

        Dim result As Boolean = False

        ' reset afected rows
        afected_rows = 0

        ' validate_save fills message with the reason, so returning here hands that text to the
        ' caller with no database access.
        If validate_save() = False Then
            Return result
        End If

        ' check if it is a new modelo and then insert o update appropriately
        If isNew(conn, trans) = True Then
            ' Is a new codigo, insert into database
            result = insert(conn, trans)
        Else
            ' Is an existent codigo, update database
            result = update(conn, trans)
        End If

        ' get data
        If result Then getdata(conn, trans)

        ' result is the insert/update outcome only; a failed save keeps its own message.
        Return result
    End Function

    ''' <summary>
    ''' The first failing check wins: with both _Numero and _NumeroOf empty, only the empty-number
    ''' message is set. _DescConfecao is not required. Mensagens here is the outer
    ''' Class_RstExpedicao.Mensagens, whose texts speak of a shipment.
    ''' </summary>
    Private Function validate_save() As Boolean
        If String.IsNullOrWhiteSpace(_Numero) Then
            message = Mensagens.msg_save_error_cod_vazio
            Return False
        End If

        If String.IsNullOrWhiteSpace(_NumeroOf) Then
            message = Mensagens.msg_save_error_numero_of
            Return False
        End If

        If String.IsNullOrWhiteSpace(_DataExpedicao) Then
            message = Mensagens.msg_save_error_data
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodConfecao) Then
            message = Mensagens.msg_save_error_cod_confecao
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The SQL yields bit 0 when a header with this strNumero exists and 1 when none does, and
    ''' ExecuteScalar's Boolean becomes the result; any exception yields False, so gravar then takes
    ''' the update path.
    ''' </summary>
    Private Function isNew(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                           Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean

        ' Result
        Dim result As Boolean = True

        ' sql conn and command objects
        Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        conn_local.Open()

        ' A caller's connection takes precedence over conn_local; a command given a transaction
        ' must run on that transaction's connection, so conn and trans should be passed together.
        com.Connection = If(conn, conn_local)
        If trans IsNot Nothing Then
            com.Transaction = trans
        End If

        Try
            com.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Expedicao_Cab WHERE strNumero = @Numero) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            com.Parameters.Add("@Numero", SqlDbType.VarChar).Value = Me._Numero
            result = com.ExecuteScalar
        Catch ex As Exception
            result = False
        Finally
            conn_local.Close()

            com = Nothing
            conn_local = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Inserts a header that always starts not deleted, with dtmDataRegisto set by the server.
    ''' _Matricula, _CodMeioExpedicao, _CodDocumentoERP and _NumDocERP are not in the column list;
    ''' updateExpedicaoGuia is the method here that writes the first three.
    ''' </summary>
    Private Function insert(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                            Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean

        ' Result
        Dim result As Boolean = True

        ' sql conn and command objects
        Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        conn_local.Open()

        com.Connection = If(conn, conn_local)
        If trans IsNot Nothing Then
            com.Transaction = trans
        End If

        Try
            com.CommandText = "INSERT INTO Mov_Expedicao_Cab " + _
                              "(strNumero, dtmDataExpedicao, strNumeroOf, dtmDataRegisto, strUserRegisto, bitEliminado, strCodConfecao, strDescConfecao) VALUES " +
                              "(@Numero, @DataExpedicao, @NumOf, GETDATE(), @User, @Anulado, @CodConfecao, @DescConfecao)"
            com.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = _Numero
            com.Parameters.Add("@DataExpedicao", SqlDbType.DateTime).Value = _DataExpedicao
            com.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumeroOf
            ' Ignores _Eliminado, so a new header is never stored as deleted even if the property
            ' was set before the first save.
            com.Parameters.Add("@Anulado", SqlDbType.Bit).Value = False
            com.Parameters.Add("@CodConfecao", SqlDbType.NVarChar).Value = _CodConfecao
            com.Parameters.Add("@DescConfecao", SqlDbType.NVarChar).Value = _DescConfecao
            com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
            ' A single-row insert normally reports 1 here.
            afected_rows = com.ExecuteNonQuery()

            result = True

        Catch ex As SqlClient.SqlException
            ' SQL Server error 2627 is a primary key or unique constraint violation, for example
            ' when another session inserts the same strNumero between isNew and this insert; it
            ' gets the duplicated-key text instead of the general one.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated + vbNewLine + "ERROR: " + ex.Message
            Else
                ' Other SQL errors also append the stack trace, so this message can be long.
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message + vbNewLine + ex.StackTrace
            End If
            result = False
        Catch ex As Exception
            result = False
            message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message

        Finally
            conn_local.Close()
            com = Nothing
            conn_local = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Overwrites the shipment date, order number, confection, deleted flag and alteration audit;
    ''' the registration columns and the guide fields are left as they are.
    ''' </summary>
    Private Function update(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                            Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean
        ' Result
        Dim result As Boolean = True

        ' sql conn and command objects
        Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        conn_local.Open()

        com.Connection = If(conn, conn_local)
        If trans IsNot Nothing Then
            com.Transaction = trans
        End If

        Try
            com.CommandText = "UPDATE Mov_Expedicao_Cab " +
            "SET dtmDataExpedicao = @DataExpedicao, " +
            "strNumeroOf = @NumOf, " +
            "strCodConfecao = @CodConfecao, " +
            "strDescConfecao = @DescConfecao, " +
            "bitEliminado = @Anulado, " +
            "dtmDataAlteracao = GETDATE(), " +
            "strUserAlteracao = @User " +
            "WHERE strNumero = @Numero "
            com.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = _Numero
            com.Parameters.Add("@DataExpedicao", SqlDbType.DateTime).Value = _DataExpedicao
            com.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumeroOf
            com.Parameters.Add("@CodConfecao", SqlDbType.NVarChar).Value = _CodConfecao
            com.Parameters.Add("@DescConfecao", SqlDbType.NVarChar).Value = _DescConfecao
            ' Writes back the text getdata read from bitEliminado, so a loaded header keeps its
            ' deleted state unless Eliminado is changed.
            com.Parameters.Add("@Anulado", SqlDbType.Bit).Value = _Eliminado
            com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
            ' If the row disappeared after isNew, this reports 0 rows and the method still returns
            ' True.
            afected_rows = com.ExecuteNonQuery()

            result = True

        Catch ex As Exception
            result = False
            message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message

        Finally
            conn_local.Close()
            com = Nothing
            conn_local = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reloads the header columns for _Numero and then replaces LstArtigos; only the first row of
    ''' the reader is used. Any failure, including no row or a NULL in one of the required columns,
    ''' ends in the outer Catch, and fields assigned before the failing column keep their new
    ''' values.
    ''' </summary>
    Private Sub getdata(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                        Optional ByVal trans As SqlClient.SqlTransaction = Nothing)

        ' Copied once so the error text names the number that was looked up.
        Dim codigo_modelo As String = Me._Numero

        ' sql conn and command objects
        Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim dt As New DataTable

        conn_local.Open()

        com.Connection = If(conn, conn_local)
        If trans IsNot Nothing Then
            com.Transaction = trans
        End If

        Try
            com.CommandText = "SELECT dtmDataExpedicao, strNumeroOf, bitEliminado, strCodConfecao, strDescConfecao, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Mov_Expedicao_Cab WHERE strNumero = @Codigo "
            com.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = codigo_modelo
            dr = com.ExecuteReader
            ' The Boolean from Read is not checked; with no row, the first dr.Item call throws,
            ' and that exception is what sends a missing header to the not-found message.
            dr.Read()

            Me._DataExpedicao = dr.Item("dtmDataExpedicao")
            Me._NumeroOf = dr.Item("strNumeroOf")
            ' The bit column arrives as a Boolean and is stored as its text "True" or "False" in
            ' the String field.
            Me._Eliminado = dr.Item("bitEliminado")
            Me._CodConfecao = dr.Item("strCodConfecao")
            Me._DescConfecao = dr.Item("strDescConfecao")


            ' verify fields that may be empty to avoid "Object reference not set to an instance of an object."
            Try
                ' A NULL dtmDataRegisto makes this assignment throw; the inner Catch swallows it
                ' so loading continues, but strUserRegisto is then skipped and keeps its previous
                ' value.
                Me._DataRegisto = dr.Item("dtmDataRegisto")
                Me._UserRegisto = dr.Item("strUserRegisto")
            Catch ex As Exception

            End Try

            Try
                ' The insert does not set dtmDataAlteracao, so for a header reloaded right after
                ' insert this line throws and both alteration fields keep their previous values.
                Me._DataAlteracao = dr.Item("dtmDataAlteracao")
                Me._UserAlteracao = dr.Item("strUserAlteracao")
            Catch ex As Exception

            End Try

            ' GET LISTA ARTIGOS
            LstArtigos = getListaArtigos()

            ' close datareaders
            dr.Close()

        Catch ex As Exception
            ' Built from literal text rather than a Mensagens constant and includes the looked-up
            ' number.
            message = "Código não válido." + vbNewLine + "Nenhuma Expedição encontrada com o código: " + codigo_modelo
        Finally
            conn_local.Close()
            dr = Nothing
            com = Nothing
            conn_local = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns every line of _Numero, deleted ones included, unlike linha.getView which filters
    ''' bitEliminado. On a connection or query failure the result is an empty list, never Nothing.
    ''' </summary>
    Public Function getListaArtigos() As List(Of linha)
        Dim result As New List(Of linha)
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader



        Try
            conn.Open()
            com.Connection = conn
            com.CommandText = "SELECT strNumExpedicao, strSSCC, strCodArtigo, strCodJogador, strNomeJogador, strTamanho, fltQtd, dtmDataExpedicao, bitEliminado, strCodConfecao, strDescConfecao, dtmDataRegisto, dtmDataAlteracao FROM Mov_Expedicao_Lin WHERE strNumExpedicao = @NumExpedicao"
            com.Parameters.Add("@NumExpedicao", SqlDbType.NVarChar).Value = Me._Numero
            dr = com.ExecuteReader

            ' Each row is mapped inside its own Try, so a row that fails to convert is skipped
            ' silently: five lines where one has a NULL strNomeJogador yield a list of four.
            While dr.Read()
                Try
                    Dim artigo As New linha

                    artigo.SSCC = dr.Item("strSSCC")
                    artigo.CodArtigo = dr.Item("strCodArtigo")
                    artigo.CodJogador = dr.Item("strCodJogador")
                    artigo.NomeJogador = dr.Item("strNomeJogador")
                    artigo.Tamanho = dr.Item("strTamanho")
                    artigo.Qtd = dr.Item("fltQtd")
                    artigo.DataExpedicao = dr.Item("dtmDataExpedicao")
                    artigo.Eliminado = dr.Item("bitEliminado")
                    artigo.CodConfecao = dr.Item("strCodConfecao")
                    artigo.DescConfecao = dr.Item("strDescConfecao")
                    artigo.NumExpedicao = dr.Item("strNumExpedicao")

                    ' linha.DataRegisto is a plain Date, so a NULL dtmDataRegisto throws and the
                    ' row is dropped by the inner Catch.
                    artigo.DataRegisto = dr.Item("dtmDataRegisto")
                    ' IsDBNull turns a NULL alteration date into an empty Nullable instead of an
                    ' exception, so unaltered lines are kept.
                    artigo.DataAlteracao = If(IsDBNull(dr.Item("dtmDataAlteracao")), Nothing, dr.Item("dtmDataAlteracao"))

                    result.Add(artigo)

                Catch ex As Exception

                End Try
            End While

            ' Reached only when the reader was read to the end; on an exception the Finally closes
            ' the connection, which also closes this reader.
            dr.Close()

        Catch ex As Exception

        Finally
            conn.Close()
            dr = Nothing
            com = Nothing
            conn = Nothing
        End Try

        Return result
    End Function


#Region "STATIC"
    ''' <summary>
    ''' Counts headers linked to a production order number; a Nothing argument is sent as "", which
    ''' matches only headers whose strNumeroOf is empty. For an order with three headers it returns
    ''' 3, and on any error it returns 0, the default of n.
    ''' </summary>
    Public Shared Function getNumeroCodigo(numOf As String) As Integer
        Dim n As Integer
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()
            com.Connection = conn
            com.CommandText = "SELECT COUNT(intId) AS [numero] FROM Mov_Expedicao_Cab WHERE strNumeroOf = @NumOf "
            com.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = If(numOf, String.Empty)
            ' COUNT always returns one integer row, so ExecuteScalar never yields Nothing here.
            n = com.ExecuteScalar()

        Catch ex As Exception
        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try
        Return n
    End Function

    ''' <summary>
    ''' Reads dtmDataRegisto, not dtmDataExpedicao, and converts the DateTime to text with VB's
    ''' conversion rules. No matching row gives Nothing from ExecuteScalar; a NULL column fails the
    ''' conversion and the Catch also returns Nothing.
    ''' </summary>
    Public Shared Function getDataExpedicao(numExp As String) As String
        Dim data As String

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            com.CommandText = "SELECT TOP 1 dtmDataRegisto FROM Mov_Expedicao_Cab WHERE strNumero = @NumExp "
            com.Parameters.Add("@NumExp", SqlDbType.VarChar).Value = numExp

            data = com.ExecuteScalar

        Catch ex As Exception
            data = Nothing

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try

        Return data
    End Function

    ''' <summary>
    ''' Returns bitEliminado as the text "True" or "False"; Nothing when the number has no header or
    ''' the query fails.
    ''' </summary>
    Public Shared Function getAnulado(numExp As String) As String
        Dim anulado As String

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            com.CommandText = "SELECT TOP 1 bitEliminado FROM Mov_Expedicao_Cab WHERE strNumero = @NumExp "
            com.Parameters.Add("@NumExp", SqlDbType.VarChar).Value = numExp

            anulado = com.ExecuteScalar

        Catch ex As Exception
            anulado = Nothing

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try

        Return anulado
    End Function

    ''' <summary>
    ''' Finds the shipment a line with this SSCC belongs to; TOP 1 without ORDER BY means that if
    ''' the SSCC appears in several lines, which number comes back is not fixed by the query.
    ''' </summary>
    Public Shared Function getNumExp(SSCC As String) As String
        Dim num_exp As String

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            com.CommandText = "SELECT TOP 1 strNumExpedicao FROM Mov_Expedicao_Lin WHERE strSSCC = @SSCC "
            com.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = SSCC

            num_exp = com.ExecuteScalar

        Catch ex As Exception
            num_exp = Nothing

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try

        Return num_exp
    End Function

    ''' <summary>
    ''' Fills the ByRef arguments from View_Expedicao_Confecao for one SSCC. When no row matches
    ''' they are left with the caller's values; a conversion failure midway is swallowed, leaving
    ''' earlier arguments set and later ones untouched.
    ''' </summary>
    Public Shared Sub getInfoExpedicao(SSCC As String, ByRef CodArmazem As String, ByRef CodArtigo As String, ByRef DescArtigo As String, ByRef Qtd As Double, ByRef NumExp As String, ByRef QtdPendente As Double)
        Dim dr As SqlClient.SqlDataReader

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            com.CommandText = "SELECT CodArmazem, CodArtigo, DescArtigo, QtdInicial, NumExp, QtdPendente FROM View_Expedicao_Confecao WHERE SSCC = @SSCC "
            com.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = SSCC
            dr = com.ExecuteReader
            dr.Read()
            ' Read is called first, so HasRows true means the current row is the first match and
            ' its columns can be read.
            If dr.HasRows Then
                CodArmazem = dr.Item("CodArmazem")
                CodArtigo = dr.Item("CodArtigo")
                DescArtigo = dr.Item("DescArtigo")
                Qtd = dr.Item("QtdInicial")
                NumExp = dr.Item("NumExp")
                ' The reader is not closed here; conn.Close in the Finally also closes it.
                QtdPendente = dr.Item("QtdPendente")
            End If


        Catch ex As Exception
            dr = Nothing

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the strNumero with the highest intId, or Nothing when the table is empty or the
    ''' query fails.
    ''' </summary>
    Public Shared Function getUltimo() As String
        Dim codigo As String

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            com.CommandText = "SELECT TOP 1 strNumero FROM Mov_Expedicao_Cab ORDER BY intId DESC"
            codigo = com.ExecuteScalar

        Catch ex As Exception
            codigo = Nothing

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try

        Return codigo
    End Function

    ''' <summary>
    ''' Same as getUltimo but with ascending order, giving the strNumero with the lowest intId.
    ''' </summary>
    Public Shared Function getPrimeiro() As String
        Dim codigo As String

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            com.CommandText = "SELECT TOP 1 strNumero FROM Mov_Expedicao_Cab ORDER BY intId ASC"
            codigo = com.ExecuteScalar

        Catch ex As Exception
            codigo = Nothing

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try

        Return codigo
    End Function

    ''' <summary>
    ''' Despite its parameter name, numOf is compared with strNumero, so it takes a shipment number.
    ''' The current row's intId is looked up and the number at intId minus one returned; an unknown
    ''' number converts Nothing to id 0, and with id at 1 or below the result is getUltimo, wrapping
    ''' to the last record.
    ''' </summary>
    Public Shared Function getAnterior(Optional numOf As String = "") As String
        Dim codigo As String
        Dim id As Integer

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            ' get current row id
            conn.Open()
            com.Connection = conn
            com.CommandText = "SELECT TOP 1 intId FROM Mov_Expedicao_Cab WHERE strNumero = @Numero"
            com.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = If(numOf, String.Empty)
            id = com.ExecuteScalar

        Catch ex As Exception
            id = 0

        Finally
            ' if current row id is > 1 get previous id
            If id > 1 Then

                Try
                    ' Built from the looked-up id: a current intId of 7 asks for the row with
                    ' intId 6, and no such row gives Nothing.
                    com.CommandText = "SELECT TOP 1 strNumero FROM Mov_Expedicao_Cab WHERE intId = '" + CStr(id - 1) + "'"
                    codigo = com.ExecuteScalar

                Catch ex As Exception
                    codigo = Nothing

                Finally
                    conn.Close()
                    com = Nothing
                    conn = Nothing
                End Try

            Else
                ' getUltimo opens its own connection, so this one is closed afterwards without
                ' having run a second query.
                codigo = getUltimo()
                conn.Close()
                com = Nothing
                conn = Nothing
            End If
        End Try

        Return codigo
    End Function

    ''' <summary>
    ''' Moves forward by intId: a current row with intId 7 asks for intId 8, and if no row has that
    ''' id the result is Nothing. An unknown number gives id 0 and also returns Nothing, with no
    ''' wrap-around.
    ''' </summary>
    Public Shared Function getSeguinte(Optional numOf As String = "") As String
        Dim codigo As String
        Dim id As Integer

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            ' get current row id
            conn.Open()
            com.Connection = conn
            com.CommandText = "SELECT TOP 1 intId FROM Mov_Expedicao_Cab WHERE strNumero = @Numero"
            com.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = If(numOf, String.Empty)
            id = com.ExecuteScalar

        Catch ex As Exception
            id = 0

        Finally
            ' if current row id is > 1 get next id
            If id > 1 Then

                Try
                    com.CommandText = "SELECT TOP 1 strNumero FROM Mov_Expedicao_Cab WHERE intId = '" + CStr(id + 1) + "'"
                    codigo = com.ExecuteScalar

                Catch ex As Exception
                    codigo = Nothing

                Finally
                    conn.Close()
                    com = Nothing
                    conn = Nothing
                End Try

            Else
                codigo = Nothing
                conn.Close()
                com = Nothing
                conn = Nothing
            End If
        End Try

        Return codigo
    End Function

    ''' <summary>
    ''' Returns distinct size and article pairs ordered by size for one shipment narrowed by team,
    ''' equipment, model, colour and GR; Nothing strings are sent as "". Its five filter inputs are
    ''' the columns that getNomeEquipasDescEquipamentoPorExpedicao and getModelo return from the
    ''' same view.
    ''' </summary>
    Public Shared Function getTamanhos(numExp As String, equipa As String, equipamento As String, modelo As String, cor As String, gr As Boolean) As DataTable
        getTamanhos = New DataTable
        Dim sql As String = "SELECT DISTINCT Tamanho AS [col_tamanho],CodArtigo AS [col_artigo] FROM View_Expedicao_Confecao_Detalhado WHERE CodExpedicao = @NumExp AND CodEquipa = @Equipa AND CodEquipamento = @Equipamento AND CodModelo = @Modelo AND strDescCor = @Cor AND GR = @GR ORDER BY Tamanho"
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = If(numExp, String.Empty)
            da.SelectCommand.Parameters.Add("@Equipa", SqlDbType.NVarChar).Value = If(equipa, String.Empty)
            da.SelectCommand.Parameters.Add("@Equipamento", SqlDbType.NVarChar).Value = If(equipamento, String.Empty)
            da.SelectCommand.Parameters.Add("@Modelo", SqlDbType.NVarChar).Value = If(modelo, String.Empty)
            da.SelectCommand.Parameters.Add("@Cor", SqlDbType.NVarChar).Value = If(cor, String.Empty)
            ' CStr sends the Boolean as the text "True" or "False" in an NVarChar parameter, and
            ' SQL Server converts it for comparison with the GR column.
            da.SelectCommand.Parameters.Add("@GR", SqlDbType.NVarChar).Value = CStr(gr)
            getTamanhos.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getTamanhos)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns distinct model, colour and GR triples for a shipment, team and equipment; these are
    ''' the values getTamanhos then takes as filters.
    ''' </summary>
    Public Shared Function getModelo(numExp As String, equipa As String, equipamento As String) As DataTable
        getModelo = New DataTable
        Dim sql As String = "Select DISTINCT CodModelo As [col_modelo], strDescCor As [col_cor], GR As [col_gr] FROM View_Expedicao_Confecao_Detalhado WHERE CodExpedicao = @NumExp AND CodEquipa = @Equipa AND CodEquipamento = @Equipamento ORDER BY CodModelo"
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = If(numExp, String.Empty)
            da.SelectCommand.Parameters.Add("@Equipa", SqlDbType.NVarChar).Value = If(equipa, String.Empty)
            da.SelectCommand.Parameters.Add("@Equipamento", SqlDbType.NVarChar).Value = If(equipamento, String.Empty)
            getModelo.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getModelo)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the distinct team and equipment pairs of one shipment ordered by team name; its code
    ''' columns are the inputs getModelo expects.
    ''' </summary>
    Public Shared Function getNomeEquipasDescEquipamentoPorExpedicao(numExp As String) As DataTable
        getNomeEquipasDescEquipamentoPorExpedicao = New DataTable
        Dim sql As String = "SELECT DISTINCT CodEquipa AS [col_cod_equipa], NomeEquipa AS [col_nome_equipa],CodEquipamento AS [col_cod_equipamento], DescEquipamento AS [col_nome_equipamento] FROM View_Expedicao_Confecao_Detalhado WHERE CodExpedicao = @NumExp ORDER BY NomeEquipa"
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = If(numExp, String.Empty)
            getNomeEquipasDescEquipamentoPorExpedicao.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getNomeEquipasDescEquipamentoPorExpedicao)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Lists shipment numbers and dates for one confection code, ordered by number; Nothing is sent
    ''' as "".
    ''' </summary>
    Public Shared Function getExpedicaoPorConfecao(CodConfecao As String) As DataTable
        getExpedicaoPorConfecao = New DataTable
        Dim sql As String = "SELECT strNumero AS [col_numero], dtmDataExpedicao AS [col_data_expedicao] FROM Mov_Expedicao_Cab WHERE strCodConfecao = @CodConfecao ORDER BY strNumero"
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@CodConfecao", SqlDbType.NVarChar).Value = If(CodConfecao, String.Empty)
            getExpedicaoPorConfecao.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getExpedicaoPorConfecao)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Sets bitCompleto to 1 on the header; it returns True whenever the statement runs, even when
    ''' no header has that number, and False only on an exception.
    ''' </summary>
    Public Shared Function setBitCompleto(numExo As String) As Boolean
        Dim result As Boolean = True
        Dim afected_rowsLocal As Integer

        ' sql conn and command objects
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            com.CommandText = "UPDATE Mov_Expedicao_Cab SET bitCompleto = 1 WHERE strNumero = @Num "
            com.Parameters.Add("@Num", SqlDbType.NVarChar).Value = numExo
            afected_rowsLocal = com.ExecuteNonQuery()

            result = True

        Catch ex As Exception
            result = False

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same ERP document types view as getTipoDoc, limited to the literal abbreviation 'GTEC' and
    ''' adding the intTpDocSAFT column as col_doc_saft.
    ''' </summary>
    Public Shared Function getTipoDocGuia() As DataTable
        getTipoDocGuia = New DataTable
        Dim sql As String = "SELECT strAbreviatura AS [col_abreviatura], strDescricao AS [col_descricao], intTpDocSAFT as [col_doc_saft] FROM View_ERP_TiposDocumentos WHERE strAbreviatura = 'GTEC' AND bitDispCompras = 1 ORDER BY strAbreviatura"
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            getTipoDocGuia.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getTipoDocGuia)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Lists every document type available for purchases as abbreviation and description, ordered
    ''' by abbreviation.
    ''' </summary>
    Public Shared Function getTipoDoc() As DataTable
        getTipoDoc = New DataTable
        Dim sql As String = "SELECT strAbreviatura AS [col_abreviatura], strDescricao AS [col_descricao] FROM View_ERP_TiposDocumentos WHERE  bitDispCompras = 1ORDER BY strAbreviatura"
        Try
            Dim da As SqlClient.SqlDataAdapter
            da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            getTipoDoc.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getTipoDoc)

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Fills the four guide fields of a header that is not deleted into the ByRef arguments. If the
    ''' number is unknown or its header is deleted the arguments keep the caller's values; each
    ''' column has its own Try so a NULL becomes "" without affecting the others.
    ''' </summary>
    Public Shared Sub getViewGuia(ByRef matricula As String,
                                     ByRef meioExpedicao As String,
                                     ByRef tipoDoc As String,
                                     ByRef strDocERP As String,
                                     Optional numExp As String = "")

        Dim dr As SqlClient.SqlDataReader

        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim com As New SqlClient.SqlCommand

        Try
            conn.Open()

            com.Connection = conn
            ' SQL Server converts the string 'False' to bit 0, so only headers with bitEliminado 0
            ' are read.
            com.CommandText = "SELECT strNumero, strMatricula, strCodMeioExpedicao, strCodDocERP, StrNumDocERP From Mov_Expedicao_Cab WHERE [strNumero] = @NumExp AND bitEliminado = 'False' "
            com.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = If(numExp, String.Empty)
            dr = com.ExecuteReader
            dr.Read()
            If dr.HasRows Then


                Try
                    ' A NULL arrives as DBNull, which cannot convert to String, so the Catch
                    ' stores "".
                    matricula = dr.Item("strMatricula")
                Catch ex As Exception
                    matricula = ""
                End Try

                Try
                    meioExpedicao = dr.Item("strCodMeioExpedicao")
                Catch ex As Exception
                    meioExpedicao = ""
                End Try

                Try
                    tipoDoc = dr.Item("strCodDocERP")
                Catch ex As Exception
                    tipoDoc = ""
                End Try

                Try
                    strDocERP = dr.Item("StrNumDocERP")
                Catch ex As Exception
                    strDocERP = ""
                End Try


            End If


        Catch ex As Exception
            dr = Nothing

        Finally
            conn.Close()
            com = Nothing
            conn = Nothing
        End Try
    End Sub

#End Region

#Region "SUB CLASS"

    ''' <summary>
    ''' Represents one Mov_Expedicao_Lin row keyed by SSCC. Its warehouse, location and received
    ''' quantity fields are not columns of that table: they are only written to Mov_SSCC_Cab by the
    ''' SSCC update methods and are never reloaded by getdata.
    ''' </summary>
    Public Class linha


        ''' <summary>
        ''' Same rules as the header's message: set only on failure and never cleared by later
        ''' successful calls.
        ''' </summary>
        Property message As String
        Property afected_rows As Integer

        ''' <summary>
        ''' Links the line to the header's strNumero; update rewrites it, so saving an existing SSCC
        ''' under another number moves the line to that shipment.
        ''' </summary>
        Private _NumExpedicao As String = String.Empty              ' Nvarchar(25) Not NULL,
        ''' <summary>
        ''' The key of every line operation: isNew, update and getdata match on strSSCC, so changing
        ''' SSCC on a loaded line and saving inserts a second row instead of renaming the first.
        ''' </summary>
        Private _SSCC As String = String.Empty                      ' Nvarchar(25) Not NULL,
        Private _CodArtigo As String = String.Empty                 ' Nvarchar(25) Not NULL, 
        Private _CodJogador As String = String.Empty                ' Nvarchar(25) Not NULL,
        Private _NomeJogador As String = String.Empty               ' Nvarchar(25) Not NULL,
        Private _Tamanho As String = String.Empty                   ' Nvarchar(25) Not NULL,
        Private _Qtd As Double = 0                                  ' Float NULL,        
        Private _DataExpedicao As Nullable(Of Date) = Nothing       ' Datetime NULL,
        Private _CodConfecao As String = String.Empty
        Private _DescConfecao As String = String.Empty
        ''' <summary>
        ''' Sent to strCodArmazem of Mov_SSCC_Cab by both updateSSCCArmazemExpedicao and
        ''' updateSSCCArmazem.
        ''' </summary>
        Private _CodArmazem As String = String.Empty            ' Nvarchar(25) Not NULL,
        Private _Localizacao As String = String.Empty            ' Nvarchar(25) Not NULL,
        ''' <summary>
        ''' Written to fltQtdActual of Mov_SSCC_Cab by updateSSCCArmazem.
        ''' </summary>
        Private _QtdRececionada As Double = 0                                  ' Float NULL,
        Private _DataRegisto As Nullable(Of Date) = Nothing         ' Datetime NULL,
        Private _UserRegisto As String = String.Empty               ' Nvarchar(25) Not NULL,
        Private _DataAlteracao As Nullable(Of Date) = Nothing       ' Datetime NULL,
        Private _UserAlteracao As String = String.Empty             ' Nvarchar(25) Not NULL,
        ''' <summary>
        ''' A real Boolean here, unlike the header's text _Eliminado; it goes straight into the Bit
        ''' parameter on insert and update.
        ''' </summary>
        Private _Eliminado As Boolean = False                    ' Bit NULL) 

        Public Property NumExpedicao() As String
            Get
                Return _NumExpedicao
            End Get
            Set(ByVal Value As String)
                _NumExpedicao = Value
            End Set
        End Property
        Public Property SSCC() As String
            Get
                Return _SSCC
            End Get
            Set(ByVal Value As String)
                _SSCC = Value
            End Set
        End Property
        Public Property CodArtigo() As String
            Get
                Return _CodArtigo
            End Get
            Set(ByVal Value As String)
                _CodArtigo = Value
            End Set
        End Property
        Public Property CodJogador() As String
            Get
                Return _CodJogador
            End Get
            Set(ByVal Value As String)
                _CodJogador = Value
            End Set
        End Property
        Public Property NomeJogador() As String
            Get
                Return _NomeJogador
            End Get
            Set(ByVal Value As String)
                _NomeJogador = Value
            End Set
        End Property
        Public Property Tamanho() As String
            Get
                Return _Tamanho
            End Get
            Set(ByVal Value As String)
                _Tamanho = Value
            End Set
        End Property
        Public Property Qtd() As Double
            Get
                Return _Qtd
            End Get
            Set(ByVal Value As Double)
                _Qtd = Value
            End Set
        End Property

        Public Property DataExpedicao() As Nullable(Of Date)
            Get
                Return _DataExpedicao
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _DataExpedicao = Value
            End Set
        End Property

        Public Property CodConfecao() As String
            Get
                Return _CodConfecao
            End Get
            Set(ByVal Value As String)
                _CodConfecao = Value
            End Set
        End Property

        Public Property DescConfecao() As String
            Get
                Return _DescConfecao
            End Get
            Set(ByVal Value As String)
                _DescConfecao = Value
            End Set
        End Property

        Public Property CodArmazem() As String
            Get
                Return _CodArmazem
            End Get
            Set(ByVal Value As String)
                _CodArmazem = Value
            End Set
        End Property

        Public Property Localizacao() As String
            Get
                Return _Localizacao
            End Get
            Set(ByVal Value As String)
                _Localizacao = Value
            End Set
        End Property

        Public Property QtdRececionada() As Double
            Get
                Return _QtdRececionada
            End Get
            Set(ByVal Value As Double)
                _QtdRececionada = Value
            End Set
        End Property

        Public Property DataRegisto() As Date
            Get
                Return _DataRegisto
            End Get
            Set(ByVal Value As Date)
                _DataRegisto = Value
            End Set
        End Property

        Public Property UserRegisto() As String
            Get
                Return _UserRegisto
            End Get
            Set(ByVal Value As String)
                _UserRegisto = Value
            End Set
        End Property

        Public Property DataAlteracao() As Nullable(Of Date)
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _DataAlteracao = Value
            End Set
        End Property

        Public Property UserAlteracao() As String
            Get
                Return _UserAlteracao
            End Get
            Set(ByVal Value As String)
                _UserAlteracao = Value
            End Set
        End Property

        Public Property Eliminado() As Boolean
            Get
                Return _Eliminado
            End Get
            Set(ByVal Value As Boolean)
                _Eliminado = Value
            End Set
        End Property

        Public Sub New()
            message = String.Empty
            afected_rows = 0
        End Sub

        ''' <summary>
        ''' Writes warehouse, location and received quantity for _SSCC into Mov_SSCC_Cab without
        ''' validation and without touching Mov_Expedicao_Lin; the result and message come from
        ''' updateSSCCArmazem.
        ''' </summary>
        Public Function updateArmazemSSCC(Optional ByVal conn As SqlClient.SqlConnection = Nothing,
                                          ByVal Optional trans As SqlClient.SqlTransaction = Nothing) As Boolean
            Dim result As Boolean = False

            ' reset afected rows
            afected_rows = 0

            If updateSSCCArmazem(conn, trans) Then
                result = True
            End If

            Return result
        End Function

        ''' <summary>
        ''' The sscc argument, not _SSCC, picks the pallet row, so callers must pass it; only
        ''' _Localizacao and the alteration audit are written.
        ''' </summary>
        Public Function updateLocalizacaoSSCC(Optional ByVal conn As SqlClient.SqlConnection = Nothing,
                                              ByVal Optional trans As SqlClient.SqlTransaction = Nothing,
                                              Optional sscc As String = "") As Boolean
            Dim result As Boolean = False

            ' reset afected rows
            afected_rows = 0

            If updateLocalizacao(conn, trans, sscc) Then
                result = True
            End If

            Return result
        End Function

        ''' <summary>
        ''' Same flow as the header save: validate, insert or update by SSCC, then reload if saved. After an
        ''' insert the pallet's warehouse in Mov_SSCC_Cab is also changed.
        ''' </summary>
        Public Function gravar(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                               Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean

            Dim result As Boolean = False

            ' reset afected rows
            afected_rows = 0

            ' validate modelo code
            If validate_save() = False Then
                Return result
            End If

            ' check if it is a new modelo and then insert o update appropriately
            If isNew(conn, trans) = True Then
                ' Is a new codigo, insert into database
                result = insert(conn, trans)
            Else
                ' Is an existent codigo, update database
                result = update(conn, trans)
            End If

            ' get data
            If result Then getdata(conn, trans)

            Return result
        End Function

        ''' <summary>
        ''' Checks run in order and the first failure sets message. Mensagens resolves to linha's
        ''' own nested structure, so these texts speak of an article rather than a shipment.
        ''' _CodArtigo and _NomeJogador are not checked.
        ''' </summary>
        Private Function validate_save() As Boolean
            If String.IsNullOrWhiteSpace(_NumExpedicao) Then
                message = Mensagens.msg_save_error_cod_vazio
                Return False
            End If

            If String.IsNullOrWhiteSpace(_SSCC) Then
                message = Mensagens.msg_save_error_sscc
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodJogador) Then
                message = Mensagens.msg_save_error_cod_jogador
                Return False
            End If

            If String.IsNullOrWhiteSpace(_Tamanho) Then
                message = Mensagens.msg_save_error_tamanho
                Return False
            End If

            If String.IsNullOrWhiteSpace(_Qtd) Then
                message = Mensagens.msg_save_error_qtd
                Return False
            End If

            If String.IsNullOrWhiteSpace(_DataExpedicao) Then
                message = Mensagens.msg_save_error_data
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodConfecao) Then
                message = Mensagens.msg_save_error_cod_confecao
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Looks for the SSCC in every shipment, not just _NumExpedicao, so an SSCC already on
        ''' another shipment counts as existing and gravar updates that row. An exception returns
        ''' False and also leads to the update path.
        ''' </summary>
        Private Function isNew(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                               Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean

            ' Result
            Dim result As Boolean = True

            ' sql conn and command objects
            Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim com As New SqlClient.SqlCommand

            conn_local.Open()

            com.Connection = If(conn, conn_local)
            If trans IsNot Nothing Then
                com.Transaction = trans
            End If

            Try
                com.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Expedicao_Lin WHERE strSSCC = @SSCC) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                com.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = Me._SSCC
                result = com.ExecuteScalar
            Catch ex As Exception
                result = False
            Finally
                conn_local.Close()

                com = Nothing
                conn_local = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Inserts the line with server-set dtmDataRegisto, then on success updates the pallet's
        ''' warehouse; the final result requires both steps to succeed.
        ''' </summary>
        Private Function insert(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                                Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean

            ' Result
            Dim result As Boolean = True

            ' sql conn and command objects
            Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim com As New SqlClient.SqlCommand

            conn_local.Open()

            com.Connection = If(conn, conn_local)
            If trans IsNot Nothing Then
                com.Transaction = trans
            End If

            Try
                com.CommandText = "INSERT INTO Mov_Expedicao_Lin " +
                                  "(strNumExpedicao, strSSCC, strCodArtigo, strCodJogador, strNomeJogador, strTamanho, fltQtd, dtmDataExpedicao, " +
                                  "dtmDataRegisto, strUserRegisto, bitEliminado, strCodConfecao, strDescConfecao) VALUES " +
                                  "(@NumExp, @SSCC, @CodArtigo, @CodJogador, @NomeJogador, @Tamanho, @fltQtd, @DataExpedicao, " +
                                   "GETDATE(), @User, @Eliminado, @CodConfecao, @DescConfecao)"
                com.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = _NumExpedicao
                com.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = _SSCC
                com.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                com.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
                com.Parameters.Add("@NomeJogador", SqlDbType.NVarChar).Value = _NomeJogador
                com.Parameters.Add("@Tamanho", SqlDbType.NVarChar).Value = _Tamanho
                com.Parameters.Add("@fltQtd", SqlDbType.Float).Value = _Qtd
                com.Parameters.Add("@DataExpedicao", SqlDbType.DateTime).Value = _DataExpedicao
                com.Parameters.Add("@Eliminado", SqlDbType.Bit).Value = _Eliminado
                com.Parameters.Add("@CodConfecao", SqlDbType.NVarChar).Value = _CodConfecao
                com.Parameters.Add("@DescConfecao", SqlDbType.NVarChar).Value = _DescConfecao
                com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
                afected_rows = com.ExecuteNonQuery()

                result = True

            Catch ex As SqlClient.SqlException
                ' Error 2627 is SQL Server's unique or primary key violation, reported with the
                ' duplicated-key text, for example when the same SSCC is inserted twice
                ' concurrently.
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated + vbNewLine + "ERROR: " + ex.Message
                Else
                    message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message + vbNewLine + ex.StackTrace
                End If
                result = False
            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message

            Finally
                conn_local.Close()
                com = Nothing
                conn_local = Nothing
            End Try

            ' The pallet's warehouse is set to _CodArmazem only after a successful line insert, on a
            ' separate connection opened by updateSSCCArmazemExpedicao.
            If result Then
                ' Replaces the insert result, so False here means the line row already exists but
                ' the pallet update failed; calling gravar again then takes the update path. It
                ' also overwrites afected_rows with the Mov_SSCC_Cab count.
                result = updateSSCCArmazemExpedicao()
            End If

            Return result
        End Function

        ''' <summary>
        ''' Updates only strCodArmazem and the alteration audit of the pallet row matching _SSCC.
        ''' Called without conn or trans, so it commits on its own connection; no matching pallet
        ''' still gives True with afected_rows 0.
        ''' </summary>
        Private Function updateSSCCArmazemExpedicao(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                            Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean
            ' Result
            Dim result As Boolean = True

            ' sql conn and command objects
            Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim com As New SqlClient.SqlCommand

            conn_local.Open()

            com.Connection = If(conn, conn_local)
            If trans IsNot Nothing Then
                com.Transaction = trans
            End If

            Try
                com.CommandText = "UPDATE Mov_SSCC_Cab " +
                "SET strCodArmazem = @CodArmazem, " +
                "dtmDataAlteracao = GETDATE(), " +
                "strUserAlteracao = @User " +
                "WHERE strIA_00_SSCC = @SSCC "
                com.Parameters.Add("@QtdActual", SqlDbType.NVarChar).Value = _QtdRececionada
                com.Parameters.Add("@Localizacao", SqlDbType.NVarChar).Value = _Localizacao
                com.Parameters.Add("@CodArmazem", SqlDbType.NVarChar).Value = _CodArmazem
                com.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = _SSCC
                com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
                afected_rows = com.ExecuteNonQuery()

                result = True

            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message

            Finally
                conn_local.Close()
                com = Nothing
                conn_local = Nothing
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Writes warehouse, location and fltQtdActual from _QtdRececionada to the pallet row for
        ''' _SSCC, running on the caller's conn and trans when given.
        ''' </summary>
        Private Function updateSSCCArmazem(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                            Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean
            ' Result
            Dim result As Boolean = True

            ' sql conn and command objects
            Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim com As New SqlClient.SqlCommand

            conn_local.Open()

            com.Connection = If(conn, conn_local)
            If trans IsNot Nothing Then
                com.Transaction = trans
            End If

            Try
                com.CommandText = "UPDATE Mov_SSCC_Cab " +
                "SET strCodArmazem = @CodArmazem, " +
                "strLocalizacao = @Localizacao, " +
                "fltQtdActual = @QtdActual, " +
                "dtmDataAlteracao = GETDATE(), " +
                "strUserAlteracao = @User " +
                "WHERE strIA_00_SSCC = @SSCC "
                ' The received quantity replaces fltQtdActual outright; nothing is added to or
                ' subtracted from the stored value.
                com.Parameters.Add("@QtdActual", SqlDbType.Float).Value = _QtdRececionada
                com.Parameters.Add("@Localizacao", SqlDbType.NVarChar).Value = _Localizacao
                com.Parameters.Add("@CodArmazem", SqlDbType.NVarChar).Value = _CodArmazem
                com.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = _SSCC
                com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
                afected_rows = com.ExecuteNonQuery()

                result = True

            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message

            Finally
                conn_local.Close()
                com = Nothing
                conn_local = Nothing
            End Try
            Return result
        End Function

        Private Function updateLocalizacao(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                            Optional ByVal trans As SqlClient.SqlTransaction = Nothing,
                            Optional sscc As String = "") As Boolean
            ' Result
            Dim result As Boolean = True

            ' sql conn and command objects
            Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim com As New SqlClient.SqlCommand

            conn_local.Open()

            com.Connection = If(conn, conn_local)
            If trans IsNot Nothing Then
                com.Transaction = trans
            End If

            Try
                com.CommandText = "UPDATE Mov_SSCC_Cab " +
                "SET strLocalizacao = @Localizacao, " +
                "dtmDataAlteracao = GETDATE(), " +
                "strUserAlteracao = @User " +
                "WHERE strIA_00_SSCC = @SSCC "
                com.Parameters.Add("@Localizacao", SqlDbType.NVarChar).Value = _Localizacao
                com.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
                com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
                afected_rows = com.ExecuteNonQuery()

                result = True

            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message

            Finally
                conn_local.Close()
                com = Nothing
                conn_local = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Rewrites every line column except strSSCC and the registration audit, matching by SSCC;
        ''' Mov_SSCC_Cab is not touched on this path, unlike insert.
        ''' </summary>
        Private Function update(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                                Optional ByVal trans As SqlClient.SqlTransaction = Nothing) As Boolean
            ' Result
            Dim result As Boolean = True

            ' sql conn and command objects
            Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim com As New SqlClient.SqlCommand

            conn_local.Open()

            com.Connection = If(conn, conn_local)
            If trans IsNot Nothing Then
                com.Transaction = trans
            End If

            Try
                com.CommandText = "UPDATE Mov_Expedicao_Lin " +
                "SET strNumExpedicao = @NumExp, " +
                "strCodArtigo = @CodArtigo, " +
                "strCodJogador = @CodJogador, " +
                "strNomeJogador = @NomeJogador, " +
                "strTamanho = @Tamanho, " +
                "fltQtd = @fltQtd, " +
                "dtmDataExpedicao = @DataExpedicao, " +
                "dtmDataAlteracao = GETDATE(), " +
                "strUserAlteracao = @User, " +
                "bitEliminado = @Eliminado, " +
                "strCodConfecao = @CodConfecao, " +
                "strDescConfecao = @DescConfecao " +
                "WHERE strSSCC = @SSCC "
                com.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = _NumExpedicao
                com.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = _SSCC
                com.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                com.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
                com.Parameters.Add("@NomeJogador", SqlDbType.NVarChar).Value = _NomeJogador
                com.Parameters.Add("@Tamanho", SqlDbType.NVarChar).Value = _Tamanho
                com.Parameters.Add("@fltQtd", SqlDbType.Float).Value = _Qtd
                com.Parameters.Add("@DataExpedicao", SqlDbType.DateTime).Value = _DataExpedicao
                com.Parameters.Add("@Eliminado", SqlDbType.Bit).Value = _Eliminado
                com.Parameters.Add("@CodConfecao", SqlDbType.NVarChar).Value = _CodConfecao
                com.Parameters.Add("@DescConfecao", SqlDbType.NVarChar).Value = _DescConfecao
                com.Parameters.Add("@User", SqlDbType.NVarChar).Value = BETRACEDLL.Class_RstGlobais.GlobalUtilizador
                afected_rows = com.ExecuteNonQuery()

                result = True

            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message

            Finally
                conn_local.Close()
                com = Nothing
                conn_local = Nothing
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reloads the line by _SSCC; unlike the header's getdata, HasRows guards the reads, so a
        ''' missing line leaves the fields and message unchanged, and message is set only when a
        ''' column conversion throws.
        ''' </summary>
        Private Sub getdata(Optional ByVal conn As SqlClient.SqlConnection = Nothing, _
                                Optional ByVal trans As SqlClient.SqlTransaction = Nothing)

            Dim codigo_modelo As String = Me._SSCC

            ' sql conn and command objects
            Dim conn_local As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim com As New SqlClient.SqlCommand
            Dim dr As SqlClient.SqlDataReader
            Dim dt As New DataTable

            conn_local.Open()

            com.Connection = If(conn, conn_local)
            If trans IsNot Nothing Then
                com.Transaction = trans
            End If

            Try
                com.CommandText = "SELECT strNumExpedicao, strSSCC, strCodArtigo, strCodJogador, strNomeJogador, strTamanho, fltQtd, dtmDataExpedicao, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, bitEliminado, strCodConfecao, strDescConfecao FROM Mov_Expedicao_Lin WHERE strSSCC = @Codigo "
                com.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = codigo_modelo
                dr = com.ExecuteReader
                dr.Read()

                ' Read was already called, so HasRows true means the current row is the match and
                ' its columns can be read.
                If dr.HasRows Then
                    ' Loading Data
                    Me._NumExpedicao = dr.Item("strNumExpedicao")
                    Me._SSCC = dr.Item("strSSCC")
                    Me._CodArtigo = dr.Item("strCodArtigo")
                    Me._CodJogador = dr.Item("strCodJogador")
                    Me._NomeJogador = dr.Item("strNomeJogador")
                    Me._Tamanho = dr.Item("strTamanho")
                    Me._Qtd = dr.Item("fltQtd")
                    Me._DataExpedicao = dr.Item("dtmDataExpedicao")
                    Me._Eliminado = dr.Item("bitEliminado")
                    Me._CodConfecao = dr.Item("strCodConfecao")
                    Me._DescConfecao = dr.Item("strDescConfecao")


                    ' verify fields that may be empty to avoid "Object reference not set to an instance of an object."
                    Try
                        ' A NULL dtmDataRegisto throws here and is swallowed, which also skips
                        ' strUserRegisto; the alteration pair below behaves the same way.
                        Me._DataRegisto = dr.Item("dtmDataRegisto")
                        Me._UserRegisto = dr.Item("strUserRegisto")
                    Catch ex As Exception

                    End Try

                    Try
                        Me._DataAlteracao = dr.Item("dtmDataAlteracao")
                        Me._UserAlteracao = dr.Item("strUserAlteracao")
                    Catch ex As Exception

                    End Try

                End If

                ' close datareaders
                dr.Close()

            Catch ex As Exception
                ' Uses linha's msg_invalid_codigo text followed by the SSCC that was looked up.
                message = Mensagens.msg_invalid_codigo + vbNewLine + "Nenhum artigo encontrado para a expedição com o SSCC: " + codigo_modelo
            Finally
                conn_local.Close()
                dr = Nothing
                com = Nothing
                conn_local = Nothing
            End Try

        End Sub

#Region "STATIC"

            ''' <summary>
            ''' Returns one shipment's lines that are not deleted, ordered by SSCC with col_ aliases
            ''' for grid binding; getListaArtigos, by contrast, includes deleted lines.
            ''' </summary>
            Public Shared Function getView(Optional numExp As String = "") As DataTable

                getView = New DataTable
            Dim sql As String = "SELECT strSSCC AS [col_sscc], strCodArtigo AS [col_cod_artigo], strCodJogador AS [col_cod_jogador],strNomeJogador AS [col_nome_jogador], strTamanho AS [col_tamanho], fltQtd AS [col_qtd], dtmDataExpedicao AS [col_data_expedicao], strCodConfecao AS [col_cod_confecao], strDescConfecao AS [col_desc_confecao], bitEliminado AS [col_eliminado] FROM Mov_Expedicao_Lin WHERE strNumExpedicao = @NumExp AND bitEliminado = 'False' ORDER BY strSSCC"

            Try
                Dim da As SqlClient.SqlDataAdapter
                da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
                da.SelectCommand.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = If(numExp, String.Empty)
                getView.Locale = System.Globalization.CultureInfo.InvariantCulture
                da.Fill(getView)

            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Reads distinct SSCC, player and the received and initial quantities for one shipment and
        ''' article from View_Expedicao_Confecao_Detalhado; codArtigo matches the col_artigo value
        ''' that getTamanhos returns from the same view.
        ''' </summary>
        Public Shared Function getViewSSCC(numExp As String,
                                              codArtigo As String) As DataTable

                getViewSSCC = New DataTable
                Dim sql As String = "SELECT DISTINCT SSCC AS [col_sscc], CodJogador AS [col_cod_jogador], NomeJogador AS [col_nome_jogador], QtdRececionada AS [col_qtd_rececionada], QtdInicial AS [col_qtd] FROM View_Expedicao_Confecao_Detalhado WHERE CodExpedicao = @NumExp AND CodArtigo = @CodArtigo ORDER BY SSCC"
                Try
                    Dim da As SqlClient.SqlDataAdapter
                    da = New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
                    da.SelectCommand.Parameters.Add("@NumExp", SqlDbType.NVarChar).Value = If(numExp, String.Empty)
                    da.SelectCommand.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = If(codArtigo, String.Empty)
                    getViewSSCC.Locale = System.Globalization.CultureInfo.InvariantCulture
                    da.Fill(getViewSSCC)

                Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
                End Try
            End Function

#End Region

            ''' <summary>
            ''' Nested inside linha, so it shadows the outer Mensagens for linha's code: the same
            ''' constant names give article-oriented texts here, while msg_save_error is identical
            ''' in both.
            ''' </summary>
            Public Structure Mensagens
                Public Const msg_invalid_codigo As String = "Código não válido."
                Public Const msg_invalid_descricao As String = "Descrição não válida."
                Public Const msg_invalid_descritivo As String = "Descritivo não válido."
                Public Const msg_invalid_codFamilia As String = "Código de familia não válido."
                Public Const msg_invalid_grelhaCor As String = "Grelha cor não é válida."
                Public Const msg_invalid_grelhaTam As String = "Grelha tamanho não é válida."
                Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
                Public Const msg_save_error_cod_vazio As String = "Artigo encontra-se sem número de expedição."
                Public Const msg_save_error_artigos_vazio As String = "Ordem de Produção não tem artigos associados a produção."
                Public Const msg_save_error_numero_of As String = "Expedição não tem uma ordem de fabrico associada."
                Public Const msg_save_error_data As String = "Artigo não tem uma data válida."
                Public Const msg_save_error_cod_confecao As String = "Artigo não tem uma confeção válida."
                Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
            Public Const msg_save_error_sscc As String = "Artigo não tem um SSCC válido"
            Public Const msg_save_error_cod_artigo As String = "Código do artigo não válido"
                Public Const msg_save_error_cod_jogador As String = "Código de jogador não válido"
                Public Const msg_save_error_nome_jogador As String = "Nome de jogador não válido"
            Public Const msg_save_error_tamanho As String = "Tamanho não válido"
            Public Const msg_save_error_qtd As String = "Quantidade não válida"
            Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar modelo."
            End Structure

        End Class

#End Region


    ''' <summary>
    ''' Used by the header's validate_save, insert and update; validate_update_guia writes two of
    ''' the guide texts as literals that equal msg_save_error_cod_doc_erp and
    ''' msg_save_error_meio_exp.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_descritivo As String = "Descritivo não válido."
        Public Const msg_invalid_codFamilia As String = "Código de familia não válido."
        Public Const msg_invalid_grelhaCor As String = "Grelha cor não é válida."
        Public Const msg_invalid_grelhaTam As String = "Grelha tamanho não é válida."
        Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
        Public Const msg_save_error_cod_vazio As String = "Expedição encontra-se sem número."
        Public Const msg_save_error_artigos_vazio As String = "Ordem de Produção não tem artigos associados a produção."
        Public Const msg_save_error_numero_of As String = "Expedição não tem uma ordem de fabrico associada."
        Public Const msg_save_error_data As String = "Expedição não tem uma data válida."
        Public Const msg_save_error_cod_confecao As String = "Expedicao não tem uma confeção associada."
        Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
        Public Const msg_save_error_matricula As String = "Erro ao gravar guia. Sem matricula."
        Public Const msg_save_error_cod_doc_erp As String = "Erro ao gravar guia. Sem Código do documento erp."
        Public Const msg_save_error_meio_exp As String = "Erro ao gravar guia. Sem meio de expedição erp."
        Public Const msg_save_error_num_doc_erp As String = "Erro ao gravar guia. Sem númer do documento erp."
        Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar modelo."
    End Structure


End Class

' Reads and writes receiving documents: a header row in Mov_Recessao_Confecao_Cab and its line
' rows in Mov_Recessao_Confecao_Lin. The outer class holds one header keyed by _IdDocumento and
' has shared helpers that step through headers by id. The nested class linha holds one line, found
' by document number, SSCC and received SSCC, and has shared queries that return DataTables with
' col_ column names. Both gravar methods run the same sequence: validate_save, then isNew to
' choose insert or update, then getdata to reload from the table. Instance saves take an optional
' connection and transaction so several saves can share one transaction, and they report failure
' through a False result plus text in message.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais

''' <summary>
''' One instance mirrors one header row; the shared functions below work without an instance and
''' never touch instance state.
''' </summary>
Public Class Class_RstDocumentoRececao


    ''' <summary>
    ''' Primary key of the header. validate_save refuses values of 0 or less, and getdata, isNew and
    ''' update all locate the row by it, so set it before calling gravar.
    ''' </summary>
    Private _IdDocumento As Integer = 0
    Private _NumDocumento As String = String.Empty
    ''' <summary>
    ''' Nullable. gravar refuses to save while it has no value, so the insert and update branches
    ''' always receive a real date.
    ''' </summary>
    Private _DataRececao As Date? = Nothing
    Private _Matricula As String = String.Empty
    Private _TipoDoc As String = String.Empty
    ''' <summary>
    ''' Starts as Nothing. Only getdata fills it, through getListaMovimentos, which selects lines by
    ''' _NumDocumento and not by the id.
    ''' </summary>
    Private _LstMovimentos As List(Of linha)
    ''' <summary>
    ''' Audit fields are only read back from the table by getdata. insert writes the register date
    ''' with GETDATE() and the user from GlobalUtilizador, not from these fields.
    ''' </summary>
    Private _DataRegisto As Date? = Nothing
    Private _UserRegisto As String = String.Empty
    ''' <summary>
    ''' Filled by getdata after update has stamped dtmDataAlteracao with GETDATE() and
    ''' strUserAlteracao with GlobalUtilizador; a row never updated leaves them as they were in
    ''' memory.
    ''' </summary>
    Private _DataAlteracao As Date? = Nothing
    Private _UserAlteracao As String = String.Empty

    ''' <summary>
    ''' Error text from the last failing step. gravar resets afected_rows but not this, so test the
    ''' Boolean result before trusting the text.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' Row count from the last insert or update ExecuteNonQuery; 0 after a validation failure or
    ''' when update matched no row.
    ''' </summary>
    Public Property afected_rows As Integer = 0


    Public Property IdDocumento As Integer
        Get
            Return _IdDocumento
        End Get
        Set(value As Integer)
            _IdDocumento = value
        End Set
    End Property

    Public Property NumDocumento As String
        Get
            Return _NumDocumento
        End Get
        Set(value As String)
            _NumDocumento = value
        End Set
    End Property

    Public Property DataRececao As Date?
        Get
            Return _DataRececao
        End Get
        Set(value As Date?)
            _DataRececao = value
        End Set
    End Property

    Public Property Matricula As String
        Get
            Return _Matricula
        End Get
        Set(value As String)
            _Matricula = value
        End Set
    End Property

    Public Property TipoDoc As String
        Get
            Return _TipoDoc
        End Get
        Set(value As String)
            _TipoDoc = value
        End Set
    End Property

    Public Property LstMovimentos As List(Of linha)
        Get
            Return _LstMovimentos
        End Get
        Set(value As List(Of linha))
            _LstMovimentos = value
        End Set
    End Property

    Public Property DataRegisto As Date?
        Get
            Return _DataRegisto
        End Get
        Set(value As Date?)
            _DataRegisto = value
        End Set
    End Property

    Public Property UserRegisto As String
        Get
            Return _UserRegisto
        End Get
        Set(value As String)
            _UserRegisto = value
        End Set
    End Property

    Public Property DataAlteracao As Date?
        Get
            Return _DataAlteracao
        End Get
        Set(value As Date?)
            _DataAlteracao = value
        End Set
    End Property

    Public Property UserAlteracao As String
        Get
            Return _UserAlteracao
        End Get
        Set(value As String)
            _UserAlteracao = value
        End Set
    End Property

#Region "Methods"
    ''' <summary>
    ''' Returns the document number of the row with the highest intIdDocumento. It returns Nothing
    ''' when the table is empty or the query fails, because both CStr of an empty scalar and the
    ''' Catch branch give Nothing.
    ''' </summary>
    Public Shared Function getUltimo() As String

        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand


        Try
            sqlConn.Open()
            sqlComm.Connection = sqlConn

            sqlComm.CommandText = "SELECT TOP 1 strNumDocumento FROM Mov_Recessao_Confecao_Cab ORDER BY intIdDocumento DESC"

            ' Returning inside Try still runs Finally, so the connection is closed before the
            ' caller gets the value.
            Return CStr(sqlComm.ExecuteScalar())
        Catch ex As Exception
            Return Nothing
        Finally
            sqlConn.Close()
            sqlComm = Nothing
            sqlConn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Finds the id of the document numbered numOf and returns the number of the row whose id is
    ''' one lower. It relies on consecutive ids: for a document with id 5 it asks for id 4, and if
    ''' id 4 was deleted the result is Nothing rather than the next older row.
    ''' </summary>
    Public Shared Function getAnterior(Optional numOf As String = "") As String

        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand
        Dim Id As Integer

        ' A blank argument means "start from the end", so the previous of nothing is the newest
        ' document. The connection created above is never opened on this path.
        If String.IsNullOrWhiteSpace(numOf) Then
            Return getUltimo()
        End If

        Try
            sqlConn.Open()
            sqlComm.Connection = sqlConn

            sqlComm.CommandText = "SELECT TOP 1 intIdDocumento FROM Mov_Recessao_Confecao_Cab WHERE strNumDocumento = @NumOf"
            sqlComm.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = numOf

            ' When no row has that number, ExecuteScalar yields Nothing and CInt turns it into 0,
            ' which the Finally block treats like a failed lookup.
            Id = CInt(sqlComm.ExecuteScalar())

        Catch ex As Exception
            Id = 0
        Finally
            ' The second query runs inside Finally and reuses the still-open connection and
            ' command. Ids of 1 or less have no predecessor, and getAnterior is never assigned on
            ' that path, so it returns Nothing.
            If Id > 1 Then
                Try
                    ' The integer is placed between quotes as text, and the server converts it for
                    ' the comparison with intIdDocumento. The leftover @NumOf parameter stays on
                    ' the command but is not referenced.
                    sqlComm.CommandText = "SELECT TOP 1 strNumDocumento FROM Mov_Recessao_Confecao_Cab WHERE intIdDocumento = '" & CInt(Id - 1) & "'"

                    getAnterior = CStr(sqlComm.ExecuteScalar())
                Catch ex As Exception
                    getAnterior = Nothing
                Finally
                    sqlConn.Close()
                    sqlComm = Nothing
                    sqlConn = Nothing
                End Try
            Else
                sqlConn.Close()
                sqlComm = Nothing
                sqlConn = Nothing
            End If

        End Try

    End Function

    ''' <summary>
    ''' Mirror of getAnterior with id + 1: a document with id 7 yields the number of id 8, and the
    ''' newest document yields Nothing because no higher id exists. A blank numOf is searched as
    ''' given; with no matching row Id becomes 0 and the result is Nothing.
    ''' </summary>
    Public Shared Function getSeguinte(Optional numOf As String = "") As String

        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand
        Dim Id As Integer

        Try
            sqlConn.Open()
            sqlComm.Connection = sqlConn

            sqlComm.CommandText = "SELECT TOP 1 intIdDocumento FROM Mov_Recessao_Confecao_Cab WHERE strNumDocumento = @NumOf"
            sqlComm.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = numOf

            Id = CInt(sqlComm.ExecuteScalar())

        Catch ex As Exception
            Id = 0
        Finally
            ' The test here is greater than 0, not greater than 1, because any existing id may
            ' have a successor.
            If Id > 0 Then
                Try
                    sqlComm.CommandText = "SELECT TOP 1 strNumDocumento FROM Mov_Recessao_Confecao_Cab WHERE intIdDocumento = '" & CInt(Id + 1) & "'"

                    getSeguinte = CStr(sqlComm.ExecuteScalar())
                Catch ex As Exception
                    getSeguinte = Nothing
                Finally
                    sqlConn.Close()
                    sqlComm = Nothing
                    sqlConn = Nothing
                End Try

            Else
                sqlConn.Close()
                sqlComm = Nothing
                sqlConn = Nothing
                ' Set explicitly so a missing document returns Nothing on this path too.
                getSeguinte = Nothing
            End If

        End Try

    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns Object: the highest intIdDocumento converted to a
    ''' String, or Nothing when the table is empty or the query fails.
    ''' </summary>
    Public Shared Function getLastId()

        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand


        Try
            sqlConn.Open()
            sqlComm.Connection = sqlConn

            sqlComm.CommandText = "SELECT TOP 1 intIdDocumento FROM Mov_Recessao_Confecao_Cab ORDER BY intIdDocumento DESC"

            Return CStr(sqlComm.ExecuteScalar())
        Catch ex As Exception
            Return Nothing
        Finally
            sqlConn.Close()
            sqlComm = Nothing
            sqlConn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Save sequence: validate, check existence by _IdDocumento, then insert or update, then
    ''' reload. Pass conn and trans to run the existence check, write and reload inside the caller's
    ''' transaction; without them each step opens its own connection.
    ''' </summary>
    Public Function gravar(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean
        gravar = False
        afected_rows = 0

        ' Validation failure returns False before any database access; message then holds the
        ' reason.
        If validate_save() = False Then
            Exit Function
        End If

        'verficar se modelo já existe
        If (isNew(conn, trans)) Then
            gravar = insert(conn, trans)
        Else
            gravar = update(conn, trans)
        End If

        ' Runs whether the write succeeded or not. It reloads the date, plate, type and audit
        ' fields as they are now stored, plus the line list, so a failed write leaves the object
        ' showing the stored row.
        getdata(conn, trans)

    End Function

    ''' <summary>
    ''' Checks in order, stopping at the first failure: id must be positive, then DataRececao must
    ''' have a value. Example: an id of 0 sets msg_save_error_id_invalido and the date is never
    ''' checked.
    ''' </summary>
    Private Function validate_save() As Boolean

        If _IdDocumento <= 0 Then
            message = Mensagens.msg_save_error_id_invalido
            Return False
        End If

        ' When a value is present the date converts to non-empty text, so only HasValue decides
        ' the outcome.
        If Not DataRececao.HasValue OrElse String.IsNullOrWhiteSpace(DataRececao) Then
            message = Mensagens.msg_save_error_data
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Asks the server whether a header with _IdDocumento exists. The CASE returns bit 0 when it
    ''' does and 1 when it does not, so True means "not yet stored". Any exception gives False.
    ''' </summary>
    Private Function isNew(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean
        isNew = True

        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand

        ' A local connection is opened even when the caller supplies conn; only the local one is
        ' closed in Finally, so the caller keeps ownership of conn.
        sqlConn.Open()

        sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
        If Not trans Is Nothing Then sqlComm.Transaction = trans

        Try
            sqlComm.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Recessao_Confecao_Cab WHERE intIdDocumento = @Id) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            ' The integer id is sent as VarChar, and the server converts it when comparing with
            ' intIdDocumento.
            sqlComm.Parameters.Add("@Id", SqlDbType.VarChar).Value = _IdDocumento

            isNew = CBool(sqlComm.ExecuteScalar())
        Catch ex As Exception
            isNew = False
        Finally
            sqlConn.Close()
            sqlComm = Nothing
            sqlConn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Adds a new header row. The register date comes from GETDATE() on the server and the register
    ''' user from GlobalUtilizador; the id is supplied by the object, not generated by the table.
    ''' </summary>
    Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean
        insert = True

        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand

        sqlConn.Open()

        sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
        If Not trans Is Nothing Then sqlComm.Transaction = trans

        Try
            ' The parameter named @DataRegisto carries the receive date into dtmDataRececao; the
            ' register date column is filled by GETDATE().
            sqlComm.CommandText = "INSERT INTO Mov_Recessao_Confecao_Cab (strNumDocumento, dtmDataRececao, strMatricula, strTipoDoc, strUserRegisto, dtmDataRegisto, intIdDocumento) " &
                                   "VALUES (@Numero, @DataRegisto, @Matricula, @TipoDoc , @User, GETDATE(), @Id)"

            ' In VB a string compared with Nothing is also equal when it is empty, so both Nothing
            ' and "" are sent as "".
            sqlComm.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = If(_NumDocumento = Nothing, "", _NumDocumento)
            ' gravar has already checked that the date has a value, so on that path the date
            ' branch is the one taken.
            sqlComm.Parameters.Add("@DataRegisto", SqlDbType.DateTime).Value = If(_DataRececao Is Nothing, "", _DataRececao)
            sqlComm.Parameters.Add("@Matricula", SqlDbType.NVarChar).Value = If(_Matricula = Nothing, "", _Matricula)
            sqlComm.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = If(_TipoDoc = Nothing, "", _TipoDoc)
            ' For an Integer, comparing with Nothing means comparing with 0; validate_save
            ' guarantees a positive id, so the id itself is sent.
            sqlComm.Parameters.Add("@Id", SqlDbType.Int).Value = If(_IdDocumento = Nothing, "", _IdDocumento)
            sqlComm.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

            afected_rows = sqlComm.ExecuteNonQuery()

            insert = True
        Catch ex2 As SqlException
            ' Error number 2627 is paired with the duplicate-key message; any other SqlException
            ' gets the generic save message plus the stack trace.
            If ex2.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex2.Message
            Else
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex2.Message & vbCrLf & ex2.StackTrace
            End If
            insert = False

        Catch ex As Exception
            insert = False
            message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message

        Finally
            sqlConn.Close()
            sqlComm = Nothing
            sqlConn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Rewrites the editable header columns for _IdDocumento and stamps alteration date and user.
    ''' Register date and user are never touched here.
    ''' </summary>
    Private Function update(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean
        update = True
        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand

        sqlConn.Open()

        sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
        If Not trans Is Nothing Then sqlComm.Transaction = trans

        Try
            sqlComm.CommandText = "UPDATE Mov_Recessao_Confecao_Cab SET " &
                                  "dtmDataRececao = @DataRegisto, " &
                                  "strNumDocumento = @Numero, " &
                                  "strMatricula = @Matricula, " &
                                  "strTipoDoc = @TipoDocumento, " &
                                  "dtmDataAlteracao = GETDATE(), " &
                                  "strUserAlteracao = @User " &
                                  "WHERE intIdDocumento = @Id "

            ' The integer converts to text that is never blank, so the id itself is always sent.
            ' The NVarChar value is converted by the server for the comparison with
            ' intIdDocumento.
            sqlComm.Parameters.Add("@Id", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_IdDocumento), "", _IdDocumento)
            ' A blank number is stored as an empty string, not NULL.
            sqlComm.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_NumDocumento), "", _NumDocumento)
            sqlComm.Parameters.Add("@DataRegisto", SqlDbType.DateTime).Value = If(String.IsNullOrWhiteSpace(_DataRececao), "", _DataRececao)
            sqlComm.Parameters.Add("@Matricula", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_Matricula), "", _Matricula)
            sqlComm.Parameters.Add("@TipoDocumento", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_TipoDoc), "", _TipoDoc)
            sqlComm.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador


            ' A successful statement returns True even when no row has the id; afected_rows is
            ' then 0 and tells the two cases apart.
            afected_rows = sqlComm.ExecuteNonQuery()

            update = True
        Catch ex As Exception
            update = False
            message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message

        Finally
            sqlConn.Close()
            sqlComm = Nothing
            sqlConn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reloads date, plate, type, audit fields and lines for _IdDocumento. The query does not read
    ''' strNumDocumento, so the in-memory number is kept and is also what getListaMovimentos
    ''' searches by.
    ''' </summary>
    Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)
        Dim v_IdDocumento As String = _IdDocumento
        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand
        Dim rstLinhas As SqlDataReader
        Dim dt As New DataTable

        sqlConn.Open()

        sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
        If Not trans Is Nothing Then sqlComm.Transaction = trans

        Try
            sqlComm.CommandText = "SELECT dtmDataRececao, strMatricula, strTipoDoc, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Mov_Recessao_Confecao_Cab WHERE intIdDocumento = @Codigo "
            sqlComm.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = v_IdDocumento
            rstLinhas = sqlComm.ExecuteReader()

            ' The result of Read is not tested. When no row exists, every column access below
            ' throws inside its own Try, and the fields keep their in-memory values.
            rstLinhas.Read()


            ' Each field has its own Try, so a NULL or failing conversion in one column does not
            ' stop the others from loading.
            Try : _DataRececao = CType(rstLinhas("dtmDataRececao"), Date?) : Catch ex As Exception : End Try
            Try : _Matricula = CStr(rstLinhas("strMatricula")) : Catch ex As Exception : End Try
            Try : _TipoDoc = CStr(rstLinhas("strTipoDoc")) : Catch ex As Exception : End Try

            ' Date and user are paired: if the date is NULL the conversion throws before the user
            ' is read, so both keep their previous values.
            Try
                DataRegisto = CType(rstLinhas("dtmDataRegisto"), Date?)
                UserRegisto = CStr(rstLinhas("strUserRegisto"))
            Catch ex As Exception

            End Try

            ' Same pairing for the alteration fields; a row that update has never touched has NULL
            ' here, and the object keeps what it held.
            Try
                DataAlteracao = CType(rstLinhas("dtmDataAlteracao"), Date?)
                UserAlteracao = CStr(rstLinhas("strUserAlteracao"))
            Catch ex As Exception

            End Try

            ' getListaMovimentos opens its own connection and does not use conn or trans.
            Try : _LstMovimentos = getListaMovimentos() : Catch ex As Exception : End Try

            rstLinhas.Close()
        Catch ex As Exception
            ' Reached only when the query itself fails; missing rows and NULL columns are absorbed
            ' by the inner Try blocks and leave message unchanged.
            message = "Código não válido." & vbCrLf & "Nenhuma Expedição encontrada com o código: " & v_IdDocumento
        Finally
            sqlConn.Close()
            rstLinhas = Nothing
            sqlComm = Nothing
            sqlConn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds one linha per row of the lines table whose strNumDocumento equals _NumDocumento. It
    ''' never returns Nothing: a failed query gives an empty list, and a row whose values fail to
    ''' assign is skipped.
    ''' </summary>
    Public Function getListaMovimentos() As List(Of linha)

        Dim returnList As New List(Of linha)
        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand
        Dim rst As SqlDataReader

        Try
            sqlConn.Open()
            sqlComm.Connection = sqlConn

            ' Unlike the other queries, this one names the table with database and schema, so it
            ' reads that database whatever the connection's default database is.
            sqlComm.CommandText = "SELECT [strNumDocumento],[strSSCC],[strArmazemOrigem],[strLocalizacaoDestino]," &
                                  "[strCodArmazemDestino], [strCodEstanteDestino],[strPosicaoDestino],[strCodArtigo],[strDescArtigo]," &
                                  "[strNumeroExpedicao],[fltQtdExpedida],[fltQtdRececionada]FROM [BeProd_TELTELIN].[dbo].[Mov_Recessao_Confecao_Lin] " &
                                  "WHERE strNumDocumento = @NumDocumento"
            sqlComm.Parameters.Add("@NumDocumento", SqlDbType.NVarChar).Value = _NumDocumento

            rst = sqlComm.ExecuteReader()

            While rst.Read()
                ' Per-row Try: a NULL in any column makes the assignment throw, and that row is
                ' left out while the loop continues with the next.
                Try
                    Dim obj As New linha
                    obj.NumDocumento = rst("strNumDocumento")
                    obj.SSCC = rst("strSSCC")
                    obj.ArmazemOrigem = rst("strArmazemOrigem")
                    obj.LocalizacaoDestino = rst("strLocalizacaoDestino")
                    obj.CodArmazemDestino = rst("strCodArmazemDestino")
                    obj.CodEstanteDestino = rst("strCodEstanteDestino")
                    obj.PosicaoDestino = rst("strPosicaoDestino")
                    obj.CodArtigo = rst("strCodArtigo")
                    obj.DescArtigo = rst("strDescArtigo")
                    obj.NumeroExpedicao = rst("strNumeroExpedicao")
                    ' The float column goes into an Integer property, so VB rounds half to even:
                    ' 2.5 becomes 2 and 3.5 becomes 4.
                    obj.QtdExpedida = rst("fltQtdExpedida")
                    obj.QtdRececionada = rst("fltQtdRececionada")

                    returnList.Add(obj)
                Catch ex As Exception

                End Try
            End While

            rst.Close()
        Catch ex As Exception

        Finally
            sqlConn.Close()
            rst = Nothing
            sqlComm = Nothing
            sqlConn = Nothing
        End Try
        ' Outside the Try, so the list is returned even after an exception in the query.
        Return returnList
    End Function

    ''' <summary>
    ''' Fills the ByRef arguments from the header with intIdDocumento = id. When no row matches,
    ''' every argument keeps the value the caller passed in.
    ''' </summary>
    Public Shared Sub getInfo(ByVal id As Integer, ByRef matricula As String, ByRef numIdDoc As String, ByRef tipoDoc As String, ByRef dataRececao As Date)

        Dim sqlConn As New SqlConnection(conexao)
        Dim sqlComm As New SqlCommand
        Dim rst As SqlDataReader

        Try
            sqlConn.Open()
            sqlComm.Connection = sqlConn

            ' The id is embedded in the SQL text through StringToQuery instead of a parameter.
            sqlComm.CommandText = "SELECT strMatricula, strNumDocumento, strTipoDoc, dtmDataRececao FROM Mov_Recessao_Confecao_Cab WHERE (intIdDocumento = '" & StringToQuery(id) & "')"

            rst = sqlComm.ExecuteReader()
            ' Read positions on the first row; HasRows then tells whether the query returned
            ' anything at all.
            rst.Read()

            If rst.HasRows Then
                Try
                    ' Only the plate has its own fallback: a NULL here yields an empty string
                    ' instead of aborting.
                    matricula = rst("strMatricula")
                Catch ex As Exception
                    matricula = String.Empty
                End Try

                ' A NULL in any of these three columns throws to the outer Catch. Arguments
                ' assigned before it keep their new values, and later ones keep the caller's
                ' values.
                numIdDoc = rst("strNumDocumento")
                tipoDoc = rst("strTipoDoc")
                dataRececao = CDate(rst("dtmDataRececao"))
            End If

        Catch ex As Exception
            ' The exception is swallowed, so the caller cannot tell a failed read from a missing
            ' row except by checking its own arguments.
            rst = Nothing
        Finally
            sqlConn.Close()
            sqlComm = Nothing
            sqlConn = Nothing
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' One line of a receiving document. Its saves identify the row by document number, SSCC and
    ''' received SSCC; its shared functions return grid tables for a document.
    ''' </summary>
    Public Class linha
        ''' <summary>
        ''' Inside linha the name Mensagens resolves to this nested structure, so the line methods
        ''' use these texts and not the outer class's texts of the same name.
        ''' </summary>
        Public Structure Mensagens
            Public Const msg_invalid_codigo = "Código não válido."
            Public Const msg_invalid_descricao = "Descrição não válida."
            Public Const msg_invalid_descritivo = "Descritivo não válido."
            Public Const msg_invalid_codFamilia = "Código de familia não válido."
            Public Const msg_invalid_grelhaCor = "Grelha cor não é válida."
            Public Const msg_invalid_grelhaTam = "Grelha tamanho não é válida."
            Public Const msg_save_error = "Erro ao gravar ordem de produção."
            Public Const msg_save_error_cod_vazio = "Artigo encontra-se sem número de expedição."
            Public Const msg_save_error_num_documento = "Movimento encontra-se sem número de documento."
            Public Const msg_save_error_artigos_vazio = "Ordem de Produção não tem artigos associados a produção."
            Public Const msg_save_error_numero_of = "Expedição não tem uma ordem de fabrico associada."
            Public Const msg_save_error_data = "Artigo não tem uma data válida."
            Public Const msg_save_error_cod_confecao = "Artigo não tem uma confeção válida."
            Public Const msg_save_duplicated = "Erro ao gravar modelo. Chave duplicada."
            Public Const msg_save_error_sscc = "Movimento não tem um SSCC válido."
            Public Const msg_save_error_arm_origem = "Movimento não tem um armazém de origem."
            Public Const msg_save_error_loc_destino = "Movimento não tem uma localização de destino."
            Public Const msg_save_error_arm_destino = "Movimento não tem um armazém de destino."
            Public Const msg_save_error_estante_destino = "Movimento não tem uma estante de destino."
            Public Const msg_save_error_posicao_destino = "Movimento não tem uma posição de destino."
            Public Const msg_save_error_cod_artigo = "Movimento com código de artigo não válido"
            Public Const msg_save_error_desc_artigo = "Movimento com descrição de artigo não válida"
            Public Const msg_save_error_num_expedicao = "Movimento com número de expedição não válida"
            Public Const msg_save_error_qtd_expedida = "Quantidade expedida não válida"
            Public Const msg_save_error_cod_jogador = "Código de jogador não válido"
            Public Const msg_save_error_nome_jogador = "Nome de jogador não válido"
            Public Const msg_save_error_tamanho = "Tamanho não válido"
            Public Const msg_save_error_qtd = "Quantidade rececionada não válida"
            Public Const msg_delete_success = "Modelo eliminado com sucesso"
            Public Const msg_delete_error = "Erro ao eliminar modelo."

        End Structure

        Private _NumDocumento As String = String.Empty
        Private _SSCC As String = String.Empty
        Private _ArmazemOrigem As String = String.Empty
        Private _LocalizacaoDestino As String = String.Empty
        Private _CodArmazemDestino As String = String.Empty
        Private _CodEstanteDestino As String = String.Empty
        Private _PosicaoDestino As String = String.Empty
        Private _CodArtigo As String = String.Empty
        Private _DescArtigo As String = String.Empty
        Private _NumeroExpedicao As String = String.Empty
        ''' <summary>
        ''' Integer, although the column is float and insert sends it as Float; values read back are
        ''' rounded as described in getListaMovimentos.
        ''' </summary>
        Private _QtdExpedida As Integer = 0
        Private _QtdRececionada As Double = 0
        ''' <summary>
        ''' Written only by update into strERP_Numero; neither insert nor any load reads or writes
        ''' it, so callers must set it before saving.
        ''' </summary>
        Private _ERP_Numero As String = String.Empty
        ''' <summary>
        ''' Part of the save key. update only touches rows whose stored value is still empty and
        ''' replaces it with this one.
        ''' </summary>
        Private _SSCCRececionado As String = String.Empty
        ''' <summary>
        ''' Written by insert and loaded by getdata; getdataSSCC does not read it.
        ''' </summary>
        Private _CodJogador As String = String.Empty

        Public Property message As String = String.Empty
        Public Property afected_rows As Integer = 0

        Public Property NumDocumento As String
            Get
                Return _NumDocumento
            End Get
            Set(value As String)
                _NumDocumento = value
            End Set
        End Property

        Public Property SSCC As String
            Get
                Return _SSCC
            End Get
            Set(value As String)
                _SSCC = value
            End Set
        End Property

        Public Property ArmazemOrigem As String
            Get
                Return _ArmazemOrigem
            End Get
            Set(value As String)
                _ArmazemOrigem = value
            End Set
        End Property

        Public Property LocalizacaoDestino As String
            Get
                Return _LocalizacaoDestino
            End Get
            Set(value As String)
                _LocalizacaoDestino = value
            End Set
        End Property

        Public Property CodArmazemDestino As String
            Get
                Return _CodArmazemDestino
            End Get
            Set(value As String)
                _CodArmazemDestino = value
            End Set
        End Property

        Public Property CodEstanteDestino As String
            Get
                Return _CodEstanteDestino
            End Get
            Set(value As String)
                _CodEstanteDestino = value
            End Set
        End Property

        Public Property PosicaoDestino As String
            Get
                Return _PosicaoDestino
            End Get
            Set(value As String)
                _PosicaoDestino = value
            End Set
        End Property

        Public Property CodArtigo As String
            Get
                Return _CodArtigo
            End Get
            Set(value As String)
                _CodArtigo = value
            End Set
        End Property

        Public Property DescArtigo As String
            Get
                Return _DescArtigo
            End Get
            Set(value As String)
                _DescArtigo = value
            End Set
        End Property

        Public Property NumeroExpedicao As String
            Get
                Return _NumeroExpedicao
            End Get
            Set(value As String)
                _NumeroExpedicao = value
            End Set
        End Property

        Public Property QtdExpedida As Integer
            Get
                Return _QtdExpedida
            End Get
            Set(value As Integer)
                _QtdExpedida = value
            End Set
        End Property

        Public Property QtdRececionada As Double
            Get
                Return _QtdRececionada
            End Get
            Set(value As Double)
                _QtdRececionada = value
            End Set
        End Property

        Public Property ERP_Numero As String
            Get
                Return _ERP_Numero
            End Get
            Set(value As String)
                _ERP_Numero = value
            End Set
        End Property

        Public Property SSCCRececionado As String
            Get
                Return _SSCCRececionado
            End Get
            Set(value As String)
                _SSCCRececionado = value
            End Set
        End Property

        Public Property CodJogador As String
            Get
                Return _CodJogador
            End Get
            Set(value As String)
                _CodJogador = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves all fields at their defaults so the caller fills them before gravar.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads a line by SSCC alone. Afterwards NumDocumento is empty when nothing matched, or
        ''' message is set when the query failed.
        ''' </summary>
        Public Sub New(ByVal sscc As String)
            _SSCC = sscc
            getdataSSCC()
        End Sub

#Region "Methods"

        ''' <summary>
        ''' Loads the first row with strSSCC = _SSCC; there is no ORDER BY, so with several matches
        ''' any one may be returned. Received SSCC, player code and ERP number are not loaded.
        ''' </summary>
        Private Sub getdataSSCC(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)
            Dim v_SSCC As String = _SSCC
            Dim sqlConn As New SqlConnection(conexao)
            Dim sqlComm As New SqlCommand
            Dim rstLinhas As SqlDataReader
            Dim dt As New DataTable

            sqlConn.Open()

            sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
            If Not trans Is Nothing Then sqlComm.Transaction = trans

            Try
                sqlComm.CommandText = "SELECT [strNumDocumento],[strSSCC],[strArmazemOrigem],[strLocalizacaoDestino], " &
                                      "[strCodArmazemDestino],[strCodEstanteDestino],[strPosicaoDestino],[strCodArtigo],[strDescArtigo]," &
                                      "[strNumeroExpedicao], [fltQtdExpedida],[fltQtdRececionada]  " &
                                      "FROM [dbo].[Mov_Recessao_Confecao_Lin] WHERE strSSCC = @SSCC "
                sqlComm.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = v_SSCC
                rstLinhas = sqlComm.ExecuteReader()

                ' When no row matches, HasRows is False: the fields keep their defaults and
                ' message stays empty.
                rstLinhas.Read()

                If rstLinhas.HasRows Then
                    ' These assignments have no individual Try. A NULL column throws to the outer
                    ' Catch, and fields assigned before it keep the loaded values while later ones
                    ' keep their old values.
                    _NumDocumento = rstLinhas("strNumDocumento")
                    _SSCC = rstLinhas("strSSCC")
                    _ArmazemOrigem = rstLinhas("strArmazemOrigem")
                    _LocalizacaoDestino = rstLinhas("strLocalizacaoDestino")
                    _CodArmazemDestino = rstLinhas("strCodArmazemDestino")
                    _CodEstanteDestino = rstLinhas("strCodEstanteDestino")
                    _PosicaoDestino = rstLinhas("strPosicaoDestino")
                    _CodArtigo = rstLinhas("strCodArtigo")
                    _DescArtigo = rstLinhas("strDescArtigo")
                    _NumeroExpedicao = rstLinhas("strNumeroExpedicao")
                    _QtdRececionada = rstLinhas("fltQtdRececionada")
                    ' The float quantity is converted to Integer with half-to-even rounding,
                    ' unlike _QtdRececionada just above, which stays a Double.
                    _QtdExpedida = rstLinhas("fltQtdExpedida")
                    Try
                    Catch ex As Exception

                    End Try

                    Try
                    Catch ex As Exception

                    End Try

                End If

                rstLinhas.Close()
            Catch ex As Exception
                message = "Código não válido." & vbCrLf & "Nenhum artigo encontrado para a expedição com o SSCC: " & v_SSCC
            Finally
                sqlConn.Close()
                rstLinhas = Nothing
                sqlComm = Nothing
                sqlConn = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Save sequence for a line: validate, test by document, SSCC and received SSCC, then
        ''' insert or update, then reload with the same key. conn and trans let the caller keep all
        ''' steps in one transaction.
        ''' </summary>
        Public Function gravar(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing, Optional ByVal qtdRecebendo As Integer = 0) As Boolean
            gravar = False
            ' This local variable hides the method of the same name inside gravar, which is why
            ' the call below goes through Me.isNew.
            Dim isNew As Boolean?
            isNew = Nothing
            afected_rows = 0

            ' Validation failure returns False without database access, with the reason in
            ' message.
            If validate_save() = False Then
                Exit Function
            End If

            'verificar se modelo já existe
            isNew = Me.isNew(conn, trans, qtdRecebendo)
            ' A failed existence query makes isNew False, so that case goes to update.
            If (isNew) Then
                gravar = insert(conn, trans)
            Else
                gravar = update(conn, trans)
            End If

            ' Reloads using the key fields as they are now, including any SSCCRececionado just
            ' written.
            getdata(conn, trans)

        End Function

        ''' <summary>
        ''' Checks required text fields in this order and stops at the first failure: document
        ''' number, SSCC, origin warehouse, then shipment number. Destination fields and article
        ''' fields are not required.
        ''' </summary>
        Private Function validate_save() As Boolean

            If String.IsNullOrWhiteSpace(_NumDocumento) Then
                message = Mensagens.msg_save_error_num_documento
                Return False
            End If

            If String.IsNullOrWhiteSpace(_SSCC) Then
                message = Mensagens.msg_save_error_sscc
                Return False
            End If

            If String.IsNullOrWhiteSpace(_ArmazemOrigem) Then
                message = Mensagens.msg_save_error_arm_origem
                Return False
            End If

            If String.IsNullOrWhiteSpace(_NumeroExpedicao) Then
                message = Mensagens.msg_save_error_num_expedicao
                Return False
            End If

            ' The integer converts to text such as "0", so a zero quantity still passes this
            ' check.
            If String.IsNullOrWhiteSpace(_QtdExpedida) Then
                message = Mensagens.msg_save_error_qtd_expedida
                Return False
            End If

            ' Likewise a Double of 0 becomes "0" and passes.
            If String.IsNullOrWhiteSpace(_QtdRececionada) Then
                message = Mensagens.msg_save_error_qtd
                Return False
            End If

            Return True

        End Function

        ''' <summary>
        ''' True when no row matches all three of document number, SSCC and received SSCC. An object
        ''' with an empty received SSCC matches rows whose column holds an empty string, not NULL.
        ''' </summary>
        Private Function isNew(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing, Optional qtdRecebendo As Integer = 0) As Boolean
            isNew = True

            Dim sqlConn As New SqlConnection(conexao)
            Dim sqlComm As New SqlCommand

            sqlConn.Open()

            sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
            If Not trans Is Nothing Then sqlComm.Transaction = trans

            Try
                sqlComm.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Recessao_Confecao_Lin WHERE strNumDocumento = @NumDoc AND strSSCC = @SSCC AND strSSCCRececionado = @SSCCRececionado) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                sqlComm.Parameters.Add("@NumDoc", SqlDbType.VarChar).Value = _NumDocumento
                sqlComm.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = _SSCC
                sqlComm.Parameters.Add("@SSCCRececionado", SqlDbType.VarChar).Value = _SSCCRececionado

                isNew = CBool(sqlComm.ExecuteScalar())
            Catch ex As Exception
                isNew = False
            Finally
                sqlConn.Close()
                sqlComm = Nothing
                sqlConn = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Writes all fourteen listed columns, including received SSCC and player code.
        ''' strERP_Numero is not among them, so it is only set later by update.
        ''' </summary>
        Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean
            insert = True

            Dim sqlConn As New SqlConnection(conexao)
            Dim sqlComm As New SqlCommand

            sqlConn.Open()

            sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
            If Not trans Is Nothing Then sqlComm.Transaction = trans

            Try
                sqlComm.CommandText = "INSERT INTO Mov_Recessao_Confecao_Lin ([strNumDocumento], [strSSCC], [strArmazemOrigem], [strLocalizacaoDestino], " &
                                      "[strCodArmazemDestino], [strCodEstanteDestino], [strPosicaoDestino], [strCodArtigo], [strDescArtigo], " &
                                      "[strNumeroExpedicao], [fltQtdExpedida], [fltQtdRececionada], [strSSCCRececionado], [strCodJogador]) " &
                                      "VALUES (@NumDoc, @SSCC, @ArmazemOrigem, @LocalizacaoDestino, @CodArmazemDestino, @CodEstanteDestino, @PosicaoDestino, " &
                                      "@CodArtigo, @DescArtigo, @NumeroExpedicao, @QtdExpedida, @QtdRececionada, @SSCCRececionado, @CodJogador)"

                sqlComm.Parameters.Add("@NumDoc", SqlDbType.NVarChar).Value = _NumDocumento
                sqlComm.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = _SSCC
                sqlComm.Parameters.Add("@ArmazemOrigem", SqlDbType.NVarChar).Value = _ArmazemOrigem
                sqlComm.Parameters.Add("@LocalizacaoDestino", SqlDbType.NVarChar).Value = _LocalizacaoDestino
                sqlComm.Parameters.Add("@CodArmazemDestino", SqlDbType.NVarChar).Value = _CodArmazemDestino
                sqlComm.Parameters.Add("@CodEstanteDestino", SqlDbType.NVarChar).Value = _CodEstanteDestino
                sqlComm.Parameters.Add("@PosicaoDestino", SqlDbType.NVarChar).Value = _PosicaoDestino
                sqlComm.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                sqlComm.Parameters.Add("@DescArtigo", SqlDbType.NVarChar).Value = _DescArtigo
                sqlComm.Parameters.Add("@NumeroExpedicao", SqlDbType.NVarChar).Value = _NumeroExpedicao
                ' The Integer quantity is sent as a Float parameter to match the float column.
                sqlComm.Parameters.Add("@QtdExpedida", SqlDbType.Float).Value = _QtdExpedida
                sqlComm.Parameters.Add("@QtdRececionada", SqlDbType.Float).Value = _QtdRececionada
                sqlComm.Parameters.Add("@SSCCRececionado", SqlDbType.NVarChar).Value = _SSCCRececionado
                sqlComm.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador

                ' 1 on success. Error number 2627 below is paired with the duplicate-key message,
                ' as in the header insert.
                afected_rows = sqlComm.ExecuteNonQuery()

                insert = True
            Catch ex2 As SqlException
                If ex2.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex2.Message
                Else
                    message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex2.Message & vbCrLf & ex2.StackTrace
                End If
                insert = False

            Catch ex As Exception
                insert = False
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message

            Finally
                sqlConn.Close()
                sqlComm = Nothing
                sqlConn = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Marks a line as received. It matches on strSSCC with a still-empty strSSCCRececionado,
        ''' not on the three-part key used by isNew, and it does not filter on strNumDocumento.
        ''' </summary>
        Private Function update(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean
            update = True

            Dim sqlConn As New SqlConnection(conexao)
            Dim sqlComm As New SqlCommand

            sqlConn.Open()

            sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
            If Not trans Is Nothing Then sqlComm.Transaction = trans

            Try


                ' Document number, shipped quantity and player code are not in the SET list, so
                ' update never changes them.
                sqlComm.CommandText = "UPDATE [Mov_Recessao_Confecao_Lin] SET [strArmazemOrigem] = @ArmazemOrigem, " &
                                      "[strLocalizacaoDestino] = @LocalizacaoDestino, [strCodArmazemDestino] = @CodArmazemDestino, " &
                                      "[strCodEstanteDestino] = @CodEstanteDestino, [strPosicaoDestino] = @PosicaoDestino, " &
                                      "[strCodArtigo] = @CodArtigo, [strDescArtigo] = @DescArtigo, [strNumeroExpedicao] = @NumeroExpedicao, " &
                                      "[strERP_Numero] = @ERPNumero, [fltQtdRececionada] = @QtdRececionada, [strSSCCRececionado] = @SSCCRececionado " &
                                      "WHERE strSSCC = @SSCC and strSSCCRececionado = ''"

                sqlComm.Parameters.Add("@ERPNumero", SqlDbType.NVarChar).Value = _ERP_Numero
                sqlComm.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = _SSCC
                sqlComm.Parameters.Add("@ArmazemOrigem", SqlDbType.NVarChar).Value = _ArmazemOrigem
                sqlComm.Parameters.Add("@LocalizacaoDestino", SqlDbType.NVarChar).Value = _LocalizacaoDestino
                sqlComm.Parameters.Add("@CodArmazemDestino", SqlDbType.NVarChar).Value = _CodArmazemDestino
                sqlComm.Parameters.Add("@CodEstanteDestino", SqlDbType.NVarChar).Value = _CodEstanteDestino
                sqlComm.Parameters.Add("@PosicaoDestino", SqlDbType.NVarChar).Value = _PosicaoDestino
                sqlComm.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                sqlComm.Parameters.Add("@DescArtigo", SqlDbType.NVarChar).Value = _DescArtigo
                sqlComm.Parameters.Add("@NumeroExpedicao", SqlDbType.NVarChar).Value = _NumeroExpedicao
                sqlComm.Parameters.Add("@QtdRececionada", SqlDbType.Float).Value = _QtdRececionada
                sqlComm.Parameters.Add("@SSCCRececionado", SqlDbType.NVarChar).Value = _SSCCRececionado

                ' Can be 0 when no unreceived row has this SSCC, or more than 1 when several
                ' unreceived rows share it across documents; the method still returns True.
                afected_rows = sqlComm.ExecuteNonQuery()

                update = True
            Catch ex As Exception
                update = False
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message

            Finally
                sqlConn.Close()
                sqlComm = Nothing
                sqlConn = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Loads into this object the first row found for _NumDocumento, _SSCC and _SSCCRececionado.
        ''' There is no ORDER BY, so with several matching rows the row loaded is whichever one the
        ''' server returns first.
        ''' </summary>
        Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)
            Dim v_NumDoc As String = _NumDocumento
            Dim sqlConn As New SqlConnection(conexao)
            Dim sqlComm As New SqlCommand
            Dim rstLinhas As SqlDataReader
            Dim dt As New DataTable

            sqlConn.Open()

            sqlComm.Connection = If(conn Is Nothing, sqlConn, conn)
            If Not trans Is Nothing Then sqlComm.Transaction = trans

            Try
                sqlComm.CommandText = "SELECT [strNumDocumento],[strSSCC],[strArmazemOrigem],[strLocalizacaoDestino], [strCodArmazemDestino]," &
                                      "[strCodEstanteDestino],[strPosicaoDestino],[strCodArtigo],[strDescArtigo],[strNumeroExpedicao], [fltQtdExpedida]," &
                                      "[fltQtdRececionada], [strCodJogador] " &
                                      " FROM [dbo].[Mov_Recessao_Confecao_Lin] WHERE strNumDocumento = @NumDoc AND strSSCC = @SSCC AND strSSCCRececionado = @SSCCRececionado "
                sqlComm.Parameters.Add("@NumDoc", SqlDbType.VarChar).Value = v_NumDoc
                sqlComm.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = _SSCC
                sqlComm.Parameters.Add("@SSCCRececionado", SqlDbType.VarChar).Value = _SSCCRececionado
                rstLinhas = sqlComm.ExecuteReader()
                ' Read positions on the first matching row; HasRows then guards the field copies.
                rstLinhas.Read()

                If rstLinhas.HasRows Then
                    ' Each column is copied in its own Try, so a NULL in one leaves only that
                    ' field unchanged.
                    Try : _NumDocumento = rstLinhas("strNumDocumento") : Catch ex As Exception : End Try
                    Try : _SSCC = rstLinhas("strSSCC") : Catch ex As Exception : End Try
                    Try : _ArmazemOrigem = rstLinhas("strArmazemOrigem") : Catch ex As Exception : End Try
                    Try : _LocalizacaoDestino = rstLinhas("strLocalizacaoDestino") : Catch ex As Exception : End Try
                    Try : _CodArmazemDestino = rstLinhas("strCodArmazemDestino") : Catch ex As Exception : End Try
                    Try : _CodEstanteDestino = rstLinhas("strCodEstanteDestino") : Catch ex As Exception : End Try
                    Try : _PosicaoDestino = rstLinhas("strPosicaoDestino") : Catch ex As Exception : End Try
                    Try : _CodArtigo = rstLinhas("strCodArtigo") : Catch ex As Exception : End Try
                    Try : _DescArtigo = rstLinhas("strDescArtigo") : Catch ex As Exception : End Try
                    Try : _NumeroExpedicao = rstLinhas("strNumeroExpedicao") : Catch ex As Exception : End Try
                    Try : _QtdRececionada = rstLinhas("fltQtdRececionada") : Catch ex As Exception : End Try
                    ' Float-to-Integer conversion here also rounds half to even.
                    Try : _QtdExpedida = rstLinhas("fltQtdExpedida") : Catch ex As Exception : End Try
                    Try : _CodJogador = rstLinhas("strCodJogador") : Catch ex As Exception : End Try
                    Try
                    Catch ex As Exception

                    End Try

                    Try
                    Catch ex As Exception

                    End Try

                End If

                rstLinhas.Close()
            Catch ex As Exception
                ' Set only when the query itself fails; it shows the SSCC property, which still
                ' holds the value used in the search.
                message = "Código não válido." & vbCrLf & "Nenhum artigo encontrado para a expedição com o SSCC: " & SSCC
            Finally
                sqlConn.Close()
                rstLinhas = Nothing
                sqlComm = Nothing
                sqlConn = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Has no declared return type, so the DataTable comes back as Object. It lists every line
        ''' of a document with the col_ column names a grid can bind to.
        ''' </summary>
        Public Shared Function getViewOld(NumDocumento As String)
            Dim dt As New DataTable

            Dim sql As String = "SELECT strSSCC AS [col_sscc], strArmazemOrigem AS [col_armazem_origem], " &
                                 "strLocalizacaoDestino AS [col_localizacao], strCodArmazemDestino AS [col_cod_arm_destino]," &
                                 " strCodEstanteDestino AS [col_cod_estante], strPosicaoDestino AS [col_cod_posicao], strCodArtigo AS [col_cod_artigo], " &
                                 "strDescArtigo AS [col_desc_artigo], strNumeroExpedicao AS [col_num_exp], fltQtdExpedida AS [col_qtd], " &
                               "fltQtdRececionada AS [col_qtd_rececionada] " &
                               "FROM            Mov_Recessao_Confecao_Lin " &
                               "WHERE        (strNumDocumento = @NumDocumento)"

            Try
                ' The adapter is built from the connection string, so Fill opens and closes its
                ' own connection and cannot join a caller's transaction.
                Dim da As New SqlClient.SqlDataAdapter(sql, conexao)
                ' A Nothing argument is sent as an empty string.
                da.SelectCommand.Parameters.Add("@NumDocumento", SqlDbType.NVarChar).Value = If(NumDocumento, String.Empty)
                ' Invariant culture keeps the table's string comparison and sorting independent of
                ' the machine's regional settings.
                dt.Locale = Globalization.CultureInfo.InvariantCulture
                da.Fill(dt)
            Catch ex As SqlException
                ' Only SqlException is caught and shown in a message box, and the empty or partly
                ' filled table is still returned; other exceptions reach the caller.
                MsgBox(ex.Message)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Shorter version of getViewOld: it drops the shelf, position, description and shipment
        ''' number columns and exposes the shipped quantity as col_qtd_inicial.
        ''' </summary>
        Public Shared Function getViewNew(NumDocumento As String)
            Dim dt As New DataTable

            Dim sql As String = "SELECT strSSCC AS [col_sscc], strArmazemOrigem AS [col_armazem_origem], " &
                            "strLocalizacaoDestino AS [col_localizacao], strCodArmazemDestino AS [col_cod_arm_destino], " &
                            "strCodArtigo AS [col_cod_artigo], " &
                            "fltQtdExpedida AS [col_qtd_inicial], fltQtdRececionada AS [col_qtd_rececionada] " &
                            "FROM Mov_Recessao_Confecao_Lin " &
                            "WHERE (strNumDocumento = @NumDocumento)"

            Try
                Dim da As New SqlClient.SqlDataAdapter(sql, conexao)
                da.SelectCommand.Parameters.Add("@NumDocumento", SqlDbType.NVarChar).Value = If(NumDocumento, String.Empty)
                dt.Locale = Globalization.CultureInfo.InvariantCulture
                da.Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Reads one document's rows from View_Artigos_OF_Rececao_Confecao. Error handling is the
        ''' same as in getViewOld.
        ''' </summary>
        Public Shared Function getDocumento(idDocumento As String) As DataTable
            Dim dt As New DataTable

            ' col_check is bit 1 when QtdPendente is above 0: a pending 3 gives 1, and 0 or less
            ' gives 0. col_qtd_recebendo is the constant 0 on every row.
            Dim sql As String = "SELECT  (CASE WHEN QtdPendente > 0 THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END) AS [col_check], DescFamilia AS [col_desc_familia],  " &
                                "Tamanho AS [col_tamanho],NumOf AS [col_num_of], CodArtigo AS [col_cod_artigo], CodJogador AS [col_cod_jogador], NomeJogador AS [col_nome_jogador], " &
                               "NumJogador AS [col_num_jogador], CodFamilia AS [col_cod_familia], Qtd AS [col_qtd_inicial],QtdRececionada AS [col_qtd_rececionada], " &
                               "QtdPendente AS [col_qtd_pendente], SSCC AS [col_sscc], CodArmazemOrigem AS [col_armazem_origem], 0 AS [col_qtd_recebendo], " &
                               "[strNumDocumento] AS [col_id_documento], SSCCRececionado AS [col_sscc_rececionado],[QtdRececionadaSSCCRececionado] AS [col_qtd_sscc_rececionada]," &
                               " Localizacao AS [col_localizacao], strCodArmazemDestino AS [col_cod_arm_destino], strCodEstanteDestino AS [col_cod_estante], " &
                               "strPosicaoDestino AS [col_cod_posicao], NumeroExpedicao AS [col_num_exp] " &
                               "From View_Artigos_OF_Rececao_Confecao Where(strNumDocumento = @IdDocumento)"

            Try
                Dim da As New SqlClient.SqlDataAdapter(sql, conexao)
                da.SelectCommand.Parameters.Add("@IdDocumento", SqlDbType.NVarChar).Value = If(idDocumento, String.Empty)
                dt.Locale = Globalization.CultureInfo.InvariantCulture
                da.Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            Return dt
        End Function

#End Region


    End Class
    ''' <summary>
    ''' Texts used by the header's validate_save, insert and update; the nested linha class uses its
    ''' own structure of the same name.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo = "Código não válido."
        Public Const msg_invalid_descricao = "Descrição não válida."
        Public Const msg_invalid_descritivo = "Descritivo não válido."
        Public Const msg_invalid_codFamilia = "Código de familia não válido."
        Public Const msg_invalid_grelhaCor = "Grelha cor não é válida."
        Public Const msg_invalid_grelhaTam = "Grelha tamanho não é válida."
        Public Const msg_save_error = "Erro ao gravar ordem de produção."
        Public Const msg_save_error_num_vazio = "Receção encontra-se sem número."
        Public Const msg_save_error_artigos_vazio = "Ordem de Produção não tem artigos associados a produção."
        Public Const msg_save_error_numero_of = "Expedição não tem uma ordem de fabrico associada."
        Public Const msg_save_error_data = "Documento não tem uma data válida."
        Public Const msg_save_error_tipo_documento = "Documento não tem um tipo válido."
        Public Const msg_save_error_id_invalido = "Documento não tem um valor válido."
        Public Const msg_save_duplicated = "Erro ao gravar modelo. Chave duplicada."
        Public Const msg_delete_success = "Modelo eliminado com sucesso"
        Public Const msg_delete_error = "Erro ao eliminar modelo."
    End Structure
End Class

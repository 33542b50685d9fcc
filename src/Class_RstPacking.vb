' Reads and writes packing documents in SQL Server. Each Class_RstPacking instance holds one
' header row of Mov_Packing_Cab, and each nested Linha instance holds one row of Mov_Packing_Lin.
' For both, gravar runs validate_save, then isNew, then insert (or, for the header, update), then
' getdata to reload the fields from the stored row. The instance fields, message and afected_rows
' are the state these private steps share. Every data method takes an optional caller connection
' and transaction so it can run inside an outer transaction. The shared functions answer lookups
' that narrow step by step: client, then order, team, equipment and articles.
Imports System.Data.SqlClient
Imports System.Globalization
Imports BETRACEDLL.Class_RstGlobais

''' <summary>
''' One instance maps to one Mov_Packing_Cab row, keyed by intIdDocumento. The public properties are
''' plain pass-throughs, so any checking happens only in validate_save when gravar runs.
''' </summary>
Public Class Class_RstPacking

    ''' <summary>
    ''' Key value. isNew, update and getdata all select on intIdDocumento = _IdDocumento, and insert
    ''' writes it as that column.
    ''' </summary>
    Private _IdDocumento As Integer = 0
    Public Property IdDocumento() As Integer
        Get
            Return _IdDocumento
        End Get
        Set(ByVal Value As Integer)
            _IdDocumento = Value
        End Set
    End Property

    ''' <summary>
    ''' validate_save requires client code and name to be non-blank, and both report the same client
    ''' message.
    ''' </summary>
    Private _CodCliente As String = String.Empty
    Public Property CodCliente() As String
        Get
            Return _CodCliente
        End Get
        Set(ByVal Value As String)
            _CodCliente = Value
        End Set
    End Property

    Private _NomeCliente As String = String.Empty
    Public Property NomeCliente() As String
        Get
            Return _NomeCliente
        End Get
        Set(ByVal Value As String)
            _NomeCliente = Value
        End Set
    End Property

    ''' <summary>
    ''' Order number stored in strERPNumeroEncomenda. It is the same value the shared lookups filter
    ''' on as ERPNumeroEnc.
    ''' </summary>
    Private _ERPNumeroEncomenda As String = String.Empty
    Public Property ERPNumeroEncomenda() As String
        Get
            Return _ERPNumeroEncomenda
        End Get
        Set(ByVal Value As String)
            _ERPNumeroEncomenda = Value
        End Set
    End Property

    ''' <summary>
    ''' Team code and name. validate_save requires both, and getEquipas supplies the valid pairs for
    ''' a client and order.
    ''' </summary>
    Private _CodEquipa As String = String.Empty
    Public Property CodEquipa() As String
        Get
            Return _CodEquipa
        End Get
        Set(ByVal Value As String)
            _CodEquipa = Value
        End Set
    End Property

    Private _NomeEquipa As String = String.Empty
    Public Property NomeEquipa() As String
        Get
            Return _NomeEquipa
        End Get
        Set(ByVal Value As String)
            _NomeEquipa = Value
        End Set
    End Property

    ''' <summary>
    ''' Equipment code and name, both required by validate_save. getEquipamentos supplies the valid
    ''' pairs.
    ''' </summary>
    Private _CodEquipamento As String = String.Empty
    Public Property CodEquipamento() As String
        Get
            Return _CodEquipamento
        End Get
        Set(ByVal Value As String)
            _CodEquipamento = Value
        End Set
    End Property

    Private _NomeEquipamento As String = String.Empty
    Public Property NomeEquipamento() As String
        Get
            Return _NomeEquipamento
        End Get
        Set(ByVal Value As String)
            _NomeEquipamento = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled only by getdata. insert stores the server's GETDATE() rather than this property, so a
    ''' value set here is not written.
    ''' </summary>
    Private _DataRegisto As Date
    Public Property DataRegisto() As Date
        Get
            Return _DataRegisto
        End Get
        Set(ByVal Value As Date)
            _DataRegisto = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded from strUserRegisto by getdata. insert writes GlobalUtilizador instead of this
    ''' property.
    ''' </summary>
    Private _UserRegisto As String = String.Empty
    Public Property UserRegisto() As String
        Get
            Return _UserRegisto
        End Get
        Set(ByVal Value As String)
            _UserRegisto = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded by getdata from dtmDataAlteracao, which update sets with GETDATE(). If the stored
    ''' value cannot convert to Date, the inner Catch in getdata keeps the previous value.
    ''' </summary>
    Private _DataAlteracao As Date
    Public Property DataAlteracao() As Date
        Get
            Return _DataAlteracao
        End Get
        Set(ByVal Value As Date)
            _DataAlteracao = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded from strUserAlteracao. update writes GlobalUtilizador to that column, not this
    ''' property.
    ''' </summary>
    Private _UserAlteracao As String = String.Empty
    Public Property UserAlteracao() As String
        Get
            Return _UserAlteracao
        End Get
        Set(ByVal Value As String)
            _UserAlteracao = Value
        End Set
    End Property


    ''' <summary>
    ''' Message texts for the header. validate_save uses the msg_save_error_* entries. insert and
    ''' update build their own text, beginning with the same literal as msg_save_error or
    ''' msg_save_duplicated, and add the exception details.
    ''' </summary>
    Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_descritivo As String = "Descritivo não válido."
        Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
        Public Const msg_save_error_cod As String = "Está tentando guardar um documento sem id."
        Public Const msg_save_error_erp As String = "Está tentando guardar um documento sem encomenda."
        Public Const msg_save_error_cliente As String = "Está tentando guardar um documento sem cliente."
        Public Const msg_save_error_equipa As String = "Está tentando guardar um documento sem equipa."
        Public Const msg_save_error_equipamento As String = "Está tentando guardar um documento sem equipamento."
        Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
        Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar modelo."
    End Structure

    ''' <summary>
    ''' Text of the last failure. The constructor empties it, but gravar does not, so text from an
    ''' earlier failed call stays after a later successful one.
    ''' </summary>
    Private _message As String
    Property message() As String
        Get
            Return _message
        End Get
        Set(value As String)
            _message = value
        End Set
    End Property

    ''' <summary>
    ''' Row count reported by the last insert or update. gravar resets it to 0 first, so after a
    ''' validation failure it reads 0.
    ''' </summary>
    Private _afected_rows As Integer
    Property afected_rows() As Integer
        Get
            Return _afected_rows
        End Get
        Set(value As Integer)
            _afected_rows = value
        End Set
    End Property

    ''' <summary>
    ''' Starts with an empty message and zero affected rows, so a caller can read both before any
    ''' gravar.
    ''' </summary>
    Public Sub New()
        message = String.Empty
        afected_rows = 0
    End Sub

    ''' <summary>
    ''' Saves the header and returns True on success. If validation fails it returns False at once
    ''' with message set and touches nothing in the database. Otherwise it inserts when no row has
    ''' this id and updates when one does. conn and trans pass through to every step so the whole
    ''' save can join a caller's transaction.
    ''' </summary>
    Public Function gravar(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        Dim save As Boolean = False
        afected_rows = 0

        ' Validation failure returns before any query runs, so afected_rows stays 0 and getdata is
        ' not called.
        If Not validate_save() Then
            Return save
        End If

        ' isNew returns False when its query throws, so a failed existence check takes the update
        ' path.
        If isNew(conn, trans) Then
            save = insert(conn, trans)
        Else
            save = update(conn, trans)
        End If

        ' Reloads whether or not the save succeeded. If no row exists for the id, for example
        ' after a failed insert, getdata replaces message with its not-found text.
        getdata(conn, trans)
        Return save

    End Function

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first blank one, setting its message and
    ''' returning False. A blank client name therefore reports the client message, even when a later
    ''' field is also blank.
    ''' </summary>
    Private Function validate_save() As Boolean

        ' _IdDocumento is an Integer and is converted to text here (0 becomes "0"), so this check
        ' passes for every value, including 0.
        If String.IsNullOrWhiteSpace(_IdDocumento) Then
            message = Mensagens.msg_save_error_cod
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodCliente) Then
            message = Mensagens.msg_save_error_cliente
            Return False
        End If

        If String.IsNullOrWhiteSpace(_NomeCliente) Then
            message = Mensagens.msg_save_error_cliente
            Return False
        End If

        If String.IsNullOrWhiteSpace(_ERPNumeroEncomenda) Then
            message = Mensagens.msg_save_error_erp
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodEquipa) Then
            message = Mensagens.msg_save_error_equipa
            Return False
        End If

        If String.IsNullOrWhiteSpace(_NomeEquipa) Then
            message = Mensagens.msg_save_error_equipa
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodEquipamento) Then
            message = Mensagens.msg_save_error_equipamento
            Return False
        End If

        If String.IsNullOrWhiteSpace(_NomeEquipamento) Then
            message = Mensagens.msg_save_error_equipamento
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True when no Mov_Packing_Cab row has intIdDocumento equal to _IdDocumento. It
    ''' returns False when such a row exists or when the query throws. The private connection from
    ''' conexao is opened even when a caller connection is passed, and it is closed in Finally.
    ''' </summary>
    Private Function isNew(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        isNew = True

        Dim scn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        scn.Open()
        ' If(conn, scn) uses the caller's connection when one is given and the private one
        ' otherwise.
        cmd.Connection = If(conn, scn)

        ' The transaction is attached only when passed. A passed transaction has to belong to the
        ' connection picked above, or ExecuteScalar throws and isNew returns False.
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try

            ' EXISTS yields BIT 0 when the row is present and 1 when it is absent. The BIT comes
            ' back as a Boolean, which becomes the return value directly.
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Packing_Cab WHERE intIdDocumento = @Id) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            ' The integer is sent as VarChar text, so id 42 goes as '42' and SQL Server converts
            ' it for the comparison with the integer column.
            cmd.Parameters.Add("@Id", SqlDbType.VarChar).Value = _IdDocumento
            isNew = cmd.ExecuteScalar

        Catch ex As Exception
            isNew = False
        Finally
            ' Only the private connection is closed. A caller's conn and trans stay open for the
            ' steps that follow.
            scn.Close()
            cmd = Nothing
            scn = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Adds one Mov_Packing_Cab row from the fields. It returns True and sets afected_rows on
    ''' success. On failure it returns False with message set. The registration date comes from the
    ''' server clock and the user from GlobalUtilizador.
    ''' </summary>
    Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        insert = True
        Dim strSql As String
        Dim qtd_afetada As Integer
        Dim scn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        scn.Open()
        cmd.Connection = If(conn, scn)

        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try

            ' Only the registration audit columns are written. dtmDataAlteracao and
            ' strUserAlteracao are left out, so a new row carries whatever the table supplies for
            ' them.
            strSql = "INSERT INTO [dbo].[Mov_Packing_Cab] " & _
                    " ([intIdDocumento] " & _
                    " ,[strCodCliente] " & _
                    " ,[strNomeCliente] " & _
                    " ,[strERPNumeroEncomenda] " & _
                    " ,[strCodEquipa] " & _
                    " ,[strNomeEquipa] " & _
                    " ,[strCodEquipamento] " & _
                    " ,[strNomeEquipamento] " & _
                    " ,[strUserRegisto] " & _
                    " ,[dtmDataRegisto]) " & _
                    "VALUES (" & _
                    "@Id,@CodCli,@NomeCli,@ErpEnc,@CodEquipa,@NomeEquipa,@CodEquipamento, @NomeEquipamento, @User, GETDATE()) "

            cmd.CommandText = strSql

            ' Here the id is typed Int, matching intIdDocumento. isNew and getdata send the same
            ' value as text.
            cmd.Parameters.Add("@Id", SqlDbType.Int).Value = _IdDocumento
            cmd.Parameters.Add("@CodCli", SqlDbType.NVarChar).Value = _CodCliente
            cmd.Parameters.Add("@NomeCli", SqlDbType.NVarChar).Value = _NomeCliente
            cmd.Parameters.Add("@ErpEnc", SqlDbType.NVarChar).Value = _ERPNumeroEncomenda
            cmd.Parameters.Add("@CodEquipa", SqlDbType.NVarChar).Value = _CodEquipa
            cmd.Parameters.Add("@NomeEquipa", SqlDbType.NVarChar).Value = _NomeEquipa
            cmd.Parameters.Add("@CodEquipamento", SqlDbType.NVarChar).Value = _CodEquipamento
            cmd.Parameters.Add("@NomeEquipamento", SqlDbType.NVarChar).Value = _NomeEquipamento
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

            ' ExecuteNonQuery returns the number of rows written, which is 1 for this single-row
            ' insert.
            qtd_afetada = cmd.ExecuteNonQuery

            afected_rows = qtd_afetada
            insert = True

        Catch ex As SqlException
            ' SQL Server error 2627 is a primary key or unique constraint violation, so a second
            ' row with the same key gets the duplicate-key text. Other SQL errors also include the
            ' stack trace.
            If ex.Number = 2627 Then

                message = "Erro ao gravar modelo. Chave duplicada." & vbCrLf & "Error: " & ex.Message

            Else
                message = "Erro ao gravar ordem de produção." & vbCrLf & _
                    "ERROR: " & ex.Message & vbCrLf & _
                    ex.StackTrace
            End If
            insert = False
        Catch ex1 As Exception
            insert = False
            message = "Erro ao gravar ordem de produção." & vbCrLf & _
                "ERROR: " & ex1.Message
        Finally
            scn.Close()
            cmd = Nothing
            scn = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Overwrites every descriptive column of the row whose intIdDocumento matches. It stamps
    ''' dtmDataAlteracao with GETDATE() and strUserAlteracao with GlobalUtilizador. The registration
    ''' columns are left unchanged.
    ''' </summary>
    Private Function update(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        update = True
        Dim strSql As String
        Dim qtd_afetada As Integer
        Dim scn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        scn.Open()
        cmd.Connection = If(conn, scn)

        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try

            strSql = "UPDATE Mov_Packing_Cab SET " & _
                    "strCodCliente = @CodCli" & ", " & _
                    "strNomeCliente = @NomeCli" & "," & _
                    "[strERPNumeroEncomenda] = @ErpEnc" & ", " & _
                    "[strCodEquipa] = @CodEquipa" & ", " & _
                    "[strNomeEquipa] = @NomeEquipa" & ", " & _
                    "[strCodEquipamento] = @CodEquipamento" & ", " & _
                    "[strNomeEquipamento] = @NomeEquipamento" & ", " & _
                    "[dtmDataAlteracao] = GETDATE()" & ", " & _
                    "[strUserAlteracao] = @User" & " " & _
                    "WHERE intIdDocumento = @Id "

            cmd.CommandText = strSql
            ' The id is sent as NVarChar text, for example 42 as N'42', and SQL Server converts it
            ' for the integer comparison.
            cmd.Parameters.Add("@Id", SqlDbType.NVarChar).Value = _IdDocumento
            cmd.Parameters.Add("@CodCli", SqlDbType.NVarChar).Value = _CodCliente
            cmd.Parameters.Add("@NomeCli", SqlDbType.NVarChar).Value = _NomeCliente
            cmd.Parameters.Add("@ErpEnc", SqlDbType.NVarChar).Value = _ERPNumeroEncomenda
            cmd.Parameters.Add("@CodEquipa", SqlDbType.NVarChar).Value = _CodEquipa
            cmd.Parameters.Add("@NomeEquipa", SqlDbType.NVarChar).Value = _NomeEquipa
            cmd.Parameters.Add("@CodEquipamento", SqlDbType.NVarChar).Value = _CodEquipamento
            cmd.Parameters.Add("@NomeEquipamento", SqlDbType.NVarChar).Value = _NomeEquipamento
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

            ' When no row matches, ExecuteNonQuery returns 0 and the method still returns True. A
            ' 0 in afected_rows is the only sign of this.
            qtd_afetada = cmd.ExecuteNonQuery

            afected_rows = qtd_afetada
            update = True

        Catch ex As Exception
            update = False
            message = "Erro ao gravar ordem de produção." & vbCrLf & _
                "Error: " & ex.Message
        Finally
            scn.Close()
            cmd = Nothing
            scn = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Reloads every field from the Mov_Packing_Cab row for _IdDocumento. Any failure is caught and
    ''' only sets message. No exception reaches gravar.
    ''' </summary>
    Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)

        Dim dr As SqlDataReader
        Dim strSql As String
        Dim scn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand
        Dim dt As New DataTable

        ' Holds the id as text. The same text is used for the query parameter, for restoring
        ' _IdDocumento and for the not-found message.
        Dim aux_id As String = _IdDocumento

        scn.Open()
        cmd.Connection = If(conn, scn)

        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try

            strSql = "SELECT" & _
                    " [strCodCliente] " & _
                    ",[strNomeCliente] " & _
                    ",[strERPNumeroEncomenda] " & _
                    ",[strCodEquipa] " & _
                    ",[strNomeEquipa] " & _
                    ",[strCodEquipamento] " & _
                    ",[strNomeEquipamento] " & _
                    ",[strUserRegisto] " & _
                    ",[dtmDataRegisto] " & _
                    ",[strUserAlteracao] " & _
                    ",[dtmDataAlteracao] " & _
                    "From [dbo].[Mov_Packing_Cab] " & _
                    "Where intIdDocumento = @Id "

            cmd.CommandText = strSql
            cmd.Parameters.Add("@Id", SqlDbType.VarChar).Value = aux_id

            dr = cmd.ExecuteReader()
            ' The result of Read is not checked. When no row matches, the first column access
            ' below throws, and the outer Catch sets the not-found message.
            dr.Read()

            ' Converts the text back to Integer, so the id keeps its value, for example "42"
            ' becomes 42 again.
            _IdDocumento = aux_id
            ' A NULL in any of these string columns cannot convert to String and throws into the
            ' outer Catch. Fields later in this list then keep their earlier values.
            _CodCliente = dr("strCodCliente")
            _NomeCliente = dr("strNomeCliente")
            _ERPNumeroEncomenda = dr("strERPNumeroEncomenda")
            _CodEquipa = dr("strCodEquipa")
            _NomeEquipa = dr("strNomeEquipa")
            _CodEquipamento = dr("strCodEquipamento")
            _NomeEquipamento = dr("strNomeEquipamento")

            ' Inner Try so a registration date that cannot convert does not stop the load. The
            ' date is read before the user, so if the date fails the user is not read either.
            Try
                DataRegisto = dr("dtmDataRegisto")
                UserRegisto = dr("strUserRegisto")
            Catch ex_date As Exception
            End Try


            ' Same handling for the change columns. A row that update has never touched may not
            ' hold convertible values here, and the empty Catch then keeps the previous property
            ' values.
            Try
                DataAlteracao = dr("dtmDataAlteracao")
                UserAlteracao = dr("strUserAlteracao")
            Catch ex_date As Exception
            End Try

            dr.Close()


        Catch ex As Exception
            message = "Código não válido." & vbCrLf & _
                "Nenhuma Ordem de Fabrico encontrada com o código: " & aux_id
        Finally
            ' dr is still Nothing here when ExecuteReader itself threw, hence the check before
            ' Close.
            If dr IsNot Nothing Then dr.Close()
            scn.Close()
            dr = Nothing
            cmd = Nothing
            scn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Adds one entry to dict for each row of View_Packing_Imprimir with the given SSCC, mapping
    ''' strCodFamilia to strDescTamanho. Entries already in dict stay. All errors are swallowed.
    ''' </summary>
    Public Shared Sub getConteudoPack(ByRef dict As Dictionary(Of String, String), sscc As String)

        Dim dr As SqlDataReader
        Dim scn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try

            scn.Open()
            cmd.Connection = scn
            cmd.CommandText = "SELECT strCodFamilia, strDescTamanho FROM View_Packing_Imprimir WHERE [SSCC] = @SSCC"
            cmd.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = sscc
            dr = cmd.ExecuteReader()

            ' Dictionary.Add throws on a repeated family code. The Catch below ends the loop, so
            ' dict keeps only the entries added up to that row.
            While dr.Read()
                Dim strCodFamilia As String = dr("strCodFamilia")
                Dim strDescTamanho As String = dr("strDescTamanho")
                dict.Add(strCodFamilia, strDescTamanho)
            End While

        Catch ex As Exception
            ' The failure is discarded, and the caller sees only whatever entries were added
            ' before it.
            dr = Nothing
        Finally
            scn.Close()
            cmd = Nothing
            scn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns False for a null or blank sscc and prints nothing. Otherwise it calls
    ''' imprimeEtiquetaPacking on a new Obj_RstImpressao, shows FormRst9EtiquetaTELTELIN_Packs, and
    ''' waits one second before returning True. It reads no result from the printing call, so True
    ''' only means those calls returned without throwing.
    ''' </summary>
    Public Shared Async Function imprimirEtiqueta(ByVal sscc As String) As Task(Of Boolean)
        If (String.IsNullOrWhiteSpace(sscc)) Then Return False

        Dim impressoes As New Obj_RstImpressao

        impressoes.imprimeEtiquetaPacking(sscc)

        FormRst9EtiquetaTELTELIN_Packs.Show()
        Await Task.Delay(1000)

        Return True
    End Function

    ''' <summary>
    ''' Returns the highest intId in Mov_Packing_Cab plus one, for example 41 gives 42. With an
    ''' empty table ExecuteScalar returns Nothing, which converts to 0, so the result is 1. A query
    ''' error is swallowed and also yields 1. The number is only calculated here. No row is reserved
    ''' until gravar inserts one.
    ''' </summary>
    Public Shared Function getIdDoc() As Integer

        Dim cn As SqlConnection = New SqlConnection(conexao)
        Dim cmd As SqlCommand = New SqlCommand()

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT TOP 1 intId FROM Mov_Packing_Cab ORDER BY intId DESC"
            getIdDoc = cmd.ExecuteScalar()

        Catch ex As Exception
        Finally
            cn.Close()
        End Try

        Return getIdDoc + 1
    End Function

    ''' <summary>
    ''' Copies the client, order, team and equipment codes of the header with intIdDocumento = idDoc
    ''' into the four ByRef arguments. When no row matches or a query fails, the arguments keep the
    ''' values the caller passed in.
    ''' </summary>
    Public Shared Sub getCabDoc(ByRef strCodCliente As String, ByRef strERPNumeroEncomenda As String, ByRef strCodEquipa As String, ByRef strCodEquipamento As String, idDoc As Integer)

        Dim dr As SqlDataReader
        Dim scn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try

            scn.Open()
            cmd.Connection = scn
            cmd.CommandText = "SELECT [strCodCliente] ,[strERPNumeroEncomenda] ,[strCodEquipa] ,[strCodEquipamento] FROM [dbo].[Mov_Packing_Cab] WHERE intIdDocumento = @Id "
            ' idDoc is sent as VarChar text, and SQL Server converts it for the integer
            ' comparison.
            cmd.Parameters.Add("@Id", SqlDbType.VarChar).Value = idDoc
            dr = cmd.ExecuteReader()

            dr.Read()

            If dr.HasRows Then
                strCodCliente = dr("strCodCliente")
                strERPNumeroEncomenda = dr("strERPNumeroEncomenda")
                strCodEquipa = dr("strCodEquipa")
                strCodEquipamento = dr("strCodEquipamento")
            End If

        Catch ex As Exception
            dr = Nothing
        Finally
            scn.Close()
            cmd = Nothing
            scn = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Returns the distinct client code and name pairs from the view, aliased col_codigo and
    ''' col_nome. A SqlException is shown in a MsgBox and an empty table is returned. Other
    ''' exceptions reach the caller.
    ''' </summary>
    Public Shared Function getClientes() As DataTable

        Dim dt As New DataTable
        Dim strSql As String

        strSql = "SELECT DISTINCT " & _
                    "CodCliente AS [col_codigo], " & _
                    "NomeCliente AS [col_nome] " & _
                "From View_Packing_Clientes_Encomenda_Equipamento"

        Try

            Dim da As New SqlDataAdapter(strSql, conexao)
            ' The invariant locale makes the table's sorting and comparisons independent of the
            ' machine's culture settings.
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlException
            MsgBox(ex.Message)

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the distinct order numbers for one client as col_numero. A Nothing client is sent as
    ''' an empty string, so it matches only rows whose CodCliente is empty.
    ''' </summary>
    Public Shared Function getEncomendas(codCliente As String) As DataTable

        Dim dt As New DataTable
        Dim strSql As String

        strSql = "SELECT DISTINCT " & _
                    "ERPNumeroEnc AS [col_numero] " & _
                "FROM View_Packing_Clientes_Encomenda_Equipamento WHERE (CodCliente = @CodCliente)"

        Try

            Dim da As New SqlDataAdapter(strSql, conexao)
            da.SelectCommand.Parameters.Add("@CodCliente", SqlDbType.NVarChar).Value = If(codCliente, String.Empty)
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlException
            MsgBox(ex.Message)

        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns the distinct team code and name pairs for one client and order, aliased like
    ''' getClientes so the same binding can show them. Nothing arguments become empty strings.
    ''' </summary>
    Public Shared Function getEquipas(codCliente As String, strEncomenda As String) As DataTable

        Dim dt As New DataTable
        Dim strSql As String

        strSql = "SELECT DISTINCT " & _
                    "CodEquipa AS [col_codigo], " & _
                    "NomeEquipa AS [col_nome] " & _
                "FROM View_Packing_Clientes_Encomenda_Equipamento WHERE (CodCliente = @CodCliente AND ERPNumeroEnc = @Encomenda)"

        Try

            Dim da As New SqlDataAdapter(strSql, conexao)
            da.SelectCommand.Parameters.Add("@CodCliente", SqlDbType.NVarChar).Value = If(codCliente, String.Empty)
            da.SelectCommand.Parameters.Add("@Encomenda", SqlDbType.NVarChar).Value = If(strEncomenda, String.Empty)
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlException
            MsgBox(ex.Message)

        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns the distinct equipment code and name pairs for one client, order and team. This is
    ''' the last step before getArtigos.
    ''' </summary>
    Public Shared Function getEquipamentos(codCliente As String, strEncomenda As String, codEquipa As String) As DataTable

        Dim dt As New DataTable
        Dim strSql As String

        strSql = "SELECT DISTINCT " & _
                    "CodEquipamento AS [col_codigo], " & _
                    "NomeEquipamento AS [col_nome] " & _
                "FROM View_Packing_Clientes_Encomenda_Equipamento WHERE (CodCliente = @CodCliente AND ERPNumeroEnc = @Encomenda AND CodEquipa = @CodEquipa)"

        Try

            Dim da As New SqlDataAdapter(strSql, conexao)
            da.SelectCommand.Parameters.Add("@CodCliente", SqlDbType.NVarChar).Value = If(codCliente, String.Empty)
            da.SelectCommand.Parameters.Add("@Encomenda", SqlDbType.NVarChar).Value = If(strEncomenda, String.Empty)
            da.SelectCommand.Parameters.Add("@CodEquipa", SqlDbType.NVarChar).Value = If(codEquipa, String.Empty)
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlException
            MsgBox(ex.Message)

        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns the article rows for one client, order, team and equipment, ordered by CodJogador
    ''' and then intIdEquipamento. The view's filter columns are named strCodCliente, strERP_Numero,
    ''' strCodEquipa and strCodEquipamento.
    ''' </summary>
    Public Shared Function getArtigos(codCliente As String, strEncomenda As String, codEquipa As String, codEquipamento As String) As DataTable

        Dim dt As New DataTable
        Dim strSql As String

        ' The last four columns and the two quantity columns are constants (0 or an empty string).
        ' They give each row empty slots that the caller fills in while packing.
        strSql = "SELECT DISTINCT " & _
                    "CodJogador AS [col_cod_jogador], " & _
                    "NomeJogador AS [col_nome_jogador], " & _
                    "intIdEquipamento AS [col_id_equipamento], " & _
                    "CodFamilia AS [col_cod_familia], " & _
                    "DescricaoFamilia AS [col_desc_familia], " & _
                    "CodModelo AS [col_cod_modelo]," & _
                    "DescModelo AS [col_nome_modelo], " & _
                    "CodTamanho AS [col_cod_tamanho], " & _
                    "DescTamanho AS [col_desc_tamanho], " & _
                    "QtdRececionada AS [col_qtd_rececionada], " & _
                    "0 AS [col_qtd_utilizando], " & _
                    "0 AS [col_qtd_packs], " & _
                    "SSCC AS [col_sscc], " & _
                    "'' AS [col_localizacao], " & _
                    "'' AS [col_sscc_misto] " & _
                "FROM View_Packing_Artigos a WHERE (strCodCliente = @CodCliente AND strERP_Numero = @Encomenda AND strCodEquipa = @CodEquipa AND strCodEquipamento = @CodEquipamento)" & _
                "ORDER BY CodJogador,intIdEquipamento"

        Try

            Dim da As New SqlDataAdapter(strSql, conexao)
            da.SelectCommand.Parameters.Add("@CodCliente", SqlDbType.NVarChar).Value = If(codCliente, String.Empty)
            da.SelectCommand.Parameters.Add("@Encomenda", SqlDbType.NVarChar).Value = If(strEncomenda, String.Empty)
            da.SelectCommand.Parameters.Add("@CodEquipa", SqlDbType.NVarChar).Value = If(codEquipa, String.Empty)
            da.SelectCommand.Parameters.Add("@CodEquipamento", SqlDbType.NVarChar).Value = If(codEquipamento, String.Empty)
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlException
            MsgBox(ex.Message)

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the lines of one document from Mov_Packing_Lin with display aliases. A SqlException
    ''' is shown in a MsgBox and an empty table is returned.
    ''' </summary>
    Public Shared Function getLinhasDoc(idDoc As Integer) As DataTable

        Dim dt As New DataTable
        Dim strSql As String

        ' The id is written into the SQL text as a quoted string, so 42 produces
        ' WHERE(intIdDocumentoCab = '42').
        strSql = "SELECT " & _
                "strNomeJogador AS [col_nome_jogador], " & _
                "strDescFamilia AS [col_desc_familia], " & _
                "strNomeModelo AS [col_nome_modelo], " & _
                "strDescTamanho AS [col_desc_tamanho], " & _
                "strSSCCMisto AS [col_sscc_misto], " & _
                "intQtdSSCCMisto AS [col_qtd_packs], " & _
                "strSSCCOrigem AS [col_sscc_origem] " & _
                "FROM Mov_Packing_Lin " & _
                "WHERE(intIdDocumentoCab = '" & idDoc & "') "

        Try

            Dim da As New SqlDataAdapter(strSql, conexao)
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)

        Catch ex As SqlException
            MsgBox(ex.Message)

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' One Mov_Packing_Lin row, linking a source SSCC (SSCCOrigem) to a pack SSCC (SSCCMisto).
    ''' isNew and getdata identify a row only by that pair, and IdDocumentoCab is written to
    ''' intIdDocumentoCab, the column getLinhasDoc filters on.
    ''' </summary>
    Public Class Linha

        Private _CodJogador As String = String.Empty
        Public Property CodJogador() As String
            Get
                Return _CodJogador
            End Get
            Set(ByVal Value As String)
                _CodJogador = Value
            End Set
        End Property

        Private _NomeJogador As String = String.Empty
        Public Property NomeJogador() As String
            Get
                Return _NomeJogador
            End Get
            Set(ByVal Value As String)
                _NomeJogador = Value
            End Set
        End Property

        Private _CodFamilia As String = String.Empty
        Public Property CodFamilia() As String
            Get
                Return _CodFamilia
            End Get
            Set(ByVal Value As String)
                _CodFamilia = Value
            End Set
        End Property

        Private _DescFamilia As String = String.Empty
        Public Property DescFamilia() As String
            Get
                Return _DescFamilia
            End Get
            Set(ByVal Value As String)
                _DescFamilia = Value
            End Set
        End Property

        Private _CodModelo As String = String.Empty
        Public Property CodModelo() As String
            Get
                Return _CodModelo
            End Get
            Set(ByVal Value As String)
                _CodModelo = Value
            End Set
        End Property

        Private _NomeModelo As String = String.Empty
        Public Property NomeModelo() As String
            Get
                Return _NomeModelo
            End Get
            Set(ByVal Value As String)
                _NomeModelo = Value
            End Set
        End Property

        Private _CodTamanho As String = String.Empty
        Public Property CodTamanho() As String
            Get
                Return _CodTamanho
            End Get
            Set(ByVal Value As String)
                _CodTamanho = Value
            End Set
        End Property

        Private _DescTamanho As String = String.Empty
        Public Property DescTamanho() As String
            Get
                Return _DescTamanho
            End Get
            Set(ByVal Value As String)
                _DescTamanho = Value
            End Set
        End Property

        ''' <summary>
        ''' SSCCMisto and SSCCOrigem together select the row in isNew and getdata. Both must be
        ''' non-blank to save.
        ''' </summary>
        Private _SSCCMisto As String = String.Empty
        Public Property SSCCMisto() As String
            Get
                Return _SSCCMisto
            End Get
            Set(ByVal Value As String)
                _SSCCMisto = Value
            End Set
        End Property

        ''' <summary>
        ''' Written to intQtdSSCCMisto. validate_save rejects only 0, so negative values pass.
        ''' </summary>
        Private _QtdSSCCMisto As Integer = 0
        Public Property QtdSSCCMisto() As Integer
            Get
                Return _QtdSSCCMisto
            End Get
            Set(ByVal Value As Integer)
                _QtdSSCCMisto = Value
            End Set
        End Property

        Private _SSCCOrigem As String = String.Empty
        Public Property SSCCOrigem() As String
            Get
                Return _SSCCOrigem
            End Get
            Set(ByVal Value As String)
                _SSCCOrigem = Value
            End Set
        End Property

        ''' <summary>
        ''' Header id written to intIdDocumentoCab. The blank check in validate_save passes for
        ''' every integer, including 0.
        ''' </summary>
        Private _IdDocumentoCab As Integer = 0
        Public Property IdDocumentoCab() As Integer
            Get
                Return _IdDocumentoCab
            End Get
            Set(ByVal Value As Integer)
                _IdDocumentoCab = Value
            End Set
        End Property

        ''' <summary>
        ''' Written to the fltQtdSSCCOrigemAplicada column. getdata reads the value back into this
        ''' Integer with VB rounding, so a stored 2.5 comes back as 2 and 3.5 as 4.
        ''' </summary>
        Private _QtdSSCCOrigemAplicada As Integer = 0
        Public Property QtdSSCCOrigemAplicada() As Integer
            Get
                Return _QtdSSCCOrigemAplicada
            End Get
            Set(ByVal Value As Integer)
                _QtdSSCCOrigemAplicada = Value
            End Set
        End Property


        ''' <summary>
        ''' Message texts for lines. validate_save uses the msg_save_error_* entries. insert builds
        ''' its own text, beginning with the same literal as msg_save_error or msg_save_duplicated.
        ''' </summary>
        Structure Mensagens
            Public Const msg_invalid_codigo As String = "Código não válido."
            Public Const msg_invalid_descricao As String = "Descrição não válida."
            Public Const msg_invalid_descritivo As String = "Descritivo não válido."
            Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
            Public Const msg_save_error_cod As String = "Está tentando guardar um documento sem id."
            Public Const msg_save_error_jogador As String = "Está tentando guardar um documento sem Jogador associado."
            Public Const msg_save_error_familia As String = "Está tentando guardar um documento sem família associada."
            Public Const msg_save_error_modelo As String = "Está tentando guardar um documento sem modelo associado."
            Public Const msg_save_error_ssccMisto As String = "Sscc pack em falta."
            Public Const msg_save_error_qtd_misto As String = "Quantidade para SSCC = 0."
            Public Const msg_save_error_ssccOrigem As String = "Sscc origem em falta."
            Public Const msg_save_error_tamanho As String = "Está tentando guardar um documento sem tamanho associado."
            Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
            Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar modelo."
        End Structure

        ''' <summary>
        ''' Text of the last failure of this line. gravar does not clear it.
        ''' </summary>
        Private _message As String
        Property message() As String
            Get
                Return _message
            End Get
            Set(value As String)
                _message = value
            End Set
        End Property

        ''' <summary>
        ''' Rows reported by the last insert, reset to 0 at the start of gravar.
        ''' </summary>
        Private _afected_rows As Integer
        Property afected_rows() As Integer
            Get
                Return _afected_rows
            End Get
            Set(value As Integer)
                _afected_rows = value
            End Set
        End Property

        Public Sub New()
            message = String.Empty
            afected_rows = 0
        End Sub

        ''' <summary>
        ''' Inserts the line only when its SSCCOrigem and SSCCMisto pair is not stored yet. For a
        ''' pair that already exists it returns True without writing anything, then getdata reloads
        ''' the stored row over the in-memory values. Changes made to an existing line are therefore
        ''' discarded rather than saved.
        ''' </summary>
        Public Function gravar(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            Dim save As Boolean = False
            afected_rows = 0

            If Not validate_save() Then
                Return save
            End If

            ' isNew also returns False when its query throws, and that case takes the same
            ' no-write branch.
            If isNew(conn, trans) Then
                save = insert(conn, trans)
            Else
                save = True
            End If

            ' Reload runs after both branches. If the pair is not stored, getdata sets message to
            ' its not-found text.
            getdata(conn, trans)
            Return save

        End Function

        ''' <summary>
        ''' Checks the fields in a fixed order and returns False at the first failure, with the
        ''' message for that field.
        ''' </summary>
        Private Function validate_save() As Boolean

            If String.IsNullOrWhiteSpace(_CodJogador) Then
                message = Mensagens.msg_save_error_jogador
                Return False
            End If

            If String.IsNullOrWhiteSpace(_NomeJogador) Then
                message = Mensagens.msg_save_error_jogador
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodFamilia) Then
                message = Mensagens.msg_save_error_familia
                Return False
            End If

            If String.IsNullOrWhiteSpace(_DescFamilia) Then
                message = Mensagens.msg_save_error_familia
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodModelo) Then
                message = Mensagens.msg_save_error_modelo
                Return False
            End If

            If String.IsNullOrWhiteSpace(_NomeModelo) Then
                message = Mensagens.msg_save_error_modelo
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodTamanho) Then
                message = Mensagens.msg_save_error_tamanho
                Return False
            End If
            If String.IsNullOrWhiteSpace(_DescTamanho) Then
                message = Mensagens.msg_save_error_tamanho
                Return False
            End If

            If String.IsNullOrWhiteSpace(_SSCCMisto) Then
                message = Mensagens.msg_save_error_ssccMisto
                Return False
            End If

            ' Only exactly 0 is rejected. For example, -3 passes.
            If _QtdSSCCMisto = 0 Then
                message = Mensagens.msg_save_error_qtd_misto
                Return False
            End If

            If String.IsNullOrWhiteSpace(_SSCCOrigem) Then
                message = Mensagens.msg_save_error_ssccOrigem
                Return False
            End If

            ' _IdDocumentoCab is an Integer converted to text here, so this check passes for every
            ' value, including 0.
            If String.IsNullOrWhiteSpace(_IdDocumentoCab) Then
                message = Mensagens.msg_save_error_cod
                Return False
            End If

            Return True

        End Function

        ''' <summary>
        ''' Returns True when no Mov_Packing_Lin row has this SSCCOrigem and SSCCMisto pair. It
        ''' returns False when one does or when the query throws. The private connection is opened
        ''' regardless of conn and closed in Finally.
        ''' </summary>
        Private Function isNew(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            isNew = True

            Dim scn As New SqlConnection(conexao)
            Dim cmd As New SqlCommand

            scn.Open()
            cmd.Connection = If(conn, scn)

            If trans IsNot Nothing Then
                cmd.Transaction = trans
            End If

            Try

                ' EXISTS yields BIT 0 when the pair is present and 1 when it is absent, which maps
                ' directly to the Boolean result.
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Packing_Lin WHERE strSSCCOrigem = @SSCCOrigem AND strSSCCMisto = @SSCCMisto) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

                cmd.Parameters.Add("@SSCCOrigem", SqlDbType.VarChar).Value = _SSCCOrigem
                cmd.Parameters.Add("@SSCCMisto", SqlDbType.VarChar).Value = _SSCCMisto

                isNew = cmd.ExecuteScalar

            Catch ex As Exception
                isNew = False
            Finally
                scn.Close()
                cmd = Nothing
                scn = Nothing
            End Try

        End Function


        ''' <summary>
        ''' Adds one Mov_Packing_Lin row from the fields. It returns True and sets afected_rows on
        ''' success, and returns False with message set on failure.
        ''' </summary>
        Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            insert = True
            Dim strSql As String
            Dim qtd_afetada As Integer
            Dim scn As New SqlConnection(conexao)
            Dim cmd As New SqlCommand

            scn.Open()
            cmd.Connection = If(conn, scn)

            If trans IsNot Nothing Then
                cmd.Transaction = trans
            End If

            Try

                strSql = "INSERT INTO [dbo].[Mov_Packing_Lin] " & _
                        "([strCodJogador] " & _
                        ",[strNomeJogador] " & _
                        ",[strCodFamilia] " & _
                        ",[strDescFamilia] " & _
                        ",[strCodModelo] " & _
                        ",[strNomeModelo] " & _
                        ",[strCodTamanho] " & _
                        ",[strDescTamanho] " & _
                        ",[strSSCCMisto] " & _
                        ",[intQtdSSCCMisto] " & _
                        ",[strSSCCOrigem] " & _
                        ",[intIdDocumentoCab] " & _
                        ",[fltQtdSSCCOrigemAplicada]" & _
                        ") VALUES (" & _
                        "@CodJog,@NomeJog,@CodFam,@DescFam,@CodModelo,@NomeModelo,@CodTam, @DescTam, @SSCCMisto, @QtdGerada, @SSCCOrigem, @IdCab, @QtdAplicadaOrigem" & _
                        ") "

                cmd.CommandText = strSql

                cmd.Parameters.Add("@CodJog", SqlDbType.NVarChar).Value = _CodJogador
                cmd.Parameters.Add("@NomeJog", SqlDbType.NVarChar).Value = _NomeJogador
                cmd.Parameters.Add("@CodFam", SqlDbType.NVarChar).Value = _CodFamilia
                cmd.Parameters.Add("@DescFam", SqlDbType.NVarChar).Value = _DescFamilia
                cmd.Parameters.Add("@CodModelo", SqlDbType.NVarChar).Value = _CodModelo
                cmd.Parameters.Add("@NomeModelo", SqlDbType.NVarChar).Value = _NomeModelo
                cmd.Parameters.Add("@CodTam", SqlDbType.NVarChar).Value = _CodTamanho
                cmd.Parameters.Add("@DescTam", SqlDbType.NVarChar).Value = _DescTamanho
                cmd.Parameters.Add("@SSCCMisto", SqlDbType.NVarChar).Value = _SSCCMisto
                ' The two quantities and the header id are Integers sent as NVarChar text, for
                ' example 5 as N'5', and SQL Server converts them to the column types.
                cmd.Parameters.Add("@QtdGerada", SqlDbType.NVarChar).Value = _QtdSSCCMisto
                cmd.Parameters.Add("@SSCCOrigem", SqlDbType.NVarChar).Value = _SSCCOrigem
                cmd.Parameters.Add("@IdCab", SqlDbType.NVarChar).Value = _IdDocumentoCab
                cmd.Parameters.Add("@QtdAplicadaOrigem", SqlDbType.NVarChar).Value = _QtdSSCCOrigemAplicada

                qtd_afetada = cmd.ExecuteNonQuery

                afected_rows = qtd_afetada
                insert = True

            Catch ex As SqlException
                ' Error 2627, a primary key or unique constraint violation, gets the duplicate-key
                ' text. Any other SQL error also includes the stack trace.
                If ex.Number = 2627 Then

                    message = "Erro ao gravar modelo. Chave duplicada." & vbCrLf & "Error: " & ex.Message

                Else
                    message = "Erro ao gravar ordem de produção." & vbCrLf & _
                        "ERROR: " & ex.Message & vbCrLf & _
                        ex.StackTrace
                End If
                insert = False
            Catch ex1 As Exception
                insert = False
                message = "Erro ao gravar ordem de produção." & vbCrLf & _
                    "ERROR: " & ex1.Message
            Finally
                scn.Close()
                cmd = Nothing
                scn = Nothing
            End Try

        End Function


        ''' <summary>
        ''' Reloads the line by its SSCCMisto and SSCCOrigem pair. Any failure is caught and only sets message.
        ''' </summary>
        Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)

            Dim dr As SqlDataReader
            Dim strSql As String
            Dim scn As New SqlConnection(conexao)
            Dim cmd As New SqlCommand
            Dim dt As New DataTable

            ' The pack SSCC is kept as text for the query parameter and for the not-found message.
            Dim aux_id As String = _SSCCMisto

            scn.Open()
            cmd.Connection = If(conn, scn)

            If trans IsNot Nothing Then
                cmd.Transaction = trans
            End If

            Try

                strSql = "SELECT" & _
                        " [strCodJogador] " & _
                        ",[strNomeJogador] " & _
                        ",[strCodFamilia] " & _
                        ",[strDescFamilia] " & _
                        ",[strCodModelo] " & _
                        ",[strNomeModelo] " & _
                        ",[strCodTamanho] " & _
                        ",[strDescTamanho] " & _
                        ",[strSSCCMisto] " & _
                        ",[intQtdSSCCMisto] " & _
                        ",[strSSCCOrigem] " & _
                        ",[intIdDocumentoCab] " & _
                        ",[fltQtdSSCCOrigemAplicada] " & _
                        "From [dbo].[Mov_Packing_Lin] " & _
                        "Where strSSCCMisto = @SSCCMisto AND strSSCCOrigem = @SSCCOrigem "

                cmd.CommandText = strSql

                cmd.Parameters.Add("@SSCCMisto", SqlDbType.VarChar).Value = aux_id
                cmd.Parameters.Add("@SSCCOrigem", SqlDbType.VarChar).Value = _SSCCOrigem

                dr = cmd.ExecuteReader()
                ' The result of Read is not checked. With no matching row, the first column access
                ' throws into the Catch below.
                dr.Read()

                _CodJogador = dr("strCodJogador")
                _NomeJogador = dr("strNomeJogador")
                _CodFamilia = dr("strCodFamilia")
                _DescFamilia = dr("strDescFamilia")
                _CodModelo = dr("strCodModelo")
                _NomeModelo = dr("strNomeModelo")
                _CodTamanho = dr("strCodTamanho")
                _DescTamanho = dr("strDescTamanho")
                ' Both pair values are reassigned from the row they were just used to find, so
                ' they come back unchanged.
                _SSCCMisto = dr("strSSCCMisto")
                _QtdSSCCMisto = dr("intQtdSSCCMisto")
                _SSCCOrigem = dr("strSSCCOrigem")
                _IdDocumentoCab = dr("intIdDocumentoCab")
                ' The float column converts to Integer with VB rounding, so 2.5 becomes 2 and 2.6
                ' becomes 3.
                _QtdSSCCOrigemAplicada = dr("fltQtdSSCCOrigemAplicada")

                dr.Close()

            Catch ex As Exception
                message = "Código não válido." & vbCrLf & _
                    "Nenhuma Ordem de Fabrico encontrada com o código: " & aux_id
            Finally
                ' dr is still Nothing when ExecuteReader threw, hence the check before Close.
                If dr IsNot Nothing Then dr.Close()
                scn.Close()
                dr = Nothing
                cmd = Nothing
                scn = Nothing
            End Try

        End Sub

    End Class


End Class

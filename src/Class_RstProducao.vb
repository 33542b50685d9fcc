' Reads and writes per-section production records for a production order (OF) in SQL Server.
' Class_RstProducao tracks one Mov_Producao_Seccao row per OF, article, section and strCodJogador
' value. Its nested interupcao class opens and closes stoppages in Tbl_Seccao_Interrupcoes, and
' its nested Quebra class records breakage rows in Tbl_Seccao_Quebras. The three classes follow
' the same cycle: gravar validates the fields, isNew asks whether a matching row exists, an insert
' or update runs, and on success getdata reloads the fields from the stored row. Each database
' call opens its own connection from Class_RstGlobais.conexao, stamps
' Class_RstGlobais.GlobalUtilizador as the user, and reports failures through the message property
' instead of throwing. Shared functions return grid DataTables, look up roll ids and first or last
' dates, and show a label form.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Threading.Tasks
Imports BETRACEDLL

''' <summary>
''' An instance holds one Mov_Producao_Seccao row, keyed by strNumOf, strCodArtigo, strCodSeccao and
''' strCodJogador together. The caller fills it, gravar saves it and getdata refreshes it. The
''' Shared members need no instance and share no state with it.
''' </summary>
Public Class Class_RstProducao

#Region "Fields"
    ''' <summary>
    ''' _NumOf, _CodArtigo, _CodSeccao and _CodJogador form the key used by isNew,
    ''' updateProducaoSeccao and getdata. validate_save requires _NumOf, _CodSeccao and _CodJogador
    ''' to be non-blank but accepts an empty _CodArtigo, which is then sent as an empty string.
    ''' </summary>
    Private _NumOf As String = String.Empty
    Private _CodArtigo As String = String.Empty
    ''' <summary>
    ''' _QtdRequisitada is written only by insert, into fltQtd, and no update changes it. getdata
    ''' reloads it as text converted from the float column.
    ''' </summary>
    Private _QtdRequisitada As String = String.Empty
    Private _CodSeccao As String = String.Empty
    ''' <summary>
    ''' _Completo is written only by updateProducaoSeccao, as is _QtdProduzida, into bitCompleto and
    ''' fltQtdProduzida. insert leaves both out, so the first gravar for a key creates the row and a
    ''' later gravar records the progress.
    ''' </summary>
    Private _Completo As Boolean = False
    Private _QtdProduzida As String = String.Empty
    Private _CodJogador As String = String.Empty
    ''' <summary>
    ''' The four audit fields are never sent to the database. The server sets the dates with
    ''' GETDATE() and the users from Class_RstGlobais.GlobalUtilizador, and these fields receive
    ''' those values only through getdata.
    ''' </summary>
    Private _DataRegisto As Date
    Private _UserRegisto As String = String.Empty
    Private _DataAlteracao As Date
    Private _UserAlteracao As String = String.Empty
#End Region
#Region "Properties"
    ''' <summary>
    ''' Every property is a plain pass-through with no checks, so blank or malformed values are only
    ''' caught when gravar runs validate_save or when the database rejects them.
    ''' </summary>
    Public Property NumOf() As String
        Get
            Return _NumOf
        End Get
        Set(ByVal value As String)
            _NumOf = value
        End Set
    End Property

    Public Property CodArtigo() As String
        Get
            Return _CodArtigo
        End Get
        Set(ByVal value As String)
            _CodArtigo = value
        End Set
    End Property

    Public Property QtdRequisitada() As String
        Get
            Return _QtdRequisitada
        End Get
        Set(ByVal value As String)
            _QtdRequisitada = value
        End Set
    End Property

    Public Property CodSeccao() As String
        Get
            Return _CodSeccao
        End Get
        Set(ByVal value As String)
            _CodSeccao = value
        End Set
    End Property

    Public Property Completo() As Boolean
        Get
            Return _Completo
        End Get
        Set(ByVal value As Boolean)
            _Completo = value
        End Set
    End Property

    Public Property QtdProduzida() As String
        Get
            Return _QtdProduzida
        End Get
        Set(ByVal value As String)
            _QtdProduzida = value
        End Set
    End Property

    Public Property CodJogador() As String
        Get
            Return _CodJogador
        End Get
        Set(ByVal value As String)
            _CodJogador = value
        End Set
    End Property

    Public Property DataRegisto() As Date
        Get
            Return _DataRegisto
        End Get
        Set(ByVal value As Date)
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

    Public Property DataAlteracao() As Date
        Get
            Return _DataAlteracao
        End Get
        Set(ByVal value As Date)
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

#End Region
#Region "Methods"
    ''' <summary>
    ''' message holds the text of the last validation or database failure, and gravar never clears
    ''' it, so it is meaningful only after gravar returns False. A failed reload in getdata can also
    ''' set it while gravar still returns True. afected_rows is the row count of the last insert or
    ''' update.
    ''' </summary>
    Public Property message() As String
    Public Property afected_rows() As Integer

    ''' <summary>
    ''' Only the two status properties are initialised here; the record fields already start from
    ''' their declared defaults.
    ''' </summary>
    Sub New()
        message = String.Empty
        afected_rows = 0
    End Sub
#End Region

    ''' <summary>
    ''' Returns, through the ByRef idRolo, the intIdRolo of the most recently registered
    ''' Mov_Producao_Rolos row for the OF, and True when that id is non-zero. idRolo is reset to 0
    ''' first, so any failure before the assignment leaves it at 0. When no row matches,
    ''' ExecuteScalar gives Nothing, which converts to 0, and the result is False.
    ''' </summary>
    Public Shared Function getIdRolo(ByRef idRolo As Integer, ByVal numOf As String) As Boolean
        Dim result As Boolean = False
        idRolo = 0

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' TOP 1 with ORDER BY dtmDataRegisto DESC picks the latest roll. For example, rolls 7
            ' and 9 registered in that order give 9.
            cmd.CommandText = "SELECT TOP 1 intIdRolo FROM [Mov_Producao_Rolos] WHERE [strNumOf] = @NumOf ORDER BY dtmDataRegisto DESC"
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = numOf

            idRolo = cmd.ExecuteScalar()
            ' A roll stored with id 0 cannot be told apart from no row; both return False.
            If idRolo <> 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' A NULL intIdRolo cannot convert to Integer, so it ends here as well and returns
            ' False with idRolo still 0.
            Return False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Finds a roll of the OF whose fltQtdAProduzir equals qtdUltimoRolo and returns its id the
    ''' same way as getIdRolo. The query has no ORDER BY, so when several rolls share that quantity,
    ''' the query does not fix which one TOP 1 returns.
    ''' </summary>
    Public Shared Function getIdRoloRecuperacao(ByRef idRolo As Integer, ByVal numOf As String, qtdUltimoRolo As Integer) As Boolean
        Dim result As Boolean = False
        idRolo = 0

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT TOP 1 intIdRolo FROM [Mov_Producao_Rolos] WHERE [strNumOf] = @NumOf AND fltQtdAProduzir = @QtdUltimoRolo"
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = numOf
            ' The quantity is bound as Int, so it can only equal whole values of fltQtdAProduzir.
            ' For example, 50 matches a stored 50.0 but never 50.5.
            cmd.Parameters.Add("@QtdUltimoRolo", SqlDbType.Int).Value = qtdUltimoRolo

            idRolo = cmd.ExecuteScalar()
            If idRolo <> 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Saves the current fields: after validate_save passes, isNew chooses between insert and
    ''' updateProducaoSeccao. With apenasLinhasExistentes True, a key with no row is skipped and
    ''' gravar returns False with no new message, an existing row is still updated, and getdata
    ''' never runs. afected_rows is reset to 0 first so that a skipped or failed save never reports
    ''' an earlier call's count.
    ''' </summary>
    Public Function gravar(Optional ByVal apenasLinhasExistentes As Boolean = False) As Boolean
        Dim result As Boolean = False
        afected_rows = 0

        If Not validate_save() Then
            Return result
        End If

        ' If the existence check itself fails, isNew reports False and the update path runs. An
        ' update that matches no row still returns True with afected_rows 0.
        Dim new_data = isNew()
        If new_data Then
            If Not apenasLinhasExistentes Then
                result = insert()
            End If
        Else
            result = updateProducaoSeccao()
        End If

        ' The reload runs only when the save succeeded, so a save error message is kept.
        If Not apenasLinhasExistentes AndAlso result Then
            getdata()
        End If
        Return result
    End Function

    ''' <summary>
    ''' Checks the three required key fields in a fixed order and stops at the first blank one, so
    ''' only one message is set. For example, with both _NumOf and _CodSeccao blank, the message is
    ''' msg_invalid_numOf. Mensagens here is the structure at the end of the outer class, not the
    ''' ones nested in interupcao or Quebra.
    ''' </summary>
    Private Function validate_save() As Boolean

        If String.IsNullOrWhiteSpace(_NumOf) Then
            message = Mensagens.msg_invalid_numOf
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodSeccao) Then
            message = Mensagens.msg_invalid_cod_seccao
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodJogador) Then
            message = Mensagens.msg_invalid_cod_jogador
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Asks SQL Server whether a Mov_Producao_Seccao row exists for all four key columns. The CASE
    ''' returns bit 0 when one exists and bit 1 when none does, so the scalar maps straight to True
    ''' for a new key. Any error, including a failed connection, sets False, which gravar treats as
    ''' an existing row.
    ''' </summary>
    Private Function isNew() As Boolean
        Dim result As Boolean = True

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Producao_Seccao WHERE [strCodSeccao] = @CodSeccao AND [strCodArtigo] = @CodArtigo AND [strNumOF] = @NumOF AND [strCodJogador] = @CodJogador) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

            cmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = _CodSeccao
            cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _CodArtigo
            cmd.Parameters.Add("@NumOF", SqlDbType.VarChar).Value = _NumOf
            cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _CodJogador

            result = cmd.ExecuteScalar()
        Catch ex As Exception
            result = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Inserts a Mov_Producao_Seccao row with the requested quantity in fltQtd and the server time
    ''' in dtmDataRegisto. When conn is given, the command runs on it, inside trans if one is
    ''' passed; gravar passes neither, so the connection opened here is used. ExecuteNonQuery
    ''' completing is what makes the result True.
    ''' </summary>
    Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim result As Boolean = True

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        ' The Open is outside the Try, so a connection failure propagates to the caller instead of
        ' setting message.
        cn.Open()
        cmd.Connection = If(conn, cn)
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "INSERT INTO Mov_Producao_Seccao (strNumOf, strCodArtigo, fltQtd, strCodSeccao, dtmDataRegisto, strUserRegisto, strCodJogador) VALUES (@NumOf, @CodArtigo, @Qtd, @CodSeccao, GETDATE(), @User, @CodJogador)"

            cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOf
            cmd.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
            ' _QtdRequisitada is bound as text, and SQL Server converts it into the float column
            ' when the insert runs. Text it cannot convert raises a SqlException other than 2627,
            ' which takes the generic error branch with the stack trace.
            cmd.Parameters.Add("@Qtd", SqlDbType.NVarChar).Value = _QtdRequisitada
            cmd.Parameters.Add("@CodSeccao", SqlDbType.NVarChar).Value = _CodSeccao
            cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

            afected_rows = cmd.ExecuteNonQuery()
            result = True
        Catch ex As SqlException
            ' 2627 is SQL Server's error number for a PRIMARY KEY or UNIQUE constraint violation,
            ' so an insert of a key the table already holds ends here when such a constraint
            ' exists.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex.Message
            Else
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message & vbCrLf & ex.StackTrace
            End If
            result = False
        Catch ex As Exception
            result = False
            message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Updates the progress of the row matched by the four key columns: fltQtdProduzida,
    ''' bitCompleto, the alteration date from GETDATE() and the current user. The conn, trans and
    ''' pre-Try Open behave as in insert. afected_rows reports how many rows matched, and 0 still
    ''' counts as success.
    ''' </summary>
    Private Function updateProducaoSeccao(Optional ByVal conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
        Dim result As Boolean = True

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        cn.Open()
        cmd.Connection = If(conn, cn)
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "UPDATE Mov_Producao_Seccao SET fltQtdProduzida = @QtdProduzida, bitCompleto = @Completo, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strCodArtigo = @CodArtigo AND strCodSeccao = @CodSeccao AND strNumOF = @NumOf AND strCodJogador = @CodJogador "
            ' _QtdProduzida is text but the parameter is typed Decimal, so the conversion happens
            ' when the command runs. A value that cannot be converted, such as the default empty
            ' string, fails there and ends in the catch with msg_save_error.
            cmd.Parameters.Add("@QtdProduzida", SqlDbType.Decimal).Value = _QtdProduzida
            cmd.Parameters.Add("@Completo", SqlDbType.Bit).Value = _Completo
            cmd.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
            cmd.Parameters.Add("@CodSeccao", SqlDbType.NVarChar).Value = _CodSeccao
            cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOf
            cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador
            afected_rows = cmd.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            result = False
            message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reloads every field from the row matched by the four key columns, so after gravar the object
    ''' holds server-set values such as dtmDataRegisto. CodArtigo and CodSeccao are copied to locals
    ''' first so the failure message names the codes that were searched, even though the fields are
    ''' overwritten while reading. If no row matches, Read returns False, the first column access
    ''' throws, and the catch sets message with every field unchanged.
    ''' </summary>
    Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)
        Dim CodArtigo As String = _CodArtigo
        Dim CodSeccao As String = _CodSeccao

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader
        Dim dt As New DataTable

        ' As in insert, the Open comes before the Try, so a connection failure here propagates out
        ' of gravar after the save itself succeeded.
        cn.Open()
        cmd.Connection = If(conn, cn)
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "SELECT strNumOF, strCodArtigo, fltQtd, strCodSeccao, fltQtdProduzida, bitCompleto, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, strCodJogador FROM Mov_Producao_Seccao WHERE strCodArtigo = @CodArtigo AND strCodSeccao = @CodSeccao AND strNumOf = @NumOF AND strCodJogador = @CodJogador"
            cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = CodArtigo
            cmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = CodSeccao
            cmd.Parameters.Add("@NumOF", SqlDbType.VarChar).Value = _NumOf
            cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _CodJogador

            dr = cmd.ExecuteReader
            dr.Read()

            ' Values convert implicitly to the field types: fltQtd and fltQtdProduzida become text
            ' in the current culture. A NULL in any of these seven columns throws and jumps to the
            ' outer catch, leaving the fields read before it updated and the rest unchanged.
            _NumOf = dr("strNumOF")
            _CodArtigo = dr("strCodArtigo")
            _QtdRequisitada = dr("fltQtd")
            _CodSeccao = dr("strCodSeccao")
            _CodJogador = dr("strCodJogador")
            _QtdProduzida = dr("fltQtdProduzida")
            _Completo = dr("bitCompleto")

            ' The audit columns are read in their own Try blocks because they can be NULL, for
            ' example dtmDataAlteracao before any update. A NULL leaves the previous field value.
            ' Because the date is assigned first, a NULL user after a valid date keeps the new
            ' date with the old user.
            Try
                _DataRegisto = dr("dtmDataRegisto")
                _UserRegisto = dr("strUserRegisto")
            Catch ex As Exception
                'DO NOTHING
            End Try

            Try
                _DataAlteracao = dr("dtmDataAlteracao")
                _UserAlteracao = dr("strUserAlteracao")
            Catch ex As Exception
                'DO NOTHING
            End Try

            dr.Close()

        Catch ex As Exception
            ' This text is set for any failure during the read, not only a missing row, and gravar
            ' still returns True in that case.
            message = "Código não válido." & vbCrLf & "Nenhum artigo com o código: " & CodArtigo & vbCrLf & "Para a secção:" & CodSeccao
        Finally
            cn.Close()
            dr = Nothing
            cmd = Nothing
            cn = Nothing
        End Try


    End Sub


    ''' <summary>
    ''' With inicioFim True, returns the earliest dtmDataRegisto of any section row for the OF; with
    ''' False, the latest dtmDataAlteracao. No row, or any error, gives the default DateTime,
    ''' because Nothing converts to DateTime.MinValue, and callers must test for that value instead
    ''' of a null.
    ''' </summary>
    Public Shared Function getDataInicioFim(ByVal numOf As String, ByVal inicioFim As Boolean) As DateTime

        ''true - inicio -- false - fim
        ''true - data registo -- false - data alteracao

        Dim result As DateTime

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn

            If inicioFim Then   'Primeira leitura de registo
                cmd.CommandText = "SELECT TOP 1 dtmDataRegisto FROM Mov_Producao_Seccao WHERE strNumOF = @numOF ORDER BY dtmDataRegisto ASC"
            Else    'Ultima leitura de registo
                ' SQL Server sorts NULLs last in descending order, so a NULL is returned only when
                ' no row of the OF has an alteration date. Converting that DBNull throws, and the
                ' catch yields DateTime.MinValue.
                cmd.CommandText = "SELECT TOP 1 dtmDataAlteracao FROM Mov_Producao_Seccao WHERE strNumOF = @numOF ORDER BY dtmDataAlteracao DESC"
            End If

            cmd.Parameters.Add("@numOF", SqlDbType.VarChar).Value = numOf

            result = cmd.ExecuteScalar()


        Catch ex As Exception
            result = Nothing
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return result
    End Function

#Region "Sub-Class"
    ''' <summary>
    ''' Represents a stoppage of a section for an OF in Tbl_Seccao_Interrupcoes. A row counts as
    ''' open while its dtmDataAlteracao is NULL. gravar inserts a stoppage when none is open for the
    ''' OF and section, and otherwise closes the open ones. Because insert leaves dtmDataAlteracao
    ''' out, successive calls alternate between opening and closing as long as that column starts
    ''' NULL.
    ''' </summary>
    Public Class interupcao
#Region "Fields"
        ''' <summary>
        ''' All six text fields must be non-blank before gravar touches the database; the dates and
        ''' users are only filled back by getdata.
        ''' </summary>
        Private _CodMotivo As String = String.Empty
        Private _DescMotivo As String = String.Empty
        Private _CodOf As String = String.Empty
        ''' <summary>
        ''' _HashOf is stored in strHashOF next to _CodOf, but it plays no part in isNew, update or
        ''' the getdata lookup.
        ''' </summary>
        Private _HashOf As String = String.Empty
        Private _CodSeccao As String = String.Empty
        Private _DescSeccao As String = String.Empty
        Private _DataRegisto As Date
        Private _UserRegisto As String = String.Empty
        Private _DataAlteracao As Date
        Private _UserAlteracao As String = String.Empty
#End Region
#Region "Properties"
        Public Property CodMotivo() As String
            Get
                Return _CodMotivo
            End Get
            Set(ByVal value As String)
                _CodMotivo = value
            End Set
        End Property

        Public Property DescMotivo() As String
            Get
                Return _DescMotivo
            End Get
            Set(ByVal value As String)
                _DescMotivo = value
            End Set
        End Property

        Public Property CodOf() As String
            Get
                Return _CodOf
            End Get
            Set(ByVal value As String)
                _CodOf = value
            End Set
        End Property

        Public Property HashOf() As String
            Get
                Return _HashOf
            End Get
            Set(ByVal value As String)
                _HashOf = value
            End Set
        End Property

        Public Property CodSeccao() As String
            Get
                Return _CodSeccao
            End Get
            Set(ByVal value As String)
                _CodSeccao = value
            End Set
        End Property

        Public Property DescSeccao() As String
            Get
                Return _DescSeccao
            End Get
            Set(ByVal value As String)
                _DescSeccao = value
            End Set
        End Property

        Public Property DataRegisto() As Date
            Get
                Return _DataRegisto
            End Get
            Set(ByVal value As Date)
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

        Public Property DataAlteracao() As Date
            Get
                Return _DataAlteracao
            End Get
            Set(ByVal value As Date)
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

#End Region
#Region "Methods"
        ''' <summary>
        ''' Same status pair as the outer class. message is set on a validation or database failure
        ''' and is not cleared by gravar. afected_rows is the count from the last insert or update,
        ''' and for update it can exceed 1 when several stoppages were open.
        ''' </summary>
        Public Property message() As String
        Public Property afected_rows() As Integer
        Sub New()
            message = String.Empty
            afected_rows = 0
        End Sub


        ''' <summary>
        ''' Validates the fields, then inserts a new open stoppage when isNew finds none open for
        ''' _CodOf and _CodSeccao, or else closes every open one. On success, getdata reloads the
        ''' newest row. Only _CodOf and _CodSeccao decide the branch, but validate_save still checks
        ''' every field, so a call meant to close a stoppage also needs the motive and description
        ''' fields filled.
        ''' </summary>
        Public Function gravar() As Boolean
            Dim result As Boolean = False
            afected_rows = 0

            If Not validate_save() Then
                Return result
            End If

            Dim new_data = isNew()
            If new_data Then
                result = insert()
            Else
                result = update()
            End If
            If result Then getdata()
            Return result
        End Function

        ''' <summary>
        ''' Checks the six text fields in order and stops at the first blank one. Every branch sets
        ''' the same msg_invalid_ticks text from interupcao.Mensagens, so the message does not
        ''' identify the blank field.
        ''' </summary>
        Private Function validate_save() As Boolean
            If String.IsNullOrWhiteSpace(_CodMotivo) Then
                message = Mensagens.msg_invalid_ticks
                Return False
            End If


            If String.IsNullOrWhiteSpace(_DescMotivo) Then
                message = Mensagens.msg_invalid_ticks
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodOf) Then
                message = Mensagens.msg_invalid_ticks
                Return False
            End If

            If String.IsNullOrWhiteSpace(_HashOf) Then
                message = Mensagens.msg_invalid_ticks
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodSeccao) Then
                message = Mensagens.msg_invalid_ticks
                Return False
            End If

            If String.IsNullOrWhiteSpace(_DescSeccao) Then
                message = Mensagens.msg_invalid_ticks
                Return False
            End If

            Return True
        End Function

        Private Function isNew() As Boolean
            Dim result As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Seccao_Interrupcoes WHERE strCodSeccao = @CodSeccao AND dtmDataAlteracao IS NULL AND strCodOf = @NumOf) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

                cmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = _CodSeccao
                cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = _CodOf

                result = cmd.ExecuteScalar()
            Catch ex As Exception
                result = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Adds a stoppage with the registration time from GETDATE() and the current user, and
        ''' leaves the alteration columns out. Unlike the outer insert, the Open is inside the Try,
        ''' so a connection failure is caught and reported through message. Error 2627 gets the
        ''' duplicate-key text.
        ''' </summary>
        Private Function insert() As Boolean
            Dim result As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "INSERT INTO Tbl_Seccao_Interrupcoes (strCodMotivo, strDescMotivo, strCodOf, strHashOF, strCodSeccao, strDescSeccao, dtmDataRegisto, strUserRegisto) VALUES (@CodMotivo, @DescMotivo, @CodOf, @HashOF, @CodSeccao, @DescSeccao, GETDATE(), @User)"

                cmd.Parameters.Add("@CodMotivo", SqlDbType.NVarChar).Value = _CodMotivo
                cmd.Parameters.Add("@DescMotivo", SqlDbType.NVarChar).Value = _DescMotivo
                cmd.Parameters.Add("@CodOf", SqlDbType.NVarChar).Value = _CodOf
                cmd.Parameters.Add("@HashOF", SqlDbType.NVarChar).Value = _HashOf
                cmd.Parameters.Add("@CodSeccao", SqlDbType.NVarChar).Value = _CodSeccao
                cmd.Parameters.Add("@DescSeccao", SqlDbType.NVarChar).Value = _DescSeccao
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

                afected_rows = cmd.ExecuteNonQuery()
                result = True
            Catch ex As SqlException
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex.Message
                Else
                    message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message & vbCrLf & ex.StackTrace
                End If
                result = False
            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Closes all open stoppages for the OF and section at once by stamping dtmDataAlteracao
        ''' and strUserAlteracao. The motive and description columns are not changed, so the values
        ''' on the object at closing time are not stored. With no open row, it returns True and
        ''' afected_rows 0.
        ''' </summary>
        Private Function update() As Boolean
            Dim result As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "UPDATE Tbl_Seccao_Interrupcoes SET dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strCodOf = @CodOf AND strCodSeccao = @CodSeccao AND dtmDataAlteracao IS NULL "
                cmd.Parameters.Add("@CodOf", SqlDbType.NVarChar).Value = _CodOf
                cmd.Parameters.Add("@CodSeccao", SqlDbType.NVarChar).Value = _CodSeccao
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador
                afected_rows = cmd.ExecuteNonQuery()
                result = True
            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Reloads the fields after a save. After an insert, the first row read is the new open
        ''' stoppage. After an update, it is the newest stoppage, which is the one just closed when
        ''' only one was open.
        ''' </summary>
        Private Sub getdata()

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim dr As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn
                ' The lookup filters by OF and secção and reads the most recently registered row.
                cmd.CommandText = "SELECT strCodMotivo, strDescMotivo, strCodOf, strHashOF, strCodSeccao, strDescSeccao, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Tbl_Seccao_Interrupcoes WHERE strCodSeccao = @Codigo AND strCodOf = @CodOf ORDER BY dtmDataRegisto DESC"
                cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _CodSeccao
                cmd.Parameters.Add("@CodOf", SqlDbType.NVarChar).Value = _CodOf
                dr = cmd.ExecuteReader
                ' When no row exists, Read returns False, the first column access throws, and the
                ' catch sets msg_invalid_codigo with the section code, leaving the fields
                ' unchanged.
                dr.Read()

                _CodMotivo = dr("strCodMotivo")
                _DescMotivo = dr("strDescMotivo")
                _CodOf = dr("strCodOf")
                _HashOf = dr("strHashOF")
                _CodSeccao = dr("strCodSeccao")
                _DescSeccao = dr("strDescSeccao")
                ' As in the outer getdata, NULL audit columns are skipped. For an open stoppage
                ' dtmDataAlteracao is NULL, so _DataAlteracao and _UserAlteracao keep what they
                ' held before.
                Try
                    _DataRegisto = dr("dtmDataRegisto")
                    _UserRegisto = dr("strUserRegisto")
                Catch ex As Exception
                    'DO NOTHING
                End Try

                Try
                    _DataAlteracao = dr("dtmDataAlteracao")
                    _UserAlteracao = dr("strUserAlteracao")
                Catch ex As Exception
                    'DO NOTHING
                End Try

                dr.Close()
            Catch ex As Exception
                message = Mensagens.msg_invalid_codigo & vbCrLf & "Nenhuma familia encontrada com o código: " & _CodSeccao
            Finally
                cn.Close()
                dr = Nothing
                cmd = Nothing
                cn = Nothing
            End Try
        End Sub

        Public Shared Function getView(ByVal codOf As String, Optional ByVal codSeccao As String = "") As DataTable
            Dim dt As New DataTable
            Dim query As String

            query = "SELECT strDescSeccao AS [col_desc_seccao],strCodMotivo AS [col_cod_motivo], strDescMotivo AS [col_desc_motivo], dtmDataRegisto AS [col_data_registo], strUserRegisto AS [col_user_registo],  dtmDataAlteracao AS [col_data_alteracao], strUserAlteracao AS [col_user_alteracao] FROM Tbl_Seccao_Interrupcoes " &
                IIf(String.IsNullOrEmpty(codSeccao), "WHERE strCodOf = @CodOf ", "WHERE strCodSeccao = @CodSeccao AND strCodOf = @CodOf ") &
                "ORDER BY dtmDataRegisto"
            Try
                Dim da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
                da.SelectCommand.Parameters.Add("@CodOf", SqlDbType.VarChar).Value = codOf
                ' This test uses IsNullOrEmpty, so a codSeccao of spaces filters by that literal
                ' value, whereas the outer getView treats whitespace as no section.
                If Not String.IsNullOrEmpty(codSeccao) Then
                    da.SelectCommand.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = codSeccao
                End If

                ' InvariantCulture on the DataTable keeps string comparison in its sorts and
                ' filters independent of the machine's regional settings.
                dt.Locale = System.Globalization.CultureInfo.InvariantCulture
                da.Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Message texts for interupcao; inside this class they take precedence over the outer
        ''' Mensagens. The field-specific constants all hold the same text as msg_invalid_ticks.
        ''' </summary>
        Public Structure Mensagens
            Public Const msg_invalid_codigo As String = "Código não válido."
            Public Const msg_invalid_descricao As String = "Descrição não válida."
            Public Const msg_invalid_grelha As String = "Tipo de grelha não válida."
            Public Const msg_save_error As String = "Erro ao gravar familia."
            Public Const msg_save_duplicated As String = "Erro ao gravar familia. Chave duplicada."
            'Msg Campos
            Public Const msg_invalid_ticks As String = "Tempo decorrido na seccão não é válido"
            Public Const msg_invalid_cod_motivo As String = "Tempo decorrido na seccão não é válido"
            Public Const msg_invalid_desc_motivo As String = "Tempo decorrido na seccão não é válido"
            Public Const msg_invalid_codOf As String = "Tempo decorrido na seccão não é válido"
            Public Const msg_invalid_hashof As String = "Tempo decorrido na seccão não é válido"
            Public Const msg_invalid_cod_seccao As String = "Tempo decorrido na seccão não é válido"
            Public Const msg_invalid_desc_seccao As String = "Tempo decorrido na seccão não é válido"

            Public Const msg_delete_success As String = "Familia eliminar com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar familia."
        End Structure
#End Region

    End Class
    ''' <summary>
    ''' Records breakage for a section, article, model and motive of an OF in Tbl_Seccao_Quebras.
    ''' Rows are only inserted, never updated. gravar adds a row when none exists with the same six
    ''' lookup values and otherwise does nothing, so repeating a call with identical values returns
    ''' False.
    ''' </summary>
    Public Class Quebra
#Region "Fields"
        Private _CodSeccao As String = String.Empty
        Private _DescSeccao As String = String.Empty
        ''' <summary>
        ''' The quantities are integers here but are read back from the float columns fltQtdConforme
        ''' and fltQtdNaoConforme, so getdata rounds a fractional stored value. Under VB's banker's
        ''' rounding, for example, 2.5 becomes 2 and 3.5 becomes 4.
        ''' </summary>
        Private _QtdConforme As Integer = 0
        Private _QtdNaoConforme As Integer = 0
        Private _CodMotivo As String = String.Empty
        Private _DescMotivo As String = String.Empty
        Private _NumOF As String = String.Empty
        Private _CodArtigo As String = String.Empty
        Private _DescArtigo As String = String.Empty
        ''' <summary>
        ''' _CodModelo and _DescricaoQuebra take part in both the duplicate check and the getdata
        ''' lookup, so two breakages that differ only in description are stored as separate rows.
        ''' </summary>
        Private _CodModelo As String = String.Empty
        Private _DescricaoQuebra As String = String.Empty
        Private _DataRegisto As Date
        Private _UserRegisto As String = String.Empty
#End Region
#Region "Properties"
        Public Property CodSeccao() As String
            Get
                Return _CodSeccao
            End Get
            Set(ByVal value As String)
                _CodSeccao = value
            End Set
        End Property

        Public Property DescSeccao() As String
            Get
                Return _DescSeccao
            End Get
            Set(ByVal value As String)
                _DescSeccao = value
            End Set
        End Property

        Public Property QtdConforme() As Integer
            Get
                Return _QtdConforme
            End Get
            Set(ByVal value As Integer)
                _QtdConforme = value
            End Set
        End Property

        Public Property QtdNaoConforme() As Integer
            Get
                Return _QtdNaoConforme
            End Get
            Set(ByVal value As Integer)
                _QtdNaoConforme = value
            End Set
        End Property

        Public Property CodMotivo() As String
            Get
                Return _CodMotivo
            End Get
            Set(ByVal value As String)
                _CodMotivo = value
            End Set
        End Property

        Public Property DescMotivo() As String
            Get
                Return _DescMotivo
            End Get
            Set(ByVal value As String)
                _DescMotivo = value
            End Set
        End Property

        Public Property NumOF() As String
            Get
                Return _NumOF
            End Get
            Set(ByVal value As String)
                _NumOF = value
            End Set
        End Property

        Public Property CodArtigo() As String
            Get
                Return _CodArtigo
            End Get
            Set(ByVal value As String)
                _CodArtigo = value
            End Set
        End Property

        Public Property DescArtigo() As String
            Get
                Return _DescArtigo
            End Get
            Set(ByVal value As String)
                _DescArtigo = value
            End Set
        End Property

        Public Property CodModelo() As String
            Get
                Return _CodModelo
            End Get
            Set(ByVal value As String)
                _CodModelo = value
            End Set
        End Property

        Public Property DescricaoQuebra() As String
            Get
                Return _DescricaoQuebra
            End Get
            Set(ByVal value As String)
                _DescricaoQuebra = value
            End Set
        End Property

        Public Property DataRegisto() As Date
            Get
                Return _DataRegisto
            End Get
            Set(ByVal value As Date)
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

#End Region
#Region "Methods"
        ''' <summary>
        ''' message is not set when an existing identical row stops gravar, so a False result can
        ''' come from validation, a database error or a duplicate, and only the first two update
        ''' message.
        ''' </summary>
        Public Property message() As String
        Public Property afected_rows() As Integer
        Sub New()
            message = String.Empty
            afected_rows = 0
        End Sub

        ''' <summary>
        ''' Validates the fields, inserts only when isNew finds no identical row, and reloads
        ''' through getdata after a successful insert. An existing identical row, or a failed
        ''' existence check, leaves the result False with no database change.
        ''' </summary>
        Public Function gravar() As Boolean
            Dim result As Boolean = False
            afected_rows = 0

            If Not validate_save() Then
                Return result
            End If

            Dim new_data = isNew()
            If new_data Then
                result = insert()
                If result Then getdata()
            End If
            Return result
        End Function

        ''' <summary>
        ''' Checks section code, section description, conforming quantity and OF number in that
        ''' order. The first failure sets its own text from Quebra.Mensagens. The motive, article
        ''' and model fields are not checked.
        ''' </summary>
        Private Function validate_save() As Boolean
            If String.IsNullOrWhiteSpace(_CodSeccao) Then
                message = Mensagens.msg_invalid_cod_seccao
                Return False
            End If


            If String.IsNullOrWhiteSpace(_DescSeccao) Then
                message = Mensagens.msg_invalid_desc_seccao
                Return False
            End If

            If String.IsNullOrWhiteSpace(_QtdConforme) Then
                message = Mensagens.msg_invalid_qtd
                Return False
            End If

            If String.IsNullOrWhiteSpace(_NumOF) Then
                message = Mensagens.msg_invalid_codOf
                Return False
            End If


            Return True
        End Function

        ''' <summary>
        ''' Returns True when no row matches all six values: OF, section, motive, article, model and
        ''' breakage description. The comparisons are exact, so an empty _CodModelo matches only an
        ''' empty strCodModelo, and a NULL column never matches. Any error returns False, and gravar
        ''' then saves nothing.
        ''' </summary>
        Private Function isNew() As Boolean
            Dim result As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Seccao_Quebras WHERE strCodOF = @CodOf AND strCodSeccao = @CodSeccao AND strCodMotivo = @CodMotivo AND strCodArtigo = @CodArtigo And strCodModelo = @CodModelo AND strDescricaoQuebras = @DescQuebra) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

                cmd.Parameters.Add("@CodOf", SqlDbType.VarChar).Value = _NumOF
                cmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = _CodSeccao
                cmd.Parameters.Add("@CodMotivo", SqlDbType.VarChar).Value = _CodMotivo
                cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _CodArtigo
                cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _CodModelo
                cmd.Parameters.Add("@DescQuebra", SqlDbType.VarChar).Value = _DescricaoQuebra

                result = cmd.ExecuteScalar()
            Catch ex As Exception
                result = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Writes one breakage row with the registration time from GETDATE() and the current user.
        ''' The two integer quantities are bound as text and converted by SQL Server into the float
        ''' columns. The Open is inside the Try, so connection failures also end in message, and
        ''' error 2627 gets the duplicate text.
        ''' </summary>
        Private Function insert() As Boolean
            Dim result As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "INSERT INTO Tbl_Seccao_Quebras (strCodSeccao, strDescSeccao, fltQtdConforme, fltQtdNaoConforme, strCodMotivo, strDescMotivo, strCodOF, strCodArtigo, strDescArtigo, dtmDataRegisto, strUserRegisto, strCodModelo, strDescricaoQuebras) VALUES (@CodSeccao, @DescSeccao, @QtdConforme, @QtdNaoConforme, @CodMotivo, @DescMotivo, @CodOF, @CodArtigo, @DescArtigo, GETDATE(), @User, @CodModelo, @DescricaoQuebra)"

                cmd.Parameters.Add("@CodSeccao", SqlDbType.NVarChar).Value = _CodSeccao
                cmd.Parameters.Add("@DescSeccao", SqlDbType.NVarChar).Value = _DescSeccao
                cmd.Parameters.Add("@QtdConforme", SqlDbType.NVarChar).Value = _QtdConforme
                cmd.Parameters.Add("@QtdNaoConforme", SqlDbType.NVarChar).Value = _QtdNaoConforme
                cmd.Parameters.Add("@CodMotivo", SqlDbType.NVarChar).Value = _CodMotivo
                cmd.Parameters.Add("@DescMotivo", SqlDbType.NVarChar).Value = _DescMotivo
                cmd.Parameters.Add("@CodOF", SqlDbType.NVarChar).Value = _NumOF
                cmd.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                cmd.Parameters.Add("@DescArtigo", SqlDbType.NVarChar).Value = _DescArtigo
                cmd.Parameters.Add("@CodModelo", SqlDbType.NVarChar).Value = _CodModelo
                cmd.Parameters.Add("@DescricaoQuebra", SqlDbType.NVarChar).Value = _DescricaoQuebra
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

                afected_rows = cmd.ExecuteNonQuery()
                result = True
            Catch ex As SqlException
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex.Message
                Else
                    message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message & vbCrLf & ex.StackTrace
                End If
                result = False
            Catch ex As Exception
                result = False
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Reloads the fields, picking up the server-set dtmDataRegisto and strUserRegisto. conn
        ''' and trans work as in the outer getdata, but gravar passes neither. When several
        ''' identical rows exist, the first one read is used.
        ''' </summary>
        Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim dr As SqlDataReader
            Dim dt As New DataTable

            ' The Open is outside the Try, so a failed connection here propagates out of gravar
            ' even though the insert already succeeded.
            cn.Open()
            cmd.Connection = If(conn, cn)
            If trans IsNot Nothing Then
                cmd.Transaction = trans
            End If

            Try
                ' The lookup uses the same columns as isNew, including strCodModelo and
                ' strDescricaoQuebras.
                ' strCodModelo is not read back, so _CodModelo keeps its value.
                cmd.CommandText = "SELECT strCodSeccao, strDescSeccao, fltQtdConforme, fltQtdNaoConforme, strCodMotivo, strDescMotivo, strCodOF, strCodArtigo, strDescArtigo, dtmDataRegisto, strUserRegisto, strDescricaoQuebras FROM Tbl_Seccao_Quebras WHERE strCodSeccao = @CodSeccao AND strCodMotivo = @CodMotivo AND strCodArtigo = @CodArtigo AND strCodOF = @CodOF AND strCodModelo = @CodModelo AND strDescricaoQuebras = @DescQuebra "
                cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _CodModelo
                cmd.Parameters.Add("@DescQuebra", SqlDbType.VarChar).Value = _DescricaoQuebra
                cmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = _CodSeccao
                cmd.Parameters.Add("@CodMotivo", SqlDbType.VarChar).Value = _CodMotivo
                cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _CodArtigo
                cmd.Parameters.Add("@CodOF", SqlDbType.VarChar).Value = _NumOF

                dr = cmd.ExecuteReader
                ' With no matching row, the first column access throws and the catch sets the
                ' not-found text, while gravar still returns True.
                dr.Read()

                _CodSeccao = dr("strCodSeccao")
                _DescSeccao = dr("strDescSeccao")
                ' A NULL in any of these ten columns throws and stops the reload, leaving the
                ' fields read before it updated and the rest unchanged.
                _QtdConforme = dr("fltQtdConforme")
                _QtdNaoConforme = dr("fltQtdNaoConforme")
                _CodMotivo = dr("strCodMotivo")
                _DescMotivo = dr("strDescMotivo")
                _NumOF = dr("strCodOF")
                _CodArtigo = dr("strCodArtigo")
                _DescArtigo = dr("strDescArtigo")
                _DescricaoQuebra = dr("strDescricaoQuebras")

                Try
                    _DataRegisto = dr("dtmDataRegisto")
                    _UserRegisto = dr("strUserRegisto")
                Catch ex As Exception
                    'DO NOTHING
                End Try

                dr.Close()
            Catch ex As Exception
                message = "Código não válido." & vbCrLf & "Nenhuma quebra encontrada para a seccao."
            Finally
                cn.Close()
                dr = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

        End Sub

        ''' <summary>
        ''' Returns every breakage row of the OF ordered by section code, with col_ aliases for a
        ''' grid. strDescricaoQuebras appears twice, as col_descricao_quebra and
        ''' col_descricao_quebras, so a grid bound to either name shows the description. A
        ''' SqlException shows a message box and returns the table as it stands.
        ''' </summary>
        Public Shared Function getView(ByVal codOf As String) As DataTable
            Dim dt As New DataTable
            Dim query As String

            query = "Select strCodSeccao As [col_cod_seccao], strDescSeccao As [col_desc_seccao], fltQtdConforme As [col_qtd_conforme], fltQtdNaoConforme As [col_qtd_nao_conforma], strCodMotivo As [col_cod_motivo], strDescMotivo As [col_desc_motivo], strCodOF As [col_cod_of], strCodArtigo AS [col_cod_artigo], strDescArtigo AS [col_desc_artigo], strCodModelo AS [col_cod_modelo], strDescricaoQuebras AS [col_descricao_quebra], strDescricaoQuebras AS [col_descricao_quebras] FROM Tbl_Seccao_Quebras WHERE strCodOF = @CodOf ORDER BY strCodSeccao"
            Try
                Dim da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
                da.SelectCommand.Parameters.Add("@CodOf", SqlDbType.VarChar).Value = codOf

                dt.Locale = System.Globalization.CultureInfo.InvariantCulture
                da.Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Quebra's own texts, which take precedence over the outer Mensagens inside this class.
        ''' msg_invalid_qtd exists only in this structure.
        ''' </summary>
        Public Structure Mensagens
            Public Const msg_invalid_codigo As String = "Código não válido."
            Public Const msg_invalid_descricao As String = "Descrição não válida."
            Public Const msg_invalid_grelha As String = "Tipo de grelha não válida."
            Public Const msg_save_error As String = "Erro ao gravar familia."
            Public Const msg_save_duplicated As String = "Erro ao gravar familia. Chave duplicada."
            'Msg Campos
            Public Const msg_invalid_cod_motivo As String = "Código do motivo não válido."
            Public Const msg_invalid_desc_motivo As String = "Desrição do motivo não válido."
            Public Const msg_invalid_codOf As String = "Codigo OF está vazio."
            Public Const msg_invalid_qtd As String = "Qtd não válida."
            Public Const msg_invalid_cod_seccao As String = "Codigo seccão não é válido."
            Public Const msg_invalid_desc_seccao As String = "Descrição da seccão não é válida."
            Public Const msg_invalid_cod_artigo As String = "Codigo do artigo não é válido."
            Public Const msg_invalid_desc_artigo As String = "Descrição do artigo não é válida."


            Public Const msg_delete_success As String = "Familia eliminar com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar familia."
        End Structure

#End Region
    End Class

    ''' <summary>
    ''' Returns the Mov_OrdemProducao_Lin lines of an OF, matched on strNumOfCab, with the requested
    ''' and produced quantities, model, colour and audit columns. The return type is declared as
    ''' Object, but the value returned is the DataTable, so callers cast it back. A SqlException
    ''' shows a message box and returns the table as it stands.
    ''' </summary>
    Public Shared Function getProducaoStock(ByVal numOf As String) As Object
        Dim dt As New DataTable
        Dim query As String

        query = "SELECT fltQtd, fltQtdProduzida, strCodModelo, strNumOfCab, strHashCab, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, strCodCor, strDescCor FROM Mov_OrdemProducao_Lin " &
            "WHERE (strNumOfCab = @NumOf)"
        Try
            Dim da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = numOf

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Builds the section grid for an OF from View_Producao_Seccao and excludes rows with
    ''' bitEliminado set. COALESCE turns a NULL produced quantity or completion flag into 0, so such
    ''' rows show 0 produced and not complete. DISTINCT collapses identical rows returned by the
    ''' view.
    ''' </summary>
    Public Shared Function getView(ByVal numOF As String, Optional ByVal codSeccao As String = "") As DataTable
        Dim dt As New DataTable
        Dim query As String

        ' With codSeccao blank or whitespace, LIKE 'P-%' keeps only section codes that start with
        ' P-; for example, P-01 is kept and C-01 is not. With codSeccao given, only that exact
        ' section is returned.
        query = "Select DISTINCT CodArtigoLin As [col_cod_artigo], " &
                                         "DescArtigoLin As [col_desc_artigo], " &
                                         "CodEquipamentoLin As [col_cod_equipamento], " &
                                         "DescEquipamentoLin As [col_desc_equipamento], " &
                                         "NomeCamisola AS [col_nome_camisola], " &
                                         "CodJogadorLin As [col_cod_jogador], " &
                                         "NomeJogadorLin As [col_nome_jogador], " &
                                         "NumJogadorLin As [col_num_jogador], " &
                                         "QtdLin As [col_qtd], " &
                                         "NumOfCab As [col_num_cab], " &
                                         "HashCabLin As [col_hash_cab], " &
                                         "CodSeccao As [col_cod_seccao], " &
                                         "DescSeccao As [col_desc_seccao], " &
                                         "COALESCE(QtdProduzidaSeccao, 0) As [col_qtd_produzida], " &
                                         "COALESCE(bitCompleto, 0) As [col_completo], " &
                                         "dtmDataRegisto, " &
                                         "strUserRegisto, " &
                                         "dtmDataAlteracao, " &
                                         "strUserAlteracao, " &
                                         "bitEliminado, " &
                               "strCodModelo, " &
                               "HashLin As [col_hash_lin], " &
                               "strCodCor AS [col_cod_cor], " &
                               "strDescCor AS [col_desc_cor], " &
                               "strCodTamanho AS [col_cod_tam], " &
                               "strDescTamanho AS [col_desc_tam] " &
                      "FROM View_Producao_Seccao " &
            "WHERE bitEliminado = 0 AND NumOfCab = @NumOF " &
                IIf(Not String.IsNullOrWhiteSpace(codSeccao), " AND CodSeccao = @CodSeccao ", "AND CodSeccao LIKE 'P-%' ") &
            "ORDER BY CodSeccao"

        Try
            Dim da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@NumOF", SqlDbType.VarChar).Value = numOF
            ' @CodSeccao is added under the same IsNullOrWhiteSpace test that built the WHERE
            ' clause, so the query text and parameters always agree.
            If Not String.IsNullOrWhiteSpace(codSeccao) Then
                da.SelectCommand.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = codSeccao
            End If

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function


    ''' <summary>
    ''' Returns the same columns as getView without col_nome_camisola. With no section given, it
    ''' also requires bitCompleto = 0, so only unfinished P- sections are listed. With a section
    ''' given, that section is returned whether it is complete or not.
    ''' </summary>
    Public Shared Function getViewProducao(ByVal numOF As String, Optional ByVal codSeccao As String = "") As DataTable
        Dim dt As New DataTable
        Dim query As String


        ' bitEliminado is compared with the string 'False', which SQL Server converts to bit 0, so
        ' this matches the bitEliminado = 0 test in getView.
        query = "Select DISTINCT CodArtigoLin As [col_cod_artigo], " &
                                         "DescArtigoLin As [col_desc_artigo], " &
                     "CodEquipamentoLin As [col_cod_equipamento], " &
                                         "DescEquipamentoLin As [col_desc_equipamento], " &
                     "CodJogadorLin As [col_cod_jogador], " &
                                         "NomeJogadorLin As [col_nome_jogador], " &
                                         "NumJogadorLin As [col_num_jogador], " &
                                         "QtdLin As [col_qtd], " &
                                         "NumOfCab As [col_num_cab], " &
                                         "HashCabLin As [col_hash_cab], " &
                                         "CodSeccao As [col_cod_seccao], " &
                                         "DescSeccao As [col_desc_seccao], " &
                                         "COALESCE(QtdProduzidaSeccao, 0) As [col_qtd_produzida], " &
                                         "COALESCE(bitCompleto, 0) As [col_completo], " &
                                         "dtmDataRegisto, " &
                                         "strUserRegisto, " &
                                         "dtmDataAlteracao, " &
                                         "strUserAlteracao, " &
                                         "bitEliminado, " &
                     "strCodModelo, " &
                     "HashLin As [col_hash_lin], " &
                     "strCodCor AS [col_cod_cor], " &
                     "strDescCor AS [col_desc_cor], " &
                     "strCodTamanho AS [col_cod_tam], " &
                     "strDescTamanho AS [col_desc_tam] " &
            "FROM View_Producao_Seccao " &
                            "WHERE bitEliminado = 'False' AND NumOfCab = @NumOF " &
                                    IIf(Not String.IsNullOrWhiteSpace(codSeccao), " AND CodSeccao = @CodSeccao ", "AND CodSeccao LIKE 'P-%' AND bitCompleto = 0") &
                        "ORDER BY CodSeccao"

        Try
            Dim da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@NumOF", SqlDbType.VarChar).Value = numOF
            If Not String.IsNullOrWhiteSpace(codSeccao) Then
                da.SelectCommand.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = codSeccao
            End If

            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dt
    End Function

#End Region

    ''' <summary>
    ''' Returns False for a blank sscc without showing anything. Otherwise it shows
    ''' FormRst9EtiquetaTELTELIN through VB's default form instance, awaits a one-second delay that
    ''' frees the calling thread meanwhile, and then returns True. DebuggerStepThrough keeps the
    ''' debugger from stepping into this method.
    ''' </summary>
    <DebuggerStepThrough()>
    Public Shared Async Function imprimirEtiquetaProducao(ByVal sscc As String) As Task(Of Boolean)
        Dim result As Boolean = False

        If String.IsNullOrWhiteSpace(sscc) Then
            Return False
        End If

        Dim imprimir = New Obj_RstImpressao()
        FormRst9EtiquetaTELTELIN.Show()
        Await Task.Delay(1000)

        Return True
    End Function

    ''' <summary>
    ''' Follows the same flow as imprimirEtiquetaProducao, but first passes the SSCC and the
    ''' received quantity to imprimeEtiquetaExpedicaoRececao on a new Obj_RstImpressao. An exception
    ''' from that call comes back through the returned Task. Otherwise the form is shown and True is
    ''' returned after the one-second delay.
    ''' </summary>
    <DebuggerStepThrough()>
    Public Shared Async Function imprimirEtiquetaExpedicaoRececao(ByVal sscc As String, ByVal qtdRececionada As Double) As Task(Of Boolean)
        Dim result As Boolean = False


        If String.IsNullOrWhiteSpace(sscc) Then
            Return False
        End If

        Dim imprimir = New Obj_RstImpressao()
        imprimir.imprimeEtiquetaExpedicaoRececao(sscc, qtdRececionada)
        FormRst9EtiquetaTELTELIN.Show()
        Await Task.Delay(1000)

        Return True
    End Function

    ''' <summary>
    ''' Texts for the outer class's validation and save errors. Inside interupcao and Quebra, the
    ''' nested structures of the same name take precedence, so code there reaches these texts only
    ''' by qualifying them with the outer class name.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_descritivo As String = "Descritivo não válido."
        Public Const msg_save_error As String = "Erro ao gravar inicio de produção."

        Public Const msg_invalid_numOf As String = "O número de ordem de produção não é válido."
        Public Const msg_invalid_cod_artigo As String = "O código de artigo não é válido."
        Public Const msg_invalid_qtd_requisitada As String = "A quantidade requisitada não é válida."
        Public Const msg_invalid_cod_seccao As String = "O código da seccão não é válido."
        Public Const msg_invalid_cod_jogador As String = "O código do jogador não é válido."

        Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."

        Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar modelo."
    End Structure
End Class

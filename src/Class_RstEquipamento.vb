' Keeps equipment records in Tbl_Equipamento and their family, model and colour rows in
' Tbl_Equipamento_Familia on SQL Server, with each instance mirroring the row whose strCodigo
' equals Codigo. A caller fills the properties and calls gravar, which validates, asks isNew to
' choose insert or update, then saves each attached Modelo under the same code and finally reloads
' the instance through getdata. The nested Modelo class repeats that validate, isNew, insert or
' update, getdata cycle for one Tbl_Equipamento_Familia row. Failures come back as False, Nothing
' or an empty result, with the reason left in the message property, and each call opens and closes
' its own connection built from Class_RstGlobais.conexao. Shared helpers list records, read the
' stored PDF or file path, delete a family row and propose the next sequential code.
Imports System.Data.SqlClient
Imports System.Globalization
Imports BETRACEDLL

''' <summary>
''' One instance holds one equipment row plus its list of Modelo rows, and also carries the outcome
''' of the last database call in message and afected_rows.
''' </summary>
Public Class Class_RstEquipamento
    ''' <summary>
    ''' Set only by getdata from intId; insert and update never send it, so assigning Id does not
    ''' change which row is written.
    ''' </summary>
    Private _Id As Integer = 0
    Private _Codigo As String = String.Empty
    Private _NumOf As String = String.Empty
    Private _Descricao As String = String.Empty
    Private _CodEquipa As String = String.Empty
    Private _Inativo As Boolean = False
    ''' <summary>
    ''' getdata replaces this list with a new one built from the database, so unsaved items added by
    ''' a caller are lost on the next load.
    ''' </summary>
    Private _Modelos As List(Of Modelo) = New List(Of Modelo)
    Private _Alternativo As Boolean = False


    ''' <summary>
    ''' Written on validation or database failure by gravar, insert, update and getdata.
    ''' updatePdfEquipamento and updatePathEquipamento return False without setting it.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' gravar resets this to 0; insert, update, updatePdfEquipamento and updatePathEquipamento then
    ''' store the ExecuteNonQuery count.
    ''' </summary>
    Public Property afected_rows As Integer = 0

    ''' <summary>
    ''' Read back from dtmDataRegisto by getdata; insert stamps the row with GETDATE(), so a value
    ''' assigned here is never written.
    ''' </summary>
    Private _DataRegisto As Date
    Private _UserRegisto As String = String.Empty
    Private _DataAlteracao As Date
    Private _UserAlteracao As String = String.Empty

    Public Property Id As Integer
        Get
            Return _Id
        End Get
        Set(value As Integer)
            _Id = value
        End Set
    End Property

    Public Property Codigo As String
        Get
            Return _Codigo
        End Get
        Set(value As String)
            _Codigo = value
        End Set
    End Property

    Public Property NumOf As String
        Get
            Return _NumOf
        End Get
        Set(value As String)
            _NumOf = value
        End Set
    End Property

    Public Property Descricao As String
        Get
            Return _Descricao
        End Get
        Set(value As String)
            _Descricao = value
        End Set
    End Property

    Public Property CodEquipa As String
        Get
            Return _CodEquipa
        End Get
        Set(value As String)
            _CodEquipa = value
        End Set
    End Property

    Public Property Inativo As Boolean
        Get
            Return _Inativo
        End Get
        Set(value As Boolean)
            _Inativo = value
        End Set
    End Property

    Public Property DataRegisto As Date
        Get
            Return _DataRegisto
        End Get
        Set(value As Date)
            _DataRegisto = value
        End Set
    End Property

    ''' <summary>
    ''' gravar sets CodEquipamento on every item before saving it, so items do not need the
    ''' equipment code filled in beforehand.
    ''' </summary>
    Public Property Modelos As List(Of Modelo)
        Get
            Return _Modelos
        End Get
        Set(value As List(Of Modelo))
            _Modelos = value
        End Set
    End Property

    Public Property Alternativo As Boolean
        Get
            Return _Alternativo
        End Get
        Set(value As Boolean)
            _Alternativo = value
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

    Public Property DataAlteracao As Date
        Get
            Return _DataAlteracao
        End Get
        Set(value As Date)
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

    ''' <summary>
    ''' Leaves every field at its default and touches no database; the caller fills the properties
    ''' and then calls gravar.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads the row for this code at once. If none exists, the fields other than Codigo keep their
    ''' defaults and message holds the not-found text built by getdata.
    ''' </summary>
    Public Sub New(codigo As String)
        _Codigo = codigo
        getdata()
    End Sub

#Region "Mensagens"

    ''' <summary>
    ''' Portuguese user-facing texts that the methods below copy into message, at times followed by
    ''' the database error text.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_cod_equipa As String = "Tipo de grelha não válida."
        Public Const msg_save_error As String = "Erro ao gravar equipamento."
        Public Const msg_save_duplicated As String = "Erro ao gravar equipamento. Chave duplicada."
        Public Const msg_delete_success As String = "Equipamento eliminar com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar equipamento."

    End Structure

#End Region


    ''' <summary>
    ''' Deletes the family rows that match all five values and returns True whenever no exception
    ''' occurs, even when no row matched. It returns False on any error and leaves no message.
    ''' </summary>
    Public Shared Function eliminarFamiliaEquipamento(codEquipamento As String, codFamilia As String, codModelo As String, gr As String, codCor As String) As Boolean
        Dim _result As Boolean = True
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim afected As Integer = 0

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "DELETE FROM [Tbl_Equipamento_Familia] WHERE [strCodEquipamento] = @CodEquipamento AND [strCodFamilia] = @CodFamilia AND [bitGuardaRedes] = @GR AND [strCodModelo] = @CodModelo AND [strCodigoCor] = @CodCor"
            cmd.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = codEquipamento
            cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = codFamilia
            ' gr is sent as text and left to SQL Server to convert for comparison with the
            ' bitGuardaRedes column.
            cmd.Parameters.Add("@GR", SqlDbType.VarChar).Value = gr
            cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = codModelo
            cmd.Parameters.Add("@CodCor", SqlDbType.VarChar).Value = codCor

            afected = cmd.ExecuteNonQuery()

            _result = True

        Catch ex As Exception
            _result = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return _result
    End Function


    ''' <summary>
    ''' The order is validate, pick insert or update, save the models, then reload. A failed first
    ''' step returns False at once without touching the database.
    ''' </summary>
    Public Function gravar() As Boolean
        Dim _result As Boolean = False
        afected_rows = 0

        If Not validate_save() Then Return _result

        ' When isNew hits an error it returns False, so a failed existence check sends the save
        ' down the update path.
        If isNew() Then
            _result = insert()
        Else
            _result = update()
        End If

        ' Models are saved only after the parent row is written. Each is saved separately with no
        ' shared transaction, so those saved before a failing model stay saved.
        If _result Then
            ' SAVE MODELOS COR
            For Each item In _Modelos
                item.CodEquipamento = _Codigo
                ' The first failing model ends the loop and its message replaces any message from
                ' the parent save.
                If Not item.gravar() Then
                    message = item.message
                    _result = False
                    Exit For
                End If
            Next
        End If


        ' Runs after success and after failure alike. It refreshes Id, audit fields and Modelos
        ' from the database, and sets message to the not-found text when no row exists for the
        ' code.
        getdata()

        Return _result
    End Function

    ''' <summary>
    ''' Returns False at the first missing value and sets message; only Codigo and Descricao stop
    ''' the save.
    ''' </summary>
    Private Function validate_save() As Boolean
        If String.IsNullOrWhiteSpace(_Codigo) Then
            message = Mensagens.msg_save_error
            Return False
        End If

        If String.IsNullOrWhiteSpace(_Descricao) Then
            message = Mensagens.msg_invalid_descricao
            Return False
        End If

        If String.IsNullOrWhiteSpace(_CodEquipa) Then

        End If


        Return True
    End Function

    ''' <summary>
    ''' The query yields bit 1 when no row has this code and bit 0 when one exists, and that value
    ''' is returned directly as the Boolean answer.
    ''' </summary>
    Private Function isNew() As Boolean
        Dim _result As Boolean = True
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Equipamento WHERE strCodigo = @Codigo) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            _result = cmd.ExecuteScalar()

        Catch ex As Exception
            ' On a connection or query error the answer is False, which gravar treats as an
            ' existing row.
            _result = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Returns True once the INSERT runs without an exception; afected_rows holds the row count.
    ''' </summary>
    Private Function insert() As Boolean
        Dim _result As Boolean = True
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "INSERT INTO Tbl_Equipamento (strCodigo, strDescricao, strCodEquipa, bitInativo, dtmDataRegisto, strUserRegisto, bitAlternativo) VALUES (@Codigo, @Descricao, @CodEquipa, @Inativo, GETDATE(), @User, @Alternativo)"
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            cmd.Parameters.Add("@Descricao", SqlDbType.VarChar).Value = _Descricao
            cmd.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = _CodEquipa
            cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = _Inativo
            cmd.Parameters.Add("@Alternativo", SqlDbType.Bit).Value = Alternativo
            cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto

            afected_rows = cmd.ExecuteNonQuery()

            _result = True

        Catch ex As SqlException
            ' SQL Server error 2627 is a primary key or unique constraint violation, reported here
            ' with the duplicated-key text. Other SQL errors also append the stack trace.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated + vbNewLine + "ERROR: " + ex.Message
            Else
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message + vbNewLine + ex.StackTrace
            End If

            _result = False

        Catch ex As Exception
            _result = False
            message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Only the row with the current Codigo is changed, so strCodigo itself can never be renamed
    ''' here. True is returned even when zero rows match.
    ''' </summary>
    Private Function update() As Boolean
        Dim _result As Boolean = True
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText =
                "UPDATE Tbl_Equipamento " +
                "SET strDescricao = @Descricao, strCodEquipa = @CodEquipa, bitInativo = @Inativo, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User, bitAlternativo = @Alternativo " +
                "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            cmd.Parameters.Add("@Descricao", SqlDbType.VarChar).Value = _Descricao
            cmd.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = _CodEquipa
            cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = _Inativo
            cmd.Parameters.Add("@Alternativo", SqlDbType.Bit).Value = _Alternativo
            cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserAlteracao

            afected_rows = cmd.ExecuteNonQuery()

            _result = True

        Catch ex As Exception
            _result = False
            message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Fills the fields from the first row the reader returns for _Codigo. The copy in
    ''' _codigo_equipamento keeps the requested code for the not-found message even though _Codigo
    ''' is reassigned from the row.
    ''' </summary>
    Private Sub getdata()
        Dim _codigo_equipamento As String = _Codigo
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT intId, strCodigo, strDescricao, strCodEquipa, bitInativo, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, bitAlternativo FROM Tbl_Equipamento WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo

            reader = cmd.ExecuteReader
            ' Read's result is not checked. With no row, the next reader access throws and the
            ' outer Catch sets the not-found message before any field has changed.
            reader.Read()

            _Id = reader("intId")
            _Codigo = reader("strCodigo")
            _Descricao = reader("strDescricao")
            ' Nullable columns fall back to an empty string or False. strDescricao and intId have
            ' no such guard, so a NULL there ends the load through the outer Catch.
            _CodEquipa = If(IsDBNull(reader("strCodEquipa")), String.Empty, reader("strCodEquipa"))
            _Inativo = If(IsDBNull(reader("bitInativo")), False, reader("bitInativo"))
            _Alternativo = If(IsDBNull(reader("bitAlternativo")), False, reader("bitAlternativo"))

            Try
                ' item(0) to item(6) depend on Modelo.getView returning strCodFamilia,
                ' bitGuardaRedes, strCodModelo, bitInativo, strGrelhaCor, strCodigoCor and
                ' strDescricaoCor in that order. Reordering that SELECT breaks this load.
                _Modelos = New List(Of Modelo)
                ' One Modelo is built per view row. A row whose values cannot convert, such as a
                ' NULL bitGuardaRedes passed as the Boolean argument, is skipped by the inner
                ' Catch rather than stopping the loop.
                For Each item In Modelo.getView(_Codigo).Rows
                    Try
                        ' This constructor runs Modelo.getdata, one extra query per row. The
                        ' assignments that follow then overwrite model, status and colour with
                        ' this view row's values, so only the audit fields come from that extra
                        ' query.
                        Dim modelo As Modelo = New Modelo(_Codigo, item(0), item(1))
                        modelo.CodModelo = If(IsDBNull(item(2)), String.Empty, item(2))
                        modelo.Inativo = If(IsDBNull(item(3)), False, item(3))
                        modelo.Grelha_Cor = If(IsDBNull(item(4)), String.Empty, item(4))
                        modelo.Cor = If(IsDBNull(item(5)), String.Empty, item(5))
                        modelo.Cor_Descricao = If(IsDBNull(item(6)), String.Empty, item(6))
                        _Modelos.Add(modelo)
                    Catch ex As Exception

                    End Try

                Next
            Catch ex As Exception

            End Try

            ' A NULL dtmDataRegisto cannot be cast to Date and throws before the user is read, so
            ' both keep their previous values. For a fresh instance that leaves Date's default and
            ' an empty string.
            Try
                _DataRegisto = reader("dtmDataRegisto")
                _UserRegisto = reader("strUserRegisto")
            Catch ex As Exception

            End Try

            ' A row never altered has NULL dtmDataAlteracao, so DataAlteracao and UserAlteracao
            ' keep their previous values instead of failing the whole load.
            Try
                _DataAlteracao = reader("dtmDataAlteracao")
                _UserAlteracao = reader("strUserAlteracao")
            Catch ex As Exception

            End Try

            reader.Close()

        Catch ex As Exception
            ' Reached on connection errors as well as a missing row, so this not-found text does
            ' not prove the code is absent.
            message = Mensagens.msg_invalid_codigo + vbNewLine + "Nenhuma equipamento encontrada com o código: " + _codigo_equipamento
        Finally
            cn.Close()
            reader = Nothing
            cmd = Nothing
            cn = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Stores the bytes in pdfEquipamento of the row for the current Codigo. Codigo must already
    ''' exist, because no row is inserted here and zero matches still return True.
    ''' </summary>
    Public Function updatePdfEquipamento(fileByte As Byte()) As Boolean
        Dim _result As Boolean = True
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText =
                "UPDATE Tbl_Equipamento " +
                "SET pdfEquipamento = @PDF " +
                "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            ' The bytes go in as VarBinary with no size given, so the length comes from the array.
            cmd.Parameters.Add("@PDF", SqlDbType.VarBinary).Value = fileByte

            afected_rows = cmd.ExecuteNonQuery()

            _result = True

        Catch ex As Exception
            _result = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Writes the file location for the current Codigo. As with the PDF, it returns True whenever
    ''' no exception occurs, whatever the number of matched rows.
    ''' </summary>
    Public Function updatePathEquipamento(path As String) As Boolean
        Dim _result As Boolean = True
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText =
                "UPDATE Tbl_Equipamento " +
                "SET strLocalizacaoFicheiro = @Path " +
                "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            cmd.Parameters.Add("@Path", SqlDbType.NVarChar).Value = path

            afected_rows = cmd.ExecuteNonQuery()

            _result = True

        Catch ex As Exception
            _result = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Returns Nothing when the query fails. It also returns Nothing when the scalar cannot be
    ''' assigned to a byte array.
    ''' </summary>
    Public Shared Function getPdfEquipamento(codEquipamento As String) As Byte()
        Dim _result As Byte()
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT TOP 1 pdfEquipamento FROM Tbl_Equipamento WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = codEquipamento

            ' ExecuteScalar yields Nothing when no row has the code and DBNull when the column is
            ' NULL.
            _result = cmd.ExecuteScalar

        Catch ex As Exception
            _result = Nothing
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return (_result)
    End Function

    ''' <summary>
    ''' Returns the stored path, or Nothing when the query fails or no row has the code.
    ''' </summary>
    Public Shared Function getPathEquipamento(codEquipamento As String) As String
        Dim _result As String
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT TOP 1 strLocalizacaoFicheiro FROM Tbl_Equipamento WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = codEquipamento

            _result = cmd.ExecuteScalar

        Catch ex As Exception
            _result = Nothing
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return (_result)
    End Function

    ''' <summary>
    ''' Proposes the next free code for a prefix by reading existing codes. Nothing is reserved, so
    ''' two callers running together can get the same value.
    ''' </summary>
    Public Shared Function getNovoCodigo(abreviatura As String) As String
        Dim cod As Integer = 0
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            ' LIKE keeps codes starting with the prefix. REPLACE then strips "prefix-", and only a
            ' non-empty all-digit remainder counts. Example: with prefix "EQ", "EQX-3" passes LIKE
            ' but keeps non-digits after REPLACE, so it is ignored.
            cmd.CommandText =
                " SELECT ISNULL(MAX(CASE WHEN REPLACE(strCodigo, @Abrev, '') NOT LIKE '%[^0-9]%' AND REPLACE(strCodigo, @Abrev, '') <> '' THEN CAST(REPLACE(strCodigo, @Abrev, '') AS INT) END), 0) " +
                "FROM Tbl_Equipamento " +
                "WHERE strCodigo LIKE @Condicao "
            ' The hyphen is added here, so callers pass the bare prefix.
            cmd.Parameters.Add("@Abrev", SqlDbType.NVarChar).Value = abreviatura + "-"
            ' This pattern has no hyphen, so codes that begin with a longer prefix also reach the
            ' digit test above, where they are filtered out.
            cmd.Parameters.Add("@Condicao", SqlDbType.NVarChar).Value = abreviatura + "%"

            ' The scalar is the highest numeric suffix among codes "abreviatura-<digits>".
            ' Example: if the highest is "EQ-7", cod is 7 and the result is "EQ-8". With no matching
            ' row the scalar is 0, giving "EQ-1".
            cod = cmd.ExecuteScalar

        Catch ex As Exception
            Return String.Empty

        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        ' If the query or the conversion throws, the result is an empty string, which
        ' gravar rejects.
        Return abreviatura + "-" + CStr(cod + 1)
    End Function

    ''' <summary>
    ''' Without an argument every row is listed. With one, only rows whose strCodEquipa equals it
    ''' are listed, in strCodigo order and under Portuguese display column names.
    ''' </summary>
    Public Shared Function getView(Optional equipa As String = "") As DataTable
        Dim DataTable As New DataTable
        Dim sql As String =
            "SELECT strCodigo AS [Código], strDescricao AS [Descrição], strCodEquipa AS [Cod.Equipa], bitAlternativo AS [Alternativo], bitInativo AS [Inativo] " +
            "FROM Tbl_Equipamento " +
            If(Not String.IsNullOrWhiteSpace(equipa), "WHERE strCodEquipa = @Equipa ", "") +
            "ORDER BY strCodigo"

        Try
            Dim dataAdapter As New SqlClient.SqlDataAdapter(sql, Class_RstGlobais.conexao)
            If Not String.IsNullOrWhiteSpace(equipa) Then
                dataAdapter.SelectCommand.Parameters.Add("@Equipa", SqlDbType.VarChar).Value = equipa
            End If
            ' Invariant culture keeps sorting and formatting of the table independent of the
            ' machine's regional settings.
            DataTable.Locale = CultureInfo.InvariantCulture
            dataAdapter.Fill(DataTable)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return DataTable
    End Function

#Region "Modelo Equipamento"
    ''' <summary>
    ''' One Tbl_Equipamento_Familia row is keyed in the database by equipment, family, goalkeeper
    ''' flag, model and colour code, and it also carries inactive flag, colour grid and colour
    ''' description.
    ''' </summary>
    Public Class Modelo

#Region "CONSTRUCTORES"

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Loads at once using only the first three key values, so model and colour come from
        ''' whichever matching row is read first.
        ''' </summary>
        Public Sub New(codigoEquipamento As String, codigoFamilia As String, guardaRedes As Boolean)
            _CodEquipamento = codigoEquipamento
            _CodFamilia = codigoFamilia
            _GuardaRedes = guardaRedes
            getdata()
        End Sub

#End Region


#Region "Mensagens"

        ''' <summary>
        ''' Texts copied into message by the model's save methods.
        ''' </summary>
        Public Structure Mensagens
            Public Const msg_invalid_cod_equipamento As String = "Código equipamento não válido."
            Public Const msg_invalid_cod_familia As String = "Código familia não válido."
            Public Const msg_invalid_guarda_redes As String = ""
            Public Const msg_invalid_cod_modelo As String = "Código modelo não válido."
            Public Const msg_save_error As String = "Erro ao gravar modelo de equipamento."
            Public Const msg_save_duplicated As String = "Erro ao gravar modelo de equipamento. Chave duplicada."
            Public Const msg_delete_success As String = "Modelo de equipamento eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar modelo de equipamento."
        End Structure

#End Region


#Region "PROPRIEDADES"


        ''' <summary>
        ''' Set by validate_save, insert and update on failure. getdata clears it to an empty string
        ''' when its load fails.
        ''' </summary>
        Public Property message As String = String.Empty
        Public Property afected_rows As Integer = 0

        Private _CodEquipamento As String = String.Empty
        Private _CodFamilia As String = String.Empty
        Private _GuardaRedes As Boolean = False
        Private _CodModelo As String = String.Empty
        Private _Inativo As Boolean = False
        Private _Grelha_Cor As String = String.Empty
        Private _Cor As String = String.Empty
        Private _Cor_Descricao As String = String.Empty

        Public Property CodEquipamento As String
            Get
                Return _CodEquipamento
            End Get
            Set(value As String)
                _CodEquipamento = value
            End Set
        End Property

        Public Property CodFamilia As String
            Get
                Return _CodFamilia
            End Get
            Set(value As String)
                _CodFamilia = value
            End Set
        End Property

        Public Property GuardaRedes As Boolean
            Get
                Return _GuardaRedes
            End Get
            Set(value As Boolean)
                _GuardaRedes = value
            End Set
        End Property

        Public Property CodModelo As String
            Get
                Return _CodModelo
            End Get
            Set(value As String)
                _CodModelo = value
            End Set
        End Property

        Public Property Grelha_Cor As String
            Get
                Return _Grelha_Cor
            End Get
            Set(value As String)
                _Grelha_Cor = value
            End Set
        End Property
        Public Property Cor As String
            Get
                Return _Cor
            End Get
            Set(value As String)
                _Cor = value
            End Set
        End Property

        Public Property Cor_Descricao As String
            Get
                Return _Cor_Descricao
            End Get
            Set(value As String)
                _Cor_Descricao = value
            End Set
        End Property


        Public Property Inativo As Boolean
            Get
                Return _Inativo
            End Get
            Set(value As Boolean)
                _Inativo = value
            End Set
        End Property

        Private _DataRegisto As Date
        Public Property DataRegisto As Date
            Get
                Return _DataRegisto
            End Get
            Set(value As Date)
                _DataRegisto = value
            End Set
        End Property

        Private _UserRegisto As String = String.Empty
        Public Property UserRegisto As String
            Get
                Return _UserRegisto
            End Get
            Set(value As String)
                _UserRegisto = value
            End Set
        End Property

        Private _DataAlteracao As Date
        Public Property DataAlteracao As Date
            Get
                Return _DataAlteracao
            End Get
            Set(value As Date)
                _DataAlteracao = value
            End Set
        End Property

        Private _UserAlteracao As String = String.Empty
        Public Property UserAlteracao As String
            Get
                Return _UserAlteracao
            End Get
            Set(value As String)
                _UserAlteracao = value
            End Set
        End Property

#End Region


#Region "FUNÇÕES PUBLICAS"

        ''' <summary>
        ''' Follows the same validate, isNew, insert or update steps as the outer gravar, then
        ''' reloads. The returned Boolean reports only the save, not the reload.
        ''' </summary>
        Public Function gravar() As Boolean
            Dim _result As Boolean = False
            afected_rows = 0

            If Not validate_save() Then Return _result

            If isNew() Then
                _result = insert()
            Else
                _result = update()
            End If

            ' The reload matches on three columns only. When several rows share them, the fields
            ' may afterwards hold another model's or colour's values than those just saved.
            getdata()

            Return _result
        End Function

#End Region


#Region "FUNÇÕES PRIVADAS"

        ''' <summary>
        ''' Equipment, family and model code are required. The goalkeeper flag and colour code are
        ''' never checked, so an empty colour code is saved as is.
        ''' </summary>
        Private Function validate_save() As Boolean
            If String.IsNullOrWhiteSpace(_CodEquipamento) Then
                message = Mensagens.msg_invalid_cod_equipamento
                Return False
            End If

            If String.IsNullOrWhiteSpace(_CodFamilia) Then
                message = Mensagens.msg_invalid_cod_familia
                Return False
            End If

            If _GuardaRedes Then

            End If

            If String.IsNullOrWhiteSpace(_CodModelo) Then
                message = Mensagens.msg_invalid_cod_modelo
                Return False

            End If


            Return True
        End Function

        Private Function isNew() As Boolean
            Dim _result As Boolean = True
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand

            Try
                cn.Open()
                cmd.Connection = cn
                ' This existence key has five columns and includes model and colour, as update
                ' does. getdata matches on only three: equipment, family and goalkeeper flag. So a new
                ' model or colour for an existing family and flag is inserted as another row, not
                ' updated.
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Equipamento_Familia WHERE strCodEquipamento = @CodEquipamento AND strCodFamilia = @CodFamilia AND bitGuardaRedes = @GR AND strCodModelo = @CodModelo AND strCodigoCor = @CodCor) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.NVarChar).Value = _CodEquipamento
                cmd.Parameters.Add("@CodFamilia", SqlDbType.NVarChar).Value = _CodFamilia
                cmd.Parameters.Add("@GR", SqlDbType.Bit).Value = _GuardaRedes
                cmd.Parameters.Add("@CodModelo", SqlDbType.NVarChar).Value = _CodModelo
                cmd.Parameters.Add("@CodCor", SqlDbType.NVarChar).Value = _Cor

                ' The bit comes back as 1 when no row has all five values, which means the row
                ' must be inserted.
                _result = cmd.ExecuteScalar

            Catch ex As Exception
                ' A failed check counts as an existing row, so gravar goes to update, which then
                ' matches nothing or a row that already exists.
                _result = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return _result
        End Function

        ''' <summary>
        ''' Writes all columns except the alteration audit fields. The registration date comes from
        ''' the server's GETDATE().
        ''' </summary>
        Private Function insert() As Boolean
            Dim _result As Boolean = True
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand

            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "INSERT INTO Tbl_Equipamento_Familia (strCodEquipamento, strCodFamilia, bitGuardaRedes, strCodModelo, bitInativo, strGrelhaCor, strCodigoCor, strDescricaoCor, dtmDataRegisto, strUserRegisto) VALUES (@CodEquipamento, @CodFamilia, @GR, @CodModelo, @Inativo, @GrelhaCor, @Cor, @CorDescricao, GETDATE(), @User)"
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = _CodEquipamento
                cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _CodFamilia
                cmd.Parameters.Add("@GR", SqlDbType.Bit).Value = _GuardaRedes
                cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _CodModelo
                cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = _Inativo
                cmd.Parameters.Add("@GrelhaCor", SqlDbType.VarChar).Value = _Grelha_Cor
                cmd.Parameters.Add("@Cor", SqlDbType.VarChar).Value = _Cor
                cmd.Parameters.Add("@CorDescricao", SqlDbType.VarChar).Value = _Cor_Descricao
                cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto

                afected_rows = cmd.ExecuteNonQuery()

                _result = True

            Catch ex As SqlException
                ' Error 2627 marks a key violation, given the duplicated-key text; other SQL
                ' errors also carry the stack trace in message.
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated + vbNewLine + "ERROR: " + ex.Message
                Else
                    message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message + vbNewLine + ex.StackTrace
                End If

                _result = False

            Catch ex As Exception
                _result = False
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return _result
        End Function

        Private Function update() As Boolean
            Dim _result As Boolean = True
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand

            Try
                cn.Open()
                cmd.Connection = cn
                ' @CodModelo and @Cor appear in both SET and WHERE, so the matched row keeps its
                ' model and colour. Only inactive flag, colour grid, colour description and the
                ' alteration audit fields change.
                cmd.CommandText =
                "UPDATE Tbl_Equipamento_Familia " +
                "SET strCodModelo = @CodModelo, bitInativo = @Inativo, strGrelhaCor = @GrelhaCor, strCodigoCor = @Cor, strDescricaoCor = @CorDescricao, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User " +
                "WHERE strCodEquipamento = @CodEquipamento AND strCodFamilia = @CodFamilia AND bitGuardaRedes = @GR AND strCodModelo = @CodModelo AND strCodigoCor = @Cor"
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = _CodEquipamento
                cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _CodFamilia
                cmd.Parameters.Add("@GR", SqlDbType.Bit).Value = _GuardaRedes
                cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _CodModelo
                cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = _Inativo
                cmd.Parameters.Add("@GrelhaCor", SqlDbType.VarChar).Value = _Grelha_Cor
                cmd.Parameters.Add("@Cor", SqlDbType.VarChar).Value = _Cor
                cmd.Parameters.Add("@CorDescricao", SqlDbType.VarChar).Value = _Cor_Descricao
                cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserAlteracao

                afected_rows = cmd.ExecuteNonQuery()

                _result = True

            Catch ex As Exception
                _result = False
                message = Mensagens.msg_save_error + vbNewLine + "ERROR: " + ex.Message
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return _result
        End Function

        ''' <summary>
        ''' Reads the row keyed by equipment, family and goalkeeper flag and overwrites every field,
        ''' or leaves them untouched when no row or an error stops the read.
        ''' </summary>
        Private Sub getdata()
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim reader As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT strCodEquipamento, strCodFamilia, bitGuardaRedes, strCodModelo, bitInativo, strGrelhaCor, strCodigoCor, strDescricaoCor, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Tbl_Equipamento_Familia WHERE strCodEquipamento = @CodEquipamento AND strCodFamilia = @CodFamilia AND bitGuardaRedes = @GR "
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = _CodEquipamento
                cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _CodFamilia
                cmd.Parameters.Add("@GR", SqlDbType.Bit).Value = _GuardaRedes

                reader = cmd.ExecuteReader
                ' Read's result is unchecked. With no row, the next access throws and the Catch
                ' clears message, leaving the fields as they were.
                reader.Read()
                _CodEquipamento = reader("strCodEquipamento")
                _CodFamilia = reader("strCodFamilia")
                ' NULL columns fall back to False or an empty string, but NULL equipment or family
                ' codes throw and end the load.
                _GuardaRedes = If(IsDBNull(reader("bitGuardaRedes")), False, reader("bitGuardaRedes"))
                _CodModelo = If(IsDBNull(reader("strCodModelo")), String.Empty, reader("strCodModelo"))
                _Inativo = If(IsDBNull(reader("bitInativo")), False, reader("bitInativo"))
                _Grelha_Cor = If(IsDBNull(reader("strGrelhaCor")), String.Empty, reader("strGrelhaCor"))
                _Cor = If(IsDBNull(reader("strCodigoCor")), String.Empty, reader("strCodigoCor"))
                _Cor_Descricao = If(IsDBNull(reader("strDescricaoCor")), String.Empty, reader("strDescricaoCor"))

                ' NULL audit dates cannot become Date, so each pair is read in its own Try and a
                ' NULL keeps the previous value instead of aborting the load.
                Try
                    _DataRegisto = reader("dtmDataRegisto")
                    _UserRegisto = reader("strUserRegisto")
                Catch ex As Exception

                End Try

                Try
                    _DataAlteracao = reader("dtmDataAlteracao")
                    _UserAlteracao = reader("strUserAlteracao")
                Catch ex As Exception

                End Try

                reader.Close()

            Catch ex As Exception
                message = ""
            Finally
                cn.Close()
                reader = Nothing
                cmd = Nothing
                cn = Nothing
            End Try
        End Sub


#End Region

        ''' <summary>
        ''' Returns every family row for one equipment, ordered by family. The outer getdata reads
        ''' these columns by position.
        ''' </summary>
        Public Shared Function getView(codEquipamento As String) As DataTable
            Dim DataTable As New DataTable
            Dim sql As String =
                "SELECT strCodFamilia, bitGuardaRedes, strCodModelo, bitInativo, strGrelhaCor, strCodigoCor, strDescricaoCor " +
                "FROM Tbl_Equipamento_Familia " +
                "WHERE strCodEquipamento = @CodEquipamento " +
                "ORDER BY strCodFamilia"

            Try
                Dim dataAdapter As New SqlClient.SqlDataAdapter(sql, Class_RstGlobais.conexao)
                ' Nothing becomes an empty string, so the parameter always has a value and simply
                ' matches no equipment code.
                dataAdapter.SelectCommand.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = If(codEquipamento, String.Empty)
                DataTable.Locale = CultureInfo.InvariantCulture
                dataAdapter.Fill(DataTable)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            Return DataTable
        End Function
    End Class
#End Region

End Class

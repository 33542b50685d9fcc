' Keeps a product family both in the Tbl_Familia table and in the ERP's list of families. An
' instance holds one row. The code constructor loads that row through getdata. gravar validates
' the fields, asks the database whether the code exists, runs insert or update to match, then
' copies the description to the ERP through gravaERP and reloads the row. Failures are not thrown
' to callers: they show up as False with text in message, or as message boxes. The shared
' functions are stateless lookups on Tbl_Familia and the size-grid views, and each opens and
' closes its own connection from conexao.
Imports System
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Imports Eticadata.ERP


Public Class Class_RstFamilia

#Region "Var"

    ''' <summary>
    ''' This is the row key. Every SQL statement in the class filters on it, and getdata overwrites
    ''' it with the stored value when a row is found.
    ''' </summary>
    Private _Codigo As String = String.Empty
    Private _Descricao As String = String.Empty
    Private _Grelha As String = String.Empty
    Private _Inativo As Boolean = False
    ''' <summary>
    ''' DataRegisto and DataAlteracao hold Date's default until getdata reads them. Insert and
    ''' update fill these columns on the server, so values set through the properties are never
    ''' sent.
    ''' </summary>
    Private _DataRegisto As Date
    Private _UserRegisto As String = String.Empty
    Private _DataAlteracao As Date
    Private _UserAlteracao As String = String.Empty
    ''' <summary>
    ''' Read message after a False result. gravar does not clear it before saving, so it can still
    ''' hold text from an earlier attempt.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' gravar resets this to zero. It then holds ExecuteNonQuery's count from insert or update: for
    ''' example 1 when one row was written, or 0 when the UPDATE matched no code.
    ''' </summary>
    Public Property afected_rows As Integer = 0

#End Region

#Region "Prop"

    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(ByVal value As String)
            _Codigo = value
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set(ByVal value As String)
            _Descricao = value
        End Set
    End Property

    Public Property Grelha() As String
        Get
            Return _Grelha
        End Get
        Set(ByVal value As String)
            _Grelha = value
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

#Region "Msg"

    ''' <summary>
    ''' These are the texts that validate_save, insert and update copy into message.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_grelha As String = "Tipo de grelha não válida."
        Public Const msg_save_error As String = "Erro ao gravar familia."
        Public Const msg_save_duplicated As String = "Erro ao gravar familia. Chave duplicada."
        Public Const msg_delete_success As String = "Familia eliminar com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar familia."
    End Structure

#End Region

#Region "Construtores"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads an existing family at once. If no row matches, every field except Codigo keeps its
    ''' default, and message says that no family has that code.
    ''' </summary>
    Public Sub New(ByVal codigo As String)
        _Codigo = codigo
        getdata()
    End Sub

#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' The order matters. Validation runs first, so bad input never opens a connection. isNew then
    ''' picks the statement. The ERP copy and the reload run only after a successful SQL write. The
    ''' returned value reflects the SQL write alone, not the ERP step.
    ''' </summary>
    Public Function gravar() As Boolean

        Dim result As Boolean = False
        afected_rows = 0

        If Not validate_save() Then
            Return result
        End If

        If isNew() Then
            result = insert()
        Else
            result = update()
        End If

        If result Then
            gravaERP()
        End If

        ' Reloads the row so the dates and users written by the database appear in the properties.
        ' This runs only when the save succeeded.
        If result Then getdata()
        Return result

    End Function

    ''' <summary>
    ''' Checks the fields in order and stops at the first blank one, so message names only that
    ''' field. For example, with Codigo and Descricao both empty, only the code is reported. Inativo
    ''' is not checked.
    ''' </summary>
    Private Function validate_save() As Boolean

        If String.IsNullOrWhiteSpace(_Codigo) Then message = Mensagens.msg_invalid_codigo : Return False
        If String.IsNullOrWhiteSpace(_Descricao) Then message = Mensagens.msg_invalid_descricao : Return False
        If String.IsNullOrWhiteSpace(_Grelha) Then message = Mensagens.msg_invalid_grelha : Return False

        Return True

    End Function

    ''' <summary>
    ''' Returns True when no row has this code. The query answers 0 when the code exists and 1 when
    ''' it does not, as a BIT, so ExecuteScalar's value converts straight to the "is new" Boolean.
    ''' </summary>
    Private Function isNew() As Boolean

        Dim result As Boolean = True

        Dim cnn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Familia WHERE strCodigo = @Codigo) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            result = cmd.ExecuteScalar
        Catch ex As Exception
            ' A failed existence check counts as new, so gravar takes the insert path, which
            ' reports an error if the row already exists.
            result = True
        Finally
            cnn.Close()
            cmd = Nothing
            cnn = Nothing
        End Try

        Return result

    End Function

    ''' <summary>
    ''' The server supplies the registration date through GETDATE(), and GlobalUtilizador supplies
    ''' the user. Because of this, DataRegisto and UserRegisto are never written from the
    ''' properties.
    ''' </summary>
    Private Function insert() As Boolean

        Dim result As Boolean = True

        Dim cnn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "INSERT INTO Tbl_Familia (strCodigo, strDescricao, strGrelha, dtmDataRegisto, strUserRegisto, bitInativo) " _
                                & "VALUES (@Codigo, @Descricao, @Grelha, GETDATE(), @User, @Inativo)"
            ' Parameters bind by name, so their order here does not have to follow the VALUES
            ' list.
            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
            cmd.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = _Descricao
            cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = _Inativo
            cmd.Parameters.Add("@Grelha", SqlDbType.NVarChar).Value = _Grelha
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador
            afected_rows = cmd.ExecuteNonQuery()

            result = True
        Catch ex As SqlException
            ' 2627 is SQL Server's error for a primary key or unique constraint violation, for
            ' example when two sessions save the same new code. That case gets the duplicate-key
            ' text without the stack trace.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
            Else
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
            End If
            result = False
        Catch ex As Exception
            result = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            cnn.Close()
            cmd = Nothing
            cnn = Nothing
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Rewrites every editable column for the code and stamps the change date and user. The
    ''' registration columns, which only insert sets, keep their stored values.
    ''' </summary>
    Private Function update() As Boolean

        Dim result As Boolean = True

        Dim cnn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try

            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "UPDATE Tbl_Familia " _
                                & "SET strDescricao = @Descricao, strGrelha = @Grelha, bitInativo = @Inativo, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User " _
                                & "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
            cmd.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = _Descricao
            cmd.Parameters.Add("@Grelha", SqlDbType.NVarChar).Value = _Grelha
            cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = _Inativo
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador
            afected_rows = cmd.ExecuteNonQuery()

            result = True
        Catch ex As Exception
            result = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            cnn.Close()
            cmd = Nothing
            cnn = Nothing
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Find returns an ERP family object for the code, marked IsNew when the ERP has none, so one
    ''' path covers both creating and updating. Only the description is copied. For a new family,
    ''' the type code comes from the first entry in lstTpFamilias whose Nivel is 1, or stays empty
    ''' if no entry has that level.
    ''' </summary>
    Private Function gravaERP() As Boolean
        Dim result As Boolean = False

        Dim y_fam As Eticadata.ERP.Familia = myEtiApp.Tabelas.Familias.Find(_Codigo)

        Try
            y_fam.Descricao = _Descricao
            If y_fam.IsNew Then
                Dim tab_familia_campo As String = String.Empty
                Dim tabela As DataTable = myEtiApp.Tabelas.TipoFamilias.lstTpFamilias
                For Each row In tabela.Rows
                    Dim etitipofam As TipoFamilia = myEtiApp.Tabelas.TipoFamilias.Find(row(0))
                    If etitipofam.Nivel = 1 Then tab_familia_campo = etitipofam.Codigo : Exit For
                Next
                y_fam.CodTpFamilia = tab_familia_campo
            End If

            Dim listMsg As New List(Of String)
            ' When Validate fails it fills listMsg. The lines are joined into one exception text,
            ' which the general catch shows.
            If y_fam.Validate(listMsg) Then

                If Not String.IsNullOrEmpty(y_fam.EtiWarningCode) Then

                    ' A warning needs the user's consent. Answering anything but Yes throws
                    ' UnauthorizedAccessException, and the first catch takes it without showing an
                    ' error box.
                    If MsgBox("WARNING CODE: " & y_fam.EtiWarningCode & vbNewLine _
                    & "WARNING DESCRIPTION: " & y_fam.EtiWarningDescription & vbNewLine _
                    & "WARNING LINE: " & y_fam.EtiWarningLine & vbNewLine & vbNewLine _
                    & "Deseja continuar?", vbYesNo, "ETICADATA") <> vbYes Then

                        Throw New UnauthorizedAccessException

                    End If

                End If

                ' Update can report failure through EtiErrorCode instead of an exception, so the
                ' code checks that value afterwards and turns it into an exception.
                myEtiApp.Tabelas.Familias.Update(y_fam)

                If Not String.IsNullOrEmpty(y_fam.EtiErrorCode) Then

                    Throw New Exception("ERROR CODE: " & y_fam.EtiErrorCode & vbNewLine _
                                & "ERROR DESCRIPTION: " & y_fam.EtiErrorDescription & vbNewLine _
                                & "ERROR LINE: " & y_fam.EtiErrorLine
                                )

                End If

            Else
                Dim errmsg As String = "LISTA DE ERROS: "
                For Each strErr As String In listMsg
                    errmsg += vbNewLine & strErr
                Next

                Throw New Exception(errmsg)
            End If

        Catch ex1 As System.UnauthorizedAccessException
            result = False

        Catch ex As Exception
            result = False
            ' All other ERP failures end here as a message box. Nothing is written to message, and
            ' the database row saved just before stays in place.
            MsgBox("Erro ao gravar familia para o Eticadata." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ETICADATA")

        Finally
            y_fam = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads one row by code into the fields. If no row exists, the first column access throws, and
    ''' the catch sets message while the fields keep their earlier values.
    ''' </summary>
    Private Sub getdata()

        Dim codigo As String = _Codigo

        Dim cnn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand
        Dim Reader As SqlDataReader

        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SELECT strCodigo, strDescricao, strGrelha, dtmDataRegisto, strUserRegisto, " _
                            & "dtmDataAlteracao, strUserAlteracao, bitInativo " _
                            & "FROM Tbl_Familia " _
                            & "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
            Reader = cmd.ExecuteReader
            Reader.Read()

            _Codigo = Reader("strCodigo")
            _Descricao = Reader("strDescricao")
            ' strGrelha can be NULL, and it becomes an empty string. validate_save would then
            ' reject that value on the next save until a grid is set.
            _Grelha = If(IsDBNull(Reader("strGrelha")), String.Empty, Reader("strGrelha"))
            _Inativo = Reader("bitInativo")

            ' Each date and user pair is read in its own Try. A NULL date, such as
            ' dtmDataAlteracao on a row that was never updated, fails the cast and leaves that
            ' pair unchanged without stopping the load.
            Try
                _DataRegisto = Reader("dtmDataRegisto")
                _UserRegisto = Reader("strUserRegisto")
            Catch ex As Exception

            End Try

            Try
                _DataAlteracao = Reader("dtmDataAlteracao")
                _UserAlteracao = Reader("strUserAlteracao")
            Catch ex As Exception

            End Try

            Reader.Close()
        Catch ex As Exception
            message = "Código não válido." & vbNewLine &
                "Nenhuma familia encontrada com o código: " & codigo
        Finally
            cnn.Close()
            Reader = Nothing
            cmd = Nothing
            cnn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns the family's grid code. A failed query, or a NULL strGrelha that cannot convert to
    ''' String, gives an empty string.
    ''' </summary>
    Public Shared Function getCodGrelhaTamanho(codFamilia As String) As String

        Dim result As String = String.Empty

        Dim cnn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SELECT strGrelha FROM Tbl_Familia " _
                            & "WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = codFamilia
            result = cmd.ExecuteScalar()
        Catch ex As Exception
            result = String.Empty
        Finally
            cnn.Close()

            cmd = Nothing
            cnn = Nothing
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Runs the same lookup as getCodGrelhaTamanho. On failure, the empty catch leaves the result
    ''' at its initial empty string.
    ''' </summary>
    Public Shared Function GetGrelha(Familia As String) As String

        Dim result As String = String.Empty

        Dim cnn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SELECT strGrelha FROM Tbl_Familia " _
                                & "WHERE strCodigo = @Codigo"
            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = Familia
            result = cmd.ExecuteScalar
        Catch ex As Exception

        Finally
            cnn.Close()

            cmd = Nothing
            cnn = Nothing
        End Try

        Return result

    End Function

    ''' <summary>
    ''' With a non-blank codGrelha, both the WHERE clause and its parameter are added, so the two
    ''' checks must stay in step. A blank or omitted value lists every size, ordered by description.
    ''' </summary>
    Public Shared Function getGrelhaTam(Optional codGrelha As String = "") As DataTable
        Dim result As New DataTable

        Dim sql As String = "Select strCodigo As [Código], strDescricao As [Descrição] FROM View_Grelha_Tamanho " _
                            & If(Not String.IsNullOrWhiteSpace(codGrelha), "WHERE strCodGrelha = @CodGrelha ", " ") _
                            & "ORDER BY strDescricao"

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            If Not String.IsNullOrWhiteSpace(codGrelha) Then da.SelectCommand.Parameters.Add("@CodGrelha", SqlDbType.NVarChar).Value = codGrelha
            ' The invariant locale makes sorting and string comparison in the filled table the
            ' same for every user's culture.
            result.Locale = Globalization.CultureInfo.InvariantCulture
            da.Fill(result)
        Catch ex As SqlException
            ' Only SqlException is caught and shown. Other exceptions, such as a malformed
            ' connection string, reach the caller.
            MsgBox(ex.Message)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns, through the ByRef argument, the code of the size whose description matches. If
    ''' several sizes share a description, ExecuteScalar gives the first row's code. A null
    ''' description is searched as empty, and a failure sets an empty code.
    ''' </summary>
    Public Shared Sub getCodigoTamanho(ByRef codigo As String, descricao As String)

        Dim cnn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand

        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SELECT strCodigo FROM View_Grelha_Tamanho WHERE strDescricao = @Descricao "
            cmd.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = If(descricao, String.Empty)
            codigo = cmd.ExecuteScalar

        Catch ex As Exception
            codigo = String.Empty
        Finally
            cnn.Close()
            cmd = Nothing
            cnn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Lists every family, active and inactive, ordered by code, with column captions meant for
    ''' display.
    ''' </summary>
    Public Shared Function getView() As DataTable

        Dim result As New DataTable

        Dim sql As String = "SELECT strCodigo AS [Código], strDescricao AS [Descrição], bitInativo AS [Inativo] " _
                            & "FROM Tbl_Familia " _
                            & "ORDER BY strCodigo"

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            result.Locale = Globalization.CultureInfo.InvariantCulture
            da.Fill(result)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' A null equipment code is sent as empty, so the parameter always has a value and simply
    ''' matches no rows.
    ''' </summary>
    Public Shared Function getFamiliaPorEquipamento(codEquipamento As String) As DataTable

        Dim result As New DataTable

        Dim sql As String = "SELECT strCodigo AS [Código], strDescricao AS [Descrição] FROM View_Familia_Equipamento WHERE strCodEquipamento = @CodEquipamento ORDER BY strCodigo"

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            da.SelectCommand.Parameters.Add("@CodEquipamento", SqlDbType.NVarChar).Value = If(codEquipamento, String.Empty)
            result.Locale = Globalization.CultureInfo.InvariantCulture
            da.Fill(result)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' No return type is declared, so the DataTable comes back typed as Object. Its column aliases,
    ''' col_codigo and col_descricao, differ from the display captions the other lists use.
    ''' </summary>
    Public Shared Function getGrelhaTamanhos()

        Dim result As New DataTable

        Dim sql As String = "SELECT strCodigo AS [col_codigo], strDescricao AS [col_descricao] " _
                            & "FROM View_Grelhas_tamanhos_EticaData " _
                            & "ORDER BY strCodigo"

        Try
            Dim da As New SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            result.Locale = Globalization.CultureInfo.InvariantCulture
            da.Fill(result)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return result
    End Function

#End Region

End Class

' Loads, checks and saves one product model (a Tbl_Modelo row) and its section links in
' Tbl_Modelo_Seccao, and provides shared queries that return model lists, grid lookups and a
' size-by-colour matrix as DataTables. An instance keeps the row's columns in private fields. The
' codigo constructor fills them through getdata. gravar runs validate_save, then isNew to choose
' insert or update, then one insertModeloSeccao per entry in LstSeccoes, and finally getdata
' again. Each instance query opens its own SqlConnection from Class_RstGlobais.conexao and closes
' it in Finally, and failures come back as text in message rather than as exceptions, except in
' IsArtigoReferencia.
Imports System.Data.SqlClient
Imports BETRACEDLL

Public Class Class_RstModelo

    ''' <summary>
    ''' Holds the user-facing texts as constants; validate_save and the insert, update and delete
    ''' methods copy them into message, sometimes followed by the database error text.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_save_error As String = "Erro ao gravar modelo."
        Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_descritivo As String = "Descritivo não válido."
        Public Const msg_invalid_codFamilia As String = "Código de familia não válido."
        Public Const msg_invalid_grelhaCor As String = "Grelha cor não é válida."
        Public Const msg_invalid_grelhaTam As String = "Grelha tamanho não é válida."
        Public Const msg_invalid_iva As String = "Código de IVA não é válido."
        Public Const msg_invalid_tipo_artigo As String = "Tipo de Artigo não é válido."
        Public Const msg_invalid_unidade As String = "Unidade não é válida."
        Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar modelo."
    End Structure
    ''' <summary>
    ''' Text of the latest failure. Only the constructors clear it, so text left by an earlier
    ''' failed call survives a later successful one.
    ''' </summary>
    Public Property message As String
    ''' <summary>
    ''' Row count from the most recent ExecuteNonQuery. After gravar with sections it holds the
    ''' count of the last section insert, not the model row's count.
    ''' </summary>
    Public Property afected_rows As Integer

#Region "Fields"
    Private _Codigo As String = String.Empty
    Private _Descricao As String = String.Empty
    Private _CaminhoImagem As String = String.Empty
    Private _Descritivo As String = String.Empty
    Private _CodFamilia As String = String.Empty
    Private _CodIva As String = String.Empty
    Private _TipoArtigo As String = String.Empty
    Private _GrelhaCor As String = String.Empty
    Private _Unidade As String = String.Empty
    Private _Inativo As Boolean = False
    ''' <summary>
    ''' Starts as an empty list, so a new model saves with no section links; getdata replaces it
    ''' with the stored section codes.
    ''' </summary>
    Private _LstSeccoes As New List(Of String)
    ''' <summary>
    ''' The registration date and user are filled only by getdata; insert stamps the row with
    ''' GETDATE() and Class_RstGlobais.GlobalUtilizador instead of these fields.
    ''' </summary>
    Private _DataRegisto As Date

    Private _UserRegisto As String = String.Empty
    ''' <summary>
    ''' Stays at Date's default value when the loaded row has NULL in dtmDataAlteracao, because
    ''' getdata's conversion fails and the error is swallowed.
    ''' </summary>
    Private _DataAlteracao As Date

    ''' <summary>
    ''' update writes this value into strUserAlteracao, so whatever it holds when gravar runs
    ''' becomes the recorded alteration user.
    ''' </summary>
    Private _UserAlteracao As String = String.Empty

#End Region

#Region "Propriedades"
    Public Property Codigo As String
        Get
            Return _Codigo
        End Get
        Set(value As String)
            _Codigo = value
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

    Public Property CaminhoImagem As String
        Get
            Return _CaminhoImagem
        End Get
        Set(value As String)
            _CaminhoImagem = value
        End Set
    End Property

    Public Property Descritivo As String
        Get
            Return _Descritivo
        End Get
        Set(value As String)
            _Descritivo = value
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

    Public Property CodIva As String
        Get
            Return _CodIva
        End Get
        Set(value As String)
            _CodIva = value
        End Set
    End Property

    Public Property TipoArtigo As String
        Get
            Return _TipoArtigo
        End Get
        Set(value As String)
            _TipoArtigo = value
        End Set
    End Property

    Public Property GrelhaCor As String
        Get
            Return _GrelhaCor
        End Get
        Set(value As String)
            _GrelhaCor = value
        End Set
    End Property

    Public Property Unidade As String
        Get
            Return _Unidade
        End Get
        Set(value As String)
            _Unidade = value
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

    ''' <summary>
    ''' The setter stores the given list reference itself, so later changes made through the
    ''' caller's list also change which sections gravar links.
    ''' </summary>
    Public Property LstSeccoes As List(Of String)
        Get
            Return _LstSeccoes
        End Get
        Set(value As List(Of String))
            _LstSeccoes = value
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

#End Region

    ''' <summary>
    ''' Inicializa um objeto_Modelo, sem atribuir valores a nenhuma propriedade.
    ''' </summary>
    Sub New()
        message = String.Empty
        afected_rows = 0
    End Sub

    ''' <summary>
    ''' Inicializa um objeto_Modelo a partir do Código de um modelo previamente registado.
    ''' </summary>
    ''' <param name="codigo">String.
    ''' Código de objeto_Modelo.</param>
    Sub New(ByVal codigo As String)
        message = String.Empty
        afected_rows = 0

        ' Codigo must be set before getdata, which uses it as the lookup key.
        Me.Codigo = codigo


        ' If no row matches, getdata leaves the other properties at their defaults and puts a
        ' not-found text in message, which is the only sign of failure to the caller.
        getdata()
    End Sub

    ''' <summary>
    ''' Se o modelo não existir, insere um novo registo de modelo criado dinamicamente a partir das propriedades deste objeto.
    ''' Se o modelo já estiver registado, atualiza o registo desse modelo.
    ''' </summary>
    Public Function gravar() As Boolean
        ' Starts as False with afected_rows at zero, so an early exit on failed validation returns
        ' False with message already set by validate_save.
        gravar = False
        Me.afected_rows = 0

        If Not Me.validate_save() Then Exit Function

        ' If the existence check itself fails, isNew returns True, so the row goes through
        ' insert, which reports an error if it already exists.
        If Me.isNew = True Then
            gravar = Me.insert()
        Else
            gravar = Me.update()
        End If

        If gravar = True Then
            ' Each section code gets its own insert and the Boolean result is not examined, so a
            ' failing link only leaves text in message and gravar still returns True. Nothing here
            ' deletes links already stored; only eliminarSeccoes removes them.
            For Each codSeccao In Me.LstSeccoes
                insertModeloSeccao(codSeccao)
            Next
        End If


        ' Reloads from the database after a successful save, so LstSeccoes and the audit fields
        ' match the stored rows.
        If gravar = True Then getdata()
        Return gravar

    End Function


    ''' <summary>
    ''' Verifica automáticamente todas as restrições a que as propriedades do objeto_Modelo estão sujeitas.
    ''' </summary>
    Private Function validate_save() As Boolean

        ' Rules are checked in order and only the first failure is reported. Descritivo and
        ' CaminhoImagem are optional.
        If String.IsNullOrWhiteSpace(Me.Codigo) Then
            Me.message = Mensagens.msg_invalid_codigo
            Return False
        End If

        If String.IsNullOrWhiteSpace(Me.Descricao) Then
            Me.message = Mensagens.msg_invalid_descricao
            Return False
        End If

        If String.IsNullOrWhiteSpace(Me.CodFamilia) Then
            Me.message = Mensagens.msg_invalid_codFamilia
            Return False
        End If

        If String.IsNullOrWhiteSpace(Me.GrelhaCor) Then
            Me.message = Mensagens.msg_invalid_grelhaCor
            Return False
        End If

        ' CodIva is a string but must parse as a whole number of at least 1, because insert and
        ' update send it as an Int parameter; for example "23" passes while "0", "-1" or "abc" set
        ' msg_invalid_iva.
        Dim codIvaNum As Integer
        If Not Integer.TryParse(Me.CodIva, codIvaNum) OrElse codIvaNum < 1 Then
            Me.message = Mensagens.msg_invalid_iva
            Return False
        End If

        If String.IsNullOrWhiteSpace(Me.TipoArtigo) Then
            Me.message = Mensagens.msg_invalid_tipo_artigo
            Return False
        End If

        If String.IsNullOrWhiteSpace(Me.Unidade) Then
            Me.message = Mensagens.msg_invalid_unidade
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Caminho da imagem relativo a Class_RstAnexos.path_modelos, tal como é guardado na BD.
    ''' </summary>
    Private Function caminhoImagemRelativo() As String
        ' Strips the shared image folder prefix so only the relative part is stored, and getdata
        ' adds the same prefix back on load. With path_modelos "imgs\" and CaminhoImagem
        ' "imgs\m1.jpg" the result is "m1.jpg"; a path outside that folder, or an empty folder
        ' setting, is returned unchanged.
        Dim pasta As String = Class_RstAnexos.path_modelos
        If Not String.IsNullOrEmpty(Me.CaminhoImagem) AndAlso Not String.IsNullOrEmpty(pasta) AndAlso Me.CaminhoImagem.StartsWith(pasta) Then
            Return Me.CaminhoImagem.Substring(pasta.Length)
        End If
        Return Me.CaminhoImagem
    End Function

    ''' <summary>
    ''' Verifica se o modelo ainda não existe na BD.
    ''' </summary>
    Private Function isNew() As Boolean
        isNew = True

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            ' The query yields bit 0 when a row with this code exists and 1 when it does not, so
            ' CBool of the scalar is the answer directly.
            comm.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Modelo WHERE strCodigo = @Codigo) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            comm.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = Me.Codigo

            Return CBool(comm.ExecuteScalar())

        Catch ex As Exception
            isNew = True

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Insere um novo modelo na Tabela Tbl_Modelo.
    ''' Este método não altera o valor de nenhuma propriedade desta classe.
    ''' </summary>
    Private Function insert() As Boolean
        insert = True

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            ' The registration date comes from the server clock through GETDATE(), and the user
            ' from Class_RstGlobais.GlobalUtilizador, not from the DataRegisto or UserRegisto
            ' properties.
            comm.CommandText = "INSERT INTO Tbl_Modelo (strCodigo, strDescricao, strDescritivo, strCodFamilia, strCaminhoImagem, bitInativo, strGrelhaCor, intCodIVA, strCodTipoArtigo, strCodUnidade, dtmDataRegisto, strUserRegisto) VALUES (@Codigo, @Descricao, @Descritivo, @CodFamilia, @Img, @Inativo, @GrelhaCor, @IVA, @TipoArtigo, @Unidade, GETDATE(), @User)"
            comm.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = Me.Codigo
            comm.Parameters.Add("@Descricao", SqlDbType.VarChar).Value = Me.Descricao
            comm.Parameters.Add("@Descritivo", SqlDbType.VarChar).Value = Me.Descritivo
            comm.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = Me.CodFamilia
            ' The image path is stored relative to path_modelos; see caminhoImagemRelativo.
            comm.Parameters.Add("@Img", SqlDbType.VarChar).Value = caminhoImagemRelativo()
            comm.Parameters.Add("@Inativo", SqlDbType.Bit).Value = Me.Inativo
            comm.Parameters.Add("@GrelhaCor", SqlDbType.VarChar).Value = If(Not String.IsNullOrWhiteSpace(Me.GrelhaCor), Me.GrelhaCor, DBNull.Value)
            ' The string CodIva goes into an Int parameter and is converted when the command runs;
            ' validate_save has already checked that it parses.
            comm.Parameters.Add("@IVA", SqlDbType.Int).Value = Me.CodIva
            comm.Parameters.Add("@TipoArtigo", SqlDbType.VarChar).Value = Me.TipoArtigo
            comm.Parameters.Add("@Unidade", SqlDbType.VarChar).Value = Me.Unidade
            comm.Parameters.Add("@User", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador

            Me.afected_rows = comm.ExecuteNonQuery()
            Return True

        Catch ex As SqlException
            ' SQL Server error 2627 is a primary key or unique constraint violation and gets the
            ' duplicate-key message; other SQL errors get the generic message plus the stack
            ' trace.
            If ex.Number = 2627 Then
                Me.message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex.Message
            Else
                Me.message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message & vbCrLf & ex.StackTrace
            End If

            insert = False

        Catch ex As Exception
            insert = False
            Me.message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Associa o modelo ao código de secção na tabela Tbl_Modelo_Seccao.
    ''' </summary>
    Private Function insertModeloSeccao(ByVal codSeccao As String) As Boolean
        ' Inserts one link row with the server date and the global user. If the table rejects a
        ' duplicate key (error 2627), the duplicate-key message is set and False is returned.
        insertModeloSeccao = True

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "INSERT INTO Tbl_Modelo_Seccao (strCodModelo, strCodSeccao, dtmDataRegisto, strUserRegisto) VALUES (@CodigoModelo, @CodigoSeccao, GETDATE(), @User)"
            comm.Parameters.Add("@CodigoModelo", SqlDbType.VarChar).Value = Me.Codigo
            comm.Parameters.Add("@CodigoSeccao", SqlDbType.VarChar).Value = codSeccao
            comm.Parameters.Add("@User", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador

            Me.afected_rows = comm.ExecuteNonQuery()
            Return True

        Catch ex As SqlException
            If ex.Number = 2627 Then
                Me.message = Mensagens.msg_save_duplicated & vbCrLf & "ERROR: " & ex.Message
            Else
                Me.message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message & vbCrLf & ex.StackTrace
            End If

            insertModeloSeccao = False

        Catch ex As Exception
            insertModeloSeccao = False
            Me.message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Atualiza registo do modelo na Tabela Tbl_Modelo.
    ''' </summary>
    Private Function update() As Boolean
        update = True

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            ' Every editable column is overwritten, optional ones with empty strings when blank.
            ' strCodigo appears only in the WHERE clause, so update cannot change a model's code.
            ' When no row matches, ExecuteNonQuery returns 0 and the method still returns True.
            comm.CommandText = "UPDATE Tbl_Modelo SET strDescricao = @Descricao, strDescritivo = @Descritivo, strCodFamilia = @CodFamilia, strCaminhoImagem = @Img, bitInativo = @Inativo, strGrelhaCor = @GrelhaCor, intCodIVA = @IVA, strCodTipoArtigo = @TipoArtigo, strCodUnidade = @Unidade, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strCodigo = @Codigo "
            comm.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = Me.Codigo
            comm.Parameters.Add("@Descricao", SqlDbType.VarChar).Value = Me.Descricao
            comm.Parameters.Add("@Descritivo", SqlDbType.VarChar).Value = Me.Descritivo
            comm.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = Me.CodFamilia
            comm.Parameters.Add("@Img", SqlDbType.VarChar).Value = caminhoImagemRelativo()
            comm.Parameters.Add("@Inativo", SqlDbType.Bit).Value = Me.Inativo
            comm.Parameters.Add("@GrelhaCor", SqlDbType.VarChar).Value = If(Not String.IsNullOrWhiteSpace(Me.GrelhaCor), Me.GrelhaCor, DBNull.Value)
            comm.Parameters.Add("@IVA", SqlDbType.Int).Value = Me.CodIva
            comm.Parameters.Add("@TipoArtigo", SqlDbType.VarChar).Value = Me.TipoArtigo
            comm.Parameters.Add("@Unidade", SqlDbType.VarChar).Value = Me.Unidade
            comm.Parameters.Add("@User", SqlDbType.VarChar).Value = Me.UserAlteracao

            Me.afected_rows = comm.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            update = False
            Me.message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Removes every section link of this model in one statement. Success does not depend on the
    ''' row count, so a model with no links returns True with afected_rows 0. gravar only adds
    ''' links, so old links are removed only by calling this method.
    ''' </summary>
    Public Function eliminarSeccoes() As Boolean
        eliminarSeccoes = False

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "DELETE FROM Tbl_Modelo_Seccao WHERE strCodModelo = @CodModelo"
            comm.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = Me.Codigo

            Me.afected_rows = comm.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            eliminarSeccoes = False
            Me.message = Mensagens.msg_delete_error & vbCrLf & "ERROR: " & ex.Message

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Reads section codes on its own connection, which lets getdata call it while its own reader
    ''' is still open. A connection or query error ends the read and returns what was collected so
    ''' far, which may be an empty list.
    ''' </summary>
    Public Function getListaSeccoes() As List(Of String)
        getListaSeccoes = New List(Of String)

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand
        Dim reader As SqlDataReader

        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "SELECT strCodSeccao " &
                                "FROM Tbl_Modelo_Seccao " &
                                "WHERE strCodModelo = @Modelo"
            comm.Parameters.Add("@Modelo", SqlDbType.NVarChar).Value = Me.Codigo
            reader = comm.ExecuteReader

            Dim codSeccao As String
            While reader.Read

                ' A value that cannot be converted to String, such as a NULL strCodSeccao, throws
                ' here and only that row is skipped.
                Try : codSeccao = reader("strCodSeccao")
                    getListaSeccoes.Add(codSeccao)
                Catch ex As Exception : End Try

            End While

            reader.Close()

        Catch ex As Exception

        Finally
            conn.Close()
            reader = Nothing
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills the properties from the Tbl_Modelo row whose strCodigo equals Codigo, then loads the
    ''' section list.
    ''' </summary>
    Private Sub getdata()

        ' Keeps the requested code for the error text, because Me.Codigo is reassigned from the
        ' row once a row has been read.
        Dim auxCod = Me.Codigo

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand
        Dim reader As SqlDataReader
        Dim DtReferencias As New DataTable


        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "SELECT strCodigo, strDescricao, strDescritivo, strCodFamilia, " &
                                "bitInativo, strGrelhaCor, strCaminhoImagem, intCodIVA, strCodTipoArtigo, " &
                                "strCodUnidade, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, " &
                                "strUserAlteracao " &
                                "FROM Tbl_Modelo " &
                                "WHERE strCodigo = @Codigo "
            comm.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = Me.Codigo
            reader = comm.ExecuteReader

            ' The result of Read is not checked. When no row matches, the first column access
            ' throws and the catch writes the not-found message, leaving every property unchanged,
            ' Codigo included.
            reader.Read()

            ' Columns read without an IsDBNull guard must be non-NULL. A NULL there throws and
            ' stops the load partway, so properties assigned before it keep their new values.
            Me.Codigo = reader("strCodigo")
            Me.Descricao = reader("strDescricao")
            Me.Descritivo = If(IsDBNull(reader("strDescritivo")), String.Empty, reader("strDescritivo"))
            Me.CodFamilia = If(IsDBNull(reader("strCodFamilia")), String.Empty, reader("strCodFamilia"))
            ' Prefixes path_modelos to the stored relative path, reversing caminhoImagemRelativo.
            ' A NULL column fails the string test, and the swallowed error leaves CaminhoImagem
            ' unchanged.
            Try : Me.CaminhoImagem = If(String.IsNullOrWhiteSpace(reader("strCaminhoImagem")), "", Class_RstAnexos.path_modelos & reader("strCaminhoImagem")) : Catch ex As Exception : End Try
            Me.Inativo = If(IsDBNull(reader("bitInativo")), False, reader("bitInativo"))
            Me.GrelhaCor = If(IsDBNull(reader("strGrelhaCor")), String.Empty, reader("strGrelhaCor"))
            Me.CodIva = reader("intCodIVA")
            Me.TipoArtigo = reader("strCodTipoArtigo")
            Me.Unidade = reader("strCodUnidade")

            ' Each audit date and user pair is read in its own guarded block. A NULL date also
            ' skips its user, and rows that were never updated leave DataAlteracao at Date's
            ' default.
            Try
                Me.DataRegisto = reader("dtmDataRegisto")
                Me.UserRegisto = reader("strUserRegisto")
            Catch ex As Exception
            End Try

            Try
                Me.DataAlteracao = reader("dtmDataAlteracao")
                Me.UserAlteracao = reader("strUserAlteracao")
            Catch ex As Exception
            End Try

            ' Loads the sections through getListaSeccoes, replacing the list reference.
            Me.LstSeccoes = getListaSeccoes()

            reader.Close()

        Catch ex As Exception
            ' Any failure above, not only a missing row, ends up with this not-found text.
            Me.message = "Código não válido." & vbCrLf & "Nenhum modelo encontrada com o código: " & auxCod

        Finally
            conn.Close()
            reader = Nothing
            comm = Nothing
            conn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Reads strCodFamilia from the database, not from the CodFamilia property, so it reflects the
    ''' saved row. A NULL value makes CStr throw, and the swallowed error leaves the result as
    ''' String.Empty, as any other error does.
    ''' </summary>
    Public Function GetFamilia() As String
        GetFamilia = String.Empty

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "SELECT strCodFamilia FROM Tbl_Modelo WHERE strCodigo = @Modelo"
            comm.Parameters.Add("@Modelo", SqlDbType.NVarChar).Value = Me.Codigo
            Return CStr(comm.ExecuteScalar)

        Catch ex As Exception

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds the grid code of this model's family by joining Tbl_Familia on the model's
    ''' strCodFamilia; GetMatrizView uses it as the size grid. A NULL value or an error gives
    ''' String.Empty, as in GetFamilia.
    ''' </summary>
    Public Function GetGrelhaFamilia() As String
        GetGrelhaFamilia = String.Empty

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "SELECT strGrelha FROM Tbl_Familia f JOIN Tbl_Modelo m ON f.strCodigo = strCodFamilia WHERE m.strCodigo = @Modelo"
            comm.Parameters.Add("@Modelo", SqlDbType.NVarChar).Value = Me.Codigo
            Return CStr(comm.ExecuteScalar)

        Catch ex As Exception

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Tells whether a reference with code _Codigo exists for one horizontal and one vertical grid
    ''' line value. There is no Catch, so connection or query errors reach the caller, while Finally
    ''' still closes the connection.
    ''' </summary>
    Private Function IsArtigoReferencia(ByVal grelha_h_valor As String, ByVal grelha_v_valor As String) As Boolean
        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM View_ERP_ArtigosReferencias WHERE strCodReferencia = @Referencia AND strCodGrelhaHorLin = @Grelha_H_Val AND strCodGrelhaVerLin = @Grelha_V_Val) THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"
            comm.Parameters.Add("@Referencia", SqlDbType.VarChar).Value = _Codigo
            comm.Parameters.Add("@Grelha_H_Val", SqlDbType.VarChar).Value = grelha_h_valor
            comm.Parameters.Add("@Grelha_V_Val", SqlDbType.VarChar).Value = grelha_v_valor
            Return CBool(comm.ExecuteScalar)

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shared lookup of a model's colour grid code by model code, without loading an instance. A
    ''' NULL value or an error gives String.Empty.
    ''' </summary>
    Shared Function getGrelhaCor(ByVal codModelo As String) As String
        getGrelhaCor = String.Empty

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim comm As New SqlCommand

        Try
            conn.Open()
            comm.Connection = conn

            comm.CommandText = "SELECT strGrelhaCor FROM Tbl_Modelo WHERE strCodigo = @Codigo "
            comm.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = codModelo
            Return CStr(comm.ExecuteScalar())

        Catch ex As Exception
            getGrelhaCor = String.Empty

        Finally
            conn.Close()
            comm = Nothing
            conn = Nothing
        End Try
    End Function

    Shared Function getView(Optional ByVal familia As String = "") As DataTable

        getView = New DataTable
        Dim query = "SELECT strCodigo, strDescricao, bitInativo , strGrelhaCor " &
                    "FROM Tbl_Modelo " & If(Not String.IsNullOrWhiteSpace(familia), " WHERE strCodFamilia = @Familia ", String.Empty) &
                    "ORDER BY strCodigo"

        Try
            Dim dataadapter As New SqlDataAdapter(query, conexao)
            If Not String.IsNullOrWhiteSpace(familia) Then dataadapter.SelectCommand.Parameters.Add("@Familia", SqlDbType.VarChar).Value = familia
            ' Invariant culture makes the table's sorting and string comparisons independent of
            ' the user's regional settings.
            getView.Locale = Globalization.CultureInfo.InvariantCulture
            dataadapter.Fill(getView)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' No return type is declared, so the table is returned as Object and callers have to cast it.
    ''' After an SQL error, the message box is shown and the table is still returned.
    ''' </summary>
    Shared Function getViewLista()
        Dim dtModelos As New DataTable
        Dim query = "SELECT strCodigo, strDescricao, bitInativo FROM Tbl_Modelo ORDER BY strCodigo"

        Try
            Dim dataadapter As New SqlDataAdapter(query, conexao)
            dtModelos.Locale = Globalization.CultureInfo.InvariantCulture
            dataadapter.Fill(dtModelos)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return dtModelos
    End Function

    ''' <summary>
    ''' The column aliases become the DataTable column names, so consumers see the Portuguese
    ''' headings. Errors are handled as in getView.
    ''' </summary>
    Shared Function getViewGlueTamanho() As DataTable

        getViewGlueTamanho = New DataTable
        Dim query = "SELECT strCodigo AS [Código], strDescricao AS [Descrição] FROM View_Grelhas_tamanhos_EticaData ORDER BY strCodigo"

        Try
            Dim dataadapter As New SqlDataAdapter(query, conexao)
            getViewGlueTamanho.Locale = Globalization.CultureInfo.InvariantCulture
            dataadapter.Fill(getViewGlueTamanho)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Works like getViewGlueTamanho but reads the colour grid view.
    ''' </summary>
    Shared Function getViewGlueCor() As DataTable

        getViewGlueCor = New DataTable
        Dim query = "SELECT strCodigo AS [Código], strDescricao AS [Descrição] FROM View_Grelhas_Cores_EticaData ORDER BY strCodigo"

        Try
            Dim dataadapter As New SqlDataAdapter(query, conexao)
            getViewGlueCor.Locale = Globalization.CultureInfo.InvariantCulture
            dataadapter.Fill(getViewGlueCor)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds a matrix with one row per code of the family's size grid and one Boolean column per
    ''' code of the model's colour grid. Each cell is True when IsArtigoReferencia finds a reference
    ''' for that colour and size. For example, 5 sizes and 4 colours give 5 rows, 6 columns and 20
    ''' queries, each on its own connection.
    ''' </summary>
    Shared Function GetMatrizView(ByVal modelo As String) As DataTable
        Dim grelha_cor = getGrelhaCor(modelo)
        ' The parameterless constructor loads nothing, so only Codigo is set; GetGrelhaFamilia and
        ' IsArtigoReferencia need nothing else.
        Dim instModelo As New Class_RstModelo With {
            .Codigo = modelo
        }
        Dim grelha_tam = instModelo.GetGrelhaFamilia

        Dim grelha_tam_referencias = Class_ERP.Grelha.GetCodigosGrelha(grelha_cor)
        Dim grelha_tam_familia = Class_ERP.Grelha.GetCodigosGrelha(grelha_tam)

        Dim dt As New DataTable
        Dim column As New DataColumn

        ' The first two columns hold the size code and description and are read-only, so only the
        ' Boolean columns can be changed.
        column.ColumnName = "Código"
        column.ReadOnly = True
        dt.Columns.Add(column)

        column = New DataColumn
        column.ColumnName = "Descrição"
        column.Caption = ""
        column.ReadOnly = True
        dt.Columns.Add(column)

        For Each referencia In grelha_tam_referencias
            column = New DataColumn
            column.ColumnName = referencia.Key
            column.Caption = referencia.Value
            ' The column name is the colour code, so it can be passed back to IsArtigoReferencia;
            ' the caption carries the description.
            column.DataType = Type.GetType("System.Boolean")
            column.DefaultValue = False
            dt.Columns.Add(column)
        Next

        For Each tamanho As KeyValuePair(Of String, String) In grelha_tam_familia
            Dim row As DataRow = dt.NewRow
            row(0) = tamanho.Key
            row(1) = tamanho.Value

            For Each col As DataColumn In dt.Columns
                ' Skips the two text columns by reference, so every other column is queried with
                ' its name as the horizontal value and the row's size code as the vertical one.
                If col Is dt.Columns(0) OrElse col Is dt.Columns(1) Then Continue For
                row(col.ColumnName) = instModelo.IsArtigoReferencia(col.ColumnName, tamanho.Key)
            Next

            dt.Rows.Add(row)
        Next


        Return dt
    End Function

End Class

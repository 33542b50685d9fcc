' Stores customer orders in three SQL tables: a header in Mov_Encomenda_Cab, lines in
' Mov_Encomenda_Lin and per-player model quantities in Mov_Encomenda_Modelos. Each class loads
' itself with getdata and saves with gravar, which picks insert or update by an existence query. A
' header is keyed by section, exercise, document type and number, and carries a hash made from a
' new GUID that its lines and models store as HashCab. The header's gravar writes itself, then
' each line with the header keys stamped on it, then the models matching that line's article, and
' can then push the order into the ERP and write the ERP keys back. Each query opens its own
' connection from Class_RstGlobais.conexao.
Imports System.Data.SqlClient
Imports BETRACEDLL

''' <summary>
''' In-memory order header. The backing fields are written directly by the constructors, getdata and
''' gravar, so loading and saving bypass the property setters. Linhas and Modelos hold the children
''' that gravar saves after the header. message and afected_rows report on the most recent database
''' call.
''' </summary>
Public Class Class_RstEncomenda

#Region "Propriedades"

    ''' <summary>
    ''' Filled from intId by getdata. Insert and update never write it, and no query here uses it as
    ''' a key: rows are found by section, exercise, type and number, or by hash.
    ''' </summary>
    Public Property Id As Integer = 0


    ''' <summary>
    ''' Sigla de seccçao
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Seccao As String = String.Empty

    ''' <summary>
    ''' Codigo de exercicio
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Exercicio As String = String.Empty

    ''' <summary>
    ''' Tipo/Serie de encomenda
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TipoDoc As String = String.Empty

    ''' <summary>
    ''' Numero de encomenda
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Numero As Integer = 0

    ''' <summary>
    ''' Hash unico de encomenda
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Hash As String = String.Empty

    ''' <summary>
    ''' Data de encomenda 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Data As Date = Date.Now

    ''' <summary>
    ''' Se a encomenda está anulada
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Anulado As Boolean = False

    ''' <summary>
    ''' Codigo de cliente 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Cliente_Codigo As String = String.Empty

    ''' <summary>
    ''' Nome de cliente
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Cliente_Nome As String = String.Empty

    ''' <summary>
    ''' Numero de encomenda externo/cliente
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NumeroExterno As String = String.Empty

    ''' <summary>
    ''' Desconto 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Desconto As Decimal = Nothing


    ''' <summary>
    ''' Condição pagamento da encomenda
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Condicao_Pagamento As String = String.Empty

    ''' <summary>
    ''' Codigo de moeda da encomenda
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Moeda_Codigo As String = String.Empty

    ''' <summary>
    ''' Observação de encomenda
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Observao As String = String.Empty


    ''' <summary>
    ''' Codigo de estado
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Estado_Codigo As String = String.Empty


    ''' <summary>
    ''' Data de estado
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Estado_Data As Date = Date.Now

    ''' <summary>
    ''' Observação de estado
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Estado_Observacao As String = String.Empty

    ''' <summary>
    ''' Total de desconto
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Total_Desconto As Decimal = Nothing

    ''' <summary>
    ''' Total de documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Total_Documento As Decimal = Nothing


    ''' <summary>
    ''' Sigla de seccçao de modal
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ERP_Seccao As String = String.Empty

    ''' <summary>
    ''' Codigo de exercicio de modal
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ERP_Exercicio As String = String.Empty

    ''' <summary>
    ''' Tipo/Serie de encomenda de modal
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ERP_Tipo_Doc As String = String.Empty

    ''' <summary>
    ''' Numero de encomenda de modal
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ERP_Numero As Integer = 0

    ''' <summary>
    ''' Lines of the order. getdata empties and refills this list from Mov_Encomenda_Lin rows
    ''' carrying this header's hash, in intPosicao order. gravar saves the lines in list order and
    ''' overwrites their section, exercise, type, number and HashCab with the header's values before
    ''' each save.
    ''' </summary>
    Public Property Linhas As New List(Of linha)

    ''' <summary>
    ''' Per-player model rows. getdata replaces this whole list with modelo.getLst for the header
    ''' hash. gravar saves a model only while handling a line whose Artigo_Codigo equals the
    ''' model's, setting the model's Linha from that line, so a model whose article is on no line is
    ''' not saved.
    ''' </summary>
    Public Property Modelos As New List(Of modelo)

#End Region

#Region "Audit fields"

    ''' <summary>
    ''' Data de registo
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DataRegisto As Date = Date.Now

    ''' <summary>
    ''' Utilizador que registou
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UserRegisto As String = String.Empty

    ''' <summary>
    ''' Data da ultima alteração
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DataAlteracao As Date = Date.Now

    ''' <summary>
    ''' Utilizador que fez a ultima alteração
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UserAlteracao As String = String.Empty
#End Region


#Region "Shared variables"
    ''' <summary>
    ''' Text of the last failure, set by insert, update, update_ERP_document, gravar_ERP, getdata or
    ''' a copied line message. gravar resets afected_rows but not this, so an older text can remain
    ''' after a later success; read it only after a False result.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' Row count from the last ExecuteNonQuery in insert, update or update_ERP_document. gravar
    ''' sets it to 0 first. After a save with the ERP step it holds the count from
    ''' update_ERP_document, not from the header write.
    ''' </summary>
    Public Property afected_rows As Integer = 0
#End Region

#Region "Construtores"
    ''' <summary>
    ''' Construtor defeito
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' This constructor never loads from the table and gives a new Hash of its own, so gravar
        ' will insert it with a freshly computed number.
        _Seccao = Class_RstGlobais.myEtiApp.ActiveSeccao.Codigo
        ' Like the section above, the exercise comes from whatever the shared ERP application
        ' object has active, so Class_RstGlobais.myEtiApp must be set up before any of the
        ' constructors that read it run.
        _Exercicio = Class_RstGlobais.myEtiApp.ActiveExercicio.Codigo
        _Hash = Guid.NewGuid.ToString()
    End Sub

    ''' <summary>
    ''' Construtor defeito, mandando logo o numero livre por tipo Doc
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal tipoDoc As String)
        ' Section and exercise are again taken from the ERP application's active ones. Only the
        ' document type comes from the caller.
        _Seccao = Class_RstGlobais.myEtiApp.ActiveSeccao.Codigo
        _Exercicio = Class_RstGlobais.myEtiApp.ActiveExercicio.Codigo
        _TipoDoc = tipoDoc
        ' getNumeroLivre returns the highest stored number for this section, exercise and type
        ' plus one, for example 41 when 40 is the highest, or 1 when none exist. getdata then
        ' usually finds no row for it and takes its not-found branch, which computes the number
        ' again and creates a fresh hash.
        _Numero = getNumeroLivre(_Seccao, _Exercicio, _TipoDoc)
        ' Loads the row if one already has this number. Otherwise the object stays a blank new
        ' order with a new hash, ready for gravar to insert.
        getdata()
    End Sub
    ''' <summary>
    ''' Construtor defeito, mandando logo o numero livre por tipo Doc
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal seccao As String, ByVal exercicio As String, ByVal tipodoc As String)
        _Seccao = seccao
        _Exercicio = exercicio
        _TipoDoc = tipodoc
        ' Same path as the one-argument constructor, but the section and exercise come from the
        ' caller instead of the ERP's active ones.
        _Numero = getNumeroLivre(_Seccao, _Exercicio, _TipoDoc)
        getdata()
    End Sub

    ''' <summary>
    ''' Construtor para encomenda em concreto
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal seccao As String, ByVal exercicio As String, ByVal tipodoc As String, ByVal numero As Integer)
        _Seccao = seccao
        _Exercicio = exercicio
        _TipoDoc = tipodoc
        ' The caller's number is used as a lookup key only. If no header row has these four keys,
        ' getdata replaces it with the next free number and a new hash, so the object becomes a
        ' new order rather than the one asked for.
        _Numero = numero
        ' On a match every field, the lines, the models, the audit fields and the ERP keys are
        ' loaded from the table.
        getdata()
    End Sub


#End Region


#Region "Getters"

    ''' <summary>
    ''' Obtem o tipo de encomenda pelo hash
    ''' </summary>
    ''' <param name="hashEncomenda"></param>
    ''' <param name="strTipo"></param>
    ''' <remarks></remarks>
    Public Shared Sub getTipoEncomenda(ByVal hashEncomenda As String, ByRef strTipo As String)
        ' Looks up a header's document type by hash and returns it through the ByRef argument.
        ' When no row matches, or the query or the string conversion throws, strTipo keeps
        ' whatever the caller passed in, so callers should give it a default first.
        Dim dr As SqlDataReader = Nothing

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' If several header rows share a hash, the first row the server returns is used.
            cmd.CommandText = "SELECT [strTipoDoc] FROM Mov_Encomenda_Cab WHERE strHash = @Hash "

            cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hashEncomenda

            dr = cmd.ExecuteReader()
            ' Read is called before HasRows is tested. HasRows is True whenever the result has any
            ' row, and then Read has positioned on the first one, so the assignment below reads a
            ' valid row.
            dr.Read()
            If dr.HasRows = True Then
                ' A DBNull in strTipoDoc cannot convert to String. The exception lands in the
                ' Catch, leaving strTipo unchanged.
                strTipo = dr("strTipoDoc")
            End If

        Catch ex As Exception
            'exception generica
            dr = Nothing
        Finally
            'cleanup
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Obtem o numero ERP pelo hash
    ''' </summary>
    ''' <param name="hashEncomenda"></param>
    ''' <param name="strErpNumero"></param>
    ''' <remarks></remarks>
    Public Shared Sub getERPStrNumero(ByVal hashEncomenda As String, ByRef strErpNumero As String)
        ' Same pattern as getTipoEncomenda, but reads strERP_Numero for the hash into a string.
        ' The ByRef value is left untouched when no row matches or an error occurs.
        Dim dr As SqlDataReader = Nothing

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT strERP_Numero FROM Mov_Encomenda_Cab WHERE strHash = @Hash "

            cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hashEncomenda

            dr = cmd.ExecuteReader()
            ' Read first, then HasRows, so strERP_Numero is only read when a first row exists.
            dr.Read()
            If dr.HasRows = True Then
                strErpNumero = dr("strERP_Numero")
            End If

        Catch ex As Exception
            'exception generica
            dr = Nothing
        Finally
            'cleanup
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Computes the next free order number for a section, exercise and type as the current maximum
    ''' plus one. The number is only read here; nothing is written, so it is claimed only when
    ''' insert stores a row with it. A blank type returns 0 without touching the database.
    ''' </summary>
    Public Shared Function getNumeroLivre(ByVal seccao As String, ByVal exercicio As String, ByVal tipoDoc As String) As Integer
        ' The number is scoped by document type, so without a type there is no series to count in;
        ' 0 is returned instead.
        If String.IsNullOrWhiteSpace(tipoDoc) Then
            Return 0
        End If

        Dim returnValue As Integer = 0
        Dim ultimoNumero As Integer = 0
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' TOP 1 with ORDER BY intNumero DESC returns the maximum number in the series.
            cmd.CommandText = "SELECT TOP 1 intNumero FROM Mov_Encomenda_Cab WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc ORDER BY intNumero DESC"
            cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = seccao
            cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = exercicio
            cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = tipoDoc

            ' With no matching rows ExecuteScalar returns Nothing, which converts to 0 here, so an
            ' empty series starts at 1 below.
            ultimoNumero = cmd.ExecuteScalar()
        Catch ex As Exception
            'exception generica
            ultimoNumero = 0
        Finally
            'cleanup
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        ' Example: stored numbers 1, 2 and 7 give 7 and a result of 8; no stored numbers gives 0
        ' and a result of 1.
        If ultimoNumero = 0 Then
            returnValue = 1
        Else
            returnValue = ultimoNumero
            returnValue += 1
        End If

        Return returnValue
    End Function


#End Region

#Region "Metodos Principais incl atualizacao BD ERP"

    ''' <summary>
    ''' Saves the whole order. The header is written first, then each line and its matching models,
    ''' then, when gravarERP is True, the ERP document and the ERP keys are written back to the
    ''' header. Returns True only if every step that ran succeeded. Steps already written are not
    ''' undone when a later one fails. The object is always reloaded from the table at the end,
    ''' including after a failure.
    ''' </summary>
    Public Function gravar(ByVal gravarERP As Boolean) As Boolean
        Dim returnValue As Boolean = False
        ' Only the count is reset, so the next database write sets afected_rows fresh.
        afected_rows = 0

        ' validate_save always returns True in the shown code, so this exit is not taken. Header
        ' checks added there will stop the save before anything is written.
        If validate_save() = False Then
            Return returnValue
        End If

        'verifica se já está gravado para saber se é update ou insert
        Dim new_reg As Boolean? = isNew()

        ' A blank hash forces an insert as well. The number is recomputed right before the insert,
        ' so a number read earlier by the constructor that another order has since taken is
        ' replaced with the current maximum plus one.
        If new_reg Or String.IsNullOrWhiteSpace(_Hash) Then
            _Numero = getNumeroLivre(_Seccao, _Exercicio, _TipoDoc)
            returnValue = insert()
        Else
            ' update matches the row by section, exercise, type and number. It succeeds with zero
            ' affected rows when none match.
            returnValue = update()
        End If


        ' Lines are saved only after the header write succeeded, so they never reference a header
        ' number that failed to save.
        If returnValue = True Then
            For Each line As linha In _Linhas
                ' The model loop below can set returnValue to False, but its Exit For leaves only
                ' that inner loop. This check stops the line loop at the start of the next line.
                If returnValue = False Then Exit For

                ' The header keys are copied onto every line because insert may just have changed
                ' _Numero. Line rows must carry the number and hash the header row was saved with.
                line.Seccao = _Seccao
                line.Exercicio = _Exercicio
                line.TipoDoc = _TipoDoc
                line.Numero = _Numero
                line.HashCab = _Hash
                ' Both audit users are set to the current global user. The line's insert stores
                ' UserRegisto and its update stores UserAlteracao.
                line.UserRegisto = Class_RstGlobais.GlobalUtilizador
                line.UserAlteracao = Class_RstGlobais.GlobalUtilizador
                ' linha.gravar picks insert or update by its five keys and reloads the line
                ' afterwards, so line.Linha below reflects the stored row.
                If line.gravar() = True Then
                    If returnValue = True Then

                        For Each mod1 As modelo In _Modelos
                            ' Models are tied to lines only by article code. A model is saved once
                            ' for each line carrying its article, and takes that line's Linha each
                            ' time.
                            If line.Artigo_Codigo = mod1.Artigo_Codigo Then
                                mod1.Seccao = _Seccao
                                mod1.Exercicio = _Exercicio
                                mod1.TipoDoc = _TipoDoc
                                mod1.Numero = _Numero
                                ' The model is linked to the line through the line's Linha number
                                ' and to the header through HashCab.
                                mod1.Linha = line.Linha
                                mod1.HashCab = _Hash
                                mod1.UserRegisto = Class_RstGlobais.GlobalUtilizador
                                mod1.UserAlteracao = Class_RstGlobais.GlobalUtilizador
                                ' modelo has no message property, so the header supplies its own
                                ' failure text here.
                                If mod1.gravar() = False Then
                                    message = "Erro ao gravar quantidades por jogador."
                                    returnValue = False
                                    Exit For
                                End If
                            End If

                        Next
                    End If

                Else
                    ' The line's own validation or save message is passed up so the caller sees
                    ' why the line failed.
                    message = line.message
                    returnValue = False
                    Exit For
                End If
            Next

        End If


        ' The ERP step runs only when everything local succeeded and the caller asked for it.
        If returnValue = True Then
            If gravarERP Then
                ' gravar_ERP creates or updates the ERP document and, on success, puts the ERP
                ' section, exercise, type and number into this object's ERP_ properties.
                returnValue = gravar_ERP()
                If returnValue = True Then
                    ' Writes those new ERP keys into the header row. A later save then finds the
                    ' ERP document through them instead of creating another.
                    If update_ERP_document() = False Then
                        returnValue = False
                    End If
                End If
            End If

        End If

        ' Reloading clears and refills Linhas and replaces Modelos, so line and model objects the
        ' caller still holds are no longer the ones in these lists.
        getdata()

        Return returnValue

    End Function

    ''' <summary>
    ''' Header validation hook called first by gravar. It returns True unconditionally in the shown
    ''' code.
    ''' </summary>
    Private Function validate_save() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns True when no header row has this object's hash. The SQL gives bit 1 when no row
    ''' exists and 0 when one does, and that bit is returned directly. Any error returns False,
    ''' which gravar treats as an existing row.
    ''' </summary>
    Private Function isNew() As Boolean
        Dim returnValue As Boolean = True

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Cab WHERE strHash = @Hash) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = _Hash

            returnValue = cmd.ExecuteScalar

        Catch ex As Exception
            returnValue = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Inserts one header row with every field. The registration date comes from the server's
    ''' GETDATE() and the user from UserRegisto. The number must already be set; gravar sets it from
    ''' getNumeroLivre just before calling this.
    ''' </summary>
    Private Function insert() As Boolean
        Dim returnValue As Boolean = True

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "INSERT INTO Mov_Encomenda_Cab (strSeccao, strExercicio, strTipoDoc, intNumero, strHash, dtmData, bitAnulado, strCodCliente, strNomeCliente, strNumExterno, fltDesconto, strCodPag, strCodMoeda, strObs, strEstado, dtmEstado, strEstadoObs, fltTotalDesconto, fltTotal, strERP_Seccao, strERP_Exercicio, strERP_TipoDoc, intERP_Numero, dtmDataRegisto, strUserRegisto) VALUES (@Seccao, @Exercicio, @TipoDoc, @Numero, @Hash, @Data, @Anulado, @CodCliente, @NomeCliente, @NumExterno, @Desconto, @CodPagamento, @CodMoeda, @Obs, @CodEstado, @DataEstado, @ObsEstado, @TotalDesconto, @Total, @ERP_Seccao, @ERP_Exercicio, @ERP_TipoDoc, @ERP_Numero, GETDATE(), @User)"

            cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
            cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
            cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
            cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
            cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = _Hash
            ' SqlDbType.Date stores only the calendar date, so any time part of Data is dropped
            ' here, while Estado_Data below uses DateTime and keeps its time.
            cmd.Parameters.Add("@Data", SqlDbType.Date).Value = _Data
            cmd.Parameters.Add("@Anulado", SqlDbType.Bit).Value = _Anulado
            cmd.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = _Cliente_Codigo
            cmd.Parameters.Add("@NomeCliente", SqlDbType.VarChar).Value = _Cliente_Nome
            cmd.Parameters.Add("@NumExterno", SqlDbType.VarChar).Value = _NumeroExterno
            ' Decimal properties default to Nothing, which is 0 for Decimal, so an unset discount
            ' is stored as 0, not NULL.
            cmd.Parameters.Add("@Desconto", SqlDbType.Decimal).Value = _Desconto
            cmd.Parameters.Add("@CodPagamento", SqlDbType.VarChar).Value = _Condicao_Pagamento
            cmd.Parameters.Add("@CodMoeda", SqlDbType.VarChar).Value = _Moeda_Codigo
            cmd.Parameters.Add("@Obs", SqlDbType.VarChar).Value = _Observao
            cmd.Parameters.Add("@CodEstado", SqlDbType.VarChar).Value = _Estado_Codigo
            cmd.Parameters.Add("@DataEstado", SqlDbType.DateTime).Value = _Estado_Data
            cmd.Parameters.Add("@ObsEstado", SqlDbType.VarChar).Value = _Estado_Observacao
            cmd.Parameters.Add("@TotalDesconto", SqlDbType.Decimal).Value = _Total_Desconto
            cmd.Parameters.Add("@Total", SqlDbType.Decimal).Value = _Total_Documento
            cmd.Parameters.Add("@ERP_Seccao", SqlDbType.VarChar).Value = _ERP_Seccao
            cmd.Parameters.Add("@ERP_Exercicio", SqlDbType.VarChar).Value = _ERP_Exercicio
            cmd.Parameters.Add("@ERP_TipoDoc", SqlDbType.VarChar).Value = _ERP_Tipo_Doc
            cmd.Parameters.Add("@ERP_Numero", SqlDbType.Int).Value = _ERP_Numero


            cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto

            ' A successful insert sets afected_rows, normally to 1.
            afected_rows = cmd.ExecuteNonQuery

            returnValue = True

        Catch ex As Exception
            ' The general text is built first, and the duplicate-key case below replaces it.
            message = "Erro ao gravar encomenda." & vbNewLine & _
            "ERROR: " & ex.Message
            If TypeOf ex Is SqlException Then
                ' SQL Server error 2627 is raised when a row violates a primary key or unique
                ' constraint. Here it means another header already uses the same key values.
                If CType(ex, SqlException).Number = 2627 Then
                    message = "Erro ao gravar encomenda. Chave duplicada." & _
                       "ERROR: " & ex.Message
                End If
            End If
            returnValue = False
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Rewrites the editable header columns for the row with this section, exercise, type and
    ''' number. Those four keys and the hash are not changed. Returns True whenever the statement
    ''' runs, even if it matched no row; afected_rows then holds 0.
    ''' </summary>
    Private Function update() As Boolean
        Dim returnValue As Boolean = True

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' dtmDataAlteracao comes from the server clock. The registration columns are not
            ' touched, so they keep their insert values.
            cmd.CommandText = "UPDATE Mov_Encomenda_Cab SET dtmData = @Data, strCodCliente = @CodCliente, strNomeCliente = @NomeCliente, strNumExterno = @NumExterno, fltDesconto = @Desconto, strCodPag = @CodPagamento, strCodMoeda = @CodMoeda, strObs = @Obs, strEstado = @CodEstado, dtmEstado = @DataEstado, strEstadoObs = @ObsEstado, fltTotalDesconto = @TotalDesconto, fltTotal = @Total, strERP_Seccao = @ERP_Seccao, strERP_Exercicio = @ERP_Exercicio, strERP_TipoDoc = @ERP_TipoDoc, intERP_Numero = @ERP_Numero, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero "

            cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
            cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
            cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
            cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
            cmd.Parameters.Add("@Data", SqlDbType.Date).Value = _Data
            cmd.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = _Cliente_Codigo
            cmd.Parameters.Add("@NomeCliente", SqlDbType.VarChar).Value = _Cliente_Nome
            cmd.Parameters.Add("@NumExterno", SqlDbType.VarChar).Value = _NumeroExterno
            cmd.Parameters.Add("@Desconto", SqlDbType.Decimal).Value = _Desconto
            cmd.Parameters.Add("@CodPagamento", SqlDbType.VarChar).Value = _Condicao_Pagamento
            cmd.Parameters.Add("@CodMoeda", SqlDbType.VarChar).Value = _Moeda_Codigo
            cmd.Parameters.Add("@Obs", SqlDbType.VarChar).Value = _Observao
            cmd.Parameters.Add("@CodEstado", SqlDbType.VarChar).Value = _Estado_Codigo
            cmd.Parameters.Add("@DataEstado", SqlDbType.DateTime).Value = _Estado_Data
            cmd.Parameters.Add("@ObsEstado", SqlDbType.VarChar).Value = _Estado_Observacao
            cmd.Parameters.Add("@TotalDesconto", SqlDbType.Decimal).Value = _Total_Desconto
            cmd.Parameters.Add("@Total", SqlDbType.Decimal).Value = _Total_Documento
            cmd.Parameters.Add("@ERP_Seccao", SqlDbType.VarChar).Value = _ERP_Seccao
            cmd.Parameters.Add("@ERP_Exercicio", SqlDbType.VarChar).Value = _ERP_Exercicio
            cmd.Parameters.Add("@ERP_TipoDoc", SqlDbType.VarChar).Value = _ERP_Tipo_Doc
            cmd.Parameters.Add("@ERP_Numero", SqlDbType.Int).Value = _ERP_Numero

            cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto

            afected_rows = cmd.ExecuteNonQuery

            returnValue = True
        Catch ex As Exception
            returnValue = False
            message = "Erro ao gravar encomenda." & vbNewLine &
            "ERROR: " & ex.Message
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Creates a new ERP customer order, or updates the one recorded in the ERP_ properties, from
    ''' the header and lines. On success it stores the ERP document's keys back into the ERP_
    ''' properties. It returns False, with message set, when the ERP rejects the document. Returns
    ''' False without a message when there are no lines.
    ''' </summary>
    Private Function gravar_ERP() As Boolean
        Dim returnValue As Boolean = False
        Dim Newdoc As Boolean = True
        ' The existing ERP document is reused only when all four ERP keys are present. Example:
        ' section, exercise and type set but ERP_Numero 0 still counts as a new document.
        If String.IsNullOrWhiteSpace(_ERP_Seccao) = False AndAlso
            String.IsNullOrWhiteSpace(_ERP_Exercicio) = False AndAlso
            String.IsNullOrWhiteSpace(_ERP_Tipo_Doc) = False AndAlso _ERP_Numero <> 0 Then
            Newdoc = False
        End If


        If Newdoc Then
            ' A new document is opened under the local order's exercise and section; an existing
            ' one under the ERP's own exercise and section.
            Class_RstGlobais.myEtiApp.OpenExercicio(_Exercicio)
            Class_RstGlobais.myEtiApp.OpenSeccao(_Seccao)
        Else
            Class_RstGlobais.myEtiApp.OpenExercicio(_ERP_Exercicio)
            Class_RstGlobais.myEtiApp.OpenSeccao(_ERP_Seccao)
        End If

        ' The customer code is a string here but the ERP looks customers up by integer. A
        ' non-numeric code makes CType throw outside any Try, so the exception leaves gravar_ERP
        ' and gravar.
        Dim cli As Eticadata.ERP.Cliente = Class_RstGlobais.myEtiApp.Tabelas.Clientes.Find(CType(_Cliente_Codigo, Integer))
        Dim iva As Integer = 1
        Dim codmoti As String = String.Empty
        Dim motnome As String = String.Empty
        ' An IsNew customer is one the ERP did not find, so its exemption data is skipped. For an
        ' existing VAT-exempt customer, the exemption code and text are kept for the lines below.
        If cli.IsNew = False Then
            If cli.IsentoIVA = True Then
                iva = 5
                codmoti = cli.CodMotivoIsencaoIVA
                motnome = cli.MotivoIsencaoIVA
            End If
        End If



        Dim MovEncomenda As Eticadata.ERP.MovEncomenda = Nothing
        If Newdoc Then
            ' New documents use the local TipoDoc as the ERP document type.
            MovEncomenda = Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasCli.GetNew(_TipoDoc)
        Else
            ' An existing document is located by its ERP type, exercise, number and section.
            MovEncomenda = Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasCli.Find(_ERP_Tipo_Doc, _ERP_Exercicio, _ERP_Numero, _ERP_Seccao)
        End If

        ' The customer entity is assigned through AlteraEntidade only on a new document. For both
        ' cases the header's CodEntidade is set again just below.
        If MovEncomenda.IsNew = True Then
            MovEncomenda.AlteraEntidade(0, CType(_Cliente_Codigo, Integer), True)
        End If

        With MovEncomenda.Cabecalho
            .CodEntidade = CType(_Cliente_Codigo, Integer)
            ' The currency is changed through the document method rather than a header field. It
            ' runs inside the With block only for placement; it does not use the With target.
            MovEncomenda.AlteraMoeda(_Moeda_Codigo, False, False)

            ' The customer's external order number goes into the ERP requisition number, and the
            ' header discount into DescontoCab.
            .NumRequisicao = _NumeroExterno
            .Data = _Data
            .CodCondPag = _Condicao_Pagamento
            .Obs = _Observao


            .DescontoCab = _Desconto
        End With

        ' Each local line is written to the ERP line at the index given by its Linha value. Lines
        ' whose TipoLinha is neither 0 nor 5 are not sent.
        For Each l As linha In _Linhas
            If l.TipoLinha = 0 Then
                ' For type-0 lines the article is set first, then quantity, unit price and VAT
                ' rate, all through the document's change methods rather than by assigning fields.
                MovEncomenda.AlteraArtigo(l.Linha, l.Artigo_Codigo, True, False, False, 0, False, False, False, False)
                MovEncomenda.AlteraQuantidade(l.Linha, l.Quantidade, True, False, False)
                MovEncomenda.AlteraPrecoUnitario(l.Linha, l.Preco, False)
                MovEncomenda.AlteraTaxaIVA(l.Linha, l.IVA_Codigo)
                ' The exemption text is non-empty only for an existing VAT-exempt customer. Then
                ' every article line gets the exemption text and its official code.
                If motnome <> "" Then
                    MovEncomenda.Lines(l.Linha).MotivoIsencaoIVA = motnome
                    MovEncomenda.Lines(l.Linha).MotivoIsencaoIVACodOfi = codmoti
                End If
                With MovEncomenda.Lines(l.Linha)
                    ' The local line discount becomes the ERP line's first discount.
                    .Desconto1 = l.Desconto
                End With
            ElseIf l.TipoLinha = 5 Then
                With MovEncomenda.Lines(l.Linha)
                    .TipoLinha = 0
                    .DescArtigo = l.Artigo_Descricao
                End With
            End If
        Next

        ' Without lines nothing is validated or saved, and returnValue keeps its initial False.
        If MovEncomenda.CountLin > 0 Then
            Try
                ' Validate must pass before Update is called; a failed validation skips the save
                ' and reports with the [2] tag.
                If MovEncomenda.Validate(True) Then
                    Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasCli.Update(MovEncomenda)

                    ' Update reports failure through EtiErrorCode, not an exception, so an empty
                    ' code is the success signal.
                    If String.IsNullOrEmpty(MovEncomenda.EtiErrorCode) Then
                        ' The keys are read back from the saved document. For a new order this is
                        ' the only place the ERP number the ERP assigned becomes known.
                        ERP_Seccao = MovEncomenda.Cabecalho.CodSeccao
                        ERP_Exercicio = MovEncomenda.Cabecalho.CodExercicio
                        ERP_Tipo_Doc = MovEncomenda.Cabecalho.AbrevTpDoc
                        ERP_Numero = MovEncomenda.Cabecalho.Numero

                        returnValue = True

                    Else
                        returnValue = False
                        ' The bracketed tags tell the three failure points apart: [1] after
                        ' Update, [2] failed validation, [3] an exception, which also includes the
                        ' source and stack trace.
                        message = "[1]Erro ao criar encomenda no eticadata: " & MovEncomenda.EtiErrorDescription & vbNewLine & MovEncomenda.EtiWarningDescription
                    End If
                Else
                    message = "[2]Erro ao criar encomenda no eticadata: " & MovEncomenda.EtiErrorDescription & vbNewLine & MovEncomenda.EtiWarningDescription
                    returnValue = False
                End If
            Catch exc As Exception
                message = "[3]Erro ao criar encomenda no eticadata: " & exc.Message & vbLf & "Fonte:" & exc.Source & vbLf & "Detalhe:" & exc.StackTrace
                returnValue = False
            End Try
        End If

        MovEncomenda = Nothing

        Return returnValue
    End Function

    ''' <summary>
    ''' Writes only the four ERP key columns to the header row with this object's section, exercise,
    ''' type and number. Returns True when the statement runs, even if no row matched.
    ''' </summary>
    Private Function update_ERP_document() As Boolean
        Dim returnValue As Boolean = True

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "UPDATE Mov_Encomenda_Cab SET strERP_Seccao = @ERP_Seccao, strERP_Exercicio = @ERP_Exercicio, strERP_TipoDoc = @ERP_TipoDoc, intERP_Numero = @ERP_Numero WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero "

            cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
            cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
            cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
            cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
            cmd.Parameters.Add("@ERP_Seccao", SqlDbType.VarChar).Value = _ERP_Seccao
            cmd.Parameters.Add("@ERP_Exercicio", SqlDbType.VarChar).Value = _ERP_Exercicio
            cmd.Parameters.Add("@ERP_TipoDoc", SqlDbType.VarChar).Value = _ERP_Tipo_Doc
            cmd.Parameters.Add("@ERP_Numero", SqlDbType.Int).Value = _ERP_Numero

            afected_rows = cmd.ExecuteNonQuery

            returnValue = True
        Catch ex As Exception
            returnValue = False
            message = "Erro ao gravar encomenda." & vbNewLine &
            "ERROR: " & ex.Message
        Finally
            cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try

        Return returnValue
    End Function
#End Region

#Region "get and set data"

    ''' <summary>
    ''' get data and set to properties
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getdata()
        ' Loads the header row for the current section, exercise, type and number. On a match it
        ' fills every property, reloads Linhas and Modelos by hash, then the audit fields and the
        ' ERP keys. Without a match it assigns the next free number and a new hash and leaves the
        ' other properties as they were. Errors land in message with a [get data] prefix.
        Dim muser As String = String.Empty


        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT intId, strSeccao, strExercicio, strTipoDoc, intNumero, strHash, dtmData, bitAnulado, strCodCliente, strNomeCliente, strNumExterno, fltDesconto, strCodPag, strCodMoeda, strObs, strEstado, dtmEstado, strEstadoObs, fltTotalDesconto, fltTotal, updateStamp, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, strERP_Seccao, strERP_Exercicio, strERP_TipoDoc, intERP_Numero FROM Mov_Encomenda_Cab WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Num "

            cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
            cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
            cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
            cmd.Parameters.Add("@Num", SqlDbType.Int).Value = _Numero

            dr = cmd.ExecuteReader()

            ' HasRows is checked before Read, so the not-found branch is reached without reading.
            If dr.HasRows = True Then
                dr.Read()

                ' A NULL intId becomes 0. The key columns below are converted with no DBNull
                ' check, so a NULL there throws to the outer Catch and the remaining properties
                ' keep their previous values.
                _Id = If(IsDBNull(dr("intId")) = True, 0, dr("intId"))
                _Seccao = dr("strSeccao")
                _Exercicio = dr("strExercicio")
                _TipoDoc = dr("strTipoDoc")
                _Numero = CType(dr("intNumero"), Integer)
                _Hash = dr("strHash")
                ' dtmData and bitAnulado are read directly, without the DBNull fallback the
                ' optional columns get.
                _Data = dr("dtmData")
                _Anulado = dr("bitAnulado")
                _Cliente_Codigo = If(IsDBNull(dr("strCodCliente")) = True, String.Empty, dr("strCodCliente"))
                _Cliente_Nome = If(IsDBNull(dr("strNomeCliente")) = True, String.Empty, dr("strNomeCliente"))
                _NumeroExterno = If(IsDBNull(dr("strNumExterno")) = True, String.Empty, dr("strNumExterno"))
                ' NULL numeric columns become 0 and NULL text columns become empty strings, so
                ' saving a loaded order writes 0 or empty text where NULL was stored.
                _Desconto = If(IsDBNull(dr("fltDesconto")) = True, 0, dr("fltDesconto"))
                _Condicao_Pagamento = If(IsDBNull(dr("strCodPag")) = True, String.Empty, dr("strCodPag"))
                _Moeda_Codigo = If(IsDBNull(dr("strCodMoeda")) = True, String.Empty, dr("strCodMoeda"))
                _Observao = If(IsDBNull(dr("strObs")) = True, String.Empty, dr("strObs"))
                _Estado_Codigo = If(IsDBNull(dr("strEstado")) = True, String.Empty, dr("strEstado"))
                ' A NULL state date falls back to the current time, not to a fixed value.
                _Estado_Data = If(IsDBNull(dr("dtmEstado")) = True, Date.Now, dr("dtmEstado"))
                _Estado_Observacao = If(IsDBNull(dr("strEstadoObs")) = True, String.Empty, dr("strEstadoObs"))
                _Total_Desconto = If(IsDBNull(dr("fltTotalDesconto")) = True, 0, dr("fltTotalDesconto"))
                _Total_Documento = If(IsDBNull(dr("fltTotal")) = True, 0, dr("fltTotal"))

                'lista de docs
                Dim dt As DataTable


                'carregar as linhas
                Try
                    ' Each helper opens its own connection. This reader is still open on cn, and a
                    ' second command cannot run on a connection with an open reader, without MARS.
                    ' Refilled, not appended to, so the reload at the end of gravar repeats no line.
                    _Linhas.Clear()
                    ' linha.getLista returns the section, exercise, type, number and Linha of each
                    ' line with this hash, ordered by position. Each row's first five values go to
                    ' the linha constructor, which loads that full line.
                    dt = linha.getLista(_Hash)
                    For Each row As Object In dt.Rows
                        Try
                            ' A row whose line fails to construct is skipped silently. Any other
                            ' failure leaves the list as far as it got.
                            Dim mnew As New linha(row(0), row(1), row(2), row(3), row(4))
                            _Linhas.Add(mnew)
                        Catch exin As Exception
                        End Try
                    Next
                Catch exst As Exception
                End Try


                'carregar as modelos
                Try

                    ' getLst builds each model with its own query, so a failure here leaves
                    ' Modelos as it was before this call.
                    _Modelos = modelo.getLst(_Hash)

                Catch exst As Exception
                End Try

                'user / data registo

                Try
                    ' Each audit pair has its own Try. A NULL value throws on conversion and
                    ' leaves that pair at its previous value without stopping the rest of the
                    ' load; an order never altered keeps its default DataAlteracao and
                    ' UserAlteracao.
                    _DataRegisto = dr("dtmDataRegisto")
                    _UserRegisto = dr("strUserRegisto")
                Catch ex As Exception

                End Try

                'data de ultima alteraçaõ / user
                Try
                    _DataAlteracao = dr("dtmDataAlteracao")
                    _UserAlteracao = dr("strUserAlteracao")
                Catch ex As Exception

                End Try

                Try
                    ' NULL ERP keys become empty, which gravar_ERP reads as "no ERP document yet"
                    ' and so creates a new one.
                    _ERP_Seccao = If(IsDBNull(dr("strERP_Seccao")) = True, String.Empty, dr("strERP_Seccao"))
                    _ERP_Exercicio = If(IsDBNull(dr("strERP_Exercicio")) = True, String.Empty, dr("strERP_Exercicio"))
                    _ERP_Tipo_Doc = If(IsDBNull(dr("strERP_TipoDoc")) = True, String.Empty, dr("strERP_TipoDoc"))
                    _ERP_Numero = If(IsDBNull(dr("intERP_Numero")) = True, String.Empty, dr("intERP_Numero"))
                Catch ex As Exception

                End Try
            Else
                ' No stored row: the object becomes a new order under the next free number, with a
                ' fresh hash that gravar's isNew will not find, so the next save inserts.
                _Numero = getNumeroLivre(_Seccao, _Exercicio, _TipoDoc)
                Dim u As Guid = Guid.NewGuid
                _Hash = u.ToString()
            End If

            dr.Close()

        Catch ex As Exception
            ' Loading failures are only recorded here; callers must check message to tell a failed
            ' load from an empty order.
            message = "[get data]" & vbNewLine & ex.Message
        Finally
            'cleanup
            cn.Close()
            dr = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

    End Sub

#End Region

#Region "Gets / Sets"


    ''' <summary>
    ''' Returns the order number just below numero for a type and exercise, across all sections.
    ''' When no smaller number exists ExecuteScalar returns Nothing and the result becomes 0. numero
    ''' itself comes back only if the query throws.
    ''' </summary>
    Public Shared Function GetDocAnterior(ByVal tipoDoc As String, ByVal exercicio As String, ByVal numero As Integer) As Integer
        Dim returnValue As Integer = numero
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' Example: stored numbers 3, 5 and 9 with numero 5 give 3; with numero 3 there is no
            ' row, so 0.
            cmd.CommandText = "SELECT TOP 1 intNumero FROM Mov_Encomenda_Cab WHERE strTipoDoc = @TipoDoc AND intNumero < @Numero AND strExercicio = @Exercicio ORDER BY intNumero DESC"

            cmd.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = tipoDoc
            cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = numero
            cmd.Parameters.Add("@Exercicio", SqlDbType.NVarChar).Value = exercicio
            returnValue = cmd.ExecuteScalar()
        Catch ex As Exception

        Finally
            cn.Close()
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Mirror of GetDocAnterior: the next higher number in the type and exercise, across all
    ''' sections. Example: stored 3, 5 and 9 with numero 5 give 9; with numero 9, 0.
    ''' </summary>
    Public Shared Function GetDocSeguinte(ByVal tipoDoc As String, ByVal exercicio As String, ByVal numero As Integer) As Integer
        Dim returnValue As Integer = numero
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT TOP 1 intNumero FROM Mov_Encomenda_Cab WHERE strTipoDoc = @TipoDoc AND intNumero > @Numero AND strExercicio = @Exercicio ORDER BY intNumero ASC"

            cmd.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = tipoDoc
            cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = numero
            cmd.Parameters.Add("@Exercicio", SqlDbType.NVarChar).Value = exercicio
            returnValue = cmd.ExecuteScalar()
        Catch ex As Exception

        Finally
            cn.Close()
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Lowest order number for a type and exercise, across all sections, or 0 when there is none or
    ''' the query fails.
    ''' </summary>
    Public Shared Function GetPrimeiroDoc(ByVal tipoDoc As String, ByVal exercicio As String) As Integer
        Dim returnValue As Integer = 0
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT TOP 1 intNumero FROM Mov_Encomenda_Cab WHERE strTipoDoc = @TipoDoc AND strExercicio = @Exercicio ORDER BY intNumero ASC"

            cmd.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = tipoDoc
            cmd.Parameters.Add("@Exercicio", SqlDbType.NVarChar).Value = exercicio
            returnValue = cmd.ExecuteScalar()
        Catch ex As Exception

        Finally
            cn.Close()
        End Try

        Return returnValue
    End Function
    ''' <summary>
    ''' Highest order number for a type and exercise, across all sections, or 0 when there is none.
    ''' Unlike getNumeroLivre it ignores the section and does not add one.
    ''' </summary>
    Public Shared Function GetUltimoDoc(ByVal tipoDoc As String, ByVal exercicio As String) As Integer
        Dim returnValue As Integer = 0
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT TOP 1 intNumero FROM Mov_Encomenda_Cab WHERE strTipoDoc = @TipoDoc AND strExercicio = @Exercicio ORDER BY intNumero DESC"

            cmd.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = tipoDoc
            cmd.Parameters.Add("@Exercicio", SqlDbType.NVarChar).Value = exercicio
            returnValue = cmd.ExecuteScalar()
        Catch ex As Exception

        Finally
            cn.Close()
        End Try

        Return returnValue
    End Function


    ''' <summary>
    ''' Returns the detailed article rows of one order from View_Artigos_Encomenda_Detalhado, with
    ''' columns renamed to the col_ names the grids read, sorted by article code. Rows with an empty
    ''' article code are excluded, and DISTINCT removes identical rows. On a SQL error it shows a
    ''' message box and returns the empty table.
    ''' </summary>
    Public Shared Function getArtigosEncomenda(ByVal seccao As String, ByVal exercicioEnc As String, ByVal numero As String, ByVal tipoDoc As String) As DataTable
        Dim dt As New DataTable

        Dim sqlString = "SELECT DISTINCT CodArtigo AS [col_cod_artigo], DescArtigo AS [col_desc_artigo], " &
                              "QtdArtigo AS [col_qtd], QtdAlocada AS [col_qtd_alocada], " &
                              "NomeJogador AS [col_nome_jogador], NumJogador AS [col_num_jogador], CodJogador AS [col_cod_jogador], " &
                              "CodEquipamento AS [col_cod_equipamento], DescricaoEquipamento AS [col_descricao_equipamento], " &
                              "GR AS [col_gr], CodModelo AS [col_cod_modelo], CodCor AS [col_cod_cor],strDescCor, " &
                              "NumEncomenda AS [col_num_encomenda], TipoDocEnc AS [col_tipo_encomenda], " &
                              "SeccaoEnc AS [col_seccao_encomenda], ExercicioEnc AS [col_exercicio_encomenda], " &
                              "ObsEnc AS [col_obs], CodClienteEnc AS [col_cod_cliente], NomeClienteEnc AS [col_nome_cliente], " &
                              "dtmDataRegisto AS [col_data_registo_enc], HashCabEnc AS [col_hash_encomenda], strDescTamanho, strCodTamanho " &
                              "FROM View_Artigos_Encomenda_Detalhado " &
                              "WHERE SeccaoEnc = @Seccao AND ExercicioEnc = @Exercicio AND " &
                              "TipoDocEnc = @TipoDoc AND " &
                              "NumEncomenda = @Numero AND " &
                              "NOT CodArtigo = ''" &
                              "ORDER BY CodArtigo"

        Try
            ' The adapter opens and closes its own connection inside Fill, so no explicit
            ' connection handling is needed here.
            Dim da As New SqlClient.SqlDataAdapter(sqlString, Class_RstGlobais.conexao)
            ' A Nothing argument is sent as an empty string, which then matches only rows with
            ' empty values instead of raising an error.
            da.SelectCommand.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = If(seccao, String.Empty)
            da.SelectCommand.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = If(exercicioEnc, String.Empty)
            da.SelectCommand.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = If(tipoDoc, String.Empty)
            ' The order number is passed as text and compared with the view's NumEncomenda on the
            ' server.
            da.SelectCommand.Parameters.Add("@Numero", SqlDbType.VarChar).Value = If(numero, String.Empty)
            ' The invariant culture makes sorting and comparisons inside the DataTable the same on
            ' every machine.
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch exSQL As SqlClient.SqlException
            ' Only SqlException is caught; any other exception propagates to the caller.
            MsgBox(exSQL.Message)
        End Try

        Return dt

    End Function

#End Region

#Region "Nested Classes"

    ''' <summary>
    ''' One order line in Mov_Encomenda_Lin, keyed by section, exercise, type, number and Linha, and
    ''' linked to its header by HashCab. It saves and reloads itself the same way the header does.
    ''' The header's gravar sets its keys before saving it.
    ''' </summary>
    Public Class linha

#Region "Propriedades"

        ''' <summary>
        ''' Filled from intId by getdata only. Lines are matched by their five key columns, never by
        ''' this Id.
        ''' </summary>
        Public Property Id As Integer = 0

        ''' <summary>
        ''' Sigla de seccçao
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Seccao As String = String.Empty

        ''' <summary>
        ''' Codigo de exercicio
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Exercicio As String = String.Empty

        ''' <summary>
        ''' Tipo/Serie de encomenda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property TipoDoc As String = String.Empty

        ''' <summary>
        ''' Numero de encomenda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Numero As Integer = 0

        ''' <summary>
        ''' Linha de encomenda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Linha As Integer = 0

        ''' <summary>
        ''' Hash do cabeçalho
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property HashCab As String = String.Empty


        ''' <summary>
        ''' Posição
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Posicao As Integer = 0

        ''' <summary>
        ''' Tipo de linha
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property TipoLinha As Integer = 0

        ''' <summary>
        ''' Codigo do artigo 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Artigo_Codigo As String = String.Empty

        ''' <summary>
        ''' Descrição do artigo
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Artigo_Descricao As String = String.Empty


        ''' <summary>
        ''' Quantidade do artigo
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Quantidade As Decimal = Nothing

        ''' <summary>
        ''' Unidade
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Unidade As String = String.Empty

        ''' <summary>
        ''' preco unitário
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Preco As Decimal = Nothing


        ''' <summary>
        ''' Desconto
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Desconto As Decimal = Nothing

        ''' <summary>
        ''' Codigo iva
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property IVA_Codigo As String = String.Empty

        ''' <summary>
        ''' Taxa de iva
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property IVA_Taxa As Decimal = Nothing

        ''' <summary>
        ''' Total de desconto
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Total_Desconto As Decimal = Nothing

        ''' <summary>
        ''' Total de linha
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Total_Linha As Decimal = Nothing

#End Region

#Region "Audit fields"

        ''' <summary>
        ''' Data de registo
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DataRegisto As Date

        ''' <summary>
        ''' Utilizador que registou
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property UserRegisto As String = String.Empty

        ''' <summary>
        ''' Data da ultima alteração
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DataAlteracao As Date

        ''' <summary>
        ''' Utilizador que fez a ultima alteração
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property UserAlteracao As String = String.Empty
#End Region


#Region "Shared variables"
        ''' <summary>
        ''' Set by validate_save, insert, update and getdata. The header copies it into its own
        ''' message when this line fails to save.
        ''' </summary>
        Public Property message As String = String.Empty
        ''' <summary>
        ''' Set only by insert and update, from ExecuteNonQuery. An update that found nothing to
        ''' change leaves it at 0.
        ''' </summary>
        Public Property afected_rows As Integer = 0
#End Region

#Region "Construtores"
        ''' <summary>
        ''' Used for lines being built in memory. The header's gravar fills the keys before saving.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads an existing line by its five keys, as the header's getdata does for each row from
        ''' getLista.
        ''' </summary>
        Public Sub New(ByVal seccao As String, ByVal exercicio As String, ByVal tipodoc As String, ByVal numero As Integer, ByVal linha As Integer)
            _Seccao = seccao
            _Exercicio = exercicio
            _TipoDoc = tipodoc
            _Numero = numero
            _Linha = linha
            getdata()
        End Sub

#End Region

#Region "Getters"

        ''' <summary>
        ''' Indica se o artigo já foi usado numa encomenda
        ''' </summary>
        ''' <param name="codArtigo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function existeArtigoAssinado(ByVal codArtigo As String) As Boolean
            ' Returns True when any order line uses the article code, and False on error. Starting
            ' as True matters only if neither the query nor the Catch assigns a value.
            Dim returnValue As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Lin WHERE strCodArtigo = @Artigo) THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"

                cmd.Parameters.Add("@artigo", SqlDbType.VarChar).Value = codArtigo

                returnValue = cmd.ExecuteScalar

            Catch ex As Exception
                returnValue = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Returns the keys of every line with the given header hash, ordered by position, as a
        ''' table of six columns. Columns added without a type are String columns, so numbers come
        ''' back as text and are converted again by the linha constructor.
        ''' </summary>
        Public Shared Function getLista(ByVal hash As String) As DataTable
            Dim dt As New DataTable

            dt.Columns.Add("col_seccao")
            dt.Columns.Add("col_exercicio")
            dt.Columns.Add("col_tipo_doc")
            dt.Columns.Add("col_numero")
            dt.Columns.Add("col_linha")
            dt.Columns.Add("col_posicao")

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim dr As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, intPosicao  FROM Mov_Encomenda_Lin  WHERE strHashCab = @Hash  ORDER BY intPosicao "


                cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hash

                dr = cmd.ExecuteReader()
                While dr.Read
                    Try

                        ' A row that fails to add is skipped. A failing query returns the table
                        ' with whatever rows were already added.
                        dt.Rows.Add(dr(0), dr(1), dr(2), dr(3), dr(4), dr(5))
                    Catch ex As Exception
                    End Try


                End While
                dr.Close()
            Catch ex As Exception
                'exception generica

            Finally
                'cleanup
                cn.Close()
                dr = Nothing
                cmd = Nothing
                cn = Nothing
            End Try


            Return dt
        End Function

#End Region

#Region "Metodos Principais"


        ''' <summary>
        ''' Validates, then inserts when no row has this line's five keys and updates otherwise,
        ''' then reloads the line from the table. Returns the result of the write only, not of the
        ''' reload.
        ''' </summary>
        Public Function gravar() As Boolean
            Dim returnValue As Boolean = False
            afected_rows = 0

            If validate_save() = False Then
                Return returnValue
            End If

            'verifica se já está gravado para saber se é update ou insert

            Dim new_reg As Boolean? = isNew()
            ' isNew returns False on error, so a failed existence check leads to an update
            ' attempt.
            If new_reg Then
                returnValue = insert()
            Else
                returnValue = update()
            End If

            ' The reload keeps the in-memory line in step with the table after either write.
            getdata()

            Return returnValue

        End Function

        ''' <summary>
        ''' Type-0 lines must have an article code. Other line types, such as the description-only
        ''' type-5 lines, pass without one.
        ''' </summary>
        Private Function validate_save() As Boolean

            If _TipoLinha = 0 Then
                If String.IsNullOrWhiteSpace(_Artigo_Codigo) Then
                    message = Mensagens.msg_invalid_artigo
                    Return False
                End If
            End If

            Return True

        End Function

        ''' <summary>
        ''' Same bit-returning check as the header's isNew, but keyed by the five line columns.
        ''' Returns True when the line is absent and False on error.
        ''' </summary>
        Private Function isNew() As Boolean
            Dim returnValue As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Lin WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero AND intLinha = @Linha) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

                cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                cmd.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha

                returnValue = cmd.ExecuteScalar

            Catch ex As Exception
                returnValue = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return returnValue

        End Function

        ''' <summary>
        ''' Inserts the line with all its fields. The registration date comes from the server clock
        ''' and the user from UserRegisto.
        ''' </summary>
        Private Function insert() As Boolean
            Dim returnValue As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "INSERT INTO Mov_Encomenda_Lin (strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, intPosicao, intTipoLinha, strCodArtigo, strDescArtigo, fltQtd, strUnidade, fltPreco, fltDesconto, strIVA, fltIVA, fltTotalDesconto, fltTotalLinha, dtmDataRegisto, strUserRegisto) VALUES (@Seccao, @Exercicio, @TipoDoc, @Numero, @Linha, @HashCab, @Posicao, @TipoLinha, @CodArtigo, @DescArtigo, @Qtd, @Unidade, @Preco, @Desconto, @CodIVA, @TaxaIVA, @TotalDesconto, @TotalLinha, GETDATE(), @User)"

                cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                cmd.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha
                cmd.Parameters.Add("@HashCab", SqlDbType.VarChar).Value = _HashCab
                cmd.Parameters.Add("@Posicao", SqlDbType.Int).Value = _Posicao
                cmd.Parameters.Add("@TipoLinha", SqlDbType.Int).Value = _TipoLinha
                cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _Artigo_Codigo
                cmd.Parameters.Add("@DescArtigo", SqlDbType.VarChar).Value = _Artigo_Descricao
                cmd.Parameters.Add("@Qtd", SqlDbType.Decimal).Value = _Quantidade
                cmd.Parameters.Add("@Unidade", SqlDbType.VarChar).Value = _Unidade
                cmd.Parameters.Add("@Preco", SqlDbType.Decimal).Value = _Preco
                cmd.Parameters.Add("@Desconto", SqlDbType.Decimal).Value = _Desconto
                cmd.Parameters.Add("@CodIVA", SqlDbType.VarChar).Value = _IVA_Codigo
                cmd.Parameters.Add("@TaxaIVA", SqlDbType.Decimal).Value = _IVA_Taxa
                cmd.Parameters.Add("@TotalDesconto", SqlDbType.Decimal).Value = _Total_Desconto
                cmd.Parameters.Add("@TotalLinha", SqlDbType.Decimal).Value = _Total_Linha


                cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto

                afected_rows = cmd.ExecuteNonQuery

                returnValue = True

            Catch ex As SqlException
                ' Error 2627 is SQL Server's primary-key or unique-constraint violation: another
                ' row already holds these line keys. Other SQL errors also report the stack trace.
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated & vbNewLine &
                        "ERROR: " & ex.Message
                Else
                    message = Mensagens.msg_save_error & vbNewLine &
                        "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
                End If

                returnValue = False
            Catch ex As Exception
                returnValue = False
                message = Mensagens.msg_save_error & vbNewLine &
                    "ERROR: " & ex.Message
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Updates the line's values by its five keys. The NOT (...) clause skips the row when
        ''' every value already matches, so an unchanged line is not rewritten and its alteration
        ''' date is not bumped. Example: saving the same line twice without edits gives afected_rows
        ''' 1, then 0, and both calls return True.
        ''' </summary>
        Private Function update() As Boolean
            Dim returnValue As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "UPDATE Mov_Encomenda_Lin SET intPosicao = @Posicao, intTipoLinha = @TipoLinha, strCodArtigo = @CodArtigo, strDescArtigo = @DescArtigo, fltQtd = @Qtd, strUnidade = @Unidade, fltPreco = @Preco, fltDesconto = @Desconto, strIVA = @CodIVA, fltIVA = @TaxaIVA, fltTotalDesconto = @TotalDesconto, fltTotalLinha = @TotalLinha, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero AND intLinha = @Linha AND NOT (intPosicao = @Posicao AND intTipoLinha = @TipoLinha AND strCodArtigo = @CodArtigo AND strDescArtigo = @DescArtigo AND fltQtd = @Qtd AND strUnidade = @Unidade AND fltPreco = @Preco AND fltDesconto = @Desconto AND strIVA = @CodIVA AND fltIVA = @TaxaIVA AND fltTotalDesconto = @TotalDesconto AND fltTotalLinha = @TotalLinha) "

                cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                cmd.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha
                cmd.Parameters.Add("@Posicao", SqlDbType.Int).Value = _Posicao
                cmd.Parameters.Add("@TipoLinha", SqlDbType.Int).Value = _TipoLinha
                cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _Artigo_Codigo
                cmd.Parameters.Add("@DescArtigo", SqlDbType.VarChar).Value = _Artigo_Descricao
                cmd.Parameters.Add("@Qtd", SqlDbType.Decimal).Value = _Quantidade
                cmd.Parameters.Add("@Unidade", SqlDbType.VarChar).Value = _Unidade
                cmd.Parameters.Add("@Preco", SqlDbType.Decimal).Value = _Preco
                cmd.Parameters.Add("@Desconto", SqlDbType.Decimal).Value = _Desconto
                cmd.Parameters.Add("@CodIVA", SqlDbType.VarChar).Value = _IVA_Codigo
                cmd.Parameters.Add("@TaxaIVA", SqlDbType.Decimal).Value = _IVA_Taxa
                cmd.Parameters.Add("@TotalDesconto", SqlDbType.Decimal).Value = _Total_Desconto
                cmd.Parameters.Add("@TotalLinha", SqlDbType.Decimal).Value = _Total_Linha

                ' The alteration user comes from UserAlteracao, which the header's gravar sets to
                ' the current global user before each save.
                cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserAlteracao

                afected_rows = cmd.ExecuteNonQuery

                returnValue = True
            Catch ex As Exception
                returnValue = False
                message = Mensagens.msg_save_error & vbNewLine &
                    "ERROR: " & ex.Message
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return returnValue
        End Function

#End Region

#Region "get and set data"

        ''' <summary>
        ''' get data and set to properties
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub getdata()
            ' Reads the line with the current five keys into the properties. The result of Read is
            ' not checked, so when no row exists the first column access throws, the outer Catch
            ' sets message to an empty string, and the properties keep their previous values.
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim dr As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT intId, strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, intPosicao, intTipoLinha, strCodArtigo, strDescArtigo, fltQtd, strUnidade, fltPreco, fltDesconto, strIVA, fltIVA, fltTotalDesconto, fltTotalLinha, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Mov_Encomenda_Lin WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero AND intLinha = @Linha "

                cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                cmd.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha

                dr = cmd.ExecuteReader()

                dr.Read()
                _Id = dr("intId")
                _Seccao = dr("strSeccao")
                _Exercicio = dr("strExercicio")
                _TipoDoc = dr("strTipoDoc")
                _Numero = dr("intNumero")
                _Linha = dr("intLinha")
                ' Key columns are converted without DBNull checks, while the optional columns
                ' below fall back to empty text or 0.
                _HashCab = dr("strHashCab")
                _Posicao = dr("intPosicao")
                _TipoLinha = dr("intTipoLinha")
                _Artigo_Codigo = If(IsDBNull(dr("strCodArtigo")) = True, String.Empty, dr("strCodArtigo"))
                _Artigo_Descricao = If(IsDBNull(dr("strDescArtigo")) = True, String.Empty, dr("strDescArtigo"))
                _Quantidade = If(IsDBNull(dr("fltQtd")) = True, 0, dr("fltQtd"))
                _Unidade = If(IsDBNull(dr("strUnidade")) = True, String.Empty, dr("strUnidade"))
                _Preco = If(IsDBNull(dr("fltPreco")) = True, 0, dr("fltPreco"))
                _Desconto = If(IsDBNull(dr("fltDesconto")) = True, 0, dr("fltDesconto"))
                _IVA_Codigo = If(IsDBNull(dr("strIVA")) = True, String.Empty, dr("strIVA"))
                _IVA_Taxa = If(IsDBNull(dr("fltIVA")) = True, 0, dr("fltIVA"))
                _Total_Desconto = If(IsDBNull(dr("fltTotalDesconto")) = True, 0, dr("fltTotalDesconto"))
                _Total_Linha = If(IsDBNull(dr("fltTotalLinha")) = True, 0, dr("fltTotalLinha"))

                'user / data registo

                Try
                    ' Each audit pair has its own Try, so a NULL registration or alteration value
                    ' leaves only that pair unchanged.
                    _DataRegisto = dr("dtmDataRegisto")
                    _UserRegisto = dr("strUserRegisto")
                Catch ex As Exception

                End Try

                'data de ultima alteraçaõ / user
                Try
                    _DataAlteracao = dr("dtmDataAlteracao")
                    _UserAlteracao = dr("strUserAlteracao")
                Catch ex As Exception

                End Try

                dr.Close()
            Catch ex As Exception
                message = ""
            Finally
                'cleanup
                cn.Close()
                dr = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

        End Sub

#End Region

#Region "Gets / Sets"


#End Region

#Region "Shared Messages"

        ''' <summary>
        ''' User-facing Portuguese texts for line validation and save results. validate_save and
        ''' insert read them.
        ''' </summary>
        Public Structure Mensagens
            Public Const msg_invalid_artigo As String = "Código encomenda não válido."
            Public Const msg_invalid_modelo As String = "Código modelo não válido."
            Public Const msg_invalid_cor As String = "Código cor não válido."
            Public Const msg_invalid_tamanho As String = "Código tamanho não válido."
            Public Const msg_invalid_erp As String = "Código ERP não válido."
            Public Const msg_save_error As String = "Erro ao gravar referência de encomenda."
            Public Const msg_save_duplicated As String = "Erro ao gravar referência de encomenda. Chave duplicada."
            Public Const msg_delete_success As String = "Referência de encomenda eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar referência de encomenda."

        End Structure

#End Region

    End Class

    ''' <summary>
    ''' One per-player model quantity in Mov_Encomenda_Modelos, identified by intId and linked to
    ''' its header by HashCab and to a line by Linha. Unlike the header and lines, it finds and
    ''' updates its row by Id, and after an insert it recovers the new Id with a separate query.
    ''' </summary>
    Public Class modelo

#Region "Propriedades"

        ''' <summary>
        ''' Key for isNew, update and getdata. 0 on a new model, and set after insert by
        ''' getLastInserted.
        ''' </summary>
        Public Property Id As Integer = 0

        ''' <summary>
        ''' Sigla de seccçao
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Seccao As String = String.Empty

        ''' <summary>
        ''' Codigo de exercicio
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Exercicio As String = String.Empty

        ''' <summary>
        ''' Tipo/Serie de encomenda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property TipoDoc As String = String.Empty

        ''' <summary>
        ''' Numero de encomenda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Numero As Integer = 0

        ''' <summary>
        ''' Linha de encomenda
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Linha As Integer = 0

        ''' <summary>
        ''' Hash do cabeçalho
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property HashCab As String = String.Empty

        ''' <summary>
        ''' Codigo de equipa 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Equipa_Codigo As String = String.Empty


        ''' <summary>
        ''' Codigo de equipamento
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Equipamento_Codigo As String = String.Empty

        ''' <summary>
        ''' Codigo de jogador 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Jogador_Codigo As String = String.Empty


        ''' <summary>
        ''' Nome do jogador
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Jogador_Nome As String = String.Empty

        ''' <summary>
        ''' número do jogador
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Jogador_Numero As Integer = Nothing

        ''' <summary>
        ''' Se jogador joga como  GR
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Jogador_GR As Boolean = False

        ''' <summary>
        ''' Codigo do modelo 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Modelo_Codigo As String = String.Empty


        ''' <summary>
        ''' Descricao do modelo 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Modelo_Descricao As String = String.Empty


        ''' <summary>
        ''' Familia do modelo 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Modelo_Familia As String = String.Empty


        ''' <summary>
        ''' Codigo de cor do modelo
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Modelo_Cor_Codigo As String = String.Empty

        ''' <summary>
        ''' descrição de cor do modelo
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Modelo_Cor_Descricao As String = String.Empty

        ''' <summary>
        ''' codigo de tamanho  do modelo 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Tamanho_Codigo As String = String.Empty


        ''' <summary>
        ''' Descrição do tamanho 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Tamanho_Descricao As String = String.Empty

        ''' <summary>
        ''' Quantidade 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Quantidade As Integer = 0

        ''' <summary>
        ''' Codigo do artigo 
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Artigo_Codigo As String = String.Empty

#End Region

#Region "Audit fields"

        ''' <summary>
        ''' Data de registo
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DataRegisto As Date

        ''' <summary>
        ''' Utilizador que registou
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property UserRegisto As String = String.Empty

        ''' <summary>
        ''' Data da ultima alteração
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DataAlteracao As Date

        ''' <summary>
        ''' Utilizador que fez a ultima alteração
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property UserAlteracao As String = String.Empty
#End Region

#Region "Construtores"
        ''' <summary>
        ''' Used for models being built in memory. The header's gravar fills the order keys before
        ''' saving.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the stored model with this intId. getLst uses it for each Id it finds.
        ''' </summary>
        Public Sub New(ByVal id As Integer)
            Me.Id = id
            getdata()
        End Sub

#End Region

#Region "Getters"


        ''' <summary>
        ''' Builds a six-column string table from the Mov_Encomenda_Lin rows carrying this header
        ''' hash, ordered by position. Rows that fail to add are skipped, and a failing query
        ''' returns what was gathered so far.
        ''' </summary>
        Public Shared Function getLista(ByVal hash As String) As DataTable
            Dim dt As New DataTable

            dt.Columns.Add("col_seccao")
            dt.Columns.Add("col_exercicio")
            dt.Columns.Add("col_tipo_doc")
            dt.Columns.Add("col_numero")
            dt.Columns.Add("col_linha")
            dt.Columns.Add("col_posicao")

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim dr As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, intPosicao  FROM Mov_Encomenda_Lin  WHERE strHashCab = @Hash  ORDER BY intPosicao "


                cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hash

                dr = cmd.ExecuteReader()
                While dr.Read
                    Try

                        dt.Rows.Add(dr(0), dr(1), dr(2), dr(3), dr(4), dr(5))
                    Catch ex As Exception
                    End Try


                End While
                dr.Close()
            Catch ex As Exception
                'exception generica

            Finally
                'cleanup
                cn.Close()
                dr = Nothing
                cmd = Nothing
                cn = Nothing
            End Try


            Return dt
        End Function

        ''' <summary>
        ''' Returns the header's models in two passes. First it collects the intId values for the
        ''' hash and closes the reader and connection; then it constructs each modelo, and each
        ''' construction opens its own connection. There is no ORDER BY, so the order is whatever
        ''' the server returns. An empty hash match or a failing query gives an empty list.
        ''' </summary>
        Public Shared Function getLst(ByVal hash As String) As List(Of modelo)
            Dim returnList = New List(Of modelo)
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim dr As SqlDataReader

            Dim listaID As New List(Of Integer)

            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT intId FROM Mov_Encomenda_Modelos WHERE strHashCab = @Hash"

                cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hash

                dr = cmd.ExecuteReader()

                While dr.Read
                    Try

                        ' An Id that fails to convert is skipped; the other Ids are still
                        ' collected.
                        listaID.Add(dr("intId"))
                    Catch ex As Exception
                    End Try
                End While
                dr.Close()

            Catch ex As Exception
                'exception generica
            Finally
                cn.Close()
                dr = Nothing
                cmd = Nothing
                cn = Nothing
            End Try

            For Each id As Integer In listaID
                returnList.Add(New modelo(id))
            Next

            Return returnList
        End Function

#End Region

#Region "MetodosPrincipais"

        ''' <summary>
        ''' Validates, then inserts when no row has this Id, or updates otherwise, then reloads by
        ''' Id. After an insert the new Id must be fetched first, because getdata can only find the
        ''' row by Id.
        ''' </summary>
        Public Function gravar() As Boolean
            Dim returnValue As Boolean = False

            If validate_save() = False Then
                Return returnValue
            End If

            'verifica se já está gravado para saber se é update ou insert

            Dim new_reg As Boolean? = isNew()
            If new_reg Then
                returnValue = insert()
                If returnValue Then
                    ' Runs only after a successful insert. When it finds nothing it returns 0, and
                    ' the following getdata then finds no row.
                    Me._Id = getLastInserted()
                End If
            Else
                returnValue = update()
            End If

            getdata()

            Return returnValue

        End Function

        ''' <summary>
        ''' Returns the highest intId among model rows whose strUserRegisto equals this model's
        ''' UserRegisto, taken as the row just inserted. 0 is returned when there is none or the
        ''' query fails.
        ''' </summary>
        Private Function getLastInserted() As Integer
            Dim returnValue As Integer = 0
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT TOP 1 intId FROM Mov_Encomenda_Modelos WHERE strUserRegisto = @User ORDER BY intId DESC"
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = _UserRegisto

                returnValue = cmd.ExecuteScalar()
            Catch ex As Exception

            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try
            Return returnValue
        End Function

        ''' <summary>
        ''' Model validation hook. It returns True unconditionally in the shown code.
        ''' </summary>
        Private Function validate_save() As Boolean

            Return True
        End Function

        ''' <summary>
        ''' Returns True when no model row has this Id; a new model with Id 0 normally finds none.
        ''' Any error returns False, leading gravar to the update path.
        ''' </summary>
        Private Function isNew() As Boolean
            Dim returnValue As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Modelos WHERE intId = @Id) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

                cmd.Parameters.Add("@Id", SqlDbType.Int).Value = _Id
                returnValue = cmd.ExecuteScalar

            Catch ex As Exception
                returnValue = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return returnValue

        End Function

        ''' <summary>
        ''' Inserts the model with its order keys, line, article, player, model, colour and size
        ''' data. The registration date comes from the server clock. Failures return False with no
        ''' message, since modelo has no message property.
        ''' </summary>
        Private Function insert() As Boolean
            Dim returnValue As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "INSERT INTO Mov_Encomenda_Modelos (strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, strCodArtigo, fltQtd, strCodEquipa, strCodEquipamento, strCodJogador, strNomeJogador, strNumJogador, bitJogadorGR, strCodModelo, strDescModelo, strFamiliaModelo, strCodCor, strDescCor, strCodTamanho, strDescTamanho, dtmDataRegisto, strUserRegisto) VALUES (@Seccao, @Exercicio, @TipoDoc, @Numero, @Linha, @HashCab, @CodArtigo, @Qtd, @CodEquipa, @CodEquipamento, @CodJogador, @NomeJogador, @NumJogador, @JogadorGR, @CodModelo, @DescModelo, @CodFamilia, @CodCor, @DescCor, @CodTamanho, @DescTamanho, GETDATE(), @User)"

                cmd.Parameters.Add("@Id", SqlDbType.Int).Value = _Id
                cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                cmd.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha
                cmd.Parameters.Add("@HashCab", SqlDbType.VarChar).Value = _HashCab
                cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _Artigo_Codigo
                cmd.Parameters.Add("@Qtd", SqlDbType.Decimal).Value = _Quantidade
                cmd.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = _Equipa_Codigo
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = _Equipamento_Codigo
                cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _Jogador_Codigo
                cmd.Parameters.Add("@NomeJogador", SqlDbType.VarChar).Value = _Jogador_Nome
                ' The integer player number is sent as NVarChar, so strNumJogador stores it as
                ' text.
                cmd.Parameters.Add("@NumJogador", SqlDbType.NVarChar).Value = _Jogador_Numero
                cmd.Parameters.Add("@JogadorGR", SqlDbType.Bit).Value = _Jogador_GR
                cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _Modelo_Codigo
                cmd.Parameters.Add("@DescModelo", SqlDbType.VarChar).Value = _Modelo_Descricao
                cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _Modelo_Familia
                cmd.Parameters.Add("@CodCor", SqlDbType.VarChar).Value = _Modelo_Cor_Codigo
                cmd.Parameters.Add("@DescCor", SqlDbType.VarChar).Value = _Modelo_Cor_Descricao
                cmd.Parameters.Add("@CodTamanho", SqlDbType.VarChar).Value = _Tamanho_Codigo
                cmd.Parameters.Add("@DescTamanho", SqlDbType.VarChar).Value = _Tamanho_Descricao

                cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto

                cmd.ExecuteNonQuery()

                returnValue = True

            Catch ex As SqlException
                returnValue = False
            Catch ex As Exception
                returnValue = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return returnValue
        End Function

        ''' <summary>
        ''' Rewrites every column of the row with this Id, including the order keys, line and hash.
        ''' Moving a model to another order or line therefore needs only new key values and a save.
        ''' </summary>
        Private Function update() As Boolean
            Dim returnValue As Boolean = True

            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "UPDATE Mov_Encomenda_Modelos SET strSeccao = @Seccao, strExercicio = @Exercicio, strTipoDoc = @TipoDoc, intNumero = @Numero, intLinha = @Linha, strHashCab = @Hash, strCodArtigo = @CodArtigo, fltQtd = @Qtd, strCodEquipa = @CodEquipa, strCodEquipamento = @CodEquipamento, strCodJogador = @CodJogador, strNomeJogador = @NomeJogador, strNumJogador = @NumJogador, bitJogadorGR = @JogadorGR, strCodModelo = @CodModelo, strDescModelo = @DescModelo, strFamiliaModelo = @CodFamilia, strCodCor = @CodCor, strDescCor = @DescCor, strCodTamanho = @CodTamanho, strDescTamanho = @DescTamanho, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE intId = @Id "

                cmd.Parameters.Add("@Id", SqlDbType.Int).Value = _Id
                cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                cmd.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha
                cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = _HashCab
                cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _Artigo_Codigo
                cmd.Parameters.Add("@Qtd", SqlDbType.Decimal).Value = _Quantidade
                cmd.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = _Equipa_Codigo
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = _Equipamento_Codigo
                cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _Jogador_Codigo
                cmd.Parameters.Add("@NomeJogador", SqlDbType.VarChar).Value = _Jogador_Nome
                cmd.Parameters.Add("@NumJogador", SqlDbType.NVarChar).Value = _Jogador_Numero
                cmd.Parameters.Add("@JogadorGR", SqlDbType.Bit).Value = _Jogador_GR
                cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _Modelo_Codigo
                cmd.Parameters.Add("@DescModelo", SqlDbType.VarChar).Value = _Modelo_Descricao
                cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _Modelo_Familia
                cmd.Parameters.Add("@CodCor", SqlDbType.VarChar).Value = _Modelo_Cor_Codigo
                cmd.Parameters.Add("@DescCor", SqlDbType.VarChar).Value = _Modelo_Cor_Descricao
                cmd.Parameters.Add("@CodTamanho", SqlDbType.VarChar).Value = _Tamanho_Codigo
                cmd.Parameters.Add("@DescTamanho", SqlDbType.VarChar).Value = _Tamanho_Descricao

                ' The alteration user comes from UserAlteracao, which the header's gravar sets
                ' before each save.
                cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserAlteracao

                cmd.ExecuteNonQuery()

                returnValue = True
            Catch ex As Exception
                returnValue = False
            Finally
                cn.Close()
                cmd = Nothing
                cn = Nothing
            End Try

            Return returnValue
        End Function

#End Region

#Region "get and set data"

        ''' <summary>
        ''' get data and set to properties
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub getdata()
            ' Reads the model row with the current Id into the properties. Read is not checked, so
            ' when the row does not exist the first column access throws, the Catch swallows it,
            ' and the properties stay as they were.
            Dim cn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim dr As SqlDataReader
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = "SELECT intId, strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, strCodArtigo, fltQtd, strCodEquipa, strCodEquipamento, strCodJogador, strNomeJogador, strNumJogador, bitJogadorGR, strCodModelo, strDescModelo, strFamiliaModelo, strCodCor, strDescCor, strCodTamanho, strDescTamanho, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Mov_Encomenda_Modelos WHERE intId = @Id"

                cmd.Parameters.Add("@Id", SqlDbType.Int).Value = _Id


                dr = cmd.ExecuteReader()

                dr.Read()
                _Id = dr("intId")
                _Seccao = dr("strSeccao")
                _Exercicio = dr("strExercicio")
                _TipoDoc = dr("strTipoDoc")
                _Numero = dr("intNumero")
                _Linha = dr("intLinha")
                _HashCab = dr("strHashCab")


                _Artigo_Codigo = If(IsDBNull(dr("strCodArtigo")) = True, String.Empty, dr("strCodArtigo"))

                _Quantidade = If(IsDBNull(dr("fltQtd")) = True, 0, dr("fltQtd"))
                _Equipa_Codigo = If(IsDBNull(dr("strCodEquipa")) = True, String.Empty, dr("strCodEquipa"))
                _Equipamento_Codigo = If(IsDBNull(dr("strCodEquipamento")) = True, String.Empty, dr("strCodEquipamento"))
                _Jogador_Codigo = If(IsDBNull(dr("strCodJogador")) = True, String.Empty, dr("strCodJogador"))
                _Jogador_Nome = If(IsDBNull(dr("strNomeJogador")) = True, String.Empty, dr("strNomeJogador"))
                _Jogador_Numero = If(IsDBNull(dr("strNumJogador")) = True, String.Empty, dr("strNumJogador"))
                ' A NULL goalkeeper flag becomes False; NULL text columns become empty strings and
                ' a NULL quantity becomes 0.
                _Jogador_GR = If(IsDBNull(dr("bitJogadorGR")) = True, False, dr("bitJogadorGR"))
                _Modelo_Codigo = If(IsDBNull(dr("strCodModelo")) = True, String.Empty, dr("strCodModelo"))
                _Modelo_Descricao = If(IsDBNull(dr("strDescModelo")) = True, String.Empty, dr("strDescModelo"))
                _Modelo_Familia = If(IsDBNull(dr("strFamiliaModelo")) = True, String.Empty, dr("strFamiliaModelo"))
                _Modelo_Cor_Codigo = If(IsDBNull(dr("strCodCor")) = True, String.Empty, dr("strCodCor"))
                _Modelo_Cor_Descricao = If(IsDBNull(dr("strDescCor")) = True, String.Empty, dr("strDescCor"))
                _Tamanho_Codigo = If(IsDBNull(dr("strCodTamanho")) = True, String.Empty, dr("strCodTamanho"))
                _Tamanho_Descricao = If(IsDBNull(dr("strDescTamanho")) = True, String.Empty, dr("strDescTamanho"))


                'user / data registo

                Try
                    ' The audit pairs are read in separate Try blocks, so a NULL in one pair does
                    ' not stop the other from loading.
                    _DataRegisto = dr("dtmDataRegisto")
                    _UserRegisto = dr("strUserRegisto")
                Catch ex As Exception

                End Try

                'data de ultima alteraçaõ / user
                Try
                    _DataAlteracao = dr("dtmDataAlteracao")
                    _UserAlteracao = dr("strUserAlteracao")
                Catch ex As Exception

                End Try

                dr.Close()
            Catch ex As Exception
            Finally
                'cleanup
                cn.Close()
                dr = Nothing
                cmd = Nothing
                cn = Nothing
            End Try
        End Sub

#End Region

#Region "Gets / Sets"

#End Region

    End Class

#End Region

#Region "Shared Messages"

    ''' <summary>
    ''' User-facing Portuguese texts for header validation and save results, kept beside the
    ''' line-level texts in linha.Mensagens.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_cliente As String = "Cliente não válido."
        Public Const msg_invalid_equipa As String = "Equipa não válida."
        Public Const msg_invalid_equipamento As String = "Equipamento não válido."
        Public Const msg_save_error As String = "Erro ao gravar encomenda."
        Public Const msg_save_duplicated As String = "Erro ao gravar encomenda. Chave duplicada."
        Public Const msg_delete_success As String = "Encomenda eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar encomenda."

    End Structure

#End Region

End Class

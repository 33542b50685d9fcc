' Reads and writes order data in SQL Server for two nested classes of the orders form. linha loads
' one row of Mov_Encomenda_Lin by its composite key and writes it back only when a value has
' changed. modelo holds team, player, model, colour and size data for Mov_Encomenda_Modelos; it
' loads a row by id, lists rows by header hash, and saves by checking whether the row exists and
' then inserting or updating. Every method opens its own SqlConnection from
' Class_RstGlobais.conexao and closes it in Finally. The private fields are the shared state: the
' save methods read them and the load methods fill them. gravar runs validate_save, isNew, then
' insert with getLastInserted or update, and finally getdata.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports BETRACEDLL

Partial Public Class FormEncomendas
    Inherits XtraForm

    Partial Public Class encomenda
        Partial Public Class linha


            ''' <summary>
            ''' Writes the in-memory line fields to the row found by section, exercise, document
            ''' type, number and line. It returns False only when an exception is raised, and then
            ''' message holds the reason. It returns True otherwise, even when no row changed. The
            ''' changed-row count is left in afected_rows for callers to inspect.
            ''' </summary>
            Private Function update() As Boolean
                Dim bDone As Boolean = True
                Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim cmd As New SqlClient.SqlCommand

                Try

                    cn.Open()

                    cmd.Connection = cn
                    ' The NOT (...) clause limits the update to a row where at least one value
                    ' differs, so dtmDataAlteracao and strUserAlteracao are stamped only on a real
                    ' change. Saving identical values gives afected_rows = 0 and still returns
                    ' True. Example: if only fltQtd goes from 2 to 3, the inner AND is false, NOT
                    ' makes it true, and the keyed row is updated.
                    cmd.CommandText = "UPDATE Mov_Encomenda_Lin " _
                         & "SET intPosicao = @Posicao, " _
                         & "intTipoLinha = @TipoLinha, " _
                         & "strCodArtigo = @CodArtigo, " _
                         & "strDescArtigo = @DescArtigo, " _
                         & "fltQtd = @Qtd, " _
                         & "strUnidade = @Unidade, " _
                         & "fltPreco = @Preco, " _
                         & "fltDesconto = @Desconto, " _
                         & "strIVA = @CodIVA, " _
                         & "fltIVA = @TaxaIVA, " _
                         & "fltTotalDesconto = @TotalDesconto, " _
                         & "fltTotalLinha = @TotalLinha, " _
                         & "dtmDataAlteracao = GETDATE(), " _
                         & "strUserAlteracao = @User " _
                         & "WHERE " _
                         & "strSeccao = @Seccao AND " _
                         & "strExercicio = @Exercicio AND " _
                         & "strTipoDoc = @TipoDoc AND " _
                         & "intNumero = @Numero AND " _
                         & "intLinha = @Linha AND " _
                         & "NOT (intPosicao = @Posicao AND " _
                         & "intTipoLinha = @TipoLinha AND " _
                         & "strCodArtigo = @CodArtigo AND " _
                         & "strDescArtigo = @DescArtigo AND " _
                         & "fltQtd = @Qtd AND " _
                         & "strUnidade = @Unidade AND " _
                         & "fltPreco = @Preco AND " _
                         & "fltDesconto = @Desconto AND " _
                         & "strIVA = @CodIVA AND " _
                         & "fltIVA = @TaxaIVA AND " _
                         & "fltTotalDesconto = @TotalDesconto AND " _
                         & "fltTotalLinha = @TotalLinha) "


                    ' The first five parameters form the WHERE key. The remaining names serve
                    ' twice, as the new SET values and as the values compared inside the NOT
                    ' clause, so renaming one means changing both places.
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
                    cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserAlteracao

                    ' The count is 0 when no row has this key or when every compared value already
                    ' matches.
                    Me.afected_rows = cmd.ExecuteNonQuery()

                    bDone = True
                Catch ex As Exception
                    bDone = False
                    ' The text starts with the same wording as Mensagens.msg_save_error, followed
                    ' by the exception text on a new line.
                    Me.message = "Erro ao gravar referência de encomenda." + vbCrLf + "ERROR: " + ex.Message
                Finally
                    ' Finally runs on success and failure alike, so the connection is closed even
                    ' when Open or the query throws.
                    cn.Close()
                    cmd = Nothing
                    cn = Nothing

                End Try
                Return bDone
            End Function

            ''' <summary>
            ''' Loads the row for the current Seccao, Exercicio, TipoDoc, Numero and Linha into the
            ''' private fields, reading only the first matching row. Key fields are overwritten with
            ''' the stored values. Hash, position and line type are assigned without a DBNull check,
            ''' so a null there goes to the outer Catch.
            ''' </summary>
            Private Sub getdata()
                Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim cmd As New SqlClient.SqlCommand
                Dim line As SqlClient.SqlDataReader

                Try
                    cn.Open()

                    cmd.Connection = cn
                    cmd.CommandText = "SELECT intId, strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, intPosicao, intTipoLinha, strCodArtigo, strDescArtigo, fltQtd, strUnidade, fltPreco, fltDesconto, strIVA, fltIVA, fltTotalDesconto, fltTotalLinha, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Mov_Encomenda_Lin " _
                        & "WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero AND intLinha = @Linha "

                    cmd.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Me.Seccao
                    cmd.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Me.Exercicio
                    cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = Me.TipoDoc
                    cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = Me.Numero
                    cmd.Parameters.Add("@Linha", SqlDbType.Int).Value = Me.Linha

                    line = cmd.ExecuteReader
                    ' The Read result is not tested. When no row matches, the first column access
                    ' below throws and control goes to the outer Catch.
                    line.Read()

                    _Id = line("intId")
                    _Seccao = line("strSeccao")
                    _Exercicio = line("strExercicio")
                    _TipoDoc = line("strTipoDoc")
                    _Numero = line("intNumero")
                    _Linha = line("intLinha")
                    _HashCab = line("strHashCab")
                    _Posicao = line("intPosicao")
                    _TipoLinha = line("intTipoLinha")
                    ' Nullable text columns become String.Empty and nullable numeric columns
                    ' become 0, so these fields never hold DBNull after a load.
                    _Artigo_Codigo = If(IsDBNull(line("strCodArtigo")), String.Empty, line("strCodArtigo"))
                    _Artigo_Descricao = If(IsDBNull(line("strDescArtigo")), String.Empty, line("strDescArtigo"))
                    _Quantidade = If(IsDBNull(line("fltQtd")), 0, line("fltQtd"))
                    _Unidade = If(IsDBNull(line("strUnidade")), String.Empty, line("strUnidade"))
                    _Preco = If(IsDBNull(line("fltPreco")), 0, line("fltPreco"))
                    _Desconto = If(IsDBNull(line("fltDesconto")), 0, line("fltDesconto"))
                    _IVA_Codigo = If(IsDBNull(line("strIVA")), String.Empty, line("strIVA"))
                    _IVA_Taxa = If(IsDBNull(line("fltIVA")), 0, line("fltIVA"))
                    _Total_Desconto = If(IsDBNull(line("fltTotalDesconto")), 0, line("fltTotalDesconto"))
                    _Total_Linha = If(IsDBNull(line("fltTotalLinha")), 0, line("fltTotalLinha"))
                    ' The audit columns sit in their own Try blocks so that a null date does not
                    ' abort the load. Because each user name is assigned after its date, a null
                    ' date also skips that user field, and both keep their earlier values.
                    Try
                        _DataRegisto = line("dtmDataRegisto")
                        _UserRegisto = line("strUserRegisto")
                    Catch ex As Exception

                    End Try

                    ' Same pattern for the alteration stamp, which update writes only when a value
                    ' actually changed.
                    Try
                        _DataAlteracao = line("dtmDataAlteracao")
                        _UserAlteracao = line("strUserAlteracao")
                    Catch ex As Exception

                    End Try

                    line.Close()
                Catch ex As Exception
                    ' On failure message holds the error, and fields read before the error keep
                    ' the values already assigned.
                    message = ex.Message
                Finally
                    cn.Close()
                    line = Nothing
                    cmd = Nothing
                    cn = Nothing
                End Try
            End Sub


            ''' <summary>
            ''' Fixed user-facing texts for validation failures and for save and delete outcomes.
            ''' They are declared as constants so callers can show or compare them without an
            ''' instance.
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
        End Class

        Partial Public Class modelo
            ''' <summary>
            ''' Database intId of the row. It is 0 until a load or insert sets it. isNew checks this
            ''' value against Mov_Encomenda_Modelos, and gravar replaces it after a successful
            ''' insert.
            ''' </summary>
            Private _Id As Integer = 0
            Public Property Id() As Integer
                Get
                    Return _Id
                End Get
                Set(ByVal value As Integer)
                    _Id = value
                End Set
            End Property
            Private _Seccao As String = String.Empty
            Public Property Seccao() As String
                Get
                    Return _Seccao
                End Get
                Set(ByVal value As String)
                    _Seccao = value
                End Set
            End Property
            Private _Exercicio As String = String.Empty
            Public Property Exercicio() As String
                Get
                    Return _Exercicio
                End Get
                Set(ByVal value As String)
                    _Exercicio = value
                End Set
            End Property
            Private _TipoDoc As String = String.Empty
            Public Property TipoDoc() As String
                Get
                    Return _TipoDoc
                End Get
                Set(ByVal value As String)
                    _TipoDoc = value
                End Set
            End Property
            Private _Numero As Integer = 0
            Public Property Numero() As Integer
                Get
                    Return _Numero
                End Get
                Set(ByVal value As Integer)
                    _Numero = value
                End Set
            End Property
            Private _Linha As Integer = 0
            Public Property Linha() As Integer
                Get
                    Return _Linha
                End Get
                Set(ByVal value As Integer)
                    _Linha = value
                End Set
            End Property
            ''' <summary>
            ''' Header hash that groups the rows of one order. getLista and getLst select by it, and
            ''' insert stores it in strHashCab.
            ''' </summary>
            Private _HashCab As String = String.Empty
            Public Property HashCab() As String
                Get
                    Return _HashCab
                End Get
                Set(ByVal value As String)
                    _HashCab = value
                End Set
            End Property
            Private _Equipa_Codigo As String = String.Empty
            Public Property Equipa_Codigo() As String
                Get
                    Return _Equipa_Codigo
                End Get
                Set(ByVal value As String)
                    _Equipa_Codigo = value
                End Set
            End Property
            Private _Equipamento_Codigo As String = String.Empty
            Public Property Equipamento_Codigo() As String
                Get
                    Return _Equipamento_Codigo
                End Get
                Set(ByVal value As String)
                    _Equipamento_Codigo = value
                End Set
            End Property
            Private _Jogador_Codigo As String = String.Empty
            Public Property Jogador_Codigo() As String
                Get
                    Return _Jogador_Codigo
                End Get
                Set(ByVal value As String)
                    _Jogador_Codigo = value
                End Set
            End Property
            Private _Jogador_Nome As String = String.Empty
            Public Property Jogador_Nome() As String
                Get
                    Return _Jogador_Nome
                End Get
                Set(ByVal value As String)
                    _Jogador_Nome = value
                End Set
            End Property

            Private _Jogador_Nome_Camisola As String = String.Empty
            Public Property Jogador_Nome_Camisola() As String
                Get
                    Return _Jogador_Nome_Camisola
                End Get
                Set(ByVal value As String)
                    _Jogador_Nome_Camisola = value
                End Set
            End Property

            Private _Jogador_Numero As String = String.Empty
            Public Property Jogador_Numero() As String
                Get
                    Return _Jogador_Numero
                End Get
                Set(ByVal value As String)
                    _Jogador_Numero = value
                End Set
            End Property
            ''' <summary>
            ''' Sent to the bit column bitJogadorGR on insert.
            ''' </summary>
            Private _Jogador_GR As Boolean = False
            Public Property Jogador_GR() As Boolean
                Get
                    Return _Jogador_GR
                End Get
                Set(ByVal value As Boolean)
                    _Jogador_GR = value
                End Set
            End Property
            Private _Modelo_Codigo As String = String.Empty
            Public Property Modelo_Codigo() As String
                Get
                    Return _Modelo_Codigo
                End Get
                Set(ByVal value As String)
                    _Modelo_Codigo = value
                End Set
            End Property
            Private _Modelo_Descricao As String = String.Empty
            Public Property Modelo_Descricao() As String
                Get
                    Return _Modelo_Descricao
                End Get
                Set(ByVal value As String)
                    _Modelo_Descricao = value
                End Set
            End Property
            Private _Modelo_Familia As String = String.Empty
            Public Property Modelo_Familia() As String
                Get
                    Return _Modelo_Familia
                End Get
                Set(ByVal value As String)
                    _Modelo_Familia = value
                End Set
            End Property
            Private _Modelo_Cor_Codigo As String = String.Empty
            Public Property Modelo_Cor_Codigo() As String
                Get
                    Return _Modelo_Cor_Codigo
                End Get
                Set(ByVal value As String)
                    _Modelo_Cor_Codigo = value
                End Set
            End Property
            Private _Modelo_Cor_Descricao As String = String.Empty
            Public Property Modelo_Cor_Descricao() As String
                Get
                    Return _Modelo_Cor_Descricao
                End Get
                Set(ByVal value As String)
                    _Modelo_Cor_Descricao = value
                End Set
            End Property
            Private _Tamanho_Codigo As String = String.Empty
            Public Property Tamanho_Codigo() As String
                Get
                    Return _Tamanho_Codigo
                End Get
                Set(ByVal value As String)
                    _Tamanho_Codigo = value
                End Set
            End Property
            Private _Tamanho_Descricao As String = String.Empty
            Public Property Tamanho_Descricao() As String
                Get
                    Return _Tamanho_Descricao
                End Get
                Set(ByVal value As String)
                    _Tamanho_Descricao = value
                End Set
            End Property
            ''' <summary>
            ''' Held as Integer but sent to fltQtd through a Decimal parameter, so this object
            ''' carries only whole quantities.
            ''' </summary>
            Private _Quantidade As Integer = 0
            Public Property Quantidade() As Integer
                Get
                    Return _Quantidade
                End Get
                Set(ByVal value As Integer)
                    _Quantidade = value
                End Set
            End Property
            Private _Artigo_Codigo As String = String.Empty
            Public Property Artigo_Codigo() As String
                Get
                    Return _Artigo_Codigo
                End Get
                Set(ByVal value As String)
                    _Artigo_Codigo = value
                End Set
            End Property
            ''' <summary>
            ''' Written to intIdEquipamento on insert.
            ''' </summary>
            Private _IdEquipamento As Integer = 0
            Public Property IdEquipamento() As Integer
                Get
                    Return _IdEquipamento
                End Get
                Set(ByVal value As Integer)
                    _IdEquipamento = value
                End Set
            End Property
            ''' <summary>
            ''' Has no initializer, so it holds Date's default value until loaded. insert does not
            ''' send it, because the server sets dtmDataRegisto with GETDATE().
            ''' </summary>
            Private _DataRegisto As Date
            Public Property DataRegisto() As Date
                Get
                    Return _DataRegisto
                End Get
                Set(ByVal value As Date)
                    _DataRegisto = value
                End Set
            End Property
            ''' <summary>
            ''' The user name written on insert. getLastInserted also filters by it to find the new
            ''' id, so it must be set before gravar is called on a new object.
            ''' </summary>
            Private _UserRegisto As String = String.Empty
            Public Property UserRegisto() As String
                Get
                    Return _UserRegisto
                End Get
                Set(ByVal value As String)
                    _UserRegisto = value
                End Set
            End Property
            Private _DataAlteracao As Date
            Public Property DataAlteracao() As Date
                Get
                    Return _DataAlteracao
                End Get
                Set(ByVal value As Date)
                    _DataAlteracao = value
                End Set
            End Property
            Private _UserAlteracao As String = String.Empty
            Public Property UserAlteracao() As String
                Get
                    Return _UserAlteracao
                End Get
                Set(ByVal value As String)
                    _UserAlteracao = value
                End Set
            End Property

            ''' <summary>
            ''' Blank object for a new row. Id stays 0, so gravar takes the insert path unless a row
            ''' with intId 0 already exists.
            ''' </summary>
            Public Sub New()
            End Sub

            ''' <summary>
            ''' Id is set before getdata so that the load queries this id.
            ''' </summary>
            Public Sub New(id As Integer)
                Me.Id = id
                getdata()
            End Sub

            ''' <summary>
            ''' Returns a six-column table of line keys from Mov_Encomenda_Lin for the given header
            ''' hash, sorted by intPosicao. The columns are added without a type, so they are String
            ''' columns and the integer keys are stored as text.
            ''' </summary>
            Public Shared Function getLista(hash As String) As DataTable
                Dim dt = New DataTable

                dt.Columns.Add("col_seccao")
                dt.Columns.Add("col_exercicio")
                dt.Columns.Add("col_tipo_doc")
                dt.Columns.Add("col_numero")
                dt.Columns.Add("col_linha")
                dt.Columns.Add("col_posicao")

                Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim cmd As New SqlClient.SqlCommand
                Dim line As SqlClient.SqlDataReader

                Try
                    cn.Open()

                    cmd.Connection = cn
                    cmd.CommandText = "SELECT strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, intPosicao  FROM Mov_Encomenda_Lin " _
                          & " WHERE strHashCab = @Hash " _
                          & " ORDER BY intPosicao "

                    cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hash

                    line = cmd.ExecuteReader

                    ' A row that fails to convert is skipped alone. Because the outer Catch is
                    ' empty, a failed query yields an empty or partial table instead of an
                    ' exception.
                    While line.Read
                        Try
                            dt.Rows.Add(line(0), line(1), line(2), line(3), line(4), line(5))
                        Catch ex As Exception

                        End Try
                    End While
                    line.Close()


                Catch ex As Exception

                Finally
                    cn.Close()
                    line = Nothing
                    cmd = Nothing
                    cn = Nothing
                End Try


                Return dt
            End Function

            ''' <summary>
            ''' Returns one fully loaded modelo per kit row under the given header hash. An unknown
            ''' hash gives an empty list, a failed query throws to the caller, and with no ORDER BY
            ''' the order is not fixed.
            ''' </summary>
            Public Shared Function getLst(hash As String) As List(Of modelo)
                Dim lista = New List(Of modelo)

                Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim cmd As New SqlClient.SqlCommand
                Dim line As SqlClient.SqlDataReader
                ' Ids are collected first so the reader and connection can be closed before any
                ' modelo is built.
                Dim aux_list As New List(Of Integer)

                Try
                    cn.Open()

                    cmd.Connection = cn
                    cmd.CommandText = "SELECT intId FROM Mov_Encomenda_Modelos " _
                        & "WHERE strHashCab = @Hash"

                    cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hash

                    line = cmd.ExecuteReader

                    While line.Read
                        Try
                            aux_list.Add(line("intId"))
                        Catch ex As Exception

                        End Try
                    End While
                    line.Close()


                Catch ex As Exception
                    ' Rethrows the original exception to the caller, after Finally has closed the
                    ' connection.
                    Throw
                Finally
                    cn.Close()
                    line = Nothing
                    cmd = Nothing
                    cn = Nothing
                End Try

                ' Each New modelo(id) runs its own getdata query, so n matching rows cost n + 1
                ' database round trips. Example: three ids give one list query plus three loads.
                For Each id As Integer In aux_list
                    lista.Add(New modelo(id))
                Next

                Return lista
            End Function

            ''' <summary>
            ''' Returns the result of insert or update. getdata then runs on both success and
            ''' failure, refreshing the fields from the row at _Id. Example: a new object with Id 0
            ''' makes isNew return True, insert succeeds, getLastInserted returns 57, _Id becomes
            ''' 57, and row 57 is reloaded.
            ''' </summary>
            Public Function gravar() As Boolean
                Dim result As Boolean = False

                If Not validate_save() Then Return result

                If Me.isNew Then
                    result = insert()
                    ' _Id is replaced only after a successful insert. If getLastInserted returns
                    ' 0, the getdata call that follows queries id 0.
                    If result Then Me._Id = getLastInserted()
                Else
                    result = update()
                End If

                getdata()
                Return result
            End Function

            ''' <summary>
            ''' Finds the new row as the highest intId whose strUserRegisto equals _UserRegisto, not
            ''' through a value returned by the insert. With no match, ExecuteScalar returns
            ''' Nothing, which converts to 0. Any error also returns 0.
            ''' </summary>
            Private Function getLastInserted() As Integer
                Dim result As Integer = 0
                Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim cmd As New SqlClient.SqlCommand

                Try
                    cn.Open()

                    cmd.Connection = cn
                    cmd.CommandText = "SELECT TOP 1 intId " _
                     & "FROM Mov_Encomenda_Modelos " _
                     & "WHERE strUserRegisto = @User " _
                     & "ORDER BY intId DESC "

                    cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = _UserRegisto

                    result = cmd.ExecuteScalar

                Catch ex As Exception

                Finally
                    cn.Close()
                    cmd = Nothing
                    cn = Nothing

                End Try


                Return result
            End Function


            ''' <summary>
            ''' Always returns True as written, so gravar never stops here before reaching the
            ''' database.
            ''' </summary>
            Private Function validate_save() As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            ''' <summary>
            ''' Asks the database whether a row with _Id exists; the query yields bit 1 when no such
            ''' row exists. Example: _Id = 0 with no row gives 1 and True, so gravar inserts; an
            ''' existing _Id = 57 gives 0 and False, so gravar updates. A failed query also returns
            ''' False, sending gravar down the update path.
            ''' </summary>
            Private Function isNew() As Boolean
                Dim result As Boolean = True
                Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim cmd As New SqlClient.SqlCommand

                Try
                    cn.Open()

                    cmd.Connection = cn
                    ' CASE WHEN EXISTS always yields exactly one bit value, so CBool never
                    ' receives Nothing from a successful query.
                    cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Modelos WHERE intId = @Id) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

                    cmd.Parameters.Add("@Id", SqlDbType.Int).Value = _Id

                    result = CBool(cmd.ExecuteScalar)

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
            ''' Inserts one row with the order key, hash, model, colour, size, team and player
            ''' fields. dtmDataRegisto comes from the server clock. It returns True on success and
            ''' False on any exception, without recording the error text.
            ''' </summary>
            Private Function insert() As Boolean
                Dim result As Boolean = True

                Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim cmd As New SqlClient.SqlCommand

                Try
                    cn.Open()
                    cmd.Connection = cn

                    cmd.CommandText = "INSERT INTO Mov_Encomenda_Modelos " _
                        & "(strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, strCodArtigo, fltQtd, strCodEquipa, strCodEquipamento, strCodJogador, strNomeJogador, strNomeJogadorCamisola, strNumJogador, bitJogadorGR, " _
                        & "strCodModelo, strDescModelo, strFamiliaModelo, strCodCor, strDescCor, strCodTamanho, strDescTamanho, dtmDataRegisto, strUserRegisto, intIdEquipamento) " _
                        & "VALUES (@Seccao, @Exercicio, @TipoDoc, @Numero, @Linha, @HashCab, @CodArtigo, @Qtd, @CodEquipa, @CodEquipamento, @CodJogador, @NomeJogador, @NomeJogadorCamisola, @NumJogador, @JogadorGR, " _
                        & "@CodModelo, @DescModelo, @CodFamilia, @CodCor, @DescCor, @CodTamanho, @DescTamanho, GETDATE(), @User, @IdEquipamento)"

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
                    cmd.Parameters.Add("@NomeJogadorCamisola", SqlDbType.VarChar).Value = _Jogador_Nome_Camisola
                    cmd.Parameters.Add("@NumJogador", SqlDbType.VarChar).Value = _Jogador_Numero
                    cmd.Parameters.Add("@JogadorGR", SqlDbType.Bit).Value = _Jogador_GR

                    cmd.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _Modelo_Codigo
                    cmd.Parameters.Add("@DescModelo", SqlDbType.VarChar).Value = _Modelo_Descricao
                    cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _Modelo_Familia
                    cmd.Parameters.Add("@CodCor", SqlDbType.VarChar).Value = _Modelo_Cor_Codigo
                    cmd.Parameters.Add("@DescCor", SqlDbType.VarChar).Value = _Modelo_Cor_Descricao
                    cmd.Parameters.Add("@CodTamanho", SqlDbType.VarChar).Value = _Tamanho_Codigo
                    cmd.Parameters.Add("@DescTamanho", SqlDbType.VarChar).Value = _Tamanho_Descricao
                    cmd.Parameters.Add("@IdEquipamento", SqlDbType.VarChar).Value = _IdEquipamento
                    cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto

                    cmd.ExecuteNonQuery()

                    result = True

                Catch ex As SqlClient.SqlException
                    If ex.Number = 2627 Then
                    Else
                    End If
                    result = False
                Catch ex As Exception
                    result = False

                Finally
                    ' The connection is closed on every path before the result is returned to
                    ' gravar.
                    cn.Close()

                    cmd = Nothing
                    cn = Nothing

                End Try

                Return result

            End Function


        End Class

    End Class
End Class

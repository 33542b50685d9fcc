' Loads an order header with its lines and saves single order lines in SQL Server tables,
' reporting problems through a message string instead of throwing. encomenda.getdata reads the
' header by section, year, type and number. When the header exists, it lists the lines by the
' header hash through linha.getLista and builds one linha per row. A missing header gets a number
' from getNumeroLivre and a new GUID hash instead. A linha is saved through gravar, which
' validates, asks isNew whether its five-part key is already stored, inserts or updates, and then
' calls getdata. getdata, getLista, isNew and insert each open and close their own connection.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports CrystalDecisions.CrystalReports.Engine
Imports BeTrace.Subs_Rotina
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports Eticadata.Rotinas
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.Export
Imports DevExpress.Office.History

Partial Public Class FormEncomendas
    Inherits XtraForm

    Partial Public Class encomenda

        ''' <summary>
        ''' Fills the header from Mov_Encomenda_Cab using the current _Seccao, _Exercicio, _TipoDoc
        ''' and _Numero, so these are read before being overwritten. Errors are not thrown; they go
        ''' into message, and any field not yet reached keeps its previous value.
        ''' </summary>
        Private Sub getdata()
            Dim sql As String = String.Empty
            Dim connection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
            Dim _SqlCommand As SqlCommand = New SqlCommand
            Dim _SqlDataReader As SqlDataReader
            Try
                connection.Open()
                _SqlCommand.Connection = connection
                _SqlCommand.CommandText = "SELECT intId, strSeccao, strExercicio, strTipoDoc, intNumero, strHash, dtmData, bitAnulado, strCodCliente, strNomeCliente, strNumExterno, fltDesconto, strCodPag, strCodMoeda, strObs, strEstado, dtmEstado, strEstadoObs, fltTotalDesconto, fltTotal, updateStamp, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, strERP_Seccao, strERP_Exercicio, strERP_TipoDoc, intERP_Numero, strERP_Numero, bitConcluida FROM Mov_Encomenda_Cab WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Num "
                _SqlCommand.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                _SqlCommand.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                _SqlCommand.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                _SqlCommand.Parameters.Add("@Num", SqlDbType.Int).Value = _Numero
                _SqlDataReader = _SqlCommand.ExecuteReader()
                ' HasRows separates an existing order from a new one; Read is called once because
                ' only one header row is used.
                If _SqlDataReader.HasRows Then
                    _SqlDataReader.Read()
                    _Id = If(IsDBNull(_SqlDataReader.Item("intId")), 0, _SqlDataReader.Item("intId"))
                    ' The key, hash, date and annulled columns are read without a DBNull check. A
                    ' null there raises an exception that lands in the outer Catch, so the lines
                    ' and models are then not loaded.
                    _Seccao = _SqlDataReader.Item("strSeccao")
                    _Exercicio = _SqlDataReader.Item("strExercicio")
                    _TipoDoc = _SqlDataReader.Item("strTipoDoc")
                    _Numero = _SqlDataReader.Item("intNumero")
                    _Hash = _SqlDataReader.Item("strHash")
                    _Data = _SqlDataReader.Item("dtmData")
                    _Anulado = _SqlDataReader.Item("bitAnulado")
                    Concluida = _SqlDataReader.Item("bitConcluida")
                    _Cliente_Codigo = If(IsDBNull(_SqlDataReader.Item("strCodCliente")), String.Empty, _SqlDataReader.Item("strCodCliente"))
                    _Cliente_Nome = If(IsDBNull(_SqlDataReader.Item("strNomeCliente")), String.Empty, _SqlDataReader.Item("strNomeCliente"))
                    _NumeroExterno = If(IsDBNull(_SqlDataReader.Item("strNumExterno")), String.Empty, _SqlDataReader.Item("strNumExterno"))
                    ' Numeric nulls map to 0 and text nulls to an empty string, so these fields
                    ' never hold DBNull.
                    _Desconto = If(IsDBNull(_SqlDataReader.Item("fltDesconto")), 0, _SqlDataReader.Item("fltDesconto"))
                    _Condicao_Pagamento = If(IsDBNull(_SqlDataReader.Item("strCodPag")), String.Empty, _SqlDataReader.Item("strCodPag"))
                    _Moeda_Codigo = If(IsDBNull(_SqlDataReader.Item("strCodMoeda")), String.Empty, _SqlDataReader.Item("strCodMoeda"))
                    _Observao = If(IsDBNull(_SqlDataReader.Item("strObs")), String.Empty, _SqlDataReader.Item("strObs"))
                    _Estado_Codigo = If(IsDBNull(_SqlDataReader.Item("strEstado")), String.Empty, _SqlDataReader.Item("strEstado"))
                    ' A null status date becomes the current time, so loading the same order twice
                    ' can give two different status dates.
                    _Estado_Data = If(IsDBNull(_SqlDataReader.Item("dtmEstado")), Date.Now, _SqlDataReader.Item("dtmEstado"))
                    _Estado_Observacao = If(IsDBNull(_SqlDataReader.Item("strEstadoObs")), String.Empty, _SqlDataReader.Item("strEstadoObs"))
                    _Total_Desconto = If(IsDBNull(_SqlDataReader.Item("fltTotalDesconto")), 0, _SqlDataReader.Item("fltTotalDesconto"))
                    _Total_Documento = If(IsDBNull(_SqlDataReader.Item("fltTotal")), 0, _SqlDataReader.Item("fltTotal"))
                    Try
                        ' Lines are found by the header hash, not by section, year, type and
                        ' number. The table arrives ordered by intPosicao, so _Linhas keeps that
                        ' order. Refilled, not appended to, so the reload at the end of gravar
                        ' repeats no line.
                        _Linhas.Clear()
                        Dim table As DataTable = linha.getLista(_Hash)
                        ' The table's columns have no declared type, so each cell holds a string;
                        ' CStr and CInt convert them back. A null or non-numeric cell throws
                        ' inside the inner Try and skips only that row.
                        For Each row As Object In table.Rows
                            Try
                                ' Only the first five columns form the key. Position (column 5) is
                                ' not passed because the constructor reloads the full line itself.
                                ' A row that fails to convert or load has its error added to
                                ' message.
                                Dim objt_temp As New linha(CStr(row(0)), CStr(row(1)), CStr(row(2)), CInt(row(3)), CInt(row(4)))
                                ' A line whose own load reported a problem is still added below,
                                ' so _Linhas can hold partly loaded lines; its text is appended to
                                ' message under the [get data] tag.
                                If Not String.IsNullOrEmpty(objt_temp.message) Then
                                    message = message + "[get data]" + vbCrLf + objt_temp.message + vbCrLf
                                End If
                                _Linhas.Add(objt_temp)
                            Catch ex As Exception
                                ' Appended, not assigned, so several failing rows all show up in
                                ' message.
                                message = message + "[get data]" + vbCrLf + ex.Message + vbCrLf
                            End Try
                        Next
                    Catch ex As Exception
                        ' A failure of getLista itself, which rethrows query errors, ends the line
                        ' loop but still lets the models and the remaining header fields load.
                        message = message + "[get data]" + vbCrLf + ex.Message + vbCrLf
                    End Try
                    Try
                        ' The model list is replaced as a whole by the one for this hash; if the
                        ' call fails, _Modelos keeps what it held before.
                        _Modelos = modelo.getLst(_Hash)
                    Catch ex As Exception
                        message = message + "[get data]" + vbCrLf + ex.Message + vbCrLf
                    End Try
                    ' These columns are read without DBNull checks. An empty registration date
                    ' throws a cast error that is swallowed, and both fields keep their previous
                    ' values. Registration and change data sit in separate Try blocks, so a header
                    ' that was never changed still gets its registration data.
                    Try
                        _DataRegisto = _SqlDataReader.Item("dtmDataRegisto")
                        _UserRegisto = _SqlDataReader.Item("strUserRegisto")
                    Catch ex As Exception
                    End Try
                    Try
                        _DataAlteracao = _SqlDataReader.Item("dtmDataAlteracao")
                        _UserAlteracao = _SqlDataReader.Item("strUserAlteracao")
                    Catch ex As Exception
                    End Try
                    ' ERP fields have their own Try so a problem here cannot stop the fields
                    ' already read; each null maps to an empty string or 0.
                    Try
                        _ERP_Seccao = If(IsDBNull(_SqlDataReader.Item("strERP_Seccao")), String.Empty, _SqlDataReader.Item("strERP_Seccao"))
                        _ERP_Exercicio = If(IsDBNull(_SqlDataReader.Item("strERP_Exercicio")), String.Empty, _SqlDataReader.Item("strERP_Exercicio"))
                        _ERP_Tipo_Doc = If(IsDBNull(_SqlDataReader.Item("strERP_TipoDoc")), String.Empty, _SqlDataReader.Item("strERP_TipoDoc"))
                        _ERP_Numero = If(IsDBNull(_SqlDataReader.Item("intERP_Numero")), 0, _SqlDataReader.Item("intERP_Numero"))
                        _ERP_StrNumero = If(IsDBNull(_SqlDataReader.Item("strERP_Numero")), String.Empty, _SqlDataReader.Item("strERP_Numero"))
                    Catch ex As Exception
                    End Try
                Else
                    ' No header matched, so the object becomes a new order. _Numero is replaced by
                    ' what getNumeroLivre returns for this section, year and type, so the number
                    ' held after the call may differ from the one asked for.
                    _Numero = getNumeroLivre(_Seccao, _Exercicio, _TipoDoc)
                    ' The fresh GUID string becomes the hash that getLista matches against
                    ' strHashCab; all other fields keep their current values.
                    Dim hashGuid As Guid = Guid.NewGuid()
                    _Hash = hashGuid.ToString()
                End If
                ' Reached only on success. On an exception the reader is left open until Finally
                ' closes the connection, which also ends the reader.
                _SqlDataReader.Close()
            Catch ex As Exception
                ' This assigns rather than appends, so any text already gathered from lines or
                ' models is replaced by this error.
                message = "[get data]" + vbCrLf + ex.Message
            Finally
                ' Runs on success and on failure alike; the Nothing assignments only drop the
                ' local references.
                connection.Close()
                _SqlDataReader = Nothing
                _SqlCommand = Nothing
                connection = Nothing
            End Try
        End Sub



        Partial Public Class linha

            ''' <summary>
            ''' _Seccao, _Exercicio, _TipoDoc, _Numero and _Linha form the key that isNew checks and
            ''' insert writes; _Linha is the line's number within its order.
            ''' </summary>
            Private _Id As Integer = 0
            Private _Seccao As String = String.Empty
            Private _Exercicio As String = String.Empty
            Private _TipoDoc As String = String.Empty
            Private _Numero As Integer = 0
            Private _Linha As Integer = 0
            ''' <summary>
            ''' Holds the header's strHash; getLista finds an order's lines through this value, not
            ''' through the key.
            ''' </summary>
            Private _HashCab As String = String.Empty
            ''' <summary>
            ''' Sets the order in which getLista returns lines, independent of _Linha.
            ''' </summary>
            Private _Posicao As Integer = 0
            ''' <summary>
            ''' Type 0 is the only line type for which validate_save demands an article code.
            ''' </summary>
            Private _TipoLinha As Integer = 0
            Private _Artigo_Codigo As String = String.Empty
            Private _Artigo_Descricao As String = String.Empty
            Private _Quantidade As Decimal = 0
            Private _Unidade As String = String.Empty
            Private _Preco As Decimal = 0
            Private _Desconto As Decimal = 0
            Private _IVA_Codigo As String = String.Empty
            Private _IVA_Taxa As Decimal = 0
            ''' <summary>
            ''' Totals are stored exactly as assigned; nothing here derives them from quantity,
            ''' price, discount or rate.
            ''' </summary>
            Private _Total_Desconto As Decimal = 0
            Private _Total_Linha As Decimal = 0
            ''' <summary>
            ''' insert writes the server time from GETDATE, so this field is not sent when a line is
            ''' first stored.
            ''' </summary>
            Private _DataRegisto As Date
            Private _UserRegisto As String = String.Empty
            ''' <summary>
            ''' The change date and user are not written by insert.
            ''' </summary>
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

            Public Property Seccao As String
                Get
                    Return _Seccao
                End Get
                Set(value As String)
                    _Seccao = value
                End Set
            End Property

            Public Property Exercicio As String
                Get
                    Return _Exercicio
                End Get
                Set(value As String)
                    _Exercicio = value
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

            Public Property Numero As Integer
                Get
                    Return _Numero
                End Get
                Set(value As Integer)
                    _Numero = value
                End Set
            End Property

            Public Property Linha As Integer
                Get
                    Return _Linha
                End Get
                Set(value As Integer)
                    _Linha = value
                End Set
            End Property

            Public Property HashCab As String
                Get
                    Return _HashCab
                End Get
                Set(value As String)
                    _HashCab = value
                End Set
            End Property

            Public Property Posicao As Integer
                Get
                    Return _Posicao
                End Get
                Set(value As Integer)
                    _Posicao = value
                End Set
            End Property

            Public Property TipoLinha As Integer
                Get
                    Return _TipoLinha
                End Get
                Set(value As Integer)
                    _TipoLinha = value
                End Set
            End Property

            Public Property Artigo_Codigo As String
                Get
                    Return _Artigo_Codigo
                End Get
                Set(value As String)
                    _Artigo_Codigo = value
                End Set
            End Property

            Public Property Artigo_Descricao As String
                Get
                    Return _Artigo_Descricao
                End Get
                Set(value As String)
                    _Artigo_Descricao = value
                End Set
            End Property

            Public Property Quantidade As Decimal
                Get
                    Return _Quantidade
                End Get
                Set(value As Decimal)
                    _Quantidade = value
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

            Public Property Preco As Decimal
                Get
                    Return _Preco
                End Get
                Set(value As Decimal)
                    _Preco = value
                End Set
            End Property

            Public Property Desconto As Decimal
                Get
                    Return _Desconto
                End Get
                Set(value As Decimal)
                    _Desconto = value
                End Set
            End Property

            Public Property IVA_Codigo As String
                Get
                    Return _IVA_Codigo
                End Get
                Set(value As String)
                    _IVA_Codigo = value
                End Set
            End Property

            Public Property IVA_Taxa As Decimal
                Get
                    Return _IVA_Taxa
                End Get
                Set(value As Decimal)
                    _IVA_Taxa = value
                End Set
            End Property

            Public Property Total_Desconto As Decimal
                Get
                    Return _Total_Desconto
                End Get
                Set(value As Decimal)
                    _Total_Desconto = value
                End Set
            End Property

            Public Property Total_Linha As Decimal
                Get
                    Return _Total_Linha
                End Get
                Set(value As Decimal)
                    _Total_Linha = value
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

            ''' <summary>
            ''' message holds error text set by validate_save and insert, and encomenda.getdata
            ''' reads it right after building each line. afected_rows is set from ExecuteNonQuery by
            ''' insert and reset to 0 by gravar.
            ''' </summary>
            Public Property message As String
            Public Property afected_rows As Integer


            ''' <summary>
            ''' Builds an unsaved line with default values and no database access; the key fields
            ''' stay empty or 0 until assigned.
            ''' </summary>
            Public Sub New()
                message = String.Empty
                afected_rows = 0
            End Sub

            ''' <summary>
            ''' message and afected_rows are reset before getdata runs, so a caller that checks
            ''' message right after construction sees only what this load reported. The key fields
            ''' are assigned first so getdata works from the requested line, not the defaults.
            ''' </summary>
            Public Sub New(ByVal seccao As String, ByVal exercicio As String, ByVal tipodoc As String, ByVal numero As Integer, ByVal linha As Integer)
                message = String.Empty
                afected_rows = 0
                _Seccao = seccao
                _Exercicio = exercicio
                _TipoDoc = tipodoc
                _Numero = numero
                _Linha = linha

                getdata()
            End Sub

            ''' <summary>
            ''' The result is never Nothing. It is empty when the hash has no lines; a failed
            ''' query throws to the caller.
            ''' </summary>
            Public Shared Function getLista(ByVal hash As String) As DataTable
                ' Columns are added without a type, so the DataTable stores every value, numbers
                ' included, as a string; callers convert them back.
                Dim dt As DataTable = New DataTable
                dt.Columns.Add("col_seccao")
                dt.Columns.Add("col_exercicio")
                dt.Columns.Add("col_tipo_doc")
                dt.Columns.Add("col_numero")
                dt.Columns.Add("col_linha")
                dt.Columns.Add("col_posicao")
                Dim connection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
                Dim _SqlCommand As SqlCommand = New SqlCommand
                Dim _SqlDataReader As SqlDataReader
                Try
                    connection.Open()
                    _SqlCommand.Connection = connection
                    _SqlCommand.CommandText = "SELECT strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, intPosicao  FROM Mov_Encomenda_Lin  WHERE strHashCab = @Hash  ORDER BY intPosicao "
                    _SqlCommand.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hash
                    _SqlDataReader = _SqlCommand.ExecuteReader()
                    ' Rows arrive in intPosicao order; rows with equal positions have no defined
                    ' order between them.
                    While _SqlDataReader.Read()
                        Try
                            ' A row that cannot be added is dropped silently, so the table can
                            ' hold fewer rows than the query returned.
                            dt.Rows.Add(_SqlDataReader(0), _SqlDataReader(1), _SqlDataReader(2), _SqlDataReader(3), _SqlDataReader(4), _SqlDataReader(5))
                        Catch ex As Exception
                        End Try
                    End While
                    _SqlDataReader.Close()
                Catch ex As Exception
                    ' Throw keeps the original stack trace, and Finally still closes the
                    ' connection as the exception leaves.
                    Throw
                Finally
                    connection.Close()
                    _SqlDataReader = Nothing
                    _SqlCommand = Nothing
                    connection = Nothing
                End Try
                Return dt
            End Function

            ''' <summary>
            ''' Returns False without touching the database when validation fails; message then
            ''' holds the reason.
            ''' </summary>
            Public Function gravar() As Boolean
                Dim result As Boolean = False
                ' Reset so afected_rows reflects only this save.
                afected_rows = 0
                If Not validate_save() Then
                    Return result
                End If
                ' isNew checks the five-part key, not _HashCab. When its query fails it returns
                ' False, and the update path is taken.
                If isNew() = True Then
                    result = insert()
                Else
                    result = update()
                End If
                ' getdata runs whether the write succeeded or not; the value returned is still the
                ' outcome of the write.
                getdata()
                Return result
            End Function

            ''' <summary>
            ''' Only type 0 lines need an article code, and a blank or whitespace-only code fails.
            ''' For example, type 0 with code "   " returns False and sets message, while type 1
            ''' with no code returns True.
            ''' </summary>
            Private Function validate_save() As Boolean
                If _TipoLinha = 0 Then
                    If String.IsNullOrWhiteSpace(_Artigo_Codigo) = True Then
                        Me.message = "Código encomenda não válido."
                        Return False
                    End If
                End If
                Return True
            End Function

            Private Function isNew() As Boolean
                Dim result As Boolean = True
                Dim connection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
                Dim _SqlCommand As SqlCommand = New SqlCommand
                Try
                    connection.Open()
                    _SqlCommand.Connection = connection
                    ' The CASE yields bit 0 when a row with this key exists and 1 when none does,
                    ' so the scalar reads directly as "is new".
                    _SqlCommand.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Lin WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero AND intLinha = @Linha) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                    _SqlCommand.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                    _SqlCommand.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                    _SqlCommand.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                    _SqlCommand.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                    _SqlCommand.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha
                    ' ExecuteScalar returns an Object holding a Boolean, which is converted
                    ' implicitly into result.
                    result = _SqlCommand.ExecuteScalar()
                Catch ex As Exception
                    ' Any failure reports the line as already stored, which sends gravar to update
                    ' instead of insert.
                    result = False
                Finally
                    connection.Close()
                    _SqlCommand = Nothing
                    connection = Nothing
                End Try
                Return result
            End Function

            Private Function insert() As Boolean
                Dim result As Boolean = True
                Dim connection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
                Dim _SqlCommand As SqlCommand = New SqlCommand
                Try
                    connection.Open()
                    _SqlCommand.Connection = connection
                    ' The header link and position come from the object. dtmDataRegisto comes from
                    ' the server's GETDATE, so _DataRegisto is not used, and the change columns
                    ' are not set here.
                    _SqlCommand.CommandText = "INSERT INTO Mov_Encomenda_Lin (strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, intPosicao, intTipoLinha, strCodArtigo, strDescArtigo, fltQtd, strUnidade, fltPreco, fltDesconto, strIVA, fltIVA, fltTotalDesconto, fltTotalLinha, dtmDataRegisto, strUserRegisto) VALUES (@Seccao, @Exercicio, @TipoDoc, @Numero, @Linha, @HashCab, @Posicao, @TipoLinha, @CodArtigo, @DescArtigo, @Qtd, @Unidade, @Preco, @Desconto, @CodIVA, @TaxaIVA, @TotalDesconto, @TotalLinha, GETDATE(), @User)"
                    _SqlCommand.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                    _SqlCommand.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                    _SqlCommand.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                    _SqlCommand.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                    _SqlCommand.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha
                    _SqlCommand.Parameters.Add("@HashCab", SqlDbType.VarChar).Value = _HashCab
                    _SqlCommand.Parameters.Add("@Posicao", SqlDbType.Int).Value = _Posicao
                    _SqlCommand.Parameters.Add("@TipoLinha", SqlDbType.Int).Value = _TipoLinha
                    _SqlCommand.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _Artigo_Codigo
                    _SqlCommand.Parameters.Add("@DescArtigo", SqlDbType.VarChar).Value = _Artigo_Descricao
                    _SqlCommand.Parameters.Add("@Qtd", SqlDbType.Decimal).Value = _Quantidade
                    _SqlCommand.Parameters.Add("@Unidade", SqlDbType.VarChar).Value = _Unidade
                    _SqlCommand.Parameters.Add("@Preco", SqlDbType.Decimal).Value = _Preco
                    _SqlCommand.Parameters.Add("@Desconto", SqlDbType.Decimal).Value = _Desconto
                    _SqlCommand.Parameters.Add("@CodIVA", SqlDbType.VarChar).Value = _IVA_Codigo
                    _SqlCommand.Parameters.Add("@TaxaIVA", SqlDbType.Decimal).Value = _IVA_Taxa
                    _SqlCommand.Parameters.Add("@TotalDesconto", SqlDbType.Decimal).Value = _Total_Desconto
                    _SqlCommand.Parameters.Add("@TotalLinha", SqlDbType.Decimal).Value = _Total_Linha
                    ' The registration user is sent as it stands, an empty string included.
                    _SqlCommand.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserRegisto
                    ' Holds the count of inserted rows; result is set to True only once the
                    ' statement has run.
                    Me.afected_rows = _SqlCommand.ExecuteNonQuery
                    result = True
                Catch ex As SqlException
                    ' 2627 is SQL Server's error for a primary key or unique constraint violation,
                    ' such as a line already stored under the same key. This branch's message
                    ' leaves out the stack trace that the other SQL errors include.
                    If ex.Number = 2627 Then
                        Me.message = "Erro ao gravar referência de encomenda. Chave duplicada." + vbCrLf + "ERROR: " + ex.Message
                    Else
                        Me.message = "Erro ao gravar referência de encomenda." + vbCrLf + "ERROR: " + ex.Message + vbCrLf + ex.StackTrace
                    End If
                    result = False
                Catch ex As Exception
                    result = False
                    Me.message = "Erro ao gravar referência de encomenda." + vbCrLf + "ERROR: " + ex.Message
                Finally
                    connection.Close()
                    _SqlCommand = Nothing
                    connection = Nothing
                End Try
                Return result
            End Function

        End Class

    End Class

End Class

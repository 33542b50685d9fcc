' Reads and writes production orders in SQL Server: the outer class maps one header row of
' Mov_OrdemProducao_Cab, Linha maps an article line of Mov_OrdemProducao_Lin, and Seccao maps a
' section row of Mov_OrdemProducao_Seccoes. Each of the three types saves the same way: gravar
' runs validate_save, then isNew picks insert or update with an EXISTS query, and getdata reloads
' the fields only after a successful write. The instance methods take an optional connection and
' transaction, so several saves can share the caller's transaction; without them, each command
' runs on a connection opened from the shared conexao string. Failures come back as False, Nothing
' or empty values, with error text in message, instead of being raised. Shared functions supply
' lookups, record navigation and DataTables whose columns are aliased for grids and combo boxes.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Imports System.Globalization
Imports System.IO

''' <summary>
''' Holds one production order header. NumOF is the key that every instance method touching the
''' database filters or writes by, so it must be set before gravar, getdata or the drawing updates
''' are called.
''' </summary>
Public Class Class_RstFolhaProducao

    'VARIÁVEIS DE USO GERAL
    Public Property NumOF As String = String.Empty
    ''' <summary>
    ''' Filled by getdata from strHash. insert stores a new GUID string instead of this value and
    ''' update never changes the column, so assigning it before a save has no effect on the stored
    ''' row.
    ''' </summary>
    Public Property Hash As String = String.Empty
    ''' <summary>
    ''' getdata reads it with CStr from intNumCabEnc, and insert and update send it back as
    ''' NVarChar, writing an empty string when it is blank or whitespace.
    ''' </summary>
    Public Property CodEncomenda As String = String.Empty
    ''' <summary>
    ''' Matches strHash of Mov_Encomenda_Cab; getOFbyCliente joins header and order through this
    ''' value.
    ''' </summary>
    Public Property HashEncomenda As String = String.Empty
    Public Property CodCliente As String = String.Empty
    Public Property NomeCliente As String = String.Empty
    Public Property Desenho As String = String.Empty
    Public Property IdRolo As Integer = 0
    ''' <summary>
    ''' Read from bitCompleto by getdata. insert always writes False and update leaves the column
    ''' alone; within this class only updateOFCompleta sets it to 1.
    ''' </summary>
    Public Property BitCompleto As Boolean = False

    'LISTA DE ARTIGOS DE CADA FOLHA DE PRODUÇÃO
    Public Property LstArtigos As List(Of Linha)

    ''' <summary>
    ''' Set on the server by GETDATE() at insert and read back by getdata; when the column is NULL
    ''' the cast fails inside an empty Catch, so the property keeps its default Date.
    ''' </summary>
    Public Property DataRegisto As Date

    Public Property UserRegisto As String = String.Empty

    ''' <summary>
    ''' Written by update only, so after a first insert it keeps its default until the header is
    ''' saved a second time and reloaded.
    ''' </summary>
    Public Property DataAlteracao As Date

    Public Property UserAlteracao As String = String.Empty

    'CLASSE DE MOVIMENTO DE ARTIGOS
    Public Class Linha

        ''' <summary>
        ''' Together with NumCab, CodJogador, CodTamanho and CodCor this forms the key that isNew,
        ''' getdata and update use to find the line, so changing any of them makes gravar treat the
        ''' line as a different row.
        ''' </summary>
        Public Property CodArtigo As String = String.Empty
        Public Property DescArtigo As String = String.Empty
        Public Property CodEquipamento As String = String.Empty
        Public Property DescEquipamento As String = String.Empty
        Public Property CodJogador As String = String.Empty
        Public Property NomeJogador As String = String.Empty
        Public Property NumJogador As String = String.Empty
        ''' <summary>
        ''' Backing integer for Qtd; validate_save refuses to save while it is zero, but negative
        ''' values pass.
        ''' </summary>
        Private _Qtd As Integer = 0
        Private _QtdProduzida As Integer = 0
        ''' <summary>
        ''' Filled only by getListaArtigos from imgDesenho; neither insert nor update writes it
        ''' back.
        ''' </summary>
        Public Property Desenho As Image = Nothing
        Public Property NumCab As String = String.Empty
        Public Property HashCab As String = String.Empty
        Public Property CodModelo As String = String.Empty
        ''' <summary>
        ''' Sent as a bit on insert and stored in bitEliminado.
        ''' </summary>
        Public Property Eliminado As Boolean = False
        ''' <summary>
        ''' insert stores a fresh GUID in strHashLin rather than this value; getdata then reads the
        ''' stored GUID back into the property after a save.
        ''' </summary>
        Public Property HashLinha As String = False
        ''' <summary>
        ''' Size and colour codes are part of the lookup key, so two lines with the same article and
        ''' player but a different size are separate rows.
        ''' </summary>
        Public Property CodTamanho As String = String.Empty
        Public Property DescTamanho As String = String.Empty
        Public Property CodCor As String = String.Empty
        Public Property DescCor As String = String.Empty

        Public Property LstSeccoes As List(Of String) = New List(Of String)

        ''' <summary>
        ''' Exposes the integer quantity as text: the getter converts _Qtd to a string and the
        ''' setter converts the given text back, so "3" stores 3 and text that is not a number
        ''' throws InvalidCastException.
        ''' </summary>
        Public Property Qtd As String
            Get
                Return _Qtd
            End Get
            Set(value As String)
                _Qtd = value
            End Set
        End Property

        ''' <summary>
        ''' Same text wrapper as Qtd, over _QtdProduzida.
        ''' </summary>
        Public Property QtdProduzida As String
            Get
                Return _QtdProduzida
            End Get
            Set(value As String)
                _QtdProduzida = value
            End Set
        End Property

        ''' <summary>
        ''' Message texts used by this class's validate_save, insert, update and getdata when they
        ''' set message.
        ''' </summary>
        Public Structure Mensagens

            Public Const msg_invalid_codigo As String = "Código não válido."
            Public Const msg_invalid_descricao As String = "Descrição não válida."
            Public Const msg_invalid_descritivo As String = "Descritivo não válido."
            Public Const msg_invalid_codFamilia As String = "Código de familia não válido."
            Public Const msg_invalid_grelhaCor As String = "Grelha cor não é válida."
            Public Const msg_invalid_grelhaTam As String = "Grelha tamanho não é válida."

            Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
            Public Const msg_save_error_cod_artigo As String = "Existe um artigo sem código."
            Public Const msg_save_error_cod_equipamento As String = "Existe um artigo sem código."
            Public Const msg_save_error_cod_jogador As String = "Existe um artigo sem código."
            Public Const msg_save_error_cod_modelo As String = "Existe um artigo sem código."
            Public Const msg_save_error_desc_artigo As String = "Existe um artigo sem descrição."
            Public Const msg_save_error_desc_equipamento As String = "Existe um equipamento sem descrição."
            Public Const msg_save_error_nome_jogador As String = "Existe um jogador sem nome."
            Public Const msg_save_error_qtd As String = "Existe um artidade sem qtd para produzir."
            Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
            Public Const msg_save_error_hash_linha As String = "Existe um artigo ao qual não foi possível atribuir uma hash."

            Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar modelo."

        End Structure

        ''' <summary>
        ''' getdata fills this inside its own Try, so a NULL date leaves the default;
        ''' getListaArtigos assigns it directly from dtmDataRegisto.
        ''' </summary>
        Public Property DataRegisto As Date

        Public Property UserRegisto As String = String.Empty

        Public Property DataAlteracao As Date

        Public Property UserAlteracao As String = String.Empty

        ''' <summary>
        ''' Keeps the text of the most recent failure; gravar resets afected_rows but not this, so
        ''' text from an earlier failure stays until another failure replaces it.
        ''' </summary>
        Public Property message As String
        ''' <summary>
        ''' Row count from the last ExecuteNonQuery of insert or update; update can succeed with 0
        ''' when no row matched its key.
        ''' </summary>
        Public Property afected_rows As Integer

        Public Sub New()

            message = String.Empty
            afected_rows = 0

        End Sub

        ''' <summary>
        ''' Returns False without any database call when validation fails. Otherwise isNew decides
        ''' the branch: True inserts, anything else updates, and a True result from either write
        ''' triggers getdata so the object reflects the stored row, including the new strHashLin.
        ''' </summary>
        Public Function gravar(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            gravar = False
            afected_rows = 0

            If validate_save() = False Then
                Exit Function
            End If

            Dim bNovo As Boolean? = isNew(conn, trans)

            If bNovo = True Then
                gravar = insert(conn, trans)
            Else
                gravar = update(conn, trans)
            End If

            ' Reload runs on the same conn and trans so it sees the row just written inside the
            ' caller's transaction.
            If gravar Then getdata(conn, trans)

        End Function

        ''' <summary>
        ''' Checks run in order and the first failure wins: with Qtd "0" and an empty CodModelo,
        ''' message gets the quantity text, not the model text.
        ''' </summary>
        Private Function validate_save() As Boolean

            If _Qtd = 0 Then
                message = Mensagens.msg_save_error_qtd
                Return False
            End If

            If String.IsNullOrWhiteSpace(CodModelo) Then
                message = Mensagens.msg_save_error_cod_modelo
                Return False
            End If

            Return True

        End Function

        ''' <summary>
        ''' Returns True when no line with this article, order, player, size and colour exists; the
        ''' query yields a BIT that ExecuteScalar returns as Boolean.
        ''' </summary>
        Private Function isNew(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            isNew = True

            Dim cmd As SqlCommand = New SqlCommand
            ' A local connection is opened in every case but is used only when conn is Nothing;
            ' Finally closes it either way.
            Dim conn_local As New SqlConnection(conexao)
            conn_local.Open()

            ' Running on the caller's connection lets the check see rows inserted earlier in the
            ' same uncommitted transaction.
            cmd.Connection = If(conn, conn_local)
            ' SqlClient requires a command on a connection with a pending transaction to carry
            ' that transaction, so trans must belong to the conn passed alongside it.
            If Not trans Is Nothing Then
                cmd.Transaction = trans
            End If

            Try

                cmd.CommandText = "SELECT CASE " &
                                         "WHEN EXISTS (SELECT TOP 1 * FROM Mov_OrdemProducao_Lin WHERE strCodArtigo = @CodArtigo And strNumOfCab = @NumCab And strCodJogador = @CodJogador And strCodTamanho = @CodTamanho And strCodCor = @CodCor) " &
                                         "THEN CAST(0 AS BIT) " &
                                         "ELSE CAST(1 AS BIT) " &
                                         "END"
                ' A blank or whitespace article code is sent as an empty string so the comparison
                ' matches rows stored with "" rather than comparing against NULL.
                cmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = If(String.IsNullOrWhiteSpace(_CodArtigo), "", _CodArtigo)
                cmd.Parameters.Add("@NumCab", SqlDbType.VarChar).Value = _NumCab
                cmd.Parameters.Add("@HashCab", SqlDbType.VarChar).Value = _HashCab
                cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _CodJogador
                cmd.Parameters.Add("@CodTamanho", SqlDbType.VarChar).Value = _CodTamanho
                cmd.Parameters.Add("@CodCor", SqlDbType.VarChar).Value = _CodCor
                isNew = cmd.ExecuteScalar()

            Catch ex As Exception
                ' Any failure of the check makes gravar take the update branch.
                isNew = False
            Finally
                conn_local.Close()
                cmd = Nothing
                conn_local = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Reloads this line by order number, article, player, size and colour, overwriting the
        ''' fields only when a row is found.
        ''' </summary>
        Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)

            Dim cod As String = _NumCab

            Dim oConn As SqlConnection = New SqlConnection(conexao)
            Dim oCmd As SqlCommand = New SqlCommand
            Dim oRead As SqlDataReader
            Dim oDt As New DataTable

            oConn.Open()

            oCmd.Connection = If(conn, oConn)
            If Not trans Is Nothing Then
                oCmd.Transaction = trans
            End If

            Try

                oCmd.CommandText = "SELECT strCodArtigo, strDescArtigo, strCodEquipamento, strDescEquipamento, strCodJogador, strNomeJogador, strNumJogador, fltQtd, fltQtdProduzida, strCodModelo, strNumOfCab, strHashCab, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, strHashLin FROM Mov_OrdemProducao_Lin WHERE strNumOfCab = @Codigo And strCodArtigo = @CodArtigo And strCodJogador = @CodJogador And strCodTamanho = @CodTamanho And strCodCor = @CodCor "
                oCmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = cod
                oCmd.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = If(String.IsNullOrWhiteSpace(_CodArtigo), "", _CodArtigo)
                oCmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _CodJogador
                oCmd.Parameters.Add("@CodTamanho", SqlDbType.VarChar).Value = _CodTamanho
                oCmd.Parameters.Add("@CodCor", SqlDbType.VarChar).Value = _CodCor
                oRead = oCmd.ExecuteReader
                ' Only one row is read: the line of this order with the same article, player,
                ' size and colour.
                oRead.Read()

                ' When the key matches nothing, no field is touched and message stays as it was.
                If oRead.HasRows() Then

                    ' Assignments run one by one, so if a text column is NULL, CStr throws and the
                    ' fields assigned before it keep their new values while the rest keep the old
                    ' ones.
                    _CodArtigo = CStr(oRead("strCodArtigo"))
                    _DescArtigo = CStr(oRead("strDescArtigo"))
                    _CodEquipamento = CStr(oRead("strCodEquipamento"))
                    _DescEquipamento = CStr(oRead("strDescEquipamento"))
                    _CodJogador = CStr(oRead("strCodJogador"))
                    _NomeJogador = CStr(oRead("strNomeJogador"))
                    ' CInt rounds to the nearest integer with halves going to the even neighbour:
                    ' a stored 2.5 becomes 2 and 3.5 becomes 4.
                    _Qtd = CInt(oRead("fltQtd"))
                    _QtdProduzida = CInt(oRead("fltQtdProduzida"))
                    _CodModelo = CStr(oRead("strCodModelo"))
                    _NumCab = CStr(oRead("strNumOfCab"))
                    _HashCab = CStr(oRead("strHashCab"))
                    _HashLinha = CStr(oRead("strHashLin"))

                    ' Separate Try blocks let NULL registration or change data leave defaults
                    ' without abandoning the whole reload.
                    Try
                        _DataRegisto = CDate(oRead("dtmDataRegisto"))
                        _UserRegisto = CStr(oRead("strUserRegisto"))
                    Catch ex As Exception
                    End Try

                    Try
                        _DataAlteracao = CDate(oRead("dtmDataAlteracao"))
                        _UserAlteracao = CStr(oRead("strUserAlteracao"))
                    Catch ex As Exception
                    End Try

                End If

                oRead.Close()

            Catch ex As Exception
                ' Any exception in the read, including a NULL text column on an existing row,
                ' produces this not-found text.
                message = Mensagens.msg_invalid_codigo & vbNewLine & "Nenhuma Ordem de Fabrico encontrada com o código: " & cod
            Finally
                ' Closes only the local connection; a connection supplied by the caller stays open
                ' for its transaction.
                oConn.Close()
                oRead = Nothing
                oCmd = Nothing
                oConn = Nothing
            End Try

        End Sub

        ''' <summary>
        ''' FUNÇÃO PRIVADA INSERE OS NOVOS MODELOS PARA A TABELA
        ''' </summary>
        ''' <param name="conn"></param>
        ''' <param name="trans"></param>
        ''' <returns></returns>
        ''' <remarks>FUNÇÃO ESPECÍFICA PARA USO INTERNO NA CLASSE, NÃO PERMITE A SUA CHAMADA EXTERNA</remarks>
        Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            ' Inserts the line with the server time as registration date and the global user; on
            ' failure returns False and fills message.
            insert = True

            Dim cmd As SqlCommand = New SqlCommand
            Dim conn_local As New SqlConnection(conexao)
            conn_local.Open()

            cmd.Connection = If(conn, conn_local)
            If Not trans Is Nothing Then
                cmd.Transaction = trans
            End If

            Try
                cmd.CommandText = "INSERT INTO Mov_OrdemProducao_Lin (strCodArtigo, strDescArtigo, strCodEquipamento, strDescEquipamento, strCodJogador, strNomeJogador, strNumJogador, fltQtd, fltQtdProduzida, strCodModelo, strNumOfCab, strHashCab, dtmDataRegisto, strUserRegisto, bitEliminado, strHashLin, strCodCor, strDescCor, strCodTamanho, strDescTamanho) VALUES (@CodArtigo, @DescArtigo, @CodEquipamento, @DescEquipamento, @CodJogador, @NomeJogador, @NumJogador, @intQtd, @QtdProduzida, @CodModelo, @NumCab, @HashCab, GETDATE(), @User, @Eliminado, @HashLin , @CodCor, @DescCor, @CodTam, @DescTam)"

                cmd.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                cmd.Parameters.Add("@DescArtigo", SqlDbType.NVarChar).Value = _DescArtigo
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.NVarChar).Value = _CodEquipamento
                cmd.Parameters.Add("@DescEquipamento", SqlDbType.NVarChar).Value = _DescEquipamento
                cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
                cmd.Parameters.Add("@NomeJogador", SqlDbType.NVarChar).Value = _NomeJogador
                ' NumJogador reads the property, which holds the same value as its backing field.
                cmd.Parameters.Add("@NumJogador", SqlDbType.NVarChar).Value = NumJogador
                ' Quantities go out as Int even though the columns are named flt, so SQL Server
                ' converts them on insert.
                cmd.Parameters.Add("@intQtd", SqlDbType.Int).Value = _Qtd
                cmd.Parameters.Add("@QtdProduzida", SqlDbType.Int).Value = _QtdProduzida
                cmd.Parameters.Add("@CodModelo", SqlDbType.NVarChar).Value = _CodModelo
                cmd.Parameters.Add("@NumCab", SqlDbType.NVarChar).Value = _NumCab
                cmd.Parameters.Add("@HashCab", SqlDbType.NVarChar).Value = _HashCab
                cmd.Parameters.Add("@Eliminado", SqlDbType.Bit).Value = _Eliminado
                ' Each insert generates a new GUID for strHashLin, so the line hash is assigned by
                ' this call alone.
                cmd.Parameters.Add("@HashLin", SqlDbType.NVarChar).Value = Guid.NewGuid.ToString
                cmd.Parameters.Add("@CodCor", SqlDbType.NVarChar).Value = _CodCor
                cmd.Parameters.Add("@DescCor", SqlDbType.NVarChar).Value = _DescCor
                cmd.Parameters.Add("@CodTam", SqlDbType.NVarChar).Value = _CodTamanho
                cmd.Parameters.Add("@DescTam", SqlDbType.NVarChar).Value = _DescTamanho
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

                ' afected_rows is 1 for a successful single-row insert.
                afected_rows = cmd.ExecuteNonQuery()

                Return True

            Catch ex As SqlClient.SqlException

                ' SQL Server error 2627 is a unique or primary key violation, reported with the
                ' duplicate-key text; other SQL errors also carry the stack trace.
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
                Else
                    message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
                End If

                Return False

            Catch ex As Exception
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
                Return False
            Finally
                conn_local.Close()
                cmd = Nothing
                conn_local = Nothing
            End Try

        End Function

        ''' <summary>
        ''' FUNÇÃO PRIVADA QUE ALTERA AS LINHAS NA TABELA DE LINHAS DE ORDEMS DE PRODUÇÃO
        ''' </summary>
        ''' <param name="conn"></param>
        ''' <param name="trans"></param>
        ''' <returns></returns>
        ''' <remarks>FUNÇÃO ESPECÍFICA PARA USO INTERNO NA CLASSE, NÃO PERMITE A SUA CHAMADA EXTERNA</remarks>
        Private Function update(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            ' Rewrites the descriptive and quantity columns of the line matched by article, order,
            ' order hash, player, size and colour. The key columns themselves are not changed, and
            ' the call returns True even when no row matched.
            update = True

            Dim cmd As SqlCommand = New SqlCommand
            Dim conn_local As New SqlConnection(conexao)
            conn_local.Open()

            cmd.Connection = If(conn, conn_local)
            If Not trans Is Nothing Then
                cmd.Transaction = trans
            End If

            Try
                ' strCodJogador appears in both SET and WHERE with the same parameter, so the
                ' player code of an existing line never changes through update.
                cmd.CommandText = "UPDATE Mov_OrdemProducao_Lin SET strDescArtigo = @DescArtigo, strCodEquipamento = @CodEquipamento, strDescEquipamento = @DescEquipamento, strCodJogador = @CodJogador, strNomeJogador = @NomeJogador, strNumJogador = @NumJogador, fltQtd = @intQtd, fltQtdProduzida = @QtdProduzida, strCodModelo = @CodModelo, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User, bitEliminado = @Eliminado WHERE strCodArtigo = @CodArtigo And strNumOfCab = @NumCab And strHashCab = @HashCab And strCodJogador = @CodJogador And strCodTamanho = @CodTamanho And strCodCor = @CodCor "

                cmd.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                cmd.Parameters.Add("@CodTamanho", SqlDbType.NVarChar).Value = _CodTamanho
                cmd.Parameters.Add("@CodCor", SqlDbType.NVarChar).Value = _CodCor
                cmd.Parameters.Add("@DescArtigo", SqlDbType.NVarChar).Value = _DescArtigo
                cmd.Parameters.Add("@CodEquipamento", SqlDbType.NVarChar).Value = _CodEquipamento
                cmd.Parameters.Add("@DescEquipamento", SqlDbType.NVarChar).Value = _DescEquipamento
                cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
                cmd.Parameters.Add("@NomeJogador", SqlDbType.NVarChar).Value = _NomeJogador
                cmd.Parameters.Add("@Numjogador", SqlDbType.NVarChar).Value = NumJogador
                cmd.Parameters.Add("@intQtd", SqlDbType.Int).Value = _Qtd
                cmd.Parameters.Add("@QtdProduzida", SqlDbType.Int).Value = _QtdProduzida
                cmd.Parameters.Add("@CodModelo", SqlDbType.NVarChar).Value = _CodModelo
                cmd.Parameters.Add("@NumCab", SqlDbType.NVarChar).Value = _NumCab
                cmd.Parameters.Add("@HashCab", SqlDbType.NVarChar).Value = _HashCab
                cmd.Parameters.Add("@Eliminado", SqlDbType.NVarChar).Value = _Eliminado
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

                ' A result of 0 means nothing matched, yet the function still returns True and
                ' gravar proceeds to reload.
                afected_rows = cmd.ExecuteNonQuery()

                Return True

            Catch ex As Exception
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
                Return False
            Finally
                conn_local.Close()
                cmd = Nothing
                conn_local = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Returns every line of one production order from View_Ordem_Producao, ordered by article,
        ''' with columns aliased to the grid's col_ names; a Nothing number is sent as "".
        ''' </summary>
        Public Shared Function getView(numProd As String) As DataTable

            Dim dt As New DataTable
            Dim strSQL As String = "SELECT CodArtigo AS [col_cod_artigo], " &
                                   "DescArtigo AS [col_desc_artigo], " &
                                   "Codequipamento AS [col_cod_equipamento], " &
                                   "DescEquipamento AS [col_descricao_equipamento], " &
                                   "NomeCamisola, " &
                                   "CodJogador AS [col_cod_jogador], " &
                                   "NomeJogador AS [col_nome_jogador], " &
                                   "strNumJogador AS [col_num_jogador], " &
                                   "Qtd AS [col_qtd], " &
                                   "QtdProduzida AS [col_qtd_produzida], " &
                                   "CodModelo AS [col_cod_modelo], " &
                                   "strNumero AS [col_num], " &
                                   "strHash AS [col_hash], " &
                                   "intNumCabEnc AS [col_num_cab_encomenda], " &
                                   "strHashCabEnc AS [col_hash_cab_encomenda], " &
                                   "bitCompleto AS [col_completo], " &
                                   "bitEliminado," &
                                   "strSeccao, " &
                                   "strExercicio, " &
                                   "strTipoDoc, " &
                                   "HashLin ," &
                                   "strCodtamanho, " &
                                   "strDescTamanho, " &
                                   "strCodCor AS [col_cod_cor], " &
                                   "strDescCor " &
                                   "FROM View_Ordem_Producao " &
                                   "WHERE strNumero = @NumProd " &
                                   "ORDER BY CodArtigo"

            ' Only SqlException is caught and shown in a message box, which leaves an empty table
            ' as the result; other exceptions propagate to the caller.
            Try
                Dim da As New SqlDataAdapter(strSQL, conexao)
                da.SelectCommand.Parameters.Add("@NumProd", SqlDbType.VarChar).Value = If(numProd, "")
                ' An invariant locale keeps the table's sorting and filtering independent of the
                ' user's regional settings.
                dt.Locale = CultureInfo.InvariantCulture
                da.Fill(dt)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try

            Return dt

        End Function

    End Class

    ''' <summary>
    ''' Error text of the header methods, set by getdata, insert and update; the drawing and
    ''' completion updates return False without filling it.
    ''' </summary>
    Public Property message As String
    Public Property afected_rows As Integer

    '2019-12-12 - ADICIONEI AQUI A CLASSE SECÇÃO E TODAS SUAS CARACTERISTICAS!!

    Public Class Seccao

        ''' <summary>
        ''' NumOf, CodArtigo, CodSeccao and CodJogador together identify one section row; every
        ''' instance method filters by these four except eliminarSeccoes, which uses NumOf alone.
        ''' </summary>
        Public Property NumOf As String = String.Empty
        Public Property CodArtigo As String = String.Empty
        Public Property CodSeccao As String = String.Empty
        Public Property CodJogador As String = String.Empty

        Public Property message As String
        Public Property afected_rows As Integer

        ''' <summary>
        ''' Answers whether a section is registered for an order, whatever the article or player.
        ''' Unlike isNew it returns True when the row exists, and it returns False on any error.
        ''' </summary>
        Public Shared Function getSelecaoSeccaoPorOf(numOf As String, codSeccao As String) As Boolean

            getSelecaoSeccaoPorOf = True

            Dim cmd As SqlCommand = New SqlCommand
            Dim conn As New SqlConnection(conexao)

            Try

                conn.Open()
                cmd.Connection = conn

                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT [strCodSeccao] FROM [Mov_OrdemProducao_Seccoes] WHERE [strNumOf] = @NumOF And [strCodSeccao] = @CodSeccao)" &
                                                "THEN CAST(1 AS BIT) " &
                                                "ELSE CAST(0 AS BIT) " &
                                                "END"
                cmd.Parameters.Add("@NumOF", SqlDbType.VarChar).Value = numOf
                cmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = codSeccao
                getSelecaoSeccaoPorOf = cmd.ExecuteScalar()


            Catch ex As Exception
                getSelecaoSeccaoPorOf = False
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Same save path as the other types, but the update branch only sets bitCompleto to 1, so
        ''' calling gravar a second time with the same key marks that section complete instead of
        ''' changing its data.
        ''' </summary>
        Public Function gravar(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            gravar = False
            afected_rows = 0

            If validate_save() = False Then
                Exit Function
            End If

            Dim bNovo As Boolean? = isNew(conn, trans)

            If bNovo = True Then
                gravar = insert(conn, trans)
            Else
                gravar = update(conn, trans)
            End If

            If gravar Then getdata(conn, trans)

        End Function

        ''' <summary>
        ''' Deletes every section row of the order in NumOf, across all articles and players;
        ''' afected_rows holds the count and the result is True even when 0 rows went.
        ''' </summary>
        Public Function eliminarSeccoes(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            eliminarSeccoes = False
            Dim cmd As SqlCommand = New SqlCommand
            Dim conn_local As New SqlConnection(conexao)
            conn_local.Open()

            cmd.Connection = If(conn, conn_local)

            If Not trans Is Nothing Then
                cmd.Transaction = trans
            End If

            Try

                cmd.CommandText = "DELETE FROM Mov_OrdemProducao_Seccoes WHERE strNumOf = @NumOf"
                cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = _NumOf

                afected_rows = cmd.ExecuteNonQuery()

                Return True


            Catch ex As Exception
                message = Mensagens.msg_delete_error & vbNewLine & "ERROR: " & ex.Message
                Return False
            Finally
                conn_local.Close()
                cmd = Nothing
                conn_local = Nothing
            End Try

        End Function

        'REGRAS DE NEGOCIO

        Private Function validate_save() As Boolean

            ' Order number, section and player are required, checked in that order; CodArtigo is
            ' not validated, so a blank article can be saved.
            If String.IsNullOrWhiteSpace(NumOf) Then
                message = Mensagens.msg_save_error_num_of
                Return False
            End If

            If String.IsNullOrWhiteSpace(CodSeccao) Then
                message = Mensagens.msg_save_error_cod_seccao
                Return False
            End If

            If String.IsNullOrWhiteSpace(CodJogador) Then
                message = Mensagens.msg_save_error_cod_jogador
                Return False
            End If

            Return True

        End Function

        ''' <summary>
        ''' Returns True when no section row has this order, article, section and player; a failed
        ''' query returns False, which sends gravar to update.
        ''' </summary>
        Private Function isNew(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            isNew = True

            Dim cmd As SqlCommand = New SqlCommand
            Dim conn_local As New SqlConnection(conexao)
            conn_local.Open()

            cmd.Connection = If(conn, conn_local)
            If Not trans Is Nothing Then
                cmd.Transaction = trans
            End If

            Try

                ' Inverted BIT: 0 when the row exists, 1 when it does not, so the result reads
                ' directly as "is new".
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_OrdemProducao_Seccoes WHERE strNumOf = @NumOf And strCodArtigo = @CodArt And strCodSeccao = @CodSeccao And strCodJogador = @CodJogador) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = _NumOf
                cmd.Parameters.Add("@CodArt", SqlDbType.VarChar).Value = _CodArtigo
                cmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = _CodSeccao
                cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _CodJogador
                isNew = cmd.ExecuteScalar()

            Catch ex As Exception
                isNew = False
            Finally
                conn_local.Close()
                cmd = Nothing
                conn_local = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Inserts only the four key columns; any other column of Mov_OrdemProducao_Seccoes gets
        ''' whatever the table provides on insert.
        ''' </summary>
        Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            insert = True

            Dim cmd As SqlCommand = New SqlCommand
            Dim conn_local As New SqlConnection(conexao)
            conn_local.Open()

            cmd.Connection = If(conn, conn_local)
            If Not trans Is Nothing Then
                cmd.Transaction = trans
            End If

            Try
                cmd.CommandText = "INSERT INTO Mov_OrdemProducao_Seccoes (strNumOf, strCodArtigo, strCodSeccao, strCodJogador) VALUES (@NumOf, @CodArtigo, @CodSeccao, @CodJogador)"
                cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOf
                cmd.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                cmd.Parameters.Add("@CodSeccao", SqlDbType.NVarChar).Value = _CodSeccao
                cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador

                afected_rows = cmd.ExecuteNonQuery()

                Return True

            Catch ex As SqlClient.SqlException

                ' Error 2627 means a row with the same unique key already exists.
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
                Else
                    message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
                End If

                Return False

            Catch ex As Exception
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
                Return False
            Finally
                conn_local.Close()
                cmd = Nothing
                conn_local = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Marks the section row matched by the four key fields as complete; other columns are left
        ''' as they are.
        ''' </summary>
        Private Function update(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

            update = True

            Dim cmd As SqlCommand = New SqlCommand
            Dim conn_local As New SqlConnection(conexao)
            conn_local.Open()

            cmd.Connection = If(conn, conn_local)
            If Not trans Is Nothing Then
                cmd.Transaction = trans
            End If

            Try
                cmd.CommandText = "UPDATE Mov_OrdemProducao_Seccoes SET bitCompleto = 1 WHERE (strNumOf = @NumOf And strCodArtigo = @CodArtigo And strCodSeccao = @CodSeccao And strCodJogador = @CodJogador)"
                cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOf
                cmd.Parameters.Add("@CodArtigo", SqlDbType.NVarChar).Value = _CodArtigo
                cmd.Parameters.Add("@CodSeccao", SqlDbType.NVarChar).Value = _CodSeccao
                cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador

                ' With no match afected_rows is 0 and the function still returns True.
                afected_rows = cmd.ExecuteNonQuery()

                Return True

            Catch ex As Exception
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
                Return False
            Finally
                conn_local.Close()
                cmd = Nothing
                conn_local = Nothing
            End Try

        End Function

        Public Sub New()

            message = String.Empty
            afected_rows = 0

        End Sub

        ''' <summary>
        ''' Rereads the four key fields of the saved row; the Catch is empty, so a failure here
        ''' leaves the fields and message untouched.
        ''' </summary>
        Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)

            Dim cod As String = _NumOf
            Dim cod5 As String = _CodArtigo
            Dim cod6 As String = _CodSeccao
            Dim cod7 As String = _CodJogador

            Dim oConn As SqlConnection = New SqlConnection(conexao)
            Dim oCmd As SqlCommand = New SqlCommand
            Dim oRead As SqlDataReader
            Dim oDt As New DataTable

            oConn.Open()

            oCmd.Connection = If(conn, oConn)
            If Not trans Is Nothing Then
                oCmd.Transaction = trans
            End If

            Try

                oCmd.CommandText = "SELECT strNumOf, strCodArtigo, strCodSeccao, strCodJogador FROM Mov_OrdemProducao_Seccoes WHERE strNumOf = @NumOf And strCodArtigo = @CodArt And strCodSeccao = @CodSeccao And strCodJogador = @CodJogador"

                oCmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = cod
                oCmd.Parameters.Add("@CodArt", SqlDbType.VarChar).Value = cod5
                oCmd.Parameters.Add("@CodSeccao", SqlDbType.VarChar).Value = cod6
                oCmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = cod7
                oRead = oCmd.ExecuteReader
                oRead.Read()

                If oRead.HasRows() Then

                    _NumOf = CStr(oRead("strNumOf"))
                    _CodArtigo = CStr(oRead("strCodArtigo"))
                    _CodSeccao = CStr(oRead("strCodSeccao"))
                    _CodJogador = CStr(oRead("strCodJogador"))

                End If

                oRead.Close()

            Catch ex As Exception
            Finally
                oConn.Close()
                oRead = Nothing
                oCmd = Nothing
                oConn = Nothing
            End Try

        End Sub

        ''' <summary>
        ''' Texts used by Seccao's validation, save and delete methods, including the section,
        ''' player and order-number messages.
        ''' </summary>
        Public Structure Mensagens

            Public Const msg_invalid_codigo As String = "Código não válido."
            Public Const msg_invalid_descricao As String = "Descrição não válida."
            Public Const msg_invalid_descritivo As String = "Descritivo não válido."
            Public Const msg_invalid_codFamilia As String = "Código de familia não válido."
            Public Const msg_invalid_grelhaCor As String = "Grelha cor não é válida."
            Public Const msg_invalid_grelhaTam As String = "Grelha tamanho não é válida."

            Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
            Public Const msg_save_error_cod_artigo As String = "Existe um artigo sem código."
            Public Const msg_save_error_cod_seccao As String = "Código de secção inválido."
            Public Const msg_save_error_cod_jogador As String = "Cód. jogador inválido."
            Public Const msg_save_error_cod_modelo As String = "Existe um artigo sem código."
            Public Const msg_save_error_num_of As String = "Número da oodem de fabrico não é válido."
            Public Const msg_save_error_desc_equipamento As String = "Existe um equipamento sem descrição."
            Public Const msg_save_error_nome_jogador As String = "Existe um jogador sem nome."
            Public Const msg_save_error_qtd As String = "Existe um artidade sem qtd para produzir."
            Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
            Public Const msg_save_error_hash_linha As String = "Existe um artigo ao qual não foi possível atribuir uma hash."

            Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar modelo."

        End Structure

    End Class

    ''' <summary>
    ''' Texts used by the header methods of the outer class.
    ''' </summary>
    Public Structure Mensagens

        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_descritivo As String = "Descritivo não válido."
        Public Const msg_invalid_codFamilia As String = "Código de familia não válido."
        Public Const msg_invalid_grelhaCor As String = "Grelha cor não é válida."
        Public Const msg_invalid_grelhaTam As String = "Grelha tamanho não é válida."

        Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
        Public Const msg_save_error_cod_vazio As String = "Ordem de Produção não tem um número de produção."
        Public Const msg_save_error_artigos_vazio As String = "Ordem de Produção não tem artigos associados a produção."
        Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."

        Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar modelo."

    End Structure

    ''' <summary>
    ''' FUNÇÃO QUE RETORNA O NÚMERO DE ORDENS DE PROUÇÃO PARA ÚLTIMO NÚMERO DISPONÍVEL
    ''' </summary>
    ''' <returns></returns>
    Shared Function getNumeroCodigo(numOf As String) As Integer

        ' Counts headers whose number starts with the given text: with prefix "PSTOCK" and three
        ' matching rows it returns 3. A Nothing prefix becomes "", which matches every row, and
        ' any error returns 0.
        getNumeroCodigo = 0
        Dim conn As New SqlConnection(conexao)
        Dim cmd As SqlCommand = New SqlCommand

        Try
            conn.Open()

            cmd.Connection = conn
            ' % and _ typed inside the prefix keep their LIKE wildcard meaning, since the argument
            ' is not escaped.
            cmd.CommandText = "SELECT COUNT(intId) AS [numero] FROM Mov_OrdemProducao_Cab WHERE strNumero LIKE @NumOf + '%' "
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = If(numOf, "")

            getNumeroCodigo = cmd.ExecuteScalar

        Catch ex As Exception

        Finally
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' FUNÇÃO RESPONSÁLVEL PARA MARCAR UMA OF COMO COMPLETA QUANDO TODAS AS SUAS SECÇÕES FOREM COMPLETAS
    ''' </summary>
    ''' <param name="codCliente"></param>
    ''' <param name="numeroOF"></param>
    ''' <returns></returns>
    Public Shared Function updateOFCompleta(codCliente As String, numeroOF As String) As Boolean

        ' Sets bitCompleto on the header matching both number and client; the row count is not
        ' checked, so True also comes back when nothing matched, and only an exception gives
        ' False.
        updateOFCompleta = True

        Dim rows As Integer = 0
        Dim oConn As SqlConnection = New SqlConnection(conexao)
        Dim oCmd As SqlCommand = New SqlCommand

        Try

            oConn.Open()

            oCmd.Connection = oConn

            oCmd.CommandText = "UPDATE Mov_OrdemProducao_Cab SET bitCompleto = 1 WHERE strNumero = @Numero AND strCodCliente = @CodCliente "
            oCmd.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = codCliente
            oCmd.Parameters.Add("@Numero", SqlDbType.VarChar).Value = numeroOF

            rows = oCmd.ExecuteNonQuery()

            Return True

        Catch ex As Exception
            Return False
        Finally
            oConn.Close()
            oCmd = Nothing
            oConn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns strLocalizacaoFicheiro of the first header with this number, the same column
    ''' getPathDesenhoOF reads. No row gives Nothing, and a NULL column makes the string conversion
    ''' throw, which the Catch also turns into Nothing.
    ''' </summary>
    Public Shared Function getPdfDesenhoOF(codOrdemFabrico As String) As String

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 strLocalizacaoFicheiro FROM Mov_OrdemProducao_Cab WHERE strNumero = @Numero "
            cmd.Parameters.Add("@Numero", SqlDbType.VarChar).Value = codOrdemFabrico

            getPdfDesenhoOF = cmd.ExecuteScalar()

        Catch ex As Exception
            getPdfDesenhoOF = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Starts as String.Empty, but a missing row makes ExecuteScalar return Nothing, so callers can
    ''' get either value when there is no path.
    ''' </summary>
    Public Shared Function getPathDesenhoOF(codOrdemFabrico As String) As String

        getPathDesenhoOF = String.Empty

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 strLocalizacaoFicheiro FROM Mov_OrdemProducao_Cab WHERE strNumero = @Numero "
            cmd.Parameters.Add("@Numero", SqlDbType.VarChar).Value = codOrdemFabrico

            getPathDesenhoOF = cmd.ExecuteScalar()

        Catch ex As Exception
            getPathDesenhoOF = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Stores the bytes in pdfDesenhoOF of the header whose number is NumOF, on its own connection
    ''' outside any transaction; True means no exception, even if afected_rows is 0.
    ''' </summary>
    Public Function updatePdfDesenhoOF(fileByte As Byte()) As Boolean

        updatePdfDesenhoOF = True

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "UPDATE Mov_OrdemProducao_Cab SET pdfDesenhoOF = @PDF WHERE strNumero = @Numero "

            cmd.Parameters.Add("@Numero", SqlDbType.VarChar).Value = _NumOF
            cmd.Parameters.Add("@PDF", SqlDbType.VarBinary).Value = fileByte
            afected_rows = cmd.ExecuteNonQuery()

            Return True

        Catch ex As Exception
            Return False
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Writes the file location that getPdfDesenhoOF and getPathDesenhoOF read back, for the header
    ''' in NumOF; afected_rows shows whether a row matched.
    ''' </summary>
    Public Function updatePathDesenhoOF(path As String) As Boolean

        updatePathDesenhoOF = True

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "UPDATE Mov_OrdemProducao_Cab SET strLocalizacaoFicheiro = @Desenho WHERE strNumero = @Numero "

            cmd.Parameters.Add("@Numero", SqlDbType.VarChar).Value = _NumOF
            cmd.Parameters.Add("@Desenho", SqlDbType.NVarChar).Value = path
            afected_rows = cmd.ExecuteNonQuery()

            Return True

        Catch ex As Exception
            Return False
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' FUNÇÃO PRIVADA QUE CARREGA AS PROPRIDADES DA CLASSE PARA O ESTADO ATUAL DA BASE DE DADOS
    ''' </summary>
    ''' <param name="conn">QUANDO PARÂMETRO ENVIA A LIGAÇÃO DO TIPO SQLCONNECTION É UTILIZADA COMO CONECXÃO DE BASE DE DADOS
    ''' </param>
    ''' <remarks>FUNÇÃO ESPECÍFICA PARA USO INTERNO NA CLASSE, NÃO PERMITE A SUA CHAMADA EXTERNA</remarks>
    Private Sub getdata(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing)

        ' NumOF is copied first so the error text can name the number that was looked up.
        Dim cod As String = _NumOF

        Dim oConn As SqlConnection = New SqlConnection(conexao)
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oRead As SqlDataReader
        Dim oDt As New DataTable

        ' Opening happens outside the Try, so a connection failure throws to the caller, including
        ' out of the constructor.
        oConn.Open()

        oCmd.Connection = If(conn, oConn)
        If Not trans Is Nothing Then
            oCmd.Transaction = trans
        End If

        Try

            oCmd.CommandText = "SELECT strNumero, strHash, intNumCabEnc, strHashCabenc, strCodCliente, strNomeCliente, bitCompleto, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Mov_OrdemProducao_Cab WHERE strNumero = @Codigo "
            oCmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = cod
            oRead = oCmd.ExecuteReader
            ' Read's result is not checked: when no header exists, the first column access throws
            ' and the Catch reports the not-found message.
            oRead.Read()

            _Hash = CStr(oRead("strHash"))
            ' intNumCabEnc is converted to text because CodEncomenda is a string.
            _CodEncomenda = CStr(oRead("intNumCabEnc"))
            _HashEncomenda = CStr(oRead("strHashCabenc"))
            _CodCliente = CStr(oRead("strCodCliente"))
            _NomeCliente = CStr(oRead("strNomeCliente"))
            _BitCompleto = CBool(oRead("bitCompleto"))

            Try
                _DataRegisto = CDate(oRead("dtmDataRegisto"))
                _UserRegisto = CStr(oRead("strUserRegisto"))
            Catch ex As Exception
            End Try

            Try
                _DataAlteracao = CDate(oRead("dtmDataAlteracao"))
                _UserAlteracao = CStr(oRead("strUserAlteracao"))
            Catch ex As Exception
            End Try

            ' Lines are loaded by getListaArtigos on its own connection from conexao, ignoring
            ' conn and trans, while this reader is still open.
            _LstArtigos = getListaArtigos()

            oRead.Close()

        Catch ex As Exception
            ' Fields read before the failure keep their new values; the rest keep what they had.
            message = Mensagens.msg_invalid_codigo & vbNewLine & "Nenhuma Ordem de Fabrico encontrada com o código: " & cod
        Finally
            oConn.Close()
            oRead = Nothing
            oCmd = Nothing
            oConn = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' CONTRUTOR DA CLASSE
    ''' </summary>
    ''' <remarks>CRIA UMA NOVO OBJETO COM TODAS AS PROPRIADADES A VAZIO</remarks>
    Public Sub New()

        message = String.Empty
        afected_rows = 0

    End Sub

    ''' <summary>
    ''' SOBRECARGA DO CONSTRUTOR DA CLASSE
    ''' </summary>
    ''' <param name="numOF"></param>
    ''' Construtor que aceita como parametro o código do modelo, permitindo logo carregar todas as propriedades do modelo
    ''' <remarks></remarks>
    Public Sub New(numOF As String)

        message = String.Empty
        afected_rows = 0

        _NumOF = numOF
        ' The constructor loads header and lines at once; a missing order does not throw but
        ' leaves message set and the fields at their defaults.
        getdata()

    End Sub

    ''' <summary>
    ''' FUNÇÃO QUE RETORNA UMA LISTA DE EQUIPAMENTOS POR CADA FOLHA DE PRODUÇÃO
    ''' </summary>
    ''' <returns></returns>
    Function getListaArtigos() As List(Of Linha)

        'VÁRIAVEIS LOCAIS
        getListaArtigos = New List(Of Linha)
        ' Runs on its own connection, so after a save inside a transaction it reads only what that
        ' connection can see.
        Dim conn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader

        Try

            conn.Open()
            cmd.Connection = conn

            ' Size, colour, line hash and player number are not selected, so those properties keep
            ' their empty defaults in the returned items.
            cmd.CommandText = "SELECT strCodArtigo, strDescArtigo, strCodEquipamento, strDescEquipamento, strCodJogador, strNomeJogador, fltQtd, fltQtdProduzida, strCodModelo, imgDesenho, strNumOfCab, strHashCab, dtmDataRegisto, dtmDataAlteracao FROM Mov_OrdemProducao_Lin WHERE strNumOfCab = @NumOf"
            cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOF
            reader = cmd.ExecuteReader()

            While reader.Read()

                ' Each row has its own Try: a row whose values cannot be converted is skipped
                ' silently and the loop continues with the next.
                Try

                    'LINHA DE ARTIFO
                    Dim auxArtigo As New Linha

                    'DADOS
                    auxArtigo.CodArtigo = reader("strCodArtigo")
                    auxArtigo.DescArtigo = reader("strDescArtigo")
                    auxArtigo.CodEquipamento = reader("strCodEquipamento")
                    auxArtigo.DescEquipamento = reader("strDescEquipamento")
                    auxArtigo.CodJogador = reader("strCodJogador")
                    auxArtigo.NomeJogador = reader("strNomeJogador")
                    ' Goes through the text setter of Qtd, so the numeric column value is
                    ' converted to text and then to an integer.
                    auxArtigo.Qtd = reader("fltQtd")
                    auxArtigo.QtdProduzida = reader("fltQtdProduzida")
                    auxArtigo.CodModelo = reader("strCodModelo")

                    ' A NULL imgDesenho or bytes that are not an image fail the cast or decode and
                    ' leave Desenho as Nothing without dropping the row.
                    Try
                        Dim imageBytes As Byte() = reader("imgDesenho")

                        ' The stream is left open because an Image created by Image.FromStream
                        ' needs its stream for as long as the image is used.
                        Dim ms As MemoryStream = New MemoryStream(imageBytes)
                        auxArtigo.Desenho = Image.FromStream(ms)

                    Catch ex As Exception

                    End Try

                    auxArtigo.NumCab = reader("strNumOfCab")
                    auxArtigo.HashCab = reader("strHashCab")
                    ' Assigned without a NULL check, so a NULL registration date throws and the
                    ' row is skipped by the per-row Catch.
                    auxArtigo.DataRegisto = reader("dtmDataRegisto")
                    ' Nothing for a Date gives its default value, which stands for a line never
                    ' altered.
                    auxArtigo.DataAlteracao = If(IsDBNull(reader("dtmDataAlteracao")), Nothing, reader("dtmDataAlteracao"))

                    getListaArtigos.Add(auxArtigo)

                Catch ex As Exception

                End Try

            End While

            reader.Close()

        Catch ex As Exception

        Finally
            conn.Close()
            reader = Nothing
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    'VALIDA SE UMA OF JÁ EXISTE
    Shared Function existeOF(numOF As String) As Boolean

        ' Returns True when no header has this number and False when one does, or when the query
        ' fails.
        existeOF = True
        Dim conn As New SqlConnection(conexao)
        Dim cmd As SqlCommand = New SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_OrdemProducao_Cab WHERE strNumero = @NumOf) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = numOF
            existeOF = cmd.ExecuteScalar()

        Catch ex As Exception
            existeOF = False
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' FUNÇÃO QUE DETERMINA SE A OPERAÇÃO É UMA INSERÇÃO OU ATUALIZAÇÃO
    ''' </summary>
    ''' <param name="conn"></param>
    ''' <param name="trans"></param>
    ''' <returns>RETORNA VERDADEIRO CASO AS OPERAÇÕES FOREM EXECUTADAS COM SUCESSO</returns>
    ''' <remarks>FUNÇÃO PÚBLICA ENVIA OS DADOS PARA BASE SE NÃO EXISTIREM ERROS DE VALIDAÇÃO, A VALIDAÇÃO É FEITA ANTES DA INSERÇÂO DOS DADOS</remarks>
    Public Function gravar(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        gravar = False
        afected_rows = 0

        ' Validation comes first, so an empty number fails without any connection being opened.
        If validate_save() = False Then
            Exit Function
        End If

        Dim bNovo As Boolean? = isNew(conn, trans)

        ' Only an explicit True from isNew inserts; a failed existence check also lands in update,
        ' which then matches no row.
        If bNovo = True Then
            gravar = insert(conn, trans)
        Else
            gravar = update(conn, trans)
        End If

        ' This reload runs only after a successful save. It refreshes the header fields and
        ' LstArtigos from the table.
        If gravar Then getdata(conn, trans)

    End Function

    '''' <summary>
    '''' FUNÇÃO PRIVADA QUE VALIDA OS DADOS ANTES DA INSERÇÃO DOS DADOS
    '''' </summary>
    '''' <returns></returns>
    '''' <remarks>FUNÇÃO ESPECÍFICA PARA USO INTERNO NA CLASSE, NÃO PERMITE A SUA CHAMADA EXTERNA</remarks>
    Private Function validate_save() As Boolean

        ' Only the order number is required for a header; client and order fields may be blank and
        ' are stored as "".
        If String.IsNullOrWhiteSpace(_NumOF) Then
            message = Mensagens.msg_save_error_cod_vazio
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' FUNÇÃO QUE TESTA SE O NÚMERO DE OF JÁ EXISTE NA BASE DE DADOS OU É UMA OF NOVA
    ''' </summary>
    ''' <param name="conn"></param>
    ''' <param name="trans"></param>
    ''' <returns>RETORNA VERDADEIRO CASO A OF NÃO EXISTA NA BASE DE DADOS</returns>
    ''' <remarks>FUNÇÃO ESPECÍFICA PARA USO INTERNO NA CLASSE, NÃO PERMITE A SUA CHAMADA EXTERNA</remarks>
    Private Function isNew(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        ' The query returns 1 when no header has this number; the result converts directly to
        ' Boolean.
        isNew = True

        Dim cmd As SqlCommand = New SqlCommand
        Dim conn_local As New SqlConnection(conexao)
        ' Opened in every case and closed in Finally, even when the caller's connection is used.
        conn_local.Open()

        cmd.Connection = If(conn, conn_local)
        If Not trans Is Nothing Then
            cmd.Transaction = trans
        End If

        Try

            cmd.CommandText = "SELECT CASE " &
                                         "WHEN EXISTS (SELECT TOP 1 * FROM Mov_OrdemProducao_Cab WHERE strNumero = @NumOf) " &
                                         "THEN CAST(0 AS BIT) " &
                                         "ELSE CAST(1 AS BIT) " &
                                         "END"
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = _NumOF
            isNew = cmd.ExecuteScalar()

        Catch ex As Exception
            ' False on failure means gravar updates instead of inserting.
            isNew = False
        Finally
            conn_local.Close()
            cmd = Nothing
            conn_local = Nothing
        End Try

    End Function

    ''' <summary>
    ''' FUNÇÃO PRIVADA INSERE OS NOVOS MODELOS PARA A TABELA
    ''' </summary>
    ''' <param name="conn"></param>
    ''' <param name="trans"></param>
    ''' <returns></returns>
    ''' <remarks>FUNÇÃO ESPECÍFICA PARA USO INTERNO NA CLASSE, NÃO PERMITE A SUA CHAMADA EXTERNA</remarks>
    Private Function insert(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        ' Creates the header with a new GUID hash, bitCompleto False, the server time and the
        ' global user.
        insert = True

        Dim cmd As SqlCommand = New SqlCommand
        Dim conn_local As New SqlConnection(conexao)
        conn_local.Open()

        cmd.Connection = If(conn, conn_local)
        If Not trans Is Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "INSERT INTO Mov_OrdemProducao_Cab (strNumero, strHash, intNumCabEnc, strHashCabEnc, strCodCliente, strNomeCliente, bitCompleto, dtmDataRegisto, strUserRegisto) VALUES (@Numero, @Hash, @NumCabEnc,@HashCabEnc,@CodCliente,@NomeCliente,@Completo , GETDATE(), @User)"

            cmd.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = _NumOF
            ' Each insert generates the header hash here, so Hash set on the object beforehand is
            ' never stored.
            cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = Guid.NewGuid.ToString
            ' Blank or whitespace values are written as "" instead of NULL, here and in the next
            ' three parameters.
            cmd.Parameters.Add("@NumCabEnc", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_CodEncomenda), "", _CodEncomenda)
            cmd.Parameters.Add("@HashCabEnc", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_HashEncomenda), "", _HashEncomenda)
            cmd.Parameters.Add("@CodCliente", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_CodCliente), "", _CodCliente)
            cmd.Parameters.Add("@NomeCliente", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_NomeCliente), "", _NomeCliente)
            cmd.Parameters.Add("@Completo", SqlDbType.Bit).Value = False
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

            afected_rows = cmd.ExecuteNonQuery()

            Return True

        Catch ex As SqlException

            ' 2627 is SQL Server's unique key violation, for example a second header with the same
            ' number if the column is unique.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
            Else
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
            End If

            Return False

        Catch ex As Exception
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
            Return False
        Finally
            conn_local.Close()
            cmd = Nothing
            conn_local = Nothing
        End Try

    End Function

    ''' <summary>
    ''' FUNÇÃO PRIVADA QUE ALTERA OS DADOS DO MODELO
    ''' </summary>
    ''' <param name="conn"></param>
    ''' <param name="trans"></param>
    ''' <returns></returns>
    ''' <remarks>FUNÇÃO ESPECÍFICA PARA USO INTERNO NA CLASSE, NÃO PERMITE A SUA CHAMADA EXTERNA</remarks>
    Private Function update(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal trans As SqlTransaction = Nothing) As Boolean

        ' Rewrites order link, client, change date and change user of the header with this number;
        ' strHash, bitCompleto and strNumero are not changed.
        update = True

        Dim cmd As SqlCommand = New SqlCommand
        Dim conn_local As New SqlConnection(conexao)
        conn_local.Open()

        cmd.Connection = If(conn, conn_local)
        If Not trans Is Nothing Then
            cmd.Transaction = trans
        End If

        Try
            cmd.CommandText = "UPDATE Mov_OrdemProducao_Cab SET intNumCabEnc = @NumCabEnc, strHashCabEnc = @HashCabEnc, strCodCliente = @CodCliente, strNomeCliente = @NomeCliente, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User " &
                              "WHERE strNumero = @NumOf "

            cmd.Parameters.Add("@NumOf", SqlDbType.NVarChar).Value = _NumOF
            cmd.Parameters.Add("@NumCabEnc", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_CodEncomenda), "", _CodEncomenda)
            cmd.Parameters.Add("@HashCabEnc", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_HashEncomenda), "", _HashEncomenda)
            cmd.Parameters.Add("@CodCliente", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_CodCliente), "", _CodCliente)
            cmd.Parameters.Add("@NomeCliente", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(_NomeCliente), "", _NomeCliente)
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

            ' afected_rows is 0 if no header has this number, yet the result is still True.
            afected_rows = cmd.ExecuteNonQuery()

            Return True

        Catch ex As Exception
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
            Return False
        Finally
            conn_local.Close()
            cmd = Nothing
            conn_local = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns strHash of the first Mov_Encomenda_Cab row whose intNumero equals the argument, or
    ''' Nothing when there is none or the query fails.
    ''' </summary>
    Shared Function getHash(numOF As String) As String

        getHash = Nothing

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 strHash FROM Mov_Encomenda_Cab WHERE intNumero = @NumOf "
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = numOF

            getHash = cmd.ExecuteScalar()

        Catch ex As Exception
            getHash = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns strNumeroOf of the first Mov_Expedicao_Cab row with this number, or Nothing when
    ''' absent or on error.
    ''' </summary>
    Shared Function getNumOf(numExp As String) As String

        getNumOf = Nothing

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 strNumeroOf FROM Mov_Expedicao_Cab WHERE strNumero = @NumExp "
            cmd.Parameters.Add("@NumExp", SqlDbType.VarChar).Value = numExp

            getNumOf = cmd.ExecuteScalar()

        Catch ex As Exception
            getNumOf = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' The header with the highest intId counts as the last; Nothing when the table is empty or the
    ''' query fails.
    ''' </summary>
    Shared Function getUltimo() As String

        getUltimo = Nothing

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 strNumero FROM Mov_OrdemProducao_Cab ORDER BY intId DESC"

            getUltimo = cmd.ExecuteScalar()

        Catch ex As Exception
            getUltimo = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' No ORDER BY is given, so which header comes back as first is left to SQL Server.
    ''' </summary>
    Shared Function getPrimeiro() As String

        getPrimeiro = Nothing

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 strNumero FROM Mov_OrdemProducao_Cab"

            getPrimeiro = cmd.ExecuteScalar()

        Catch ex As Exception
            getPrimeiro = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Finds the intId of the given number and returns the number at intId minus one; for id 5 it
    ''' looks up intId 4. If that id no longer exists the result is Nothing. When the number is
    ''' missing, is the row with id 1, or the lookup fails, the result wraps to getUltimo.
    ''' </summary>
    Shared Function getAnterior(Optional numOf As String = "") As String

        getAnterior = Nothing

        Dim id As Integer
        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 intId FROM Mov_OrdemProducao_Cab WHERE strNumero = @NumOf"
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = If(numOf, "")

            ' A missing row returns Nothing from ExecuteScalar, which converts to 0 and so takes
            ' the wrap-around branch.
            id = cmd.ExecuteScalar()

        Catch ex As Exception
            id = 0
        Finally

            ' The second lookup runs inside Finally, on the connection still open from the first
            ' query.
            If id > 1 Then

                Try

                    cmd.CommandText = "SELECT TOP 1 strNumero FROM Mov_OrdemProducao_Cab WHERE intId = '" & CStr(id - 1) & "'"

                    getAnterior = cmd.ExecuteScalar()

                Catch ex As Exception
                    getAnterior = Nothing
                Finally
                    conn.Close()
                    cmd = Nothing
                    conn = Nothing
                End Try

            Else

                ' getUltimo opens its own connection, and this one is closed afterwards.
                getAnterior = getUltimo()
                conn.Close()
                cmd = Nothing
                conn = Nothing

            End If
        End Try

    End Function

    ''' <summary>
    ''' Same lookup as getAnterior but moving to intId plus one: for id 7 it returns the number at
    ''' intId 8. At the last header or a gap in the ids the result is Nothing; there is no
    ''' wrap-around.
    ''' </summary>
    Shared Function getSeguinte(Optional numOf As String = "") As String

        getSeguinte = Nothing

        Dim id As Integer
        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT TOP 1 intId FROM Mov_OrdemProducao_Cab WHERE strNumero = @NumOf"
            cmd.Parameters.Add("@NumOf", SqlDbType.VarChar).Value = If(numOf, "")

            id = cmd.ExecuteScalar()

        Catch ex As Exception
            id = 0
        Finally

            If id > 0 Then

                Try

                    cmd.CommandText = "SELECT TOP 1 strNumero FROM Mov_OrdemProducao_Cab WHERE intId = '" & CStr(id + 1) & "'"

                    getSeguinte = cmd.ExecuteScalar()

                Catch ex As Exception
                    getSeguinte = Nothing
                Finally
                    conn.Close()
                    cmd = Nothing
                    conn = Nothing
                End Try

            Else

                getSeguinte = Nothing
                conn.Close()
                cmd = Nothing
                conn = Nothing

            End If
        End Try

    End Function

    '2023-05-05 - CRIAÇÃO DE FUNÇÃO PARA OBTER O NÚMERO DE UMA ORDEM DE FABRICO
    '             ATRAVÉS DE UM SSCC PASSADO POR PARÂMETRO
    Shared Function getOFbySSCC(sscc As String) As String

        ' Returns the order number stored for a given SSCC; no row, a NULL value or any error
        ' leaves String.Empty.
        getOFbySSCC = String.Empty
        Dim oConn As SqlConnection = New SqlConnection(conexao)
        Dim oCmd As SqlCommand = New SqlCommand

        Try
            oConn.Open()
            oCmd.Connection = oConn

            ' LIKE is used without added wildcards, so it matches exactly unless the caller puts %
            ' or _ in the SSCC; only the first row read is used.
            oCmd.CommandText = "SELECT strOrdemFabrico AS [numOf] FROM Mov_SSCC_Cab WHERE strIA_00_SSCC LIKE @SSCC "
            oCmd.Parameters.Add("@SSCC", SqlDbType.VarChar).Value = If(sscc, "")

            Dim oRead As SqlDataReader = oCmd.ExecuteReader()
            ' With no row Read returns False and the column access throws, which the empty Catch
            ' absorbs.
            oRead.Read()
            getOFbySSCC = CStr(oRead("numOf"))
            oRead.Close()

        Catch ex As Exception

        Finally
            oConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Lists headers from View_Ordem_Producao_Para_Filtrar, newest first, narrowed by whichever
    ''' filters are non-blank; whitespace-only filters count as absent.
    ''' </summary>
    Public Shared Function getview(Optional seccao As String = "", Optional exercicio As String = "", Optional tipoDoc As String = "", Optional numero As String = "") As DataTable

        getview = New DataTable
        Dim strSQL As String

        If Not String.IsNullOrWhiteSpace(seccao) Or Not String.IsNullOrWhiteSpace(exercicio) Or Not String.IsNullOrWhiteSpace(tipoDoc) Or Not String.IsNullOrWhiteSpace(numero) Then

            ' Each non-blank filter adds one AND after WHERE 1 = 1: with only seccao "A", the text
            ' becomes WHERE 1 = 1 AND strSeccao = @Seccao followed by ORDER BY dtmDataRegisto
            ' DESC.
            strSQL = "SELECT strNumero AS [col_numero], intNumCabEnc AS [col_num_encomenda], strNomeCliente AS [col_nome_cliente], dtmDataRegisto AS [col_data] FROM View_Ordem_Producao_Para_Filtrar WHERE 1 = 1 " & If(String.IsNullOrWhiteSpace(seccao), "", "AND strSeccao = @Seccao") & " " & If(String.IsNullOrWhiteSpace(exercicio), "", "AND strExercicio = @Exercicio") & " " & If(String.IsNullOrWhiteSpace(tipoDoc), "", "AND strTipoDoc = @TipoDoc") & " " & If(String.IsNullOrWhiteSpace(numero), "", "AND intNumero = @Numero") & " ORDER BY dtmDataRegisto DESC"

        Else

            strSQL = "SELECT strNumero AS [col_numero], intNumCabEnc AS [col_num_encomenda], strNomeCliente AS [col_nome_cliente], dtmDataRegisto AS [col_data] FROM View_Ordem_Producao_Para_Filtrar ORDER BY dtmDataRegisto DESC"

        End If

        Try
            Dim da As New SqlDataAdapter(strSQL, conexao)
            ' All four parameters are added every time; the server ignores those the text does not
            ' reference.
            da.SelectCommand.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = If(seccao, "")
            da.SelectCommand.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = If(exercicio, "")
            da.SelectCommand.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = If(tipoDoc, "")
            da.SelectCommand.Parameters.Add("@Numero", SqlDbType.VarChar).Value = If(numero, "")
            getview.Locale = CultureInfo.InvariantCulture
            da.Fill(getview)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return getview

    End Function

    ''' <summary>
    ''' Returns headers tied to one customer order by both its number and hash; an empty table when
    ''' none match, Nothing on error.
    ''' </summary>
    Shared Function getOrdemProducao(numEnc As String, hashEnc As String) As DataTable

        Dim conn As New SqlClient.SqlConnection(conexao)
        Dim cmd As New SqlClient.SqlCommand

        Try

            conn.Open()
            cmd.Connection = conn

            cmd.CommandText = "SELECT strNumero AS [col_numero], intNumCabEnc AS [col_num_encomenda], strNomeCliente AS [col_nome_cliente] FROM Mov_OrdemProducao_Cab WHERE intNumCabEnc = @NumEnc And strHashCabEnc = @HashEnc "
            cmd.Parameters.Add("@NumEnc", SqlDbType.VarChar).Value = numEnc
            cmd.Parameters.Add("@HashEnc", SqlDbType.VarChar).Value = hashEnc

            getOrdemProducao = New DataTable
            getOrdemProducao.Load(cmd.ExecuteReader())

        Catch ex As Exception
            getOrdemProducao = Nothing
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    '2021-09-04 - Criação da função que devolve o número da OF a qual
    '             pertence um determinado rolo na sua última saída
    Shared Function getOFPorRolo(idRolo As String) As DataTable

        ' Returns every Mov_Producao_Rolos row for the roll, in no defined order, so a roll
        ' recorded against several orders yields several rows.
        getOFPorRolo = New DataTable
        Dim strSQL As String = "SELECT strNumOf AS [col_num_of] FROM Mov_Producao_Rolos WHERE intIdRolo = @IdRolo"

        Try
            Dim da As New SqlDataAdapter(strSQL, conexao)
            da.SelectCommand.Parameters.Add("@IdRolo", SqlDbType.VarChar).Value = If(idRolo, "")
            getOFPorRolo.Locale = CultureInfo.InvariantCulture
            da.Fill(getOFPorRolo)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return getOFPorRolo

    End Function

    '2022-12-12 - CRIAÇÃO DA FUNÇÃO PARA ABRIR UMA O LAYOUT SUALIZAR ORDEM DE PRODUÇÃO E CÁLCULAR A EXPEDIÇÃO DE STOCK 
    '2022-12-12 - A FUNÇÃO RETORNA ORDEM DE PRODUÇÃO QUE NÃO FORAM EXPEDIDAS E RECEBIDA
    Public Shared Function getOFbyCliente(codCliente As String, Optional completos As Boolean = False)

        Dim dt As New DataTable
        ' Lists the client's production orders whose customer order is not concluded, newest
        ' first. With completos True the query adds col_data_fim from dtmDataAlteracao and keeps
        ' only completed orders; with False it lists complete and incomplete alike.
        Dim strSQL As String = "SELECT p.strNumero AS [col_numero], p.dtmDataRegisto AS [col_data_registo], p.bitCompleto  AS [col_completo]" &
                                If(completos = True, ", p.dtmDataAlteracao AS [col_data_fim] ", " ") &
                                "FROM Mov_OrdemProducao_Cab p JOIN Mov_Encomenda_Cab e ON p.strHashCabEnc = e.strHash " &
                                "WHERE e.bitConcluida = 0 AND p.strCodCliente = @CodCliente" & If(completos = True, " AND p.bitCompleto = 1", "") & " ORDER BY col_data_registo DESC"

        Try
            Dim da As New SqlDataAdapter(strSQL, conexao)
            da.SelectCommand.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = If(codCliente, "")
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    '2022-12-12 - CRIAÇÃO DA FUNÇÃO PARA ABRIR UMA O LAYOUT PARA INTIAR O PROCESSO DE MOVIMENTAÇÃO DE STOCK
    '2022-12-12 - A FUNÇÃO RETORNA OF QUE NÃO TIVERAM MOVIMENTO DE RECECAO E EXPEDIDOS 
    Public Shared Function getOFbyClienteExpedicaoRececao(codCliente As String)

        Dim dt As New DataTable
        ' DISTINCT keeps one row per order number even when the view holds several rows for it.
        Dim strSQL As String = "Select DISTINCT strNumeroOf As [col_numero] FROM View_Expedicao_Confecao_Cliente_Of_NaoRecebido WHERE strCodCliente = @CodCliente "


        Try
            Dim da As New SqlDataAdapter(strSQL, conexao)
            da.SelectCommand.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = If(codCliente, "")
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    '2022-12-13 - CRIAÇÃO UMA FUNÇÃO PARA COLOCAR O NÚMERO OF NO COMBO BOX
    Public Shared Function getFicitonalData(Optional numEnc As String = "", Optional numOF As String = "", Optional nomeCliente As String = "")

        Dim dt As New DataTable
        ' Builds a one-row table from the arguments alone, with the same column names as getview,
        ' so a combo box can show an order that is not in the query results.
        Dim strSQL As String = "Select @NumOF AS [col_numero] , @NumEnc As [col_num_encomenda], @NomeCliente As [col_nome_cliente] "

        Try
            Dim da As New SqlDataAdapter(strSQL, conexao)
            da.SelectCommand.Parameters.Add("@NumOF", SqlDbType.VarChar).Value = If(numOF, "")
            da.SelectCommand.Parameters.Add("@NumEnc", SqlDbType.VarChar).Value = If(numEnc, "")
            da.SelectCommand.Parameters.Add("@NomeCliente", SqlDbType.VarChar).Value = If(nomeCliente, "")
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt

    End Function

    '2022-12-15 - CRIAÇÃO UMA FUNÇÃO RETORNA TODAS AS ORDENS DE PRODUÇÃO DE STOCK
    Public Shared Function getAllOfStock()

        Dim dt As New DataTable
        ' Stock production orders are the headers whose number starts with PSTOCK, listed newest
        ' first.
        Dim strSQL As String = "SELECT strNumero AS [col_codigo], dtmDataRegisto AS [col_data], bitCompleto As [col_completo] " &
                                "FROM Mov_OrdemProducao_Cab " &
                                "WHERE (strNumero LIKE N'PSTOCK%') " &
                                "ORDER BY dtmDataRegisto DESC"

        Try
            Dim da As New SqlDataAdapter(strSQL, conexao)
            dt.Locale = CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return dt


    End Function

End Class

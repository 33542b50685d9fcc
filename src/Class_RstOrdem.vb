' Reads and writes production order data that is split across two parallel table families,
' Mov_OrdensFabrico_* and Mov_OrdensMontagem_*. Most lookups join both families with a UNION, so a
' caller can work from a hash or an order number without knowing which family holds the order. The
' outer class carries one order header. GetDados fills a new copy of it from Hash and attaches the
' order's interruptions through Interrupcao.GetLista, and getLista collects matching hashes and
' calls GetDados for each one. Nested Producao keeps setup and production start/end times in
' Mov_Ordens_Producao, keyed by the order hash. Most methods open their own connection from
' conecçao, catch failures and return a default value instead of raising.
Imports System.Data.SqlClient
Imports System.Globalization
''' <summary>
''' One order header. The fields match the columns GetDados selects, and Hash is the key that
''' GetDados, GetTipo and GetNrArtigos read, so set it before calling any of them.
''' </summary>
Public Class Class_RstOrdem
    Property Id As Integer = 0
    Property CodEmp As String = String.Empty
    Property TipoDoc As String = String.Empty
    Property Ano As Integer = 0
    ''' <summary>
    ''' Keeps the Date default when the dtmData read fails, because GetDados ignores the error for
    ''' this field.
    ''' </summary>
    Property Data As Date
    ''' <summary>
    ''' Numero_Int comes from intNumero and Numero_Str from strNumero. getHash and getMaquina each
    ''' look an order up by one of these two keys.
    ''' </summary>
    Property Numero_Int As Integer = 0
    Property Numero_Str As String = String.Empty
    Property NumeroExterno As String = String.Empty
    Property Hash As String = String.Empty
    Property Pulmao As Boolean = False
    Property Cliente As String = String.Empty
    Property Artigo As String = String.Empty
    Property Obs As String = String.Empty
    Property Notas As String = String.Empty
    Property Qtd As Decimal = 0
    Property Maquina As String = String.Empty
    ''' <summary>
    ''' DataInicio and DataFim keep the Date default when their columns cannot be read.
    ''' IntersetaOrdem and ExistemOrdensAPartirDe compare against the same stored columns.
    ''' </summary>
    Property DataInicio As Date
    Property DataFim As Date
    ''' <summary>
    ''' Built with TimeSpan.FromTicks from intDuracaoTicks. One tick is 100 ns, so a stored
    ''' 36,000,000,000 gives exactly one hour.
    ''' </summary>
    Property Duracao As TimeSpan = TimeSpan.Zero
    ''' <summary>
    ''' Stays Nothing whenever GetDados cannot convert dtmDataLimite.
    ''' </summary>
    Property DataLimite As Date? = Nothing
    Property Operadores As Decimal = 0
    Property Estado As Integer? = Nothing
    Property EstadoObs As String = String.Empty
    Property DataRegisto As DateTime
    Property UserRegisto As String = String.Empty
    Property DataAlteracao As DateTime
    Property UserAlteracao As String = String.Empty
    Property Anulado As Boolean = False
    Property DataAnulado As DateTime
    Property UserAnulado As String = String.Empty
    ''' <summary>
    ''' Raw bytes of the updateStamp column as GetDados reads them.
    ''' </summary>
    Property TimeStamp() As Byte() = Nothing
    ''' <summary>
    ''' Replaced by GetDados with the list that Interrupcao.GetLista returns for the order's hash.
    ''' </summary>
    Property Interrupcoes As List(Of Interrupcao) = New List(Of Interrupcao)
    Property LinhasConsumo As List(Of Consumo) = New List(Of Consumo)
    ''' <summary>
    ''' Indica se a ordem trabalha fim-de-semana
    ''' </summary>
    Property TrabalhaFds As Boolean = False
    ''' <summary>
    ''' Indica se a ordem trabalha durante férias
    ''' </summary>
    Property TrabalhaFerias As Boolean = False
    ''' <summary>
    ''' Indica se a ordem trabalha durante pontes de feriados
    ''' </summary>
    Property TrabalhaPontes As Boolean = False
    ''' <summary>
    ''' Indica se a ordem trabalha em feriados
    ''' </summary>
    Property TrabalhaFeriados As Boolean = False

#Region "Declaration"
    ''' <summary>
    ''' One stoppage row from either Mov_OrdensFabrico_Interrupcoes or
    ''' Mov_OrdensMontagem_Interrupcoes. HashOrdem links it to its order's Hash, and the Interrupcao
    ''' code can be turned into text with GetDescricao.
    ''' </summary>
    Public Class Interrupcao
        Property Id As Integer = 0
        Property HashOrdem As String = String.Empty
        ''' <summary>
        ''' Numeric stoppage type, matched against Mov_TiposInterrupcao.Codigo by GetDescricao.
        ''' </summary>
        Property Interrupcao As Integer = 0
        Property DataInicio As Date
        Property DataFim As Date
        Property Obs As String = String.Empty
        ''' <summary>
        ''' Only GetLista fills this, from strHash; getDados does not select that column.
        ''' </summary>
        Property HashInterrupcao As String = String.Empty
        ''' <summary>
        ''' Read from intDuracaoTicks through TimeSpan.FromTicks, in the same way as the order's own
        ''' Duracao.
        ''' </summary>
        Property Duracao As TimeSpan = TimeSpan.Zero
        Property DataRegisto As DateTime
        Property UserRegisto As String = String.Empty
        Property DataAlteracao As DateTime
        Property UserAlteracao As String = String.Empty

        ''' <summary>
        ''' Looks the row up by this instance's Id and returns a new object; Me is left unchanged.
        ''' Both interruption tables are searched by intId. If each table has a row with that id,
        ''' the row the server returns first is the one read.
        ''' </summary>
        Public Function getDados() As Class_RstOrdem.Interrupcao
            Dim ret As New Class_RstOrdem.Interrupcao
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand
            Dim rst As SqlDataReader

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "SELECT intId, strHashOM AS [strHashOrdem], intInterrupcao, dtmDataInicio, dtmDataFim, strObs, intDuracaoTicks, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao " &
                    "FROM Mov_OrdensMontagem_Interrupcoes WHERE intId = @ID " &
                    "UNION SELECT intId, strHashOF AS [strHashOrdem], intInterrupcao, dtmDataInicio, dtmDataFim, strObs, intDuracaoTicks, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao " &
                    "FROM Mov_OrdensFabrico_Interrupcoes WHERE intId = @ID"
                cmd.Parameters.Add("@ID", SqlDbType.Int).Value = _Id
                rst = cmd.ExecuteReader
                ' The Read result is not checked. With no matching row the next column access
                ' throws, the outer Catch takes it, and the caller receives an object holding only
                ' default values.
                rst.Read()
                ret.Id = rst("intId")
                ret.HashOrdem = rst("strHashOrdem")
                ret.Interrupcao = rst("intInterrupcao")
                ret.DataInicio = rst("dtmDataInicio")
                ret.DataFim = rst("dtmDataFim")
                ret.Obs = rst("strObs")
                ret.Duracao = TimeSpan.FromTicks(rst("intDuracaoTicks"))
                ' The audit fields sit in their own Try blocks. A failure here leaves them at
                ' their defaults while the fields read above are kept.
                Try
                    ret.DataRegisto = rst("dtmDataRegisto")
                    ret.UserRegisto = rst("strUserRegisto")
                Catch ex As Exception
                End Try
                Try
                    ret.DataAlteracao = rst("dtmDataAlteracao")
                    ret.UserAlteracao = rst("strUserAlteracao")
                Catch ex As Exception
                End Try

                rst.Close()
            Catch ex As Exception
            Finally
                conn.Close()
                rst = Nothing
                cmd = Nothing
                conn = Nothing
            End Try

            Return ret
        End Function
        ''' <summary>
        ''' Returns every interruption of an order across both tables, or an empty list if the
        ''' connection or query fails. Each row is read inside its own Try, so a row that fails to
        ''' convert is dropped and the remaining rows are still added.
        ''' </summary>
        Public Shared Function GetLista(hash_ordem As String) As List(Of Class_RstOrdem.Interrupcao)
            Dim lista As New List(Of Class_RstOrdem.Interrupcao)
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand
            Dim rst As SqlDataReader

            Try
                conn.Open()
                cmd.Connection = conn
                ' UNION removes rows that are identical in every column. Selecting strHash keeps
                ' two interruptions with the same times and code apart.
                cmd.CommandText = "SELECT intId, strHashOF AS [strHashOrdem], intInterrupcao, dtmDataInicio, dtmDataFim, strObs, intDuracaoTicks, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, strHash " &
                    "FROM Mov_OrdensFabrico_Interrupcoes WHERE strHashOF = @Hash " &
                    "UNION SELECT intId, strHashOM AS [strHashOrdem], intInterrupcao, dtmDataInicio, dtmDataFim, strObs, intDuracaoTicks, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, strHash " &
                    "FROM Mov_OrdensMontagem_Interrupcoes WHERE strHashOM = @Hash"
                cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = hash_ordem
                rst = cmd.ExecuteReader

                While rst.Read
                    Dim item As New Class_RstOrdem.Interrupcao
                    Try
                        item.Id = rst("intId")
                        item.HashInterrupcao = rst("strHash")
                        item.HashOrdem = rst("strHashOrdem")
                        item.Interrupcao = rst("intInterrupcao")
                        item.DataInicio = rst("dtmDataInicio")
                        item.DataFim = rst("dtmDataFim")
                        ' A null observation becomes an empty string instead of failing the row.
                        item.Obs = If(IsDBNull(rst("strObs")), "", rst("strObs"))
                        item.Duracao = TimeSpan.FromTicks(rst("intDuracaoTicks"))
                        Try
                            item.DataRegisto = rst("dtmDataRegisto")
                            item.UserRegisto = rst("strUserRegisto")
                        Catch ex As Exception
                        End Try
                        Try
                            item.DataAlteracao = rst("dtmDataAlteracao")
                            item.UserAlteracao = rst("strUserAlteracao")
                        Catch ex As Exception
                        End Try
                        lista.Add(item)
                    Catch ex As Exception
                    Finally
                        item = Nothing
                    End Try
                End While

                rst.Close()
            Catch ex As Exception
            Finally
                conn.Close()
                rst = Nothing
                cmd = Nothing
                conn = Nothing
            End Try

            Return lista
        End Function
        ''' <summary>
        ''' Returns the text for a stoppage code. When no row matches, ExecuteScalar yields Nothing
        ''' and that is returned. When the query fails, ret keeps its String.Empty start value.
        ''' </summary>
        Public Shared Function GetDescricao(codigo_interrupcao As Integer) As String
            Dim ret As String = String.Empty
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "SELECT Descricao FROM Mov_TiposInterrupcao WHERE Codigo = @Codigo"
                cmd.Parameters.Add("@Codigo", SqlDbType.Int).Value = codigo_interrupcao
                ret = cmd.ExecuteScalar()
            Catch ex As Exception
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

            Return ret
        End Function
    End Class
    ''' <summary>
    ''' Plain data holder for a machine entry with times, description and annulment fields. No
    ''' method in this class fills it.
    ''' </summary>
    Public Class Outro
        Property Id As Integer = 0
        Property Hash As String = String.Empty
        Property Maquina As String = String.Empty
        Property DataInicio As Date
        Property DataFim As Date
        Property Duracao As TimeSpan = TimeSpan.Zero
        Property Descricao As String = String.Empty
        Property Comentario As String = String.Empty
        Property DataRegisto As DateTime
        Property UserRegisto As String = String.Empty
        Property DataAlteracao As DateTime
        Property UserAlteracao As String = String.Empty
        Property Anulado As Boolean = False
        Property DataAnulado As DateTime
        Property UserAnulado As String = String.Empty
        Property TimeStamp() As Byte() = Nothing
    End Class
    ''' <summary>
    ''' One component consumption line for an order. Percentagem, Qtd and QtdTotal hold decimal
    ''' quantities.
    ''' </summary>
    Public Class Consumo
        Property Artigo As String = String.Empty
        Property Comp As String = String.Empty
        Property TipoComp As String = String.Empty
        Property Descricao As String = String.Empty
        Property Percentagem As Decimal = 0
        Property Qtd As Decimal = 0
        Property QtdTotal As Decimal = 0

        ''' <summary>
        ''' Loads the consumption grid for an order number. The number is split on "-": the part
        ''' before the dash is the document type, the first 4 characters after it are the year, and
        ''' the last 5 are the number. For example, "ABC-123400017" gives tipoDoc "ABC", ano "1234"
        ''' and numero_int 17.
        ''' </summary>
        Public Shared Function getViewConsumos(numero As String) As DataTable
            Dim ret As New DataTable
            Dim scr_char As String = ScrCharEmp

            ' These splits run outside the Try. A value with no "-" throws
            ' IndexOutOfRangeException, and a tail with non-digits fails the Integer conversion;
            ' either error reaches the caller.
            Dim tipoDoc As String = Split(numero, "-")(0)
            Dim ano As String = Left(Split(numero, "-")(1), 4)
            Dim numero_int As Integer = Right(Split(numero, "-")(1), 5)

            ' The fabrico view supplies Qtd and the montagem view supplies QtdTotal. Both are
            ' aliased to col_consumos_qtd, so the UNION yields one column set. Each quantity is
            ' cast to DECIMAL(10,2) and nulls become 0.
            Dim query_string As String =
            "SELECT CodComponente AS [col_consumos_artigo], " &
            "   COALESCE(DescComponente, '') AS [col_consumos_descricao], " &
            "   CAST(COALESCE(Qtd, 0) AS DECIMAL(10, 2)) AS [col_consumos_qtd], " &
            "   CAST(COALESCE(QtdParaProducao, 0) AS DECIMAL(10, 2)) AS [col_consumos_qtd_stock] " &
            "   FROM USR_RST3_VIEW_Producao_ConsumosOF " &
            "   WHERE strCodEmp = @CodEmp AND strTipoDoc = @TipoDoc AND strAno = @Ano AND intNumero = @Numero" &
            vbCrLf & "UNION " & vbCrLf &
            "   SELECT CodComponente AS [col_consumos_artigo], " &
            "   COALESCE(DescComponente, '') AS [col_consumos_descricao], " &
            "   CAST(COALESCE(QtdTotal, 0) AS DECIMAL(10,2)) AS [col_consumos_qtd], " &
            "   CAST(COALESCE(QtdParaProducao, 0) AS DECIMAL(10, 2)) AS [col_consumos_qtd_stock] " &
            "   FROM USR_RST3_VIEW_Producao_ConsumosOM " &
            "   WHERE strCodEmp = @CodEmp AND strTipoDoc = @TipoDoc AND strAno = @Ano AND intNumero = @Numero"

            Try
                Dim objDA As New SqlDataAdapter(query_string, conecçao)
                ' The company code comes from ScrCharEmp, not from numero, because numero carries
                ' only type, year and number.
                objDA.SelectCommand.Parameters.Add("@CodEmp", SqlDbType.NVarChar).Value = scr_char
                objDA.SelectCommand.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = tipoDoc
                objDA.SelectCommand.Parameters.Add("@Ano", SqlDbType.NVarChar).Value = ano
                objDA.SelectCommand.Parameters.Add("@Numero", SqlDbType.Int).Value = numero_int
                ' Fixing the table locale to the invariant culture keeps the table's string
                ' comparisons and sorting independent of the user's regional settings.
                ret.Locale = CultureInfo.InvariantCulture
                objDA.Fill(ret)
            Catch ex As SqlException
                MsgBox(ex.Message)
            Finally
            End Try
            Return ret
        End Function

    End Class
    ''' <summary>
    ''' One Mov_Ordens_Producao row per order hash. It records when setup and production started and
    ''' ended, and who registered or last changed it. After a failed grava, the reason is in
    ''' message.
    ''' </summary>
    Public Class Producao
        Property Id As Integer = 0
        Property HashOrdem As String = String.Empty
        Property CodEmp As String = String.Empty
        Property TipoDoc As String = String.Empty
        Property Ano As String = String.Empty
        Property Numero As Integer = 0
        Property InicioSetup As Date? = Nothing
        Property FimSetup As Date? = Nothing
        Property InicioProducao As Date? = Nothing
        Property FimProducao As Date? = Nothing
        Property DataRegisto As DateTime
        Property UserRegisto As String = String.Empty
        Property SubUtilizadorRegisto As String = String.Empty
        Property DataAlteracao As DateTime
        Property UserAlteracao As String = String.Empty
        Property SubUtilizadorAlteracao As String = String.Empty
        ''' <summary>
        ''' Text describing the last grava failure. grava clears it first, and isNew, insert or
        ''' update set it.
        ''' </summary>
        Property message As String = String.Empty
        ''' <summary>
        ''' Row count from the last insert or update. grava resets it and reads it after a
        ''' successful save.
        ''' </summary>
        Private Property afected_rows As Integer = 0

        ''' <summary>
        ''' Fixed user-facing texts that validate_save, insert and update copy into message.
        ''' </summary>
        Public Structure Mensagens
            Public Shared msg_invalid_hash As String = "Hash não válida"
            Public Shared msg_invalid_subuser As String = "Sub-utilizador não especificado"
            Public Shared msg_save_success As String = "Produção gravada com sucesso."
            Public Shared msg_save_error As String = "Erro ao gravar produção."
            Public Shared msg_save_duplicated As String = "Já existe uma produção com a mesma hash."
        End Structure

        ''' <summary>
        ''' Sets the hash and loads through getData. When no row exists yet, the result holds the
        ''' hash and nothing else but defaults, which grava then treats as a new record.
        ''' </summary>
        Public Shared Function GetDados(hash As String) As Producao
            Dim ret As New Producao
            ret.HashOrdem = hash
            ret.getData()
            Return ret
        End Function
        ''' <summary>
        ''' Returns True when a row for the hash exists, and False on a missing row or on any query
        ''' error.
        ''' </summary>
        Public Shared Function Existe(hash As String) As Boolean
            Dim ret As Boolean = False
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Ordens_Producao WHERE strHashOrdem = @Hash) THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"
                cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = hash
                ret = cmd.ExecuteScalar()
            Catch ex As Exception
                ret = False
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

            Return ret
        End Function
        ''' <summary>
        ''' The hash is always required. A new record also needs SubUtilizadorRegisto, and an
        ''' existing one needs SubUtilizadorAlteracao. For example, an update with only
        ''' SubUtilizadorRegisto filled fails with msg_invalid_subuser.
        ''' </summary>
        Private Function validate_save(novo As Boolean) As Boolean
            If String.IsNullOrWhiteSpace(_HashOrdem) Then
                message = Mensagens.msg_invalid_hash
                Return False
            End If
            If novo Then
                If String.IsNullOrWhiteSpace(_SubUtilizadorRegisto) Then
                    message = Mensagens.msg_invalid_subuser
                    Return False
                End If
            Else
                If String.IsNullOrWhiteSpace(_SubUtilizadorAlteracao) Then
                    message = Mensagens.msg_invalid_subuser
                    Return False
                End If
            End If

            Return True
        End Function
        ''' <summary>
        ''' Runs in this order: reset state, check existence, validate, then insert or update.
        ''' getData then reloads the row so Id and the server-set GETDATE stamps appear on the
        ''' object. The reload also runs after a failed save, so fields are replaced by whatever is
        ''' stored.
        ''' </summary>
        Public Function grava() As Boolean
            Dim ret As Boolean = False
            afected_rows = 0
            message = String.Empty
            ' isNew decides between the two paths, and validate_save uses the same flag to pick
            ' which sub-user field is required.
            Dim novo As Boolean? = isNew()
            If Not validate_save(novo.Value) Then
                Return False
            End If
            If novo Then    'INSERT
                ret = insert()
            ElseIf Not novo Then    'UPDATE
                ret = update()
            End If
            If ret Then
                If afected_rows > 0 Then    'SAVE ANY REQUIRED TABLES (LINES FOR EXAMPLE)
                End If
            End If
            getData()
            Return ret
        End Function
        ''' <summary>
        ''' The query returns the inverse of Existe: bit 1 when no row exists yet. If the query
        ''' fails, ret becomes Nothing and ret.Value throws InvalidOperationException to grava, with
        ''' message already holding the error text.
        ''' </summary>
        Private Function isNew() As Boolean
            Dim ret As Boolean? = True
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Ordens_Producao WHERE strHashOrdem = @Hash) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = _HashOrdem
                ret = cmd.ExecuteScalar()
            Catch ex As Exception
                ret = Nothing
                message = ex.Message
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

            Return ret.Value
        End Function
        ''' <summary>
        ''' Reads the parent order header through GetDados to copy CodEmp, TipoDoc, Ano and
        ''' Numero_Int into the new row. If no header matches the hash, those columns receive the
        ''' header's defaults: empty strings and 0.
        ''' </summary>
        Private Function insert() As Boolean
            afected_rows = 0
            message = String.Empty
            Dim ordem As New Class_RstOrdem
            ordem.Hash = _HashOrdem
            ordem = ordem.GetDados

            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "INSERT INTO Mov_Ordens_Producao (strHashOrdem, strCodEmp, strTipoDoc, strAno, intNumero, dtmInicioSetup, dtmFimSetup, dtmInicioProducao, dtmFimProducao, dtmDataRegisto, strUserRegisto, strSubUserRegisto) " &
                    "VALUES(@Hash, @CodEmp, @TipoDoc, @Ano, @Numero, @InicioSetup, @FimSetup, @InicioProd, @FimProd, GETDATE(), @User, @SubUser)"
                cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = _HashOrdem
                cmd.Parameters.Add("@CodEmp", SqlDbType.NVarChar).Value = ordem.CodEmp
                cmd.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = ordem.TipoDoc
                cmd.Parameters.Add("@Ano", SqlDbType.NVarChar).Value = ordem.Ano
                cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = ordem.Numero_Int
                ' A nullable time that is Nothing is sent as DBNull, so an unset phase is stored
                ' as SQL NULL. inSetup and inProducao rely on those NULLs.
                cmd.Parameters.Add("@InicioSetup", SqlDbType.DateTime).Value = If(_InicioSetup, DBNull.Value)
                cmd.Parameters.Add("@FimSetup", SqlDbType.DateTime).Value = If(_FimSetup, DBNull.Value)
                cmd.Parameters.Add("@InicioProd", SqlDbType.DateTime).Value = If(_InicioProducao, DBNull.Value)
                cmd.Parameters.Add("@FimProd", SqlDbType.DateTime).Value = If(_FimProducao, DBNull.Value)
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador
                ' GlobalUtilizador is stored as the registering user, and the sub-user goes into a
                ' separate column.
                cmd.Parameters.Add("@SubUser", SqlDbType.NVarChar).Value = _SubUtilizadorRegisto

                afected_rows = cmd.ExecuteNonQuery

                Return True
            Catch ex As Exception
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
                If TypeOf ex Is SqlException Then
                    ' SQL Server error 2627 is a primary key or unique constraint violation. For
                    ' that error only, the generic save text is replaced by the duplicate-hash
                    ' text.
                    If CType(ex, SqlException).Number = 2627 Then
                        message = Mensagens.msg_save_duplicated & "ERROR: " & ex.Message
                    End If
                End If
                Return False
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Writes all four times as they stand on the object, so a phase that is Nothing here
        ''' overwrites the stored value with NULL. Load current values with GetDados before changing
        ''' one of them. It returns True even when no row matched the hash.
        ''' </summary>
        Private Function update() As Boolean
            Dim ret As Boolean = False

            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "UPDATE Mov_Ordens_Producao SET dtmInicioSetup = @InicioSetup, dtmFimSetup = @FimSetup, dtmInicioProducao = @InicioProducao, dtmFimProducao = @FimProducao, " &
                    "dtmDataAlteracao = GETDATE(), strUserAlteracao = @User, strSubUserAlteracao = @SubUser " &
                    "WHERE strHashOrdem = @Hash"
                cmd.Parameters.Add("@InicioSetup", SqlDbType.DateTime).Value = If(_InicioSetup, DBNull.Value)
                cmd.Parameters.Add("@FimSetup", SqlDbType.DateTime).Value = If(_FimSetup, DBNull.Value)
                cmd.Parameters.Add("@InicioProducao", SqlDbType.DateTime).Value = If(_InicioProducao, DBNull.Value)
                cmd.Parameters.Add("@FimProducao", SqlDbType.DateTime).Value = If(_FimProducao, DBNull.Value)
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador
                cmd.Parameters.Add("@SubUser", SqlDbType.NVarChar).Value = _SubUtilizadorAlteracao
                cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = _HashOrdem

                afected_rows = cmd.ExecuteNonQuery
                ret = True
            Catch ex As Exception
                message = Mensagens.msg_save_error & vbCrLf & "ERROR: " & ex.Message
                If TypeOf ex Is SqlException Then
                    If CType(ex, SqlException).Number = 2627 Then
                        message = Mensagens.msg_save_duplicated & "ERROR: " & ex.Message
                    End If
                End If
                ret = False
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

            Return ret
        End Function
        ''' <summary>
        ''' Fills this instance from the row matching _HashOrdem. Each group of columns is read in
        ''' its own Try, so a read that fails leaves that group's earlier values in place.
        ''' </summary>
        Private Sub getData()
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand
            Dim rst As SqlDataReader

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "SELECT intId, strHashOrdem, strCodEmp, strTipoDoc, strAno, intNumero, dtmInicioSetup, dtmFimSetup, dtmInicioProducao, dtmFimProducao, dtmDataRegisto, strUserRegisto, strSubUserRegisto, dtmDataAlteracao, strUserAlteracao, strSubUserAlteracao " &
                    "FROM Mov_Ordens_Producao " &
                    "WHERE strHashOrdem = @HashOrdem"
                cmd.Parameters.Add("@HashOrdem", SqlDbType.NVarChar).Value = _HashOrdem
                rst = cmd.ExecuteReader
                ' With no matching row every guarded read throws and is ignored, so the object
                ' keeps the values it already had.
                rst.Read()

                Try
                    _Id = rst("intId")
                    _HashOrdem = rst("strHashOrdem")
                    _CodEmp = rst("strCodEmp")
                    _TipoDoc = rst("strTipoDoc")
                    _Ano = rst("strAno")
                    _Numero = rst("intNumero")
                Catch ex As Exception
                End Try
                Try
                    _InicioSetup = rst("dtmInicioSetup")
                Catch ex As Exception
                End Try
                Try
                    _FimSetup = rst("dtmFimSetup")
                Catch ex As Exception
                End Try
                Try
                    _InicioProducao = rst("dtmInicioProducao")
                Catch ex As Exception
                End Try
                Try
                    _FimProducao = rst("dtmFimProducao")
                Catch ex As Exception
                End Try
                Try
                    _DataRegisto = rst("dtmDataRegisto")
                    _UserRegisto = rst("strUserRegisto")
                    _SubUtilizadorRegisto = rst("strSubUserRegisto")
                Catch ex As Exception
                End Try
                Try
                    _DataAlteracao = rst("dtmDataAlteracao")
                    _UserAlteracao = rst("strUserAlteracao")
                    _SubUtilizadorAlteracao = rst("strSubUserAlteracao")
                Catch ex As Exception
                End Try

                rst.Close()

            Catch ex As Exception
            Finally
                conn.Close()
                rst = Nothing
                cmd = Nothing
                conn = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' True only when production has started, the start is earlier than the server's current
        ''' time, and no end is recorded. For example, a start at 08:00 with no end, checked at
        ''' 10:00, returns True; once dtmFimProducao is set it returns False. On error it returns
        ''' False.
        ''' </summary>
        Public Shared Function inProducao(hash As String) As Boolean
            Dim ret As Boolean = False
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Ordens_Producao WHERE strHashOrdem = @Hash AND dtmInicioProducao IS NOT NULL AND dtmInicioProducao < GETDATE() AND dtmFimProducao IS NULL) THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"
                cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = hash
                ret = cmd.ExecuteScalar()
            Catch ex As Exception
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

            Return ret
        End Function
        ''' <summary>
        ''' The same test as inProducao, applied to the setup columns.
        ''' </summary>
        Public Shared Function inSetup(hash As String) As Boolean
            Dim ret As Boolean = False
            Dim conn As New SqlConnection(conecçao)
            Dim cmd As New SqlCommand

            Try
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Ordens_Producao WHERE strHashOrdem = @Hash AND dtmInicioSetup IS NOT NULL AND dtmInicioSetup < GETDATE() AND dtmFimSetup IS NULL) THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"
                cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = hash
                ret = cmd.ExecuteScalar()
            Catch ex As Exception
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

            Return ret
        End Function
    End Class
#End Region

    Public Shared Function getLista(comMaquina As Boolean, semMaquina As Boolean, Optional tipoDoc As String = "") As List(Of Class_RstOrdem)
        Dim lista As New List(Of Class_RstOrdem)
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand
        Dim sql_rst As SqlDataReader

        Dim whereQuery As String = String.Empty
        If comMaquina = True AndAlso semMaquina = True Then
            whereQuery = If(Not String.IsNullOrWhiteSpace(tipoDoc), "strTipoDoc = @TipoDoc", "")
        ElseIf comMaquina Then
            whereQuery = "(strMaquina IS NOT NULL AND strMaquina <> '')" & If(Not String.IsNullOrWhiteSpace(tipoDoc), " AND strTipoDoc = @TipoDoc", "")
        ElseIf semMaquina Then
            whereQuery = "(strMaquina IS NULL OR strMaquina = '')" & If(Not String.IsNullOrWhiteSpace(tipoDoc), " AND strTipoDoc = @TipoDoc", "")
        End If

        Try
            sql_conn.Open()
            sql_cmd.Connection = sql_conn
            ' The ORDER BY applies to the whole UNION, so orders from both families come back
            ' interleaved by start date. UNION also drops repeated hash and date pairs.
            sql_cmd.CommandText = "SELECT strHash, dtmDataInicio " &
                "   FROM Mov_OrdensFabrico_Cab " & If(Not String.IsNullOrWhiteSpace(whereQuery), "WHERE " & whereQuery, "") &
                vbCrLf & "UNION " & vbCrLf &
                "  (SELECT strHash, dtmDataInicio " &
                "   FROM Mov_OrdensMontagem_Cab " & If(Not String.IsNullOrWhiteSpace(whereQuery), "WHERE " & whereQuery, "") & ")" &
                " ORDER BY dtmDataInicio ASC"
            ' The parameter is added only when the WHERE clause references it.
            If Not String.IsNullOrWhiteSpace(tipoDoc) Then
                sql_cmd.Parameters.Add("@TipoDoc", SqlDbType.NVarChar).Value = tipoDoc
            End If
            sql_rst = sql_cmd.ExecuteReader

            ' Each hash then triggers GetDados, which opens its own connections for the header and
            ' the interruptions while this reader stays open. A hash whose load throws is skipped.
            While sql_rst.Read
                Dim ordem As New Class_RstOrdem
                Try
                    ordem.Hash = sql_rst("strHash")
                    ordem = ordem.GetDados
                    lista.Add(ordem)
                Catch ex As Exception
                End Try
            End While

            sql_rst.Close()
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_rst = Nothing
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return lista
    End Function
    ''' <summary>
    ''' Uses Me.Hash and returns a new populated object; Me is not filled. In the montagem branch
    ''' fltQtdProduzir is aliased to fltQtd so that both UNION branches share column names.
    ''' </summary>
    Public Function GetDados() As Class_RstOrdem
        Dim ret As New Class_RstOrdem
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand
        Dim sql_rst As SqlDataReader

        Try
            sql_conn.Open()
            sql_cmd.Connection = sql_conn
            sql_cmd.CommandText = "SELECT intId, strCodEmp, strTipoDoc, strAno, intNumero, strNumero, strNumExterno, strHash, dtmData, bitPulmao, strCodCliente, strCodArtigo, " &
                "   strObs, strNotas, updateStamp, fltQtdProduzir AS [fltQtd], strMaquina, dtmDataInicio, dtmDataFim, intDuracaoTicks, dtmDataLimite, fltOperadores, " &
                "   bitTrabalhaFds, bitTrabalhaFerias, bitTrabalhaPontes, bitTrabalhaFeriados, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, " &
                "   bitAnulado, dtmDataAnulacao, strUserAnulacao " &
                "   FROM Mov_OrdensMontagem_Cab " &
                "   WHERE strHash = @Hash UNION " &
                "   SELECT intId, strCodEmp, strTipoDoc, strAno, intNumero, strNumero, strNumExterno, strHash, dtmData, bitPulmao, strCodCliente, strCodArtigo, " &
                "   strObs, strNotas, updateStamp, fltQtd, strMaquina, dtmDataInicio, dtmDataFim, intDuracaoTicks, dtmDataLimite, fltOperadores, " &
                "   bitTrabalhaFds, bitTrabalhaFerias, bitTrabalhaPontes, bitTrabalhaFeriados, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, " &
                "   bitAnulado, dtmDataAnulacao, strUserAnulacao " &
                "   FROM Mov_OrdensFabrico_Cab " &
                "   WHERE strHash = @Hash"
            sql_cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = Hash
            sql_rst = sql_cmd.ExecuteReader
            ' The Read result is not checked. With no row, the read of intId throws and the caller
            ' gets an object of defaults with an empty Hash.
            sql_rst.Read()
            ' The columns read without their own Try must be non-null. The first one that fails
            ' ends the whole read, and every later field, including the Trabalha flags, keeps its
            ' default.
            ret.Id = sql_rst("intId")
            ret.CodEmp = sql_rst("strCodEmp")
            ret.TipoDoc = sql_rst("strTipoDoc")
            ' strAno is converted implicitly to the Integer Ano property, so a non-numeric year
            ' throws here.
            ret.Ano = sql_rst("strAno")
            ret.Numero_Int = sql_rst("intNumero")
            ret.Numero_Str = sql_rst("strNumero")
            ret.NumeroExterno = sql_rst("strNumExterno")
            ret.Hash = sql_rst("strHash")
            Try
                ret.Data = sql_rst("dtmData")
            Catch ex As Exception
            End Try
            ret.Pulmao = sql_rst("bitPulmao")
            ' Customer and machine are optional: null becomes an empty string. getLista's
            ' semMaquina filter treats both null and '' as "no machine".
            ret.Cliente = If(IsDBNull(sql_rst("strCodCliente")), "", sql_rst("strCodCliente"))
            ret.Artigo = sql_rst("strCodArtigo")
            ret.Obs = sql_rst("strObs")
            ret.Notas = sql_rst("strNotas")
            ret.TimeStamp = CType(sql_rst("updateStamp"), Byte())
            ret.Qtd = sql_rst("fltQtd")
            ret.Maquina = If(IsDBNull(sql_rst("strMaquina")), "", sql_rst("strMaquina"))
            Try
                ret.DataInicio = sql_rst("dtmDataInicio")
            Catch ex As Exception
            End Try
            Try
                ret.DataFim = sql_rst("dtmDataFim")
            Catch ex As Exception
            End Try
            Try
                ret.Duracao = TimeSpan.FromTicks(sql_rst("intDuracaoTicks"))
            Catch ex As Exception
            End Try
            Try
                ret.DataLimite = CType(sql_rst("dtmDataLimite"), Date?)
            Catch ex As Exception
            End Try
            ret.Operadores = sql_rst("fltOperadores")
            Try
                ret.DataRegisto = sql_rst("dtmDataRegisto")
                ret.UserRegisto = sql_rst("strUserRegisto")
            Catch ex As Exception
            End Try
            Try
                ret.DataAlteracao = sql_rst("dtmDataAlteracao")
                ret.UserAlteracao = sql_rst("strUserAlteracao")
            Catch ex As Exception
            End Try
            ret.Anulado = sql_rst("bitAnulado")
            Try
                ret.DataAnulado = sql_rst("dtmDataAnulacao")
                ret.UserAnulado = sql_rst("strUserAnulacao")
            Catch ex As Exception
            End Try

            ' GetLista runs on its own connection, so it can query while this reader is still open
            ' on sql_conn.
            ret.Interrupcoes = Interrupcao.GetLista(ret.Hash)
            ret.TrabalhaFds = sql_rst("bitTrabalhaFds")
            ret.TrabalhaFerias = sql_rst("bitTrabalhaFerias")
            ret.TrabalhaPontes = sql_rst("bitTrabalhaPontes")
            ret.TrabalhaFeriados = sql_rst("bitTrabalhaFeriados")

            sql_rst.Close()
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_rst = Nothing
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Returns Tipos.FABRICO when the hash is in Mov_OrdensFabrico_Cab, and Tipos.MONTAGEM
    ''' otherwise, including for a hash found in neither table. It returns 0 if the query fails.
    ''' When conn is passed, the command runs on it and in trans, but a private connection is still
    ''' opened and closed; the caller's connection is left open.
    ''' </summary>
    Public Function GetTipo(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Integer
        Dim ret As Integer = 0
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand

        ' Opening happens before the Try, so a connection failure reaches the caller instead of
        ' producing 0.
        sql_conn.Open()
        sql_cmd.Connection = If(conn, sql_conn)
        If trans IsNot Nothing Then
            sql_cmd.Transaction = trans
        End If

        Try
            sql_cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_OrdensFabrico_Cab WHERE strHash = @Hash) THEN CAST(@TipoFabrico AS INT) ELSE CAST(@TipoMontagem AS INT) END"
            sql_cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = Hash
            sql_cmd.Parameters.Add("@TipoFabrico", SqlDbType.NVarChar).Value = Tipos.FABRICO
            sql_cmd.Parameters.Add("@TipoMontagem", SqlDbType.NVarChar).Value = Tipos.MONTAGEM
            ret = sql_cmd.ExecuteScalar()
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Finds the machine by the order's number text. ExecuteScalar takes the first row; if no order
    ''' matches it returns Nothing. The conn and trans handling follows GetTipo.
    ''' </summary>
    Public Shared Function getMaquina(nr_ordem As String, Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As String
        Dim ret As String = String.Empty
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand

        sql_conn.Open()
        sql_cmd.Connection = If(conn, sql_conn)
        If trans IsNot Nothing Then
            sql_cmd.Transaction = trans
        End If

        Try
            sql_cmd.CommandText = "SELECT strMaquina " &
                "   FROM Mov_OrdensFabrico_Cab " &
                "   WHERE strNumero = @Numero " & vbCrLf & "UNION " & vbCrLf &
                "   SELECT strMaquina " &
                "   FROM Mov_OrdensMontagem_Cab " &
                "   WHERE strNumero = @Numero"
            sql_cmd.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = nr_ordem
            ret = sql_cmd.ExecuteScalar()
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Counts selected fabrico lines plus selected montagem tree nodes for this hash. For example,
    ''' 3 selected lines and no selected nodes gives 3. A blank Hash returns 0 without querying.
    ''' </summary>
    Public Function GetNrArtigos() As Integer
        Dim ret As Integer = 0

        If Not String.IsNullOrWhiteSpace(Hash) Then
            Dim sql_conn As New SqlConnection(conecçao)
            Dim sql_cmd As New SqlCommand

            Try
                sql_conn.Open()
                sql_cmd.Connection = sql_conn
                sql_cmd.CommandText = "SELECT " &
                    "(SELECT COUNT(*) FROM Mov_OrdensFabrico_Lin WHERE strHashCab = @Hash AND bitSelecionado = 1) + " &
                    "(SELECT COUNT(*) FROM Mov_OrdensMontagem_Arvore WHERE strHashCab = @Hash AND bitSelecionada = 1)"
                sql_cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = Hash
                ret = sql_cmd.ExecuteScalar()
            Catch ex As Exception
            Finally
                sql_conn.Close()
                sql_cmd = Nothing
                sql_conn = Nothing
            End Try
        End If

        Return ret
    End Function
    ''' <summary>
    ''' An order on the machine counts when data falls in [start, end). With an order from 08:00 to
    ''' 12:00, data at 08:00 gives True, while data at 12:00 gives False because the end is
    ''' excluded.
    ''' </summary>
    Public Shared Function IntersetaOrdem(maquina As String, data As Date) As Boolean
        Dim ret As Boolean = False
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand

        Try
            sql_conn.Open()
            sql_cmd.Connection = sql_conn
            sql_cmd.CommandText = "SELECT CASE WHEN EXISTS (" &
                "   SELECT TOP 1 intId " &
                "   FROM Mov_OrdensFabrico_Cab " &
                "   WHERE strMaquina = @Maquina AND dtmDataInicio <= @Data AND dtmDataFim > @Data" &
                vbCrLf & "UNION" & vbCrLf &
                "   SELECT TOP 1 intId " &
                "   FROM Mov_OrdensMontagem_Cab " &
                "   WHERE strMaquina = @Maquina AND dtmDataInicio <= @Data AND dtmDataFim > @Data" &
                ") THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"
            sql_cmd.Parameters.Add("@Maquina", SqlDbType.NVarChar).Value = maquina
            sql_cmd.Parameters.Add("@Data", SqlDbType.DateTime).Value = data
            ret = sql_cmd.ExecuteScalar()
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' The time part is dropped here. Every order on the machine starting at or after 00:00 of
    ''' that day counts, including one that starts earlier that day than data's own time.
    ''' </summary>
    Public Shared Function ExistemOrdensAPartirDe(maquina As String, data As Date) As Boolean
        Dim ret As Boolean = False
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand

        Try
            sql_conn.Open()
            sql_cmd.Connection = sql_conn
            ' EXISTS over the UNION is True as soon as either header table has a matching order.
            sql_cmd.CommandText = "SELECT CASE WHEN EXISTS (" &
                "   SELECT TOP 1 intId " &
                "   FROM Mov_OrdensFabrico_Cab " &
                "   WHERE strMaquina = @Maquina AND dtmDataInicio >= @Data" &
                vbCrLf & "UNION" & vbCrLf &
                "   SELECT TOP 1 intId " &
                "   FROM Mov_OrdensMontagem_Cab " &
                "   WHERE strMaquina = @Maquina AND dtmDataInicio >= @Data" &
                ") THEN CAST(1 AS BIT) ELSE CAST(0 AS BIT) END"
            sql_cmd.Parameters.Add("@Maquina", SqlDbType.NVarChar).Value = maquina
            sql_cmd.Parameters.Add("@Data", SqlDbType.Date).Value = data
            ret = sql_cmd.ExecuteScalar()
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' UNION ALL keeps a row from each table. ExecuteScalar returns strNumero from the first row,
    ''' or Nothing when no order has that hash.
    ''' </summary>
    Public Shared Function getNumero(hash As String) As String
        Dim ret As String = String.Empty
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand

        Try
            sql_conn.Open()
            sql_cmd.Connection = sql_conn
            sql_cmd.CommandText = "SELECT strNumero " &
                "   FROM Mov_OrdensFabrico_Cab " &
                "   WHERE strHash = @Hash UNION ALL " &
                "   SELECT strNumero FROM Mov_OrdensMontagem_Cab " &
                "   WHERE strHash = @Hash "
            sql_cmd.Parameters.Add("@Hash", SqlDbType.NVarChar).Value = hash
            ret = sql_cmd.ExecuteScalar
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Looks up the hash by company, type, year and number. This is the same key the order header
    ''' stores, and Producao.insert copies it from there.
    ''' </summary>
    Public Shared Function getHash(codEmp As String, tipoDoc As String, ano As String, numero_Int As Integer) As String
        Dim ret As String = String.Empty
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand

        Try
            sql_conn.Open()
            sql_cmd.Connection = sql_conn
            sql_cmd.CommandText = "SELECT strHash " &
                "   FROM Mov_OrdensFabrico_Cab " &
                "   WHERE strCodEmp = @CodEmp AND strTipoDoc = @TipoDoc AND strAno = @Ano AND intNumero = @Numero UNION ALL " &
                "   SELECT strHash FROM Mov_OrdensMontagem_Cab " &
                "   WHERE strCodEmp = @CodEmp AND strTipoDoc = @TipoDoc AND strAno = @Ano AND intNumero = @Numero "
            sql_cmd.Parameters.Add("@CodEmp", SqlDbType.VarChar).Value = codEmp
            sql_cmd.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = tipoDoc
            sql_cmd.Parameters.Add("@Ano", SqlDbType.VarChar).Value = ano
            sql_cmd.Parameters.Add("@Numero", SqlDbType.Int).Value = numero_Int
            ret = sql_cmd.ExecuteScalar
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Looks up the hash from the order's number text. As in getNumero, the first row wins, and no
    ''' match returns Nothing.
    ''' </summary>
    Public Shared Function getHash(numero As String) As String
        Dim ret As String = String.Empty
        Dim sql_conn As New SqlConnection(conecçao)
        Dim sql_cmd As New SqlCommand

        Try
            sql_conn.Open()
            sql_cmd.Connection = sql_conn
            sql_cmd.CommandText = "SELECT strHash " &
                "   FROM Mov_OrdensFabrico_Cab " &
                "   WHERE strNumero = @Numero UNION ALL " &
                "   SELECT strHash FROM Mov_OrdensMontagem_Cab " &
                "   WHERE strNumero = @Numero "
            sql_cmd.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = numero
            ret = sql_cmd.ExecuteScalar
        Catch ex As Exception
        Finally
            sql_conn.Close()
            sql_cmd = Nothing
            sql_conn = Nothing
        End Try

        Return ret
    End Function
    Public Shared Function getViewArtigos(numero As String) As DataTable
        Dim ret As New DataTable
        Dim scr_char As String = ScrCharEmp

        Dim tipoDoc As String = Split(numero, "-")(0)
        Dim ano As String = Left(Split(numero, "-")(1), 4)
        Dim numero_int As Integer = Right(Split(numero, "-")(1), 5)

        ' Matches on the full strNumero text in both production views. Each quantity is cast to
        ' DECIMAL(10,2) with nulls as 0, and the columns are aliased to col_* names so both
        ' branches line up.
        Dim query_string As String =
        "   SELECT strArtigo AS [col_codigo], " &
        "   COALESCE(strDescricaoArtigo, '') AS [col_descricao], " &
        "   CAST(COALESCE(QtdProduzida, 0) AS DECIMAL(10, 2)) AS [col_qtd_produzida], " &
        "   CAST(COALESCE(QtdPrevista, 0) AS DECIMAL(10, 2)) AS [col_qtd] " &
        "   FROM USR_RST3_VIEW_OrdensFabrico_Producao " &
        "   WHERE strNumero = @Numero" &
        vbCrLf & "UNION " & vbCrLf &
        "   SELECT strCodArtigo AS [col_codigo], " &
        "   COALESCE(strNomeArtigo, '') AS [col_descricao], " &
        "   CAST(COALESCE(QtdProduzida, 0) AS DECIMAL(10,2)) AS [col_qtd_produzida], " &
        "   CAST(COALESCE(QtdPrevista, 0) AS DECIMAL(10, 2)) AS [col_qtd] " &
        "   FROM USR_RST3_VIEW_OrdensMontagem_Producao " &
        "   WHERE strNumero = @Numero"

        Try
            Dim objDA As New SqlDataAdapter(query_string, conecçao)
            objDA.SelectCommand.Parameters.Add("@Numero", SqlDbType.NVarChar).Value = numero
            ret.Locale = CultureInfo.InvariantCulture
            objDA.Fill(ret)
        Catch ex As SqlException
            ' As in getViewConsumos, only SqlException is shown and swallowed, and the table is
            ' returned as far as it was filled.
            MsgBox(ex.Message)
        Finally
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Type codes that GetTipo returns: 1 for fabrico headers and 2 for montagem headers.
    ''' </summary>
    Structure Tipos
        Const FABRICO As Integer = 1
        Const MONTAGEM As Integer = 2
    End Structure

End Class

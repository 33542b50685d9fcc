' Maps rows of Tbl_Jogador, and their per-family size rows in Tbl_Jogador_Tamanho, onto objects
' that load themselves by key and save after an existence check that picks INSERT or UPDATE.
' Constructing with a code calls getdata, which fills the fields and rebuilds Tamanhos: it asks
' tamanho.getview for the family codes and loads a tamanho for each one. gravar validates, writes
' the main row, then saves each tamanho in order, stopping at the first failure, and finally
' reloads everything through getdata so the object mirrors the stored state. Every database method
' opens its own connection from Class_RstGlobais.conexao, and writes stamp the user from
' Class_RstGlobais.GlobalUtilizador. The shared list methods return DataTables and show SQL errors
' in a message box instead of throwing them.
Imports System.Data.SqlClient
Imports BETRACEDLL

Public Class Class_RstJogador

#Region "PROPERTIES"

    ''' <summary>
    ''' Filled only by getdata from intId; insert and update never write it, so a new record gets
    ''' its value from the reload at the end of gravar.
    ''' </summary>
    Public Property Id As Integer = 0
    Public Property Codigo As String = String.Empty
    ''' <summary>
    ''' Set by insert to a fresh GUID string before the INSERT runs; update leaves the stored value
    ''' unchanged.
    ''' </summary>
    Public Property Hash As String = String.Empty
    Public Property Nome As String = String.Empty
    ''' <summary>
    ''' Read by isNew as the value for its team filter; insert, update and getdata use Cod_Equipa
    ''' instead, so setting only this property changes nothing that is stored.
    ''' </summary>
    Public Property CodEquipa As String = String.Empty
    Public Property NomeCamisola As String = String.Empty
    Public Property NumeroCamisola As String = String.Empty
    ''' <summary>
    ''' Written to strNomeCamisola by insert and update and filled from it by getdata.
    ''' </summary>
    Public Property Nome_Camisola As String = String.Empty
    Public Property Guarda_Redes As Boolean = False
    ''' <summary>
    ''' Written to strCodEquipa by insert and update and filled from it by getdata; a blank value is
    ''' stored as an empty string.
    ''' </summary>
    Public Property Cod_Equipa As String = String.Empty
    ''' <summary>
    ''' A blank value is stored as NULL, and getdata turns a NULL back into an empty string.
    ''' </summary>
    Public Property Numero_Camisola As String = String.Empty
    ''' <summary>
    ''' Rebuilt by getdata from Tbl_Jogador_Tamanho; gravar saves each entry after stamping it with
    ''' this record's code.
    ''' </summary>
    Public Property Tamanhos As List(Of tamanho) = New List(Of tamanho)
    Public Property Inativo As Boolean = False
    Public Property DataRegisto As Date
    Public Property UserRegisto As String = String.Empty
    ''' <summary>
    ''' Stays Nothing until getdata reads a value from dtmDataAlteracao.
    ''' </summary>
    Public Property DataAlteracao As Date? = Nothing
    Public Property UserAlteracao As String = String.Empty
    ''' <summary>
    ''' Holds the text of the last failure from validation, saving or loading.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' Row count of the last INSERT or UPDATE; gravar resets it to 0 first, so it stays 0 when
    ''' validation rejects the record.
    ''' </summary>
    Public Property afected_rows As Integer = 0

#End Region 'PROPERTIES


#Region "CONSTRUCTOR"

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the stored row for the code at once; if none exists, the fields keep their defaults,
    ''' _Codigo keeps the given code and message explains the miss.
    ''' </summary>
    Public Sub New(codigo As String)

        _Codigo = codigo
        getdata()

    End Sub

#End Region 'CONSTRUCTOR


#Region "DATABASE"

    ''' <summary>
    ''' Returns True only when no write step failed: the main row first, then each size row,
    ''' followed by a reload that refreshes every field.
    ''' </summary>
    Public Function gravar() As Boolean

        gravar = False

        afected_rows = 0

        If Not validate_save() Then
            Return gravar
        End If

        ' isNew is called without a team code, so the existence check uses strCodigo alone.
        If isNew() Then
            gravar = Me.insert()
        Else
            gravar = Me.update()
        End If

        ' Sizes are saved only after the main row succeeds. Each one first receives this record's
        ' code so its key matches; the first failure stops the loop, and its message becomes this
        ' record's message.
        If gravar Then
            For Each tam As tamanho In Me.Tamanhos
                tam.CodJogador = _Codigo
                gravar = tam.gravar()
                If Not gravar Then
                    message = tam.message
                    Exit For
                End If
            Next
        End If

        ' Reloads from the database even after a failed save, so property edits that did not reach
        ' the table are replaced by stored values; a failed save keeps its own message. This does
        ' not run when validate_save rejects the record.
        Dim gravar_message As String = message
        getdata()
        If Not gravar Then message = gravar_message

        Return gravar

    End Function

    ''' <summary>
    ''' Only the code is required; empty name or team values pass and are stored as empty strings.
    ''' </summary>
    Private Function validate_save() As Boolean

        If String.IsNullOrWhiteSpace(Me._Codigo) Then
            message = Mensagens.msg_invalid_codigo
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True when no matching row exists. Any exception also returns True, so gravar tries
    ''' the insert, which reports an error if the row exists. codEquipa only decides whether the team filter is added, and the value
    ''' bound is the CodEquipa property.
    ''' </summary>
    Private Function isNew(Optional ByVal codEquipa As String = "") As Boolean

        ' This default is what the method returns if opening the connection or running the query
        ' throws.
        isNew = True

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try

            conn.Open()

            cmd.Connection = conn

            ' The CASE yields 0 when a row exists and 1 when it does not, so the scalar converts
            ' directly into the isNew answer.
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Jogador WHERE strCodigo = @Codigo " & If(Not String.IsNullOrWhiteSpace(codEquipa), "AND strCodEquipa = @CodEquipa", "") & ") THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            If Not String.IsNullOrWhiteSpace(codEquipa) Then
                cmd.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = _CodEquipa
            End If

            isNew = CBool(cmd.ExecuteScalar)

        Catch ex As Exception
            isNew = True
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Lets callers test a code without loading a record. With codEquipa blank, only the code is
    ''' checked. With it set, a code stored under another team still counts as new: if code "12"
    ''' exists with team "A", isNovo("12", "B") returns True. As with isNew, a database error also
    ''' reports True.
    ''' </summary>
    Public Shared Function isNovo(ByVal codigo As String, Optional ByVal codEquipa As String = "") As Boolean

        Dim jogador As New Class_RstJogador
        jogador.Codigo = codigo
        If Not String.IsNullOrWhiteSpace(codEquipa) Then
            jogador.CodEquipa = codEquipa
        End If

        Return jogador.isNew(codEquipa)

    End Function

    Private Function insert() As Boolean

        insert = True

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim guid As New Guid

        ' A new GUID string becomes strHash on every insert; it is assigned before the command
        ' runs, so it is set even when the INSERT fails.
        guid = System.Guid.NewGuid()
        Me._Hash = guid.ToString

        Try

            conn.Open()

            cmd.Connection = conn

            ' The registration date comes from the server's GETDATE(), not the client clock; the
            ' modification columns are left for update to fill.
            cmd.CommandText = "INSERT INTO Tbl_Jogador (strCodigo, strHash, strNome, strCodEquipa, strNomeCamisola, strNumeroCamisola, bitGuardaRedes, dtmDataRegisto, strUserRegisto, bitInativo) VALUES (@Codigo, @Hash, @Nome, @Equipa, @NomeCamisola, @NumeroCamisola, @GR, GETDATE(), @User, @Inativo)"

            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            cmd.Parameters.Add("@Hash", SqlDbType.VarChar).Value = _Hash
            ' Blank text is stored as an empty string rather than NULL.
            cmd.Parameters.Add("@Nome", SqlDbType.VarChar).Value = If(String.IsNullOrWhiteSpace(Me._Nome) Or IsDBNull(Me._Nome), "", Me._Nome)
            cmd.Parameters.Add("@Equipa", SqlDbType.VarChar).Value = If(String.IsNullOrWhiteSpace(Me._Cod_Equipa) Or IsDBNull(Me._Cod_Equipa), "", Me._Cod_Equipa)
            cmd.Parameters.Add("@NomeCamisola", SqlDbType.VarChar).Value = If(String.IsNullOrWhiteSpace(Me._Nome_Camisola) Or IsDBNull(Me._Nome_Camisola), "", Me._Nome_Camisola)
            ' Unlike the other text fields, a blank Numero_Camisola is stored as NULL.
            cmd.Parameters.Add("@NumeroCamisola", SqlDbType.VarChar).Value = If(String.IsNullOrWhiteSpace(Me._Numero_Camisola) Or IsDBNull(Me._Numero_Camisola), DBNull.Value, Me._Numero_Camisola)
            cmd.Parameters.Add("@GR", SqlDbType.Bit).Value = Me._Guarda_Redes
            cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = Me._Inativo
            cmd.Parameters.Add("@User", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador

            afected_rows = cmd.ExecuteNonQuery

            insert = True

        Catch ex As SqlException

            ' SQL Server error 2627 is a primary key or unique constraint violation and gets the
            ' duplicate-key message; other SQL errors also carry the stack trace.
            If ex.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
            Else
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
            End If
            insert = False

        Catch ex As Exception
            insert = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Matches by strCodigo only, so the code itself cannot be changed here, and strHash and the
    ''' registration columns stay as stored. A code with no row gives afected_rows 0 but still
    ''' returns True.
    ''' </summary>
    Private Function update() As Boolean

        update = True

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        Try

            conn.Open()

            cmd.Connection = conn

            cmd.CommandText = "UPDATE Tbl_Jogador SET strNome = @Nome, strCodEquipa = @CodEquipa, strNomeCamisola = @NomeCamisola, strNumeroCamisola = @NumeroCamisola, bitGuardaRedes = @GR, bitInativo = @Inativo, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strCodigo = @Codigo "

            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
            cmd.Parameters.Add("@Nome", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(Me._Nome), "", Me._Nome)
            cmd.Parameters.Add("@CodEquipa", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(Me._Cod_Equipa), "", Me._Cod_Equipa)
            cmd.Parameters.Add("@NomeCamisola", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(Me._Nome_Camisola), "", Me._Nome_Camisola)
            cmd.Parameters.Add("@NumeroCamisola", SqlDbType.NVarChar).Value = If(String.IsNullOrWhiteSpace(Me._Numero_Camisola) Or IsDBNull(Me._Numero_Camisola), DBNull.Value, Me._Numero_Camisola)
            cmd.Parameters.Add("@GR", SqlDbType.Bit).Value = Me._Guarda_Redes
            cmd.Parameters.Add("@Inativo", SqlDbType.Bit).Value = Me._Inativo
            cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

            afected_rows = cmd.ExecuteNonQuery

            update = True

        Catch ex As Exception
            update = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            conn.Close()
            cmd = Nothing
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads the row for _Codigo and overwrites the fields with it. When no row exists, reading the
    ''' first column throws; the catch then sets message with the requested code, and every field
    ''' keeps its earlier value.
    ''' </summary>
    Private Sub getdata()

        ' Kept because a successful read overwrites _Codigo with the stored value, while the error
        ' message must show the code that was requested.
        Dim old_codigo As String = _Codigo

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim read As SqlDataReader

        Try

            conn.Open()

            cmd.Connection = conn

            cmd.CommandText = "SELECT intId, strCodigo, strHash, strNome, strCodEquipa, strNomeCamisola, strNumeroCamisola, bitGuardaRedes, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, bitInativo FROM Tbl_Jogador WHERE strCodigo = @Codigo "

            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo

            read = cmd.ExecuteReader

            ' The result of Read is not checked; with no row, the next line throws and control
            ' jumps to the outer catch.
            read.Read()

            _Id = read("intId")
            _Codigo = read("strCodigo")
            _Hash = read("strHash")
            _Nome = If(IsDBNull(read("strNome")), String.Empty, read("strNome"))
            _Cod_Equipa = If(IsDBNull(read("strCodEquipa")), String.Empty, read("strCodEquipa"))
            _Nome_Camisola = If(IsDBNull(read("strNomeCamisola")), String.Empty, read("strNomeCamisola"))
            ' NULL becomes an empty string, the reverse of how insert and update store a blank
            ' number.
            _Numero_Camisola = If(IsDBNull(read("strNumeroCamisola")), "", read("strNumeroCamisola"))
            _Guarda_Redes = If(IsDBNull(read("bitGuardaRedes")), False, read("bitGuardaRedes"))
            _Inativo = If(IsDBNull(read("bitInativo")), False, read("bitInativo"))
            ' Sizes are cleared first, then rebuilt from the family codes that tamanho.getview
            ' returns in its first column. Each tamanho constructor loads its own row, and a row
            ' that fails is skipped without a message.
            Try
                _Tamanhos.Clear()
                Dim dt As DataTable = tamanho.getview(_Codigo)
                For Each row In dt.Rows
                    Try
                        Dim tamanho As New tamanho(_Codigo, row(0))
                        _Tamanhos.Add(tamanho)
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try

            ' Both registration fields share one Try, so if the date cannot be read the user name
            ' is skipped too, and both keep their previous values.
            Try
                _DataRegisto = read("dtmDataRegisto")
                _UserRegisto = read("strUserRegisto")
            Catch ex As Exception
            End Try

            ' Same pairing as the registration block: if the modification date cannot be read,
            ' strUserAlteracao is not read either.
            Try
                _DataAlteracao = read("dtmDataAlteracao")
                _UserAlteracao = read("strUserAlteracao")
            Catch ex As Exception
            End Try

            read.Close()

        Catch ex As Exception
            message = Mensagens.msg_invalid_codigo & vbNewLine & "Nenhuma jogador encontrado com o código: " & old_codigo
        Finally
            conn.Close()
            read = Nothing
            cmd = Nothing
            conn = Nothing
        End Try

    End Sub

#End Region 'DATABASE

    ''' <summary>
    ''' Returns every record, or only the records of one team when equipa is given, with display
    ''' column headers. The sort is on a text column, so numbers order as strings: "10" comes before
    ''' "2". An SqlException is shown in a message box and not rethrown; other exceptions reach the
    ''' caller.
    ''' </summary>
    Public Shared Function getView(Optional equipa As String = "") As DataTable

        getView = New DataTable

        Dim querySelect As String = "SELECT" _
            & " strCodigo AS [Código]," _
            & " strNome AS [Nome]," _
            & " strNomeCamisola AS [Camisola]," _
            & " strNumeroCamisola AS [Num.Camisola]," _
            & " bitGuardaRedes AS [Guarda-Redes]," _
            & " bitInativo AS [Inativo]" _
            & " FROM Tbl_Jogador " _
            & If(Not String.IsNullOrWhiteSpace(equipa), "WHERE strCodEquipa = @CodEquipa ", "") _
            & "ORDER BY strNumeroCamisola"

        Try

            Dim da As New SqlDataAdapter(querySelect, Class_RstGlobais.conexao)
            If Not String.IsNullOrWhiteSpace(equipa) Then
                da.SelectCommand.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = equipa
            End If
            ' The invariant culture keeps string comparisons in later sorts and filters on the
            ' table independent of the machine's regional settings.
            getView.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getView)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Filters the same way as getView but uses col_* aliases, includes the team code column and
    ''' sorts by strCodigo as text.
    ''' </summary>
    Public Shared Function getViewLista(Optional codEquipa As String = "") As DataTable

        getViewLista = New DataTable

        Dim querySelect As String = "SELECT" _
            & " strCodigo AS [col_codigo]," _
            & " strNome AS [col_nome]," _
            & " strCodEquipa AS [col_codigo_equipa]," _
            & " bitInativo AS [col_inativo]" _
            & " FROM Tbl_Jogador " _
            & If(String.IsNullOrWhiteSpace(codEquipa), "", "WHERE strCodEquipa = @CodEquipa ") _
            & "ORDER BY strCodigo"

        Try
            Dim da As New SqlDataAdapter(querySelect, Class_RstGlobais.conexao)
            If Not String.IsNullOrWhiteSpace(codEquipa) Then
                da.SelectCommand.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = codEquipa
            End If
            getViewLista.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(getViewLista)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Proposes the next code. ExecuteScalar returns the first row's value, which is the code of
    ''' the row with the highest intId cast to an integer; the method adds 1 to it. For a latest row
    ''' with strCodigo "0042" the result is 43. With an empty table the scalar is Nothing, which
    ''' becomes 0, so the result is 1. The result follows the most recently inserted row, not the
    ''' largest code.
    ''' </summary>
    Public Shared Function getCodigo() As Integer

        Dim conn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand

        ' The connection opens outside the Try, so a connection failure throws to the caller. A
        ' SqlException from the query shows a message box, leaves the result at 0 and makes the
        ' method return 1.
        conn.Open()
        cmd.Connection = conn

        cmd.CommandText = "SELECT CAST(strCodigo AS INT) AS strCodigo FROM Tbl_Jogador ORDER BY intId DESC"

        Try

            getCodigo = cmd.ExecuteScalar

        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try

        getCodigo = getCodigo + 1

    End Function

    ''' <summary>
    ''' Holds one size choice per record and family. The pair (CodJogador, CodFamilia) is the key in
    ''' Tbl_Jogador_Tamanho; Codigo holds strTamanho and Descricao holds its description.
    ''' </summary>
    Public Class tamanho

#Region "PROPERTIES"

        Public Property Codigo As String = String.Empty
        Public Property Descricao As String = String.Empty
        Public Property CodJogador As String = String.Empty
        Public Property CodFamilia As String = String.Empty
        Public Property DataRegisto As Date
        Public Property UserRegisto As String = String.Empty
        Public Property DataAlteracao As Date
        Public Property UserAlteracao As String = String.Empty
        Public Property message As String = String.Empty
        Public Property afected_rows As Integer = 0

#End Region 'PROPERTIES


#Region "CONSTRUCTOR"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the size row for the pair at once; if none exists, the fields other than the two
        ''' codes stay empty and no message is set.
        ''' </summary>
        Public Sub New(codigoJogador As String, codigoFamilia As String)
            _CodJogador = codigoJogador
            _CodFamilia = codigoFamilia
            getdata()
        End Sub

#End Region 'CONSTRUCTOR


#Region "DATABASE"

        ''' <summary>
        ''' Returns the result of insert or update, because the reload through getdata does not
        ''' touch the return variable or message. A failed save's message therefore survives without
        ''' the save-and-restore step the outer gravar needs.
        ''' </summary>
        Public Function gravar() As Boolean

            gravar = False

            afected_rows = 0

            If Not validate_save() Then
                Return gravar
            End If

            If isNew() Then
                gravar = Me.insert()
            Else
                gravar = Me.update()
            End If

            getdata()

        End Function

        ''' <summary>
        ''' Requires both key codes and checks the record code first, so a call with both codes
        ''' blank reports only the record-code message.
        ''' </summary>
        Private Function validate_save() As Boolean

            If String.IsNullOrWhiteSpace(_CodJogador) Then
                ' Inside tamanho, Mensagens resolves to the nested structure, so these texts are
                ' the size messages, not the outer class's.
                message = Mensagens.msg_invalid_cod_jogador
                Return False
            ElseIf String.IsNullOrWhiteSpace(_CodFamilia) Then
                message = Mensagens.msg_invalid_cod_familia
                Return False
            ElseIf String.IsNullOrWhiteSpace(_Codigo) Then
            End If

            Return True

        End Function

        ''' <summary>
        ''' Uses the same CASE pattern as the outer isNew, keyed on the record and family pair; a
        ''' database error also reports True, which sends gravar to insert.
        ''' </summary>
        Private Function isNew() As Boolean

            isNew = True

            Dim conn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand

            Try

                conn.Open()

                cmd.Connection = conn

                cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Jogador_Tamanho WHERE strCodJogador = @CodJogador AND strCodFamilia = @CodFamilia) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

                cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _CodJogador
                cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _CodFamilia

                isNew = CBool(cmd.ExecuteScalar)

            Catch ex As Exception
                isNew = True
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

        End Function

        Private Function insert() As Boolean

            insert = True

            Dim conn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand

            Try

                conn.Open()

                cmd.Connection = conn

                ' Only the registration columns are set; the modification columns are filled later
                ' by update.
                cmd.CommandText = "INSERT INTO Tbl_Jogador_Tamanho (strCodJogador, strCodFamilia, strTamanho, strTamanhoDescricao, dtmDataRegisto, strUserRegisto) VALUES (@CodJogador, @CodFamilia, @Tamanho, @TamanhoDesc, GETDATE(), @User)"

                cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
                cmd.Parameters.Add("@CodFamilia", SqlDbType.NVarChar).Value = _CodFamilia
                cmd.Parameters.Add("@Tamanho", SqlDbType.NVarChar).Value = _Codigo
                cmd.Parameters.Add("@TamanhoDesc", SqlDbType.NVarChar).Value = _Descricao
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

                afected_rows = cmd.ExecuteNonQuery

                insert = True

            Catch ex As SqlException

                ' 2627 is SQL Server's duplicate-key error and gets the size-specific duplicate
                ' message.
                If ex.Number = 2627 Then
                    message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & ex.Message
                Else
                    message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
                End If
                insert = False

            Catch ex As Exception
                insert = False
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

        End Function

        Private Function update() As Boolean

            update = True

            Dim conn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand

            Try

                conn.Open()

                cmd.Connection = conn

                ' The NOT(strTamanho = @Tamanho) condition skips the write when the size is
                ' unchanged. Saving size "M" over a stored "M" affects 0 rows and leaves
                ' dtmDataAlteracao as it was, but the method still returns True.
                cmd.CommandText = "UPDATE Tbl_Jogador_Tamanho SET strTamanho = @Tamanho, strTamanhoDescricao = @TamanhoDesc, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strCodJogador = @CodJogador AND strCodFamilia = @CodFamilia AND NOT(strTamanho = @Tamanho)"

                cmd.Parameters.Add("@CodJogador", SqlDbType.NVarChar).Value = _CodJogador
                cmd.Parameters.Add("@CodFamilia", SqlDbType.NVarChar).Value = _CodFamilia
                cmd.Parameters.Add("@Tamanho", SqlDbType.NVarChar).Value = _Codigo
                cmd.Parameters.Add("@TamanhoDesc", SqlDbType.NVarChar).Value = _Descricao
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = Class_RstGlobais.GlobalUtilizador

                afected_rows = cmd.ExecuteNonQuery

                update = True

            Catch ex As Exception
                update = False
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
            Finally
                conn.Close()
                cmd = Nothing
                conn = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Any failure, including a missing row, is swallowed without setting message; fields not
        ''' yet read keep their previous values.
        ''' </summary>
        Private Sub getdata()

            Dim conn As New SqlConnection(Class_RstGlobais.conexao)
            Dim cmd As New SqlCommand
            Dim read As SqlDataReader

            Try

                conn.Open()

                cmd.Connection = conn

                cmd.CommandText = "SELECT strCodJogador, strCodFamilia, strTamanho, strTamanhoDescricao, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao FROM Tbl_Jogador_Tamanho WHERE strCodJogador = @CodJogador AND strCodFamilia = @CodFamilia "

                cmd.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _CodJogador
                cmd.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _CodFamilia

                read = cmd.ExecuteReader

                read.Read()

                _CodJogador = read("strCodJogador")
                _CodFamilia = read("strCodFamilia")
                _Codigo = read("strTamanho")
                _Descricao = read("strTamanhoDescricao")
                ' The registration and modification pairs each sit in their own Try, so an
                ' unreadable date skips the user name beside it but not the other pair.
                Try
                    _DataRegisto = read("dtmDataRegisto")
                    _UserRegisto = read("strUserRegisto")
                Catch ex As Exception
                End Try

                Try
                    _DataAlteracao = read("dtmDataAlteracao")
                    _UserAlteracao = read("strUserAlteracao")
                Catch ex As Exception
                End Try
                read.Close()


            Catch ex As Exception

            Finally
                conn.Close()
                read = Nothing
                cmd = Nothing
                conn = Nothing
            End Try

        End Sub

#End Region 'DATABASE

#Region "STATIC METHODS"

        ''' <summary>
        ''' Lists the family code and size for one record, sorted by family. The outer getdata
        ''' relies on strCodFamilia being the first column. A null code is sent as an empty string,
        ''' which matches no record.
        ''' </summary>
        Public Shared Function getview(codJogador As String) As DataTable

            getview = New DataTable

            Dim querySelect As String = "SELECT strCodFamilia, strTamanho FROM Tbl_Jogador_Tamanho WHERE strCodJogador = @CodJogador ORDER BY strCodFamilia"

            Try

                Dim da As New SqlDataAdapter(querySelect, Class_RstGlobais.conexao)
                da.SelectCommand.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = If(codJogador, "")
                getview.Locale = System.Globalization.CultureInfo.InvariantCulture
                da.Fill(getview)

            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' DISTINCT removes duplicate rows that the view returns for the same family and size. Both
        ''' codes are required filters, and a null code is sent as an empty string.
        ''' </summary>
        Public Shared Function getViewTamanhos(codJogador As String, codEquipa As String) As DataTable

            getViewTamanhos = New DataTable

            Dim querySelect As String = "SELECT DISTINCT" _
                & " CodFamilia AS [col_cod_familia]," _
                & " DescFamilia AS [col_desc_familia]," _
                & " CodTamanho AS [col_cod_tamanho]," _
                & " DescTamanho AS [col_desc_tamanho]" _
                & " FROM View_Jogador_Tamanhos" _
                & " WHERE CodJogador = @CodJogador AND CodEquipa = @CodEquipa ORDER BY CodFamilia"

            Try
                Dim da As New SqlDataAdapter(querySelect, Class_RstGlobais.conexao)
                da.SelectCommand.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = If(codJogador, "")
                da.SelectCommand.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = If(codEquipa, "")
                getViewTamanhos.Locale = System.Globalization.CultureInfo.InvariantCulture
                da.Fill(getViewTamanhos)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Returns the rows of View_Equipa_Tamanhos for one equipment code, ordered by CodJogador,
        ''' with col_* aliases. A null equipment code is sent as an empty string.
        ''' </summary>
        Public Shared Function getViewTamanhosEquipa(codEquipa As String, codEquipamento As String) As DataTable

            getViewTamanhosEquipa = New DataTable

            Dim querySelect As String = "SELECT" _
                & " CodJogador AS [col_cod_jogador]," _
                & " NomeJogador AS [col_nome_jogador]," _
                & " NumCamisola as [col_num_camisola]," _
                & " NomeCamisola AS [col_nome_camisola]," _
                & " GR AS [col_gr]," _
                & " CodFamilia AS [col_cod_familia]," _
                & " DescFamilia AS [col_desc_familia]," _
                & " CodModelo AS [col_cod_modelo]," _
                & " DescModelo AS [col_desc_modelo]," _
                & " CodTamanho AS [col_cod_tamanho]," _
                & " DescTamanho AS [col_desc_tamanho]," _
                & " CodCor AS [col_cod_cor]," _
                & " DescCor AS [col_desc_cor]" _
                & " FROM View_Equipa_Tamanhos" _
                & " WHERE CodEquipamento = @CodEquipamento" _
                & " ORDER BY CodJogador"

            Try
                Dim da As New SqlDataAdapter(querySelect, Class_RstGlobais.conexao)
                da.SelectCommand.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = If(codEquipamento, "")
                getViewTamanhosEquipa.Locale = System.Globalization.CultureInfo.InvariantCulture
                da.Fill(getViewTamanhosEquipa)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End Function

#End Region 'STATIC METHODS

#Region "MENSAGENS"

        ''' <summary>
        ''' Nested here so that tamanho's code sees these texts under the name Mensagens, hiding the
        ''' outer structure with the same name.
        ''' </summary>
        Public Structure Mensagens
            Public Const msg_invalid_cod_jogador As String = "Código jogador não válido."
            Public Const msg_invalid_cod_familia As String = "Código familia não válido."
            Public Const msg_invalid_tamanho As String = "Tamanho não válido."
            Public Const msg_save_error As String = "Erro ao gravar tamanho de jogador."
            Public Const msg_save_duplicated As String = "Erro ao gravar tamanho de jogador. Chave duplicada."
            Public Const msg_delete_success As String = "Tamanho de jogador eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar tamanho de jogador."
        End Structure

#End Region 'MENSAGENS



    End Class

#Region "MENSAGENS"

    ''' <summary>
    ''' Texts used by the outer class for validation, loading and save failures; the tamanho methods
    ''' do not reach them, because their own Mensagens hides this one.
    ''' </summary>
    Public Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_nome As String = "Nome não válido."
        Public Const msg_invalid_nome_camisola As String = "Nome de camisola não válido."
        Public Const msg_save_error As String = "Erro ao gravar jogador."
        Public Const msg_save_duplicated As String = "Erro ao gravar jogador. Chave duplicada."
        Public Const msg_delete_success As String = "Jogador eliminado com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar jogador."
    End Structure

#End Region 'MENSAGENS


End Class

''' <summary>
''' Keeps one row of Tbl_Escalao in memory as three string properties and writes it to, or reads it
''' back from, SQL Server. A caller sets Codigo, Descricao and Idade and calls gravar. gravar
''' validates them and asks isNew whether the code already exists. It then runs insert or update
''' and, on success, reloads the row through getdata. Each database step opens and closes its own
''' connection from Class_RstGlobais.conexao and catches its own errors, reporting them as a False
''' result with the reason in message. The shared getView returns the whole table for display.
''' </summary>
Public Class Class_RstEscalao

    ''' <summary>
    ''' validate_save uses the first three texts. insert, update and getdata join the others with
    ''' the exception text before storing them in message.
    ''' </summary>
    Structure Mensagens
        Public Const msg_invalid_codigo As String = "Código não válido."
        Public Const msg_invalid_descricao As String = "Descrição não válida."
        Public Const msg_invalid_idade As String = "Intervalo de idade não válida."

        Public Const msg_save_error As String = "Erro ao gravar familia."
        Public Const msg_save_duplicated As String = "Erro ao gravar familia. Chave duplicada."
        Public Const msg_delete_success As String = "Familia eliminar com sucesso"
        Public Const msg_delete_error As String = "Erro ao eliminar familia."
    End Structure

    ''' <summary>
    ''' gravar never clears this, so a text from an earlier failure can remain after a later
    ''' success; check gravar's result first.
    ''' </summary>
    Public Property message As String
    ''' <summary>
    ''' gravar sets this to 0 at the start of every call, and insert or update then fills it from
    ''' ExecuteNonQuery.
    ''' </summary>
    Public Property afected_rows As Integer

    ''' <summary>
    ''' All three values are kept and stored as text, including Idade, which is written to strIdade
    ''' as given with no parsing.
    ''' </summary>
    Dim _Codigo, _Descricao, _Idade As String
    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(value As String)
#Disable Warning IDE0009 ' Member access should be qualifed.
            _Codigo = value
#Enable Warning IDE0009 ' Member access should be qualifed.
        End Set
    End Property
    Public Property Descricao() As String
        Get
            Return _Descricao
        End Get
        Set(value As String)
#Disable Warning IDE0009 ' Member access should be qualifed.
            _Descricao = value
#Enable Warning IDE0009 ' Member access should be qualifed.
        End Set
    End Property
    Public Property Idade() As String
        Get
            Return _Idade
        End Get
        Set(value As String)
#Disable Warning IDE0009 ' Member access should be qualifed.
            _Idade = value
#Enable Warning IDE0009 ' Member access should be qualifed.
        End Set
    End Property

    ''' <summary>
    ''' With every field empty, validate_save rejects an object nobody has filled in at its first
    ''' check, the one on Codigo.
    ''' </summary>
    Sub New()
        _Codigo = String.Empty
        _Descricao = String.Empty
        _Idade = String.Empty
        message = String.Empty
        afected_rows = 0
    End Sub

#Region "Gravar"
    ''' <summary>
    ''' Example: with Codigo "S12" already in the table, isNew returns False and update runs. If
    ''' update returns True, getdata reloads the row.
    ''' </summary>
    Public Function gravar() As Boolean
        gravar = False

        afected_rows = 0
        ' A failed validation returns False before any database work, with message already set by
        ' validate_save.
        If validate_save() = False Then
            Exit Function
        End If

        If isNew() = True Then
            gravar = insert()

        Else
            gravar = update()
        End If
        ' Runs only after a successful save, so the properties end up
        ' holding the values as stored in the table.
        If gravar = True Then getdata()

    End Function
    ''' <summary>
    ''' The checks run in order and stop at the first blank value, and whitespace-only counts as
    ''' blank. For example, Codigo "  " gives msg_invalid_codigo even if the other two are also
    ''' empty.
    ''' </summary>
    Private Function validate_save() As Boolean
        If (String.IsNullOrWhiteSpace(_Codigo)) Then
            message = Mensagens.msg_invalid_codigo
            Return False
        End If
        If (String.IsNullOrWhiteSpace(_Descricao)) Then
            message = Mensagens.msg_invalid_descricao
            Return False
        End If
        If (String.IsNullOrWhiteSpace(_Idade)) Then
            message = Mensagens.msg_invalid_idade
            Return False
        End If
        Return True
    End Function
    Private Function isNew() As Boolean
        isNew = True
        Dim ligaBase As System.Data.SqlClient.SqlConnection = Nothing : ligaBase = New System.Data.SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As System.Data.SqlClient.SqlCommand : cmd = New System.Data.SqlClient.SqlCommand
        Try
            ligaBase.Open() : cmd.Connection = ligaBase

            ' The query returns bit 0 when a row with the code exists and 1 otherwise, so the
            ' scalar maps straight onto isNew: an existing code yields False.
            cmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Escalao WHERE strCodigo = @Codigo) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
            cmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _Codigo
            isNew = cmd.ExecuteScalar

        Catch ex As Exception
            ' Any failure of the existence check counts as new, so gravar takes the insert
            ' path, which reports an error if the row already exists.
            isNew = True
        Finally
            ligaBase.Close() : cmd = Nothing : ligaBase = Nothing
        End Try
    End Function
    Private Function insert() As Boolean

        insert = True
        Dim ligaBase As System.Data.SqlClient.SqlConnection = Nothing : ligaBase = New System.Data.SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As System.Data.SqlClient.SqlCommand : cmd = New System.Data.SqlClient.SqlCommand
        Try
            ligaBase.Open() : cmd.Connection = ligaBase

            cmd.CommandText = "INSERT INTO Tbl_Escalao (strCodigo, strEscalao, strIdade) VALUES (@Codigo, @Descricao, @Idade)"
            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
            cmd.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = _Descricao
            cmd.Parameters.Add("@Idade", SqlDbType.NVarChar).Value = _Idade

            afected_rows = cmd.ExecuteNonQuery()
            insert = True
        Catch vEX As SqlClient.SqlException
            ' Error 2627 gets the duplicated-key message. Any other SqlException also gets its
            ' stack trace appended.
            If vEX.Number = 2627 Then
                message = Mensagens.msg_save_duplicated & vbNewLine & "ERROR: " & vEX.Message
            Else
                message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & vEX.Message & vbNewLine & vEX.StackTrace
            End If
            insert = False
        Catch ex As Exception
            insert = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            ligaBase.Close() : cmd = Nothing : ligaBase = Nothing
        End Try
    End Function
    Private Function update() As Boolean

        update = True
        Dim ligaBase As System.Data.SqlClient.SqlConnection = Nothing : ligaBase = New System.Data.SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As System.Data.SqlClient.SqlCommand : cmd = New System.Data.SqlClient.SqlCommand
        Try
            ligaBase.Open() : cmd.Connection = ligaBase

            ' strCodigo is the match key and stays unchanged. If no row matches, ExecuteNonQuery
            ' returns 0 into afected_rows and update still returns True.
            cmd.CommandText = "UPDATE Tbl_Escalao SET strEscalao = @Descricao, strIdade = @Idade WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
            cmd.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = _Descricao
            cmd.Parameters.Add("@Idade", SqlDbType.NVarChar).Value = _Idade

            afected_rows = cmd.ExecuteNonQuery()

            update = True
        Catch ex As Exception
            update = False
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
        Finally
            ligaBase.Close() : cmd = Nothing : ligaBase = Nothing
        End Try
    End Function
    ''' <summary>
    ''' getdata overwrites the three fields with the stored values of the row whose code is in
    ''' _Codigo.
    ''' </summary>
    Private Sub getdata()
        ' The code is copied before the query so the failure message can name the code that was
        ' searched for.
        Dim cod = _Codigo
        Dim ligaBase As System.Data.SqlClient.SqlConnection = Nothing : ligaBase = New System.Data.SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As System.Data.SqlClient.SqlCommand : cmd = New System.Data.SqlClient.SqlCommand
        Dim dr As System.Data.SqlClient.SqlDataReader
        Try
            ligaBase.Open()
            cmd.Connection = ligaBase

            cmd.CommandText = "SELECT strCodigo, strEscalao, strIdade FROM Tbl_Escalao WHERE strCodigo = @Codigo "
            cmd.Parameters.Add("@Codigo", SqlDbType.NVarChar).Value = _Codigo
            dr = cmd.ExecuteReader : dr.Read() ' read just one register
            ' If Read found no row, reading a column throws. The catch then sets message and the
            ' fields keep their old values.
            _Codigo = dr("strCodigo")
            _Descricao = dr("strEscalao")
            _Idade = dr("strIdade")
            dr.Close()
        Catch ex As Exception
            message = Mensagens.msg_invalid_codigo & vbNewLine & "Nenhuma familia encontrada com o código: " & cod
        Finally
            ligaBase.Close() : dr = Nothing : cmd = Nothing : ligaBase = Nothing
        End Try
    End Sub
#End Region

#Region "Static methods"

    ''' <summary>
    ''' getView aliases the columns as col_codigo, col_descricao and col_idade and orders the rows
    ''' by code. A SqlException shows a message box and returns the table as filled so far; other
    ''' exceptions reach the caller.
    ''' </summary>
    Public Shared Function getView() As DataTable
        Dim dt As New DataTable
        Dim sql As String = "SELECT strCodigo AS [col_codigo], strEscalao AS [col_descricao], strIdade AS [col_idade] FROM Tbl_Escalao ORDER BY strCodigo"
        Try
            Dim da As New SqlClient.SqlDataAdapter(sql, BETRACEDLL.Class_RstGlobais.conexao)
            ' The invariant locale is set before filling, so the table does not take its culture
            ' from the machine's settings.
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.Fill(dt)
        Catch sqlex As SqlClient.SqlException
            MsgBox(sqlex.Message)
        End Try
        Return dt
    End Function

#End Region
End Class

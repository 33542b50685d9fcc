' Holds one row of Tbl_Motivos, a reason record with a code, a description and two use flags, and
' saves it to SQL Server or reads lists of such rows. A save runs through gravar: validate_save
' checks the fields, isNew asks whether the code exists, then insert or update writes the row and
' getdata reloads it into the properties. These private steps share the instance's properties,
' message and afected_rows. Each of them can run on a caller's connection and transaction, or else
' on its own connection opened from Class_RstGlobais.conexao. The shared getview and getviewMotivo
' fill DataTables for lists and need no instance.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports BETRACEDLL.Class_RstGlobais

Public Class Class_RstMotivo

	Public Property Codigo As String = String.Empty
	Public Property Descricao As String = String.Empty
	''' <summary>
	''' At least one of Interrupcao and Quebra must be True for validate_save to pass, and
	''' getviewMotivo picks rows by one flag or the other.
	''' </summary>
	Public Property Interrupcao As Boolean = False
	Public Property Quebra As Boolean = False
	''' <summary>
	''' Written by insert and update and used by getviewMotivo to hide rows, but getdata does not
	''' read it back, so it keeps the value set before the save.
	''' </summary>
	Public Property Eliminado As Boolean = False
	''' <summary>
	''' DataRegisto, UserRegisto and the change pair are filled only by getdata; insert and update
	''' never send them, because the SQL sets the dates with GETDATE() and the users from
	''' GlobalUtilizador.
	''' </summary>
	Public Property DataRegisto As Date
	Public Property UserRegisto As String = String.Empty
	Public Property DataAlteracao As Date
	Public Property UserAlteracao As String = String.Empty

	''' <summary>
	''' Holds the text of the last failure from validation or a database step; nothing here clears
	''' it on success, so it is meaningful only after gravar returns False.
	''' </summary>
	Public Property message As String = String.Empty
	''' <summary>
	''' Reset to 0 by each gravar call and set to the ExecuteNonQuery count by insert or update;
	''' update gives 0 when no row has the code.
	''' </summary>
	Public Property afected_rows As Integer = 0

	''' <summary>
	''' Fixed user-facing texts; validate_save uses the cod, desc and select save errors, while the
	''' database steps build their own strings with the exception text appended.
	''' </summary>
	Public Structure Mensagens
		Public Const msg_invalid_codigo As String = "Código não válido."
		Public Const msg_invalid_descricao As String = "Descrição não válida."
		Public Const msg_invalid_descritivo As String = "Descritivo não válido."
		Public Const msg_save_error As String = "Erro ao gravar ordem de produção."
		Public Const msg_save_error_cod As String = "Existe um motivo sem código."
		Public Const msg_save_error_desc As String = "Existe um motivo sem descrição."
		Public Const msg_save_error_select As String = "Existe um motivo sem secção a aplicar o motivo."
		Public Const msg_save_duplicated As String = "Erro ao gravar modelo. Chave duplicada."
		Public Const msg_delete_success As String = "Modelo eliminado com sucesso"
		Public Const msg_delete_error As String = "Erro ao eliminar modelo."
	End Structure

	''' <summary>
	''' Inserts when no row has this Codigo, otherwise updates. Then it reloads the row if the
	''' save succeeded. When conn and trans are given, every step runs on them, so the
	''' caller's transaction sees the new row.
	''' </summary>
	Public Function gravar(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean

		Dim out_value As Boolean = False
		afected_rows = 0

		' Validation fails before any connection is opened, so afected_rows stays 0 and message
		' names the problem.
		If (validate_save()) = False Then Return out_value

		If isNew(conn, trans) Then
			out_value = insert(conn, trans)
		Else
			out_value = update(conn, trans)
		End If

		' This reload reads back the GETDATE() audit values set by the database; a failed save
		' keeps its own message.
		If out_value Then getdata(conn, trans)

		Return out_value

	End Function

	''' <summary>
	''' This sets message and returns False for an empty code, an empty description, or neither use
	''' flag set. A later check overwrites an earlier one, so only the last failing check is reported.
	''' </summary>
	Private Function validate_save() As Boolean
		If String.IsNullOrWhiteSpace(_Codigo) Then message = Mensagens.msg_save_error_cod
		If String.IsNullOrWhiteSpace(_Descricao) Then message = Mensagens.msg_save_error_desc
		If Not _Interrupcao And Not _Quebra Then message = Mensagens.msg_save_error_select
		Return Not (String.IsNullOrWhiteSpace(_Codigo) OrElse String.IsNullOrWhiteSpace(_Descricao) OrElse (Not _Interrupcao And Not _Quebra))
	End Function

	''' <summary>
	''' The query returns True only when no row has this code. Any error also returns True, so gravar
	''' goes on to insert, which reports an error if the row exists.
	''' </summary>
	Private Function isNew(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
		Dim out_value As Boolean = True

		' A local connection is opened even when conn is given; the Finally closes only this local
		' one, so the caller keeps ownership of conn and its transaction.
		Dim ConnLocal As SqlClient.SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
		Dim Command As SqlClient.SqlCommand = New SqlCommand()

		ConnLocal.Open()
		Command.Connection = If(conn IsNot Nothing, conn, ConnLocal)
		' A transaction passed here must belong to the connection the command uses, because
		' SqlCommand rejects a transaction from another connection.
		If trans IsNot Nothing Then Command.Transaction = trans

		Try
			Command.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Motivos WHERE strCod = @Cod) " &
								  "THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
			Command.Parameters.Add("@Cod", SqlDbType.VarChar).Value = _Codigo
			' The CASE yields bit 1 when the code is absent and 0 when present, which converts to
			' True or False for the Boolean result.
			out_value = Command.ExecuteScalar()

		Catch ex As Exception
			out_value = True
		Finally
			ConnLocal.Close()
			Command = Nothing
			ConnLocal = Nothing
		End Try

		Return out_value
	End Function

	Private Function insert(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean

		Dim out_value As Boolean = True

		Dim ConnLocal As SqlClient.SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
		Dim Command As SqlClient.SqlCommand = New SqlCommand()

		ConnLocal.Open()
		Command.Connection = If(conn IsNot Nothing, conn, ConnLocal)
		If trans IsNot Nothing Then Command.Transaction = trans

		Try
			Command.CommandText = "INSERT INTO Tbl_Motivos " &
								  "(strCod, strDescricao, bitInterrupcao, bitQuebra, dtmDataRegisto, strUserRegisto, bitEliminado) " &
								  "VALUES (@Cod, @Desc, @Interrupcao, @Quebra, GETDATE(), @User, @Eliminado)"

			Command.Parameters.Add("@Cod", SqlDbType.NVarChar).Value = _Codigo
			Command.Parameters.Add("@Desc", SqlDbType.NVarChar).Value = _Descricao
			Command.Parameters.Add("@Interrupcao", SqlDbType.Bit).Value = _Interrupcao
			Command.Parameters.Add("@Quebra", SqlDbType.Bit).Value = _Quebra
			Command.Parameters.Add("@Eliminado", SqlDbType.NVarChar).Value = _Eliminado
			' GlobalUtilizador, reached through the Class_RstGlobais import, is stored as
			' strUserRegisto.
			Command.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

			afected_rows = Command.ExecuteNonQuery()
			out_value = True

		Catch ex As SqlException
			' SQL Server error 2627 is a PRIMARY KEY or UNIQUE constraint violation, so a code
			' that already exists gets the duplicate-key text.
			If ex.Number = 2627 Then
				message = "Erro ao gravar modelo. Chave duplicada." & vbCrLf & "ERROR: " & ex.Message
			Else
				message = "Erro ao gravar ordem de produção." & vbCrLf & "ERROR: " & ex.Message & vbCrLf & ex.StackTrace
			End If
			out_value = False

		Catch ex As Exception
			out_value = False
			message = "Erro ao gravar ordem de produção." & vbCrLf & "ERROR: " & ex.Message
		Finally
			ConnLocal.Close()
			Command = Nothing
			ConnLocal = Nothing
		End Try

		Return out_value
	End Function

	Private Function update(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Boolean
		Dim out_value As Boolean = True

		Dim ConnLocal As SqlClient.SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
		Dim Command As SqlClient.SqlCommand = New SqlCommand()

		ConnLocal.Open()
		Command.Connection = If(conn IsNot Nothing, conn, ConnLocal)
		If trans IsNot Nothing Then Command.Transaction = trans

		Try
			' Only the row matching strCod changes; the code itself, the registration date and the
			' registration user are not rewritten.
			Command.CommandText = "UPDATE Tbl_Motivos " &
								  "SET strDescricao = @Descricao, bitInterrupcao = @Interrupcao, bitQuebra = @Quebras, " &
								  "bitEliminado = @Eliminado, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User " &
								  "WHERE strCod = @Cod "

			Command.Parameters.Add("@Cod", SqlDbType.NVarChar).Value = _Codigo
			Command.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = _Descricao
			Command.Parameters.Add("@Interrupcao", SqlDbType.NVarChar).Value = _Interrupcao
			Command.Parameters.Add("@Quebras", SqlDbType.NVarChar).Value = _Quebra
			Command.Parameters.Add("@Eliminado", SqlDbType.NVarChar).Value = _Eliminado
			Command.Parameters.Add("@User", SqlDbType.NVarChar).Value = GlobalUtilizador

			' A code with no row gives 0 here yet still returns True, so gravar goes on to call
			' getdata.
			afected_rows = Command.ExecuteNonQuery()
			out_value = True

		Catch ex As Exception
			out_value = False
			message = "Erro ao gravar ordem de produção." & vbCrLf & "ERROR: " & ex.Message
		Finally
			ConnLocal.Close()
			Command = Nothing
			ConnLocal = Nothing
		End Try

		Return out_value
	End Function

	Private Sub getdata(Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing)

		' cod keeps the code being looked up, for both the query parameter and the error text.
		Dim cod As String = _Codigo

		Dim ConnLocal As SqlClient.SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
		Dim Command As SqlClient.SqlCommand = New SqlCommand()
		Dim reader As SqlDataReader
		Dim tabela As DataTable = New DataTable()

		ConnLocal.Open()

		Command.Connection = If(conn IsNot Nothing, conn, ConnLocal)
		If trans IsNot Nothing Then Command.Transaction = trans

		Try
			Command.CommandText = "SELECT strCod, strDescricao, bitInterrupcao, bitQuebra, " &
								  "dtmDataRegisto, strUserRegisto, " &
								  "dtmDataAlteracao, strUserAlteracao " &
								  "FROM Tbl_Motivos " &
								  "WHERE strCod = @Codigo "

			Command.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = cod

			reader = Command.ExecuteReader()
			' Only the first matching row is read; if none matches, reading a column throws and
			' the outer Catch sets message naming the code.
			reader.Read()

			_Codigo = reader("strCod")
			_Descricao = reader("strDescricao")
			_Interrupcao = reader("bitInterrupcao")
			_Quebra = reader("bitQuebra")

			' The registration and change columns are read in separate guarded blocks, so a DBNull
			' value, such as dtmDataAlteracao on a row never updated, leaves the earlier property
			' values in place instead of failing the whole load.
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
			message = "Código não válido." & vbCrLf &
					  "Nenhuma Ordem de Fabrico encontrada com o código: " & cod
		Finally
			If reader IsNot Nothing Then reader.Close()
			ConnLocal.Close()
			reader = Nothing
			Command = Nothing
			ConnLocal = Nothing
		End Try
	End Sub

	''' <summary>
	''' Lists every row, deleted ones included, ordered by code, with the columns renamed col_*. A
	''' SqlException shows a message box and the table is returned as it stands; other exceptions
	''' reach the caller.
	''' </summary>
	Public Shared Function getview() As DataTable
		Dim out_value As DataTable = New DataTable

		Dim sqlComm As String = "SELECT " &
								"strCod AS [col_cod], " &
								"strDescricao AS [col_desc], " &
								"bitInterrupcao AS [col_interrupcao], " &
								"bitQuebra AS [col_quebra], " &
								"bitEliminado AS [col_eliminado] " &
								"FROM Tbl_Motivos " &
								"ORDER BY strCod"

		Try
			Dim da As SqlDataAdapter = New SqlDataAdapter(sqlComm, Class_RstGlobais.conexao)
			' The invariant culture keeps string sorting and filtering on this table independent
			' of the machine's regional settings.
			out_value.Locale = System.Globalization.CultureInfo.InvariantCulture
			da.Fill(out_value)
		Catch ex As SqlException
			MsgBox(ex.Message)
		End Try

		Return out_value
	End Function

	''' <summary>
	''' interrupcaoQuebra True lists non-deleted rows with bitInterrupcao set, and False lists those
	''' with bitQuebra set, so a row with both flags appears in both lists.
	''' </summary>
	Public Shared Function getviewMotivo(ByVal interrupcaoQuebra As Boolean) As DataTable
		Dim out_value As DataTable = New DataTable

		Dim sqlComm As String = "SELECT " &
								"strCod AS [col_cod], " &
								"strDescricao AS [col_desc], " &
								"bitInterrupcao AS [col_interrupcao], " &
								"bitQuebra AS [col_quebra], " &
								"bitEliminado AS [col_eliminado] " &
								"FROM Tbl_Motivos " &
                                If(interrupcaoQuebra, "WHERE (bitEliminado = 'False' AND bitInterrupcao = 'True') ", "WHERE (bitEliminado = 'False' AND bitQuebra = 'True') ") &
								"ORDER BY strCod"

		Try
			Dim da As SqlDataAdapter = New SqlDataAdapter(sqlComm, Class_RstGlobais.conexao)
			out_value.Locale = System.Globalization.CultureInfo.InvariantCulture
			da.Fill(out_value)
		Catch ex As SqlException
			MsgBox(ex.Message)
		End Try

		Return out_value
	End Function


End Class

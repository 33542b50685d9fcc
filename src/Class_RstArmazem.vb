' Loads, saves and soft-deletes one warehouse row of Tbl_Armazens, and offers shared queries for
' warehouse lists, grids and the shelf, position and level hierarchy in Tbl_ArmazensLocalizacoes.
' On the instance side, Find sets the code and getdata loads the row by that code. grava
' validates, picks insert or update from _id and isNew, and then reloads with getdata. elimina
' checks the current state through getdata, flags the row as deleted, and reloads. The message and
' afected_rows properties are cleared at the start of grava and elimina and report the outcome of
' the last call. Every query opens its own connection from Class_RstGlobais.conecçao and closes it
' again in Finally or through the adapter.
Imports System.Data.SqlClient

Public Class Class_RstArmazem
    ''' <summary>
    ''' Zero means the object was never matched to a stored row. grava sends a non-zero id to
    ''' update, and validate_delete refuses zero.
    ''' </summary>
    Private _id As Integer = 0
    ''' <summary>
    ''' This is the lookup key, not _id. getdata, isNew and Find all locate the row by this code.
    ''' </summary>
    Private _codigo As String = String.Empty
    Private _descricao As String = String.Empty
    ''' <summary>
    ''' Maps BitRececao. When GetLista is called with apenasRececao True, it keeps only rows where
    ''' this is 1.
    ''' </summary>
    Private _rececao As Boolean = False
    Private _localizacaoRececao As String = String.Empty
    Private _codigoERP As String = String.Empty

    ''' <summary>
    ''' The audit dates are only set by getdata. Until a row is loaded, or when a column read fails,
    ''' they keep the Date default of 1/1/0001.
    ''' </summary>
    Private _registo_data As Date
    Private _registo_user As String = String.Empty
    Private _alteracao_data As Date
    Private _alteracao_user As String = String.Empty
    ''' <summary>
    ''' getdata sets this flag and validate_delete checks it. delete changes it only in the table,
    ''' and the following getdata in elimina brings the new value back.
    ''' </summary>
    Private _eliminado As Boolean = False
    Private _eliminado_data As Date
    Private _eliminado_user As String = String.Empty

    ''' <summary>
    ''' The fields are Shared, so callers read them as Mensagens.msg_x without an instance. Their
    ''' text is copied into message on refusal or failure.
    ''' </summary>
    Public Structure Mensagens
        Public Shared msg_invalid_id As String = "Id não válido"
        Public Shared msg_invalid_cod As String = "Código não válido."
        Public Shared msg_invalid_desc As String = "Descrição não válida."
        Public Shared msg_save_success As String = "Armazém gravada com sucesso."
        Public Shared msg_save_error As String = "Erro ao gravar armazém."
        Public Shared msg_save_duplicated As String = "Já existe um armazém com o mesmo código."
        Public Shared msg_delete_error As String = "Erro ao eliminar armazém."
        Public Shared msg_deleted As String = "Armazém já eliminada."
    End Structure

    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Public Property codigo() As String
        Get
            Return _codigo
        End Get
        Set(ByVal value As String)
            _codigo = value
        End Set
    End Property

    Public Property descricao() As String
        Get
            Return _descricao
        End Get
        Set(ByVal value As String)
            _descricao = value
        End Set
    End Property

    Public Property rececao() As Boolean
        Get
            Return _rececao
        End Get
        Set(ByVal value As Boolean)
            _rececao = value
        End Set
    End Property

    Public Property localizacaoRececao() As String
        Get
            Return _localizacaoRececao
        End Get
        Set(ByVal value As String)
            _localizacaoRececao = value
        End Set
    End Property

    Public Property codigoERP() As String
        Get
            Return _codigoERP
        End Get
        Set(ByVal value As String)
            _codigoERP = value
        End Set
    End Property

    Public Property registo_data() As Date
        Get
            Return _registo_data
        End Get
        Set(ByVal value As Date)
            _registo_data = value
        End Set
    End Property

    Public Property registo_user() As String
        Get
            Return _registo_user
        End Get
        Set(ByVal value As String)
            _registo_user = value
        End Set
    End Property

    Public Property alteracao_data() As Date
        Get
            Return _alteracao_data
        End Get
        Set(ByVal value As Date)
            _alteracao_data = value
        End Set
    End Property

    Public Property alteracao_user() As String
        Get
            Return _alteracao_user
        End Get
        Set(ByVal value As String)
            _alteracao_user = value
        End Set
    End Property

    Public Property eliminado() As Boolean
        Get
            Return _eliminado
        End Get
        Set(ByVal value As Boolean)
            _eliminado = value
        End Set
    End Property

    Public Property eliminado_data() As Date
        Get
            Return _eliminado_data
        End Get
        Set(ByVal value As Date)
            _eliminado_data = value
        End Set
    End Property

    Public Property eliminado_user() As String
        Get
            Return _eliminado_user
        End Get
        Set(ByVal value As String)
            _eliminado_user = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the text of the last refusal or failure. Besides grava, elimina and the validators,
    ''' isNew also writes here when its query throws, and grava tests for that.
    ''' </summary>
    Public Property message As String = String.Empty
    ''' <summary>
    ''' Set from ExecuteNonQuery in insert, update and delete. For example, delete on a row that is
    ''' already flagged leaves it at 0 while still returning True.
    ''' </summary>
    Public Property afected_rows As Integer = 0

    ''' <summary>
    ''' The Object argument is converted implicitly into the String field. If no row has that code,
    ''' getdata throws on the first column read and swallows it, so every other field keeps its
    ''' previous value (id 0 on a new object).
    ''' </summary>
    Public Sub Find(ByVal codigo As Object)
        _codigo = codigo

        getdata()
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from the two flags. For example, apenasRececao False with
    ''' mostrarEliminados False gives "(bitRececao = 0 OR bitRececao = 1) AND bitEliminado = 0".
    ''' Only the listed columns are copied, so the audit fields of each item stay at their defaults.
    ''' </summary>
    Public Shared Function GetLista(apenasRececao As Boolean, mostrarEliminados As Boolean) As List(Of Class_RstArmazem)
        Dim oLista As New List(Of Class_RstArmazem)

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon

            'se apenasRececao = true, os armazens recepcao que devem estar visiveis 
            'se apenasRececao = false,os armazens recepcao e não recepção que devem estar visiveis 
            oCmd.CommandText = "SELECT IntId, StrCodigo, StrDescricao, BitRececao, StrLocalizacaoRececao, strCodigoERP, bitEliminado" & _
                               "   FROM Tbl_Armazens" & _
                               "  WHERE " & If(apenasRececao = True, "bitRececao = 1", "(bitRececao = 0 OR bitRececao = 1)") & If(mostrarEliminados = False, " AND bitEliminado = 0", "")

            Dim oReader As SqlDataReader = oCmd.ExecuteReader
            While oReader.Read
                Dim aRes As New Class_RstArmazem
                aRes.id = oReader("intId")
                aRes.codigo = oReader("StrCodigo")
                aRes.descricao = oReader("StrDescricao")
                aRes.rececao = oReader("BitRececao")
                ' A value that cannot be converted to String, such as DBNull, throws here. The
                ' item then keeps its empty default instead of ending the loop.
                Try
                    aRes.localizacaoRececao = oReader("StrLocalizacaoRececao")
                Catch ex As Exception

                End Try
                Try
                    aRes.codigoERP = oReader("strCodigoERP")
                Catch ex As Exception

                End Try
                ' Any exception outside the inner Try blocks leaves the loop. The outer Catch
                ' discards it, and the items already added are still returned.
                aRes.eliminado = oReader("bitEliminado")

                oLista.Add(aRes)
                aRes = Nothing
            End While
            oReader.Close()

        Catch ex As Exception
        Finally
            ' Closing the connection here runs on both success and failure. The list is returned
            ' either way, empty when the open or the query fails.
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing

        End Try

        Return oLista

    End Function

    ''' <summary>
    ''' Returns the distinct shelf codes of one warehouse. The result is empty when nothing matches
    ''' or the query fails, and a value that cannot be added is skipped.
    ''' </summary>
    Public Shared Function getEstantes(ByVal codigoArmazem As String) As List(Of String)

        Dim lstRes As New List(Of String)

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon
            oCmd.CommandText = "SELECT DISTINCT StrEstante FROM Tbl_ArmazensLocalizacoes WHERE StrCodArmazem = '" & Class_RstGlobais.StringToQuery(codigoArmazem) & "'"

            Dim oReader As SqlDataReader = oCmd.ExecuteReader
            While oReader.Read
                Try
                    lstRes.Add(oReader("StrEstante"))
                Catch ex As Exception

                End Try
            End While
            oReader.Close()
        Catch ex As Exception
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return lstRes

    End Function

    ''' <summary>
    ''' Same pattern as getEstantes, one level down the hierarchy: distinct positions filtered by
    ''' both the warehouse code and the shelf code.
    ''' </summary>
    Public Shared Function getPosicoes(ByVal codigoArmazem As String, ByVal codigoEstante As String) As List(Of String)

        Dim lstRes As New List(Of String)

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon
            oCmd.CommandText = "SELECT DISTINCT StrPosicao FROM Tbl_ArmazensLocalizacoes WHERE StrCodArmazem = '" & Class_RstGlobais.StringToQuery(codigoArmazem) & "' AND StrEstante = '" & Class_RstGlobais.StringToQuery(codigoEstante) & "'"

            Dim oReader As SqlDataReader = oCmd.ExecuteReader
            While oReader.Read
                Try
                    lstRes.Add(oReader("StrPosicao"))
                Catch ex As Exception

                End Try
            End While
            oReader.Close()
        Catch ex As Exception
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return lstRes

    End Function

    ''' <summary>
    ''' DISTINCT applies to the pair (IntNivel, StrCodigo), but only IntNivel is kept, converted to
    ''' text. For example, rows (3,'A'), (3,'B') and (1,'C') give "3", "3", "1", highest level
    ''' first.
    ''' </summary>
    Public Shared Function getNiveis(ByVal codigoArmazem As String, ByVal codigoEstante As String, ByVal codigoPosicao As String) As List(Of String)

        Dim lstRes As New List(Of String)

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon
            oCmd.CommandText = "SELECT DISTINCT IntNivel, StrCodigo" &
                               "  FROM Tbl_ArmazensLocalizacoes" &
                               " WHERE StrCodArmazem = '" & Class_RstGlobais.StringToQuery(codigoArmazem) & "'" &
                               "   AND StrEstante = '" & Class_RstGlobais.StringToQuery(codigoEstante) & "' " &
                               "   AND StrPosicao = '" & Class_RstGlobais.StringToQuery(codigoPosicao) & "'" &
                               " ORDER BY IntNivel DESC"

            Dim oReader As SqlDataReader = oCmd.ExecuteReader
            While oReader.Read
                Try
                    lstRes.Add(oReader("IntNivel"))
                Catch ex As Exception

                End Try
            End While
            oReader.Close()
        Catch ex As Exception
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return lstRes

    End Function
    ''' <summary>
    ''' Returns the ERP code of a warehouse by its code, using a parameter. If no row matches or the
    ''' column is NULL, the read throws and the result stays String.Empty.
    ''' </summary>
    Public Shared Function getCodigoERP(codigo As String) As String
        Dim res As String = String.Empty

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon
            oCmd.CommandText = "SELECT strCodigoERP FROM Tbl_Armazens " &
                               " WHERE StrCodigo = @Codigo "

            oCmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = codigo

            Dim oReader As SqlDataReader = oCmd.ExecuteReader
            oReader.Read()
            res = oReader("strCodigoERP")

            oReader.Close()
        Catch ex As Exception
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Validates, then updates a loaded warehouse or inserts a new code, then reloads.
    ''' Returns False with message set on any refusal or failure.
    ''' </summary>
    Public Function grava() As Boolean
        Dim res As Boolean = False

        ' Clearing both values first keeps the result of an earlier call from leaking into this
        ' one.
        afected_rows = 0
        message = String.Empty

        ' validate_save has already set message when it refuses.
        If validate_save() = False Then
            Return res
        End If

        ' A loaded warehouse (id set by Find or getdata) always goes to update, so a code changed to
        ' an unused one renames it. Otherwise the branch is chosen by whether the code exists.
        If _id = 0 AndAlso isNew() = True Then '' New
            res = insert()
        ElseIf message <> String.Empty Then
            Return res
        Else '' Edit
            ' With id 0 and the code already stored, the object was not loaded from that row.
            ' Saving is refused rather than overwriting a row this object does not own.
            If _id = 0 Then
                message = Mensagens.msg_save_error & vbNewLine & "Código já existente."
                Return res
            Else
                res = update()
            End If
        End If

        If res = True Then
            If afected_rows > 0 Then
                '' Logs
            End If
        End If

        ' Reloads by _codigo so id and the audit fields match the stored row, e.g. the id assigned
        ' by the insert. If the save failed, the fields keep their current values.
        If res = True Then getdata()

        Return res

    End Function

    ''' <summary>
    ''' Soft-deletes the loaded warehouse. It returns False with message set when validation refuses
    ''' or the statement throws.
    ''' </summary>
    Public Function elimina() As Boolean
        Dim res As Boolean = False

        afected_rows = 0
        message = String.Empty

        '' Valida
        If validate_delete() = False Then
            Return res
        End If

        '' Elimina
        res = delete()

        If res = True Then
            If afected_rows > 0 Then
                '' Logs
            End If
        End If

        ' Runs whether or not delete succeeded, so _eliminado and the deletion audit fields
        ' reflect the table after the attempt.
        getdata()

        Return res

    End Function

    ''' <summary>
    ''' Codes and descriptions that are null, empty or only whitespace, such as "  ", are rejected.
    ''' The code is checked first, so when both are blank only the code message is reported.
    ''' </summary>
    Private Function validate_save() As Boolean


        If String.IsNullOrWhiteSpace(_codigo) = True Then
            message = Mensagens.msg_invalid_cod
            Return False
        End If

        If String.IsNullOrWhiteSpace(_descricao) = True Then
            message = Mensagens.msg_invalid_desc
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks run in order: id, then code, then a reload. The reload replaces any unsaved edits
    ''' with the stored values of the row that has _codigo. If _codigo was changed to another stored
    ''' code, it loads that row and its id, which delete then flags.
    ''' </summary>
    Private Function validate_delete() As Boolean
        If _id = 0 Then
            message = Mensagens.msg_invalid_id
            Return False
        End If

        If String.IsNullOrWhiteSpace(_codigo) = True Then
            message = Mensagens.msg_invalid_cod
            Return False
        End If

        '' Verifica se já esta eliminado
        getdata()
        If _eliminado = True Then
            message = Mensagens.msg_deleted
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True when no row has _codigo. On error it returns False and puts the exception text
    ''' in message, which is how grava tells a failure apart from an existing code.
    ''' </summary>
    Private Function isNew() As Boolean
        Dim res As Boolean? = True

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon

            ' CASE over EXISTS always yields exactly one bit, 1 when the code is unused.
            ' ExecuteScalar therefore never returns Nothing here.
            oCmd.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Tbl_Armazens WHERE strCodigo = @Codigo) " & _
                               "            THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"

            oCmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _codigo

            res = oCmd.ExecuteScalar

        Catch ex As Exception
            res = False
            message = ex.Message
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Inserts the row with server time from GETDATE() and the current GlobalUtilizador as
    ''' registering user. The new id is not read back here and only arrives through the getdata call
    ''' in grava.
    ''' </summary>
    Private Function insert() As Boolean
        Dim res As Boolean = False

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon
            oCmd.CommandText = "INSERT INTO Tbl_Armazens" & _
                                "       (strCodigo" & _
                                "       ,strDescricao" & _
                                "       ,bitRececao" & _
                                "       ,strLocalizacaoRececao" & _
                                "       ,dtmDataRegisto" & _
                                "       ,strUserRegisto" & _
                                "       ,strCodigoERP" & _
                                "       )" & _
                                " VALUES (@Codigo" & _
                                "       ,@Descricao" & _
                                "       ,@Rececao" & _
                                "       ,@LocalRececao" & _
                                "       ,GETDATE()" & _
                                "       ,@Registo_User" &
                                "       ,@CodigoERP)"

            oCmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _codigo
            oCmd.Parameters.Add("@Descricao", SqlDbType.VarChar).Value = _descricao
            oCmd.Parameters.Add("@Rececao", SqlDbType.Bit).Value = _rececao
            oCmd.Parameters.Add("@LocalRececao", SqlDbType.VarChar).Value = _localizacaoRececao
            oCmd.Parameters.Add("@Registo_User", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador
            ' Reads the public property, which returns the same value as _codigoERP.
            oCmd.Parameters.Add("@CodigoERP", SqlDbType.VarChar).Value = codigoERP

            afected_rows = oCmd.ExecuteNonQuery
            res = True
        Catch ex As Exception
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
            ' SQL Server error 2627 is a PRIMARY KEY or UNIQUE constraint violation. The duplicate
            ' text is joined to the error text without a line break.
            If TypeOf ex Is SqlException AndAlso CType(ex, SqlException).Number = 2627 Then
                message = Mensagens.msg_save_duplicated & "ERROR: " & ex.Message
            End If
            res = False
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Matches on intId, so every listed column, the code included, is overwritten. The
    ''' registration and deletion columns are left untouched.
    ''' </summary>
    Private Function update() As Boolean
        Dim res As Boolean = False

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon
            oCmd.CommandText = "UPDATE Tbl_Armazens" & _
                                "   SET strCodigo = @Codigo" & _
                                "      ,strDescricao = @Descricao" & _
                                "      ,BitRececao = @Rececao" & _
                                "      ,StrLocalizacaoRececao = @LocalRececao" & _
                                "      ,dtmDataAlteracao = GETDATE()" &
                                "      ,strUserAlteracao = @Alteracao_User" & _
                                "      ,strCodigoERP = @CodigoERP" &
                                " WHERE intId = @Id "

            oCmd.Parameters.Add("@Id", SqlDbType.Int).Value = id
            oCmd.Parameters.Add("@Codigo", SqlDbType.VarChar).Value = _codigo
            oCmd.Parameters.Add("@Descricao", SqlDbType.VarChar).Value = _descricao
            oCmd.Parameters.Add("@Rececao", SqlDbType.Bit).Value = _rececao
            oCmd.Parameters.Add("@LocalRececao", SqlDbType.VarChar).Value = _localizacaoRececao
            oCmd.Parameters.Add("@Alteracao_User", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador
            oCmd.Parameters.Add("@CodigoERP", SqlDbType.VarChar).Value = codigoERP

            afected_rows = oCmd.ExecuteNonQuery
            res = True
        Catch ex As Exception
            message = Mensagens.msg_save_error & vbNewLine & "ERROR: " & ex.Message
            If TypeOf ex Is SqlException AndAlso CType(ex, SqlException).Number = 2627 Then
                message = Mensagens.msg_save_duplicated & "ERROR: " & ex.Message
            End If
            res = False
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return res
    End Function

    ''' <summary>
    ''' A soft delete that sets the flag, date and user. The NOT condition leaves rows that are
    ''' already flagged unchanged, so a repeat call affects 0 rows yet returns True.
    ''' </summary>
    Private Function delete() As Boolean
        Dim res As Boolean = False

        Dim oCmd As New SqlCommand
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)

        Try
            oCon.Open()
            oCmd.Connection = oCon
            oCmd.CommandText = "UPDATE Tbl_Armazens" & _
                                "   SET bitEliminado = @Eliminado" & _
                                "      ,dtmDataEliminado = GETDATE()" & _
                                "      ,strUserEliminado = @Eliminado_User" & _
                                " WHERE (intId = @Id)" & _
                                "   AND NOT (bitEliminado = @Eliminado)"

            oCmd.Parameters.Add("@Id", SqlDbType.Int).Value = _id
            oCmd.Parameters.Add("@Eliminado", SqlDbType.Bit).Value = True
            oCmd.Parameters.Add("@Eliminado_User", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador

            afected_rows = oCmd.ExecuteNonQuery
            res = True
        Catch ex As Exception
            res = False
            message = Mensagens.msg_delete_error + vbNewLine + "ERROR: " + ex.Message
        Finally
            oCon.Close()
            oCmd = Nothing
            oCon = Nothing
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Loads the first row whose StrCodigo equals _codigo. If none exists, Read returns False, the
    ''' first column access throws, and the outer Catch leaves every field as it was.
    ''' </summary>
    Private Sub getdata()
        Dim oCon As New SqlConnection(Class_RstGlobais.conecçao)
        Dim oCmd As New SqlCommand
        Dim oReader As SqlDataReader

        Try
            oCon.Open()
            oCmd.Connection = oCon

            oCmd.CommandText = "SELECT IntId, StrCodigo, StrDescricao, BitRececao, StrLocalizacaoRececao, strCodigoERP ," &
                               "       dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao," &
                               "       bitEliminado, dtmDataEliminado, strUserEliminado" &
                               "  FROM Tbl_Armazens" & _
                               " WHERE StrCodigo = '" & Class_RstGlobais.StringToQuery(_codigo) & "'"

            oReader = oCmd.ExecuteReader
            ' The result of Read is not checked. The column reads below throw when no row was
            ' returned.
            oReader.Read()

            _id = oReader("intId")
            _codigo = oReader("StrCodigo")
            _descricao = oReader("StrDescricao")
            _rececao = oReader("BitRececao")
            Try
                _localizacaoRececao = oReader("StrLocalizacaoRececao")
            Catch ex As Exception
                _localizacaoRececao = String.Empty
            End Try

            Try
                _codigoERP = oReader("strCodigoERP")
            Catch ex As Exception
                _codigoERP = String.Empty
            End Try

            ' Date and user share one Try. If the date cannot be converted, for example when it is
            ' NULL, the user read is skipped too, and both keep their previous values.
            Try
                _registo_data = oReader("dtmDataRegisto")
                _registo_user = oReader("strUserRegisto")
            Catch ex As Exception

            End Try

            ' Same paired handling as the registration fields, applied to the last-change date and
            ' user.
            Try
                _alteracao_data = oReader("dtmDataAlteracao")
                _alteracao_user = oReader("strUserAlteracao")
            Catch ex As Exception

            End Try


            ' The flag is read before the deletion date. A row that is not deleted and has no
            ' deletion date still updates _eliminado before the date read throws.
            Try
                _eliminado = oReader("bitEliminado")
                _eliminado_data = oReader("dtmDataEliminado")
                _eliminado_user = oReader("strUserEliminado")
            Catch ex As Exception

            End Try

            oReader.Close()

        Catch ex As Exception
        Finally
            oCon.Close()
            oReader = Nothing
            oCmd = Nothing
            oCon = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns every warehouse, deleted ones included, with columns aliased to col_* names.
    ''' SqlDataAdapter.Fill opens and closes the connection itself. Only SqlException is caught,
    ''' shown in a MessageBox, and an empty table is returned.
    ''' </summary>
    Public Shared Function getView() As DataTable
        Dim ssql As String = "SELECT intId AS [col_id]," & _
                             "       strCodigo AS [col_codigo]," & _
                             "       strDescricao AS [col_descricao]," & _
                             "       bitRececao AS [col_rececao]," & _
                             "       strLocalizacaoRececao AS [col_localizacao]," & _
                             "       strCodigoERP AS [col_codigo_ERP]," & _
                             "       dtmDataRegisto AS [col_data_registo]," & _
                             "       strUserRegisto AS [col_user_registo]," & _
                             "       dtmDataAlteracao AS [col_data_alteracao]," & _
                             "       strUserAlteracao AS [col_user_alteracao]," & _
                             "       bitEliminado AS [col_eliminado]," & _
                             "       dtmDataEliminado AS [col_data_eliminado]," & _
                             "       strUserEliminado AS [col_user_eliminado]" & _
                             "  FROM Tbl_Armazens"

        Dim oTable As New DataTable

        Try
            Dim oAdapter As New SqlDataAdapter(ssql, Class_RstGlobais.conecçao)
            ' The invariant culture makes sorting and filtering in the grid independent of the
            ' machine's regional settings.
            oTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            oAdapter.Fill(oTable)
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try

        Return oTable
    End Function

    ''' <summary>
    ''' Same grid pattern for Tbl_Armazens_Posicoes, where the code column comes from strCodPosicao.
    ''' </summary>
    Public Shared Function getViewPosicoes() As DataTable
        Dim ssql As String = "SELECT intId AS [col_id]," & _
                             "       strCodPosicao AS [col_codigo]," & _
                             "       strDescricao AS [col_descricao]," & _
                             "       dtmDataRegisto AS [col_data_registo]," & _
                             "       strUserRegisto AS [col_user_registo]," & _
                             "       dtmDataAlteracao AS [col_data_alteracao]," & _
                             "       strUserAlteracao AS [col_user_alteracao]," & _
                             "       bitEliminado AS [col_eliminado]," & _
                             "       dtmDataEliminado AS [col_data_eliminado]," & _
                             "       strUserEliminado AS [col_user_eliminado]" & _
                             "  FROM Tbl_Armazens_Posicoes"

        Dim oTable As New DataTable

        Try
            Dim oAdapter As New SqlDataAdapter(ssql, Class_RstGlobais.conecçao)
            oTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            oAdapter.Fill(oTable)
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try

        Return oTable
    End Function

    ''' <summary>
    ''' Same grid pattern for Tbl_Armazens_Estantes, where the code column comes from strCodEstante.
    ''' </summary>
    Public Shared Function getViewEstantes() As DataTable
        Dim ssql As String = "SELECT intId AS [col_id]," & _
                             "       strCodEstante AS [col_codigo]," & _
                             "       strDescricao AS [col_descricao]," & _
                             "       dtmDataRegisto AS [col_data_registo]," & _
                             "       strUserRegisto AS [col_user_registo]," & _
                             "       dtmDataAlteracao AS [col_data_alteracao]," & _
                             "       strUserAlteracao AS [col_user_alteracao]," & _
                             "       bitEliminado AS [col_eliminado]," & _
                             "       dtmDataEliminado AS [col_data_eliminado]," & _
                             "       strUserEliminado AS [col_user_eliminado]" & _
                             "  FROM Tbl_Armazens_Estantes"

        Dim oTable As New DataTable

        Try
            Dim oAdapter As New SqlDataAdapter(ssql, Class_RstGlobais.conecçao)
            oTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            oAdapter.Fill(oTable)
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try

        Return oTable
    End Function

    ''' <summary>
    ''' Grid over all rows of the location table, with the same warehouse, shelf, position and level
    ''' columns that getEstantes, getPosicoes and getNiveis filter on.
    ''' </summary>
    Public Shared Function getViewLocalizacoes() As DataTable
        Dim ssql As String = "SELECT intId AS [col_id]," & _
                             "       strCodigo AS [col_codigo]," & _
                             "       strCodArmazem AS [col_cod_armazem]," & _
                             "       strEstante AS [col_estante]," & _
                             "       strPosicao AS [col_posicao]," & _
                             "       intNivel AS [col_nivel]," & _
                             "       intQtdDimensoes AS [col_qtd_dimensoes]," & _
                             "       bitPushBack AS [col_pushback]," & _
                             "       dtmDataRegisto AS [col_data_registo]," & _
                             "       strUserRegisto AS [col_user_registo]," & _
                             "       dtmDataAlteracao AS [col_data_alteracao]," & _
                             "       strUserAlteracao AS [col_user_alteracao]," & _
                             "       bitEliminado AS [col_eliminado]," & _
                             "       dtmDataEliminado AS [col_data_eliminado]," & _
                             "       strUserEliminado AS [col_user_eliminado]" & _
                             "  FROM [Tbl_ArmazensLocalizacoes]"

        Dim oTable As New DataTable

        Try
            Dim oAdapter As New SqlDataAdapter(ssql, Class_RstGlobais.conecçao)
            oTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            oAdapter.Fill(oTable)
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try

        Return oTable
    End Function

    ''' <summary>
    ''' Lists code and description from View_ERP_Armazens, ordered by code. A SqlException is shown
    ''' through MsgBox and the table is returned empty.
    ''' </summary>
    Public Shared Function getArmazens() As DataTable
        Dim table As New DataTable
        Dim sSQL As String

        sSQL = "SELECT strCodigo AS [col_codigo]," & _
            "       strDescricao AS [col_descricao]" &
            "   FROM View_ERP_Armazens" &
            " ORDER BY strCodigo"

        Try
            Dim adapter As New SqlDataAdapter(sSQL, Class_RstGlobais.conecçao)
            table.Locale = System.Globalization.CultureInfo.InvariantCulture
            adapter.Fill(table)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return table

    End Function

End Class

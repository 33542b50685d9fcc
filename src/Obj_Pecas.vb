' Reads and writes the database rows behind articles, their pieces, piece sizes and client
' designs. Each public method builds its own SqlConnection from Class_RstGlobais.conexao and runs
' one parameterized command, or two in InsereNovaRefDesenho. It closes the connection in Finally,
' and nothing is kept between calls. Writes stamp the server time and
' Class_RstGlobais.GlobalUtilizador, and every write except ActualizaCorDesenho passes its command
' text to Class_RstGlobais.InsereNoLog after it succeeds. The write methods clear a ByRef ErroStr
' first, so an empty ErroStr afterwards means success; lookups report failure in varying ways.
' InsereDesenho asks ConsultaDesenhoEtiquetado whether the client/design pair exists, then either
' inserts variant 1 or hands off to ActualizaDesenhoEtiquetado.
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO.File
Imports Eticadata.BaseCode
Imports Eticadata.ERP
Imports BETRACEDLL

Public Class Obj_Pecas

    ''' <summary>
    ''' Inserts one piece row into T02_SubArtigos under the parent article, always open (BitActivo
    ''' true) and not closed (BitFechado false). Success or failure is reported only through
    ''' ErroStr.
    ''' </summary>
    Public Sub Nova(ByVal CodigoArtigo As String, CodigoPeca As String, NomePeca As String, ObsPeca As String, CodCor As String, TipoMaterial As String, ByRef ErroStr As String, TpTamanho As String)

        ' Cleared first so that callers can test ErroStr = "" for success; any exception below
        ' overwrites it.
        ErroStr = ""


        Dim lConcluido As Boolean = False
        Dim lActivo As Boolean = True

        Dim Str01 As String = String.Empty

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn

            Dim StrSqlIns1 As String = "INSERT INTO dbo.T02_SubArtigos "
            Dim StrSqlIns2 As String = "(StrCodArtigoPai,StrCodArtigoFilho,StrDescricao,StrObs,StrCodCor,StrTipoMaterial,BitFechado,BitActivo,DtmDataRegisto,StrUserRegisto,StrTpTamanho,StrCodTipoPeca) "
            ' StrCodTipoPeca is always written as an empty string literal here; it is not one of
            ' the method's parameters.
            Dim StrSqlIns3 As String = " VALUES(" _
                & "@CodigoArtigo," _
                & "@CodigoPeca," _
                & "@NomePeca," _
                & "@ObsPeca," _
                & "@CodCor," _
                & "@TipoMaterial," _
                & "@Concluido," _
                & "@Activo," _
                & "GETDATE()," _
                & "@Utilizador," _
                & "@TpTamanho," _
                & "'" & "" & "'" _
                & ")"

            MyComand.CommandText = StrSqlIns1 & StrSqlIns2 & StrSqlIns3
            ' If(x, "") turns a Nothing argument into an empty string, so a missing value is
            ' stored as '' rather than failing for lack of a parameter value.
            MyComand.Parameters.AddWithValue("@CodigoArtigo", If(CodigoArtigo, ""))
            MyComand.Parameters.AddWithValue("@CodigoPeca", If(CodigoPeca, ""))
            MyComand.Parameters.AddWithValue("@NomePeca", If(NomePeca, ""))
            MyComand.Parameters.AddWithValue("@ObsPeca", If(ObsPeca, ""))
            MyComand.Parameters.AddWithValue("@CodCor", If(CodCor, ""))
            MyComand.Parameters.AddWithValue("@TipoMaterial", If(TipoMaterial, ""))
            MyComand.Parameters.AddWithValue("@Concluido", lConcluido)
            MyComand.Parameters.AddWithValue("@Activo", lActivo)
            MyComand.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, ""))
            MyComand.Parameters.AddWithValue("@TpTamanho", If(TpTamanho, ""))

            Str01 = MyComand.CommandText

            ' The log call only runs if the insert did not throw. It receives CommandText, which
            ' holds the @ placeholders and not the values that were bound.
            MyComand.ExecuteNonQuery()

            'passivel de alteração 1 linha BASTA COLOCAR A FALSE
            Class_RstGlobais.InsereNoLog(True, MyComand.CommandText, False)

            ' Closing here and again in Finally is harmless, because Close on an already closed
            ' SqlConnection does nothing.
            MyConn.Close()

        Catch ex As Exception

            ' The message, source and stack trace are joined with line feeds into one string for
            ' the caller to show or store.
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            MyConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Links a piece of an article to a size, design and client reference in T99_0204_SubArtTam.
    ''' Note the mapping: CodigoPeca goes to StrCodSubArtigo, while CodPeca goes to StrCodTpPeca.
    ''' </summary>
    Public Sub IntereTamanhos(ByVal CodigoArtigo As String, CodigoPeca As String, CodTamanho As String, CodDesenho As String, CodPeca As String, CodRefCliente As String, ByRef ErroStr As String)
        ErroStr = ""
        Dim Str01 As String = String.Empty
        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            MyConn.Open()
            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn
            Dim StrSqlIns1 As String = "INSERT INTO dbo.T99_0204_SubArtTam "
            Dim StrSqlIns2 As String = "(StrCodArtigo,StrCodSubArtigo,StrCodTamanho,StrCodDesenho,DtmDataRegisto,StrUserRegisto,StrCodTpPeca,StrCodArtigoCliente) "
            Dim StrSqlIns3 As String = " VALUES(" _
                & "@CodigoArtigo," _
                & "@CodigoPeca," _
                & "@CodTamanho," _
                & "@CodDesenho," _
                & "GETDATE()," _
                & "@Utilizador," _
                & "@CodPeca," _
                & "@CodRefCliente" _
                & ")"
            MyComand.CommandText = StrSqlIns1 & StrSqlIns2 & StrSqlIns3
            MyComand.Parameters.AddWithValue("@CodigoArtigo", If(CodigoArtigo, ""))
            MyComand.Parameters.AddWithValue("@CodigoPeca", If(CodigoPeca, ""))
            MyComand.Parameters.AddWithValue("@CodTamanho", If(CodTamanho, ""))
            MyComand.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))
            MyComand.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, ""))
            MyComand.Parameters.AddWithValue("@CodPeca", If(CodPeca, ""))
            MyComand.Parameters.AddWithValue("@CodRefCliente", If(CodRefCliente, ""))
            Str01 = MyComand.CommandText
            MyComand.ExecuteNonQuery()
            Class_RstGlobais.InsereNoLog(True, MyComand.CommandText, False)
            MyConn.Close()
        Catch ex As Exception
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
        Finally
            MyConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Existe when T99_0204_SubArtTam already has a row for this sub-article, design and
    ''' client article code, which can be checked before calling IntereTamanhos. The size code is
    ''' not part of the match.
    ''' </summary>
    Public Sub VerificaTamanhoExiste(ByVal CodPeca As String, CodDesenho As String, CodRef As String, ByRef Existe As Boolean)
        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            MyConn.Open()
            Dim MyCommand As New SqlClient.SqlCommand("SELECT * FROM [T99_0204_SubArtTam] WHERE [StrCodSubArtigo] = @CodPeca AND [StrCodDesenho] = @CodDesenho AND [StrCodArtigoCliente] = @CodRef", MyConn)
            MyCommand.Parameters.AddWithValue("@CodPeca", If(CodPeca, ""))
            MyCommand.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))
            MyCommand.Parameters.AddWithValue("@CodRef", If(CodRef, ""))
            Dim reader As SqlClient.SqlDataReader = MyCommand.ExecuteReader()
            ' HasRows depends only on whether the SELECT returned anything, so the Read call does
            ' not change the answer; any match gives True.
            reader.Read()
            If reader.HasRows Then
                Existe = True
            Else
                Existe = False
            End If
            reader.Close()
        Catch ex As Exception
            ' A connection or query error also yields False, so the caller cannot tell "no such
            ' row" from "lookup failed".
            Existe = False
        Finally
            MyConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Updates the descriptive fields and the BitFechado/BitActivo flags of a piece in
    ''' T02_SubArtigos. The row is found by child code, parent code and size type.
    ''' </summary>
    Public Sub Actualiza(ByVal CodigoArtigo As String, CodigoPeca As String, NomePeca As String, ObsPeca As String, CodCor As String, TipoMaterial As String, ByRef ErroStr As String, concluido As Boolean, Activo As Boolean, TpTamanho As String)

        ErroStr = ""
        Dim Str01 As String = String.Empty

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn

            Dim StrSqlUpdate As String = "Update dbo.T02_SubArtigos "
            ' The parent and child codes appear in both SET and WHERE with the same parameters, so
            ' they are rewritten unchanged. StrTpTamanho is only in WHERE and cannot be changed
            ' through this method.
            Dim StrSqlUSet As String = "Set StrCodArtigoPai = " _
                 & "@CodigoArtigo," _
                 & "StrCodArtigoFilho = " _
                 & "@CodigoPeca," _
                 & "StrDescricao = " _
                 & "@NomePeca," _
                 & "StrObs = " _
                 & "@ObsPeca," _
                 & "StrCodCor= " _
                 & "@CodCor," _
                 & "StrTipoMaterial= " _
                 & "@TipoMaterial," _
                 & "BitFechado= " _
                 & "@Concluido," _
                 & "BitActivo=" _
                 & "@Activo," _
                 & "DtmAlteracao=GETDATE()," _
                 & "StrUserAlteracao=" _
                 & "@Utilizador" _
                 & " where " _
                         & " StrCodArtigoFilho = " & "@CodigoPeca" _
                         & " and StrCodArtigoPai = " & "@CodigoArtigo" _
                         & " and StrTpTamanho = " & "@TpTamanho"

            MyComand.CommandText = StrSqlUpdate & StrSqlUSet
            MyComand.Parameters.AddWithValue("@CodigoArtigo", If(CodigoArtigo, ""))
            MyComand.Parameters.AddWithValue("@CodigoPeca", If(CodigoPeca, ""))
            MyComand.Parameters.AddWithValue("@NomePeca", If(NomePeca, ""))
            MyComand.Parameters.AddWithValue("@ObsPeca", If(ObsPeca, ""))
            MyComand.Parameters.AddWithValue("@CodCor", If(CodCor, ""))
            MyComand.Parameters.AddWithValue("@TipoMaterial", If(TipoMaterial, ""))
            MyComand.Parameters.AddWithValue("@Concluido", concluido)
            MyComand.Parameters.AddWithValue("@Activo", Activo)
            MyComand.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, ""))
            MyComand.Parameters.AddWithValue("@TpTamanho", If(TpTamanho, ""))

            Str01 = MyComand.CommandText

            ' If no row matches the three keys, no rows are updated and no error is raised, so
            ' ErroStr stays empty.
            MyComand.ExecuteNonQuery()

            'passivel de alteração 1 linha BASTA COLOCAR A FALSE
            Class_RstGlobais.InsereNoLog(True, MyComand.CommandText, False)

            MyConn.Close()

        Catch ex As Exception

            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            MyConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Marks an article of a work order as deleted in Tbl_Artigos instead of removing the row. The
    ''' row stays in the table with BitEliminado set.
    ''' </summary>
    Public Sub Elimina(ByVal CodigoArtigo As String, CodigoObra As String, ByRef ErroStr As String)

        ErroStr = ""
        Dim Str01 As String = String.Empty

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn

            Dim StrSqlUpdate As String = "Update dbo.Tbl_Artigos "
            ' SQL Server converts the string 'True' to bit 1 when assigning it to a bit column.
            Dim StrSqlUSet As String = "Set BitEliminado = " _
                & "'" & "True" & "'," _
                 & "DtmDataAlteracao=GETDATE()," _
                 & "StrUserAlteracao=" _
                 & "@Utilizador" _
                 & " where " _
                         & " StrCodigoObra = " & "@CodigoObra" _
                         & " and StrCodigoArtigo = " & "@CodigoArtigo"

            MyComand.CommandText = StrSqlUpdate & StrSqlUSet
            MyComand.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, ""))
            MyComand.Parameters.AddWithValue("@CodigoObra", If(CodigoObra, ""))
            MyComand.Parameters.AddWithValue("@CodigoArtigo", If(CodigoArtigo, ""))

            Str01 = MyComand.CommandText

            MyComand.ExecuteNonQuery()

            'passivel de alteração 1 linha BASTA COLOCAR A FALSE
            Class_RstGlobais.InsereNoLog(True, MyComand.CommandText, False)

            MyConn.Close()

        Catch ex As Exception

            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            MyConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills CodCliente and DescDesenho from the T01_Artigos row whose StrCodigo matches.
    ''' DescDesenho receives that article's StrDescricao.
    ''' </summary>
    Public Sub ConsultaClienteArtigo(CodArtigo As String, ByRef CodCliente As String, ByRef DescDesenho As String, ByRef ErroStr As String)

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyCommand As New SqlClient.SqlCommand("select * from T01_Artigos where StrCodigo = @CodArtigo ", MyConn)
            MyCommand.Parameters.AddWithValue("@CodArtigo", If(CodArtigo, ""))

            Dim reader As SqlClient.SqlDataReader = MyCommand.ExecuteReader()
            ' The outer loop walks every result set and the inner loop every row. When several
            ' rows match, the last one read wins; when none match, both outputs keep the caller's
            ' values.
            Do
                While reader.Read()
                    ' A failed read of one row, for example a NULL column that cannot be assigned
                    ' to String, is swallowed. The output keeps its previous value.
                    Try
                        CodCliente = reader("StrCodCliente")
                        DescDesenho = reader("StrDescricao")
                    Catch ex As Exception

                    End Try
                End While
            Loop While reader.NextResult()
            reader.Close()

        Catch ex As Exception

            ' Unlike the write methods, ErroStr is not cleared on entry. After a successful call
            ' it still holds whatever the caller passed in.
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            MyConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Registers a client design in T03_Desenhos, or refreshes the dimensions of one that already
    ''' exists. The existence check must run first so that a second call does not insert a duplicate
    ''' client/design pair.
    ''' </summary>
    Public Sub InsereDesenho(CodCliente As String, CodDesenho As String, DescDesenho As String, Largura As String, Altura As String, Obs As String, QtdPecasHora As Integer, StrCodCor As String, StrReferenciaERP As String, ByRef ErroStr As String)

        ErroStr = ""
        Dim lConcluido As Boolean = False
        Dim lActivo As Boolean = True

        Dim lExiste As Boolean
        Try
            ' ConsultaDesenhoEtiquetado rethrows query errors. Catching them here stops a failed
            ' lookup from being treated as "absent" and producing an insert.
            lExiste = ConsultaDesenhoEtiquetado(CodCliente, CodDesenho)
        Catch ex As Exception
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
            Exit Sub
        End Try
        ' When the pair already exists, only width and height are passed on. The description,
        ' observations, quantity, colour and ERP reference given to this call are not written.
        If lExiste = False Then
            Dim Str01 As String = String.Empty
            Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
            Try
                MyConn.Open()
                Dim MyComand As New SqlClient.SqlCommand
                MyComand.Connection = MyConn
                Dim StrSqlIns1 As String = "INSERT INTO dbo.T03_Desenhos "
                Dim StrSqlIns2 As String = "(" & "StrCodCliente,StrCodDesenho,StrDescricaoDesenho,FltLargura,FltAltura,IntQtdPecasHora,StrObs,BitFechado,BitActivo,DtmDataRegisto,StrUserRegisto,IntIdArtigoCliente,StrCodCor,StrReferenciaERP) "
                ' The literal 1 after @Utilizador fills IntIdArtigoCliente, so a design created
                ' here is always variant 1; InsereNovaRefDesenho numbers any further variants.
                Dim StrSqlIns3 As String = " VALUES(" _
                & "@CodCliente," _
                & "@CodDesenho," _
                & "@DescDesenho," _
                & "@Largura," _
                & "@Altura," _
                          & "@QtdPecasHora," _
                & "@Obs," _
                & "@Concluido," _
                & "@Activo," _
                & "GETDATE()," _
                & "@Utilizador,1," _
                & "@StrCodCor," _
                & "@StrReferenciaERP" _
                & ")"

                MyComand.CommandText = StrSqlIns1 & StrSqlIns2 & StrSqlIns3
                MyComand.Parameters.AddWithValue("@CodCliente", If(CodCliente, ""))
                MyComand.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))
                MyComand.Parameters.AddWithValue("@DescDesenho", If(DescDesenho, ""))
                ' The If(..., "") guards against DoubleToQuery returning Nothing, which would
                ' leave the parameter without a value.
                MyComand.Parameters.AddWithValue("@Largura", If(Class_RstGlobais.DoubleToQuery(Largura), ""))
                MyComand.Parameters.AddWithValue("@Altura", If(Class_RstGlobais.DoubleToQuery(Altura), ""))
                MyComand.Parameters.AddWithValue("@QtdPecasHora", QtdPecasHora)
                MyComand.Parameters.AddWithValue("@Obs", If(Obs, ""))
                MyComand.Parameters.AddWithValue("@Concluido", lConcluido)
                MyComand.Parameters.AddWithValue("@Activo", lActivo)
                MyComand.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, ""))
                MyComand.Parameters.AddWithValue("@StrCodCor", If(StrCodCor, ""))
                MyComand.Parameters.AddWithValue("@StrReferenciaERP", If(StrReferenciaERP, ""))
                Str01 = MyComand.CommandText
                MyComand.ExecuteNonQuery()
                Class_RstGlobais.InsereNoLog(True, MyComand.CommandText, False)
                MyConn.Close()
            Catch ex As Exception
                ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

            Finally
                MyConn.Close()
            End Try
        Else
            'existe desenho
            ActualizaDesenhoEtiquetado(CodCliente, CodDesenho, Largura, Altura, ErroStr)
        End If

    End Sub

    ''' <summary>
    ''' Returns True when T03_Desenhos holds a row with a nonzero IntId for this client and design.
    ''' Unlike the other lookups, it lets query errors propagate to the caller.
    ''' </summary>
    Public Function ConsultaDesenhoEtiquetado(CodCliente As String, CodDesenho As String) As Boolean
        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim Id As Integer = 0
        Try
            MyConn.Open()

            Dim MyCommand As New SqlClient.SqlCommand("SELECT [IntId]
                                             FROM [dbo].[T03_Desenhos]
                                             where [StrCodCliente]=@codCliente and [StrCodDesenho]=@CodDesenho", MyConn)
            MyCommand.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = CodCliente
            MyCommand.Parameters.Add("@CodDesenho", SqlDbType.VarChar).Value = CodDesenho

            Dim reader As SqlClient.SqlDataReader = MyCommand.ExecuteReader()
            Do
                ' If several rows match, Id ends up as the last IntId read; a value that cannot be
                ' assigned is skipped, leaving Id as it was.
                While reader.Read()
                    Try
                        Id = reader("IntId")
                    Catch ex As Exception

                    End Try
                End While
            Loop While reader.NextResult()
            reader.Close()

        Catch ex As Exception
            ' A query failure is passed on to the caller, so it is not read as "not found".
            Throw
        Finally
            MyConn.Close()
        End Try
        ' When Id is still 0, execution reaches End Function and the function returns the default
        ' Boolean, False.
        If Id <> 0 Then

            Return True
        End If

    End Function

    ''' <summary>
    ''' Adds a new numbered variant of a client design for one colour. It also returns through
    ''' StrReferenciaERP the reference built from design code, variant number and colour.
    ''' </summary>
    Public Sub InsereNovaRefDesenho(CodCliente As String, CodDesenho As String, DescDesenho As String, Largura As String, Altura As String, Obs As String, QtdPecasHora As Integer, TempEstufa As Double, VelocidadeEstufa As Integer, StrRefCliente As String, StrCodCor As String, ByRef StrReferenciaERP As String, ByRef ErroStr As String)

        ErroStr = ""

        Dim lConcluido As Boolean = False
        Dim lActivo As Boolean = True

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim IdRef As Integer = 0
        Try
            MyConn.Open()
            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn
            ' Variants are numbered per client, design and colour: the next number is the current
            ' highest IntIdArtigoCliente for that combination plus one. For example, existing
            ' variants 1 and 2 of colour AZ give 3.
            MyComand.CommandText = "SELECT MAX([IntIdArtigoCliente]) + 1 AS 'ProximoId' FROM [T03_Desenhos] WHERE [StrCodCliente] = @CodCliente AND [StrCodDesenho] = @CodDesenho AND [StrCodCor] = @StrCodCor"
            MyComand.Parameters.AddWithValue("@CodCliente", If(CodCliente, ""))
            MyComand.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))
            MyComand.Parameters.AddWithValue("@StrCodCor", If(StrCodCor, ""))
            Dim reader As SqlClient.SqlDataReader = MyComand.ExecuteReader()
            reader.Read()
            Try
                ' With no matching rows MAX returns NULL, so ProximoId is DBNull. Assigning it to
                ' an Integer throws, and the Catch starts the numbering at 1.
                IdRef = reader("ProximoId")
            Catch ex As Exception
                IdRef = 1
            End Try
            reader.Close()
        Catch ex As Exception
            ' If the lookup query itself fails, ErroStr holds this error and the insert below is
            ' skipped.
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
            Exit Sub
        Finally
            MyConn.Close()
        End Try

        'ver ID cliente
        StrReferenciaERP = CodDesenho & "." & IdRef & "." & StrCodCor
        Dim Str01 As String = String.Empty

        ' StrReferenciaERP was set just above, for example design D10, variant 3 and colour AZ
        ' give "D10.3.AZ". It reaches the caller even if this insert then fails.
        Try

            ' The same SqlConnection object is reopened after the Close in the lookup's Finally; a
            ' closed SqlConnection can be opened again.
            MyConn.Open()
            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn

            Dim StrSqlIns1 As String = "INSERT INTO dbo.T03_Desenhos "
            Dim StrSqlIns2 As String = "(" & "StrCodCliente,StrCodDesenho,StrDescricaoDesenho,FltLargura,FltAltura,IntQtdPecasHora,StrObs,BitFechado,BitActivo,DtmDataRegisto,StrUserRegisto,IntIdArtigoCliente,FltTempEstufa,IntVelocidadeEstufa,StrCodArtigoCliente,StrCodCor,StrReferenciaERP) "
            Dim StrSqlIns3 As String = " VALUES(" _
                        & "@CodCliente," _
                        & "@CodDesenho," _
                        & "@DescDesenho," _
                        & "@Largura," _
                        & "@Altura," _
                        & "@QtdPecasHora," _
                        & "@Obs," _
                        & "@Concluido," _
                        & "@Activo," _
                        & "GETDATE()," _
                        & "@Utilizador," _
                        & "@IdRef," _
                        & "@TempEstufa," _
                        & "@VelocidadeEstufa," _
                        & "@StrRefCliente," _
                        & "@StrCodCor," _
                        & "@StrReferenciaERP" _
                        & ")"

            MyComand.CommandText = StrSqlIns1 & StrSqlIns2 & StrSqlIns3
            MyComand.Parameters.AddWithValue("@CodCliente", If(CodCliente, ""))
            MyComand.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))
            MyComand.Parameters.AddWithValue("@DescDesenho", If(DescDesenho, ""))
            MyComand.Parameters.AddWithValue("@Largura", If(Class_RstGlobais.DoubleToQuery(Largura), ""))
            MyComand.Parameters.AddWithValue("@Altura", If(Class_RstGlobais.DoubleToQuery(Altura), ""))
            MyComand.Parameters.AddWithValue("@QtdPecasHora", QtdPecasHora)
            MyComand.Parameters.AddWithValue("@Obs", If(Obs, ""))
            MyComand.Parameters.AddWithValue("@Concluido", lConcluido)
            MyComand.Parameters.AddWithValue("@Activo", lActivo)
            MyComand.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, ""))
            ' IdRef stored here is the number used in StrReferenciaERP, keeping the row and its
            ' reference in step.
            MyComand.Parameters.AddWithValue("@IdRef", IdRef)
            MyComand.Parameters.AddWithValue("@TempEstufa", TempEstufa)
            MyComand.Parameters.AddWithValue("@VelocidadeEstufa", VelocidadeEstufa)
            MyComand.Parameters.AddWithValue("@StrRefCliente", If(StrRefCliente, ""))
            MyComand.Parameters.AddWithValue("@StrCodCor", If(StrCodCor, ""))
            MyComand.Parameters.AddWithValue("@StrReferenciaERP", If(StrReferenciaERP, ""))

            Str01 = MyComand.CommandText

            MyComand.ExecuteNonQuery()

            'passivel de alteração 1 linha BASTA COLOCAR A FALSE
            Class_RstGlobais.InsereNoLog(True, MyComand.CommandText, False)

            MyConn.Close()

        Catch ex As Exception
            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
        Finally
            MyConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites width and height on every T03_Desenhos row of this client and design, across all
    ''' variants and colours, because IntIdArtigoCliente and StrCodCor are not in the WHERE.
    ''' </summary>
    Public Sub ActualizaDesenhoEtiquetado(CodCliente As String, CodDesenho As String, Largura As String, Altura As String, ByRef ErroStr As String)

        ErroStr = ""

        Dim Str01 As String = String.Empty

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyCommand As New SqlClient.SqlCommand
            MyCommand.Connection = MyConn

            MyCommand.CommandText = "UPDATE [dbo].[T03_Desenhos]
                               SET [FltLargura] = @Largura
                                  ,[FltAltura] = @Altura
                                  ,[DtmAlteracao] = GETDATE()
                                  ,[StrUserAlteracao] = @User
                              where StrCodDesenho=@CodDesenho  and [StrCodCliente] =@CodCliente"

            ' Largura and Altura are passed as the raw strings on Float parameters, not through
            ' DoubleToQuery as elsewhere. A value that cannot be converted makes the command fail,
            ' and the message goes to ErroStr.
            MyCommand.Parameters.Add("@Largura", SqlDbType.Float).Value = Largura
            MyCommand.Parameters.Add("@Altura", SqlDbType.Float).Value = Altura
            MyCommand.Parameters.Add("@User", SqlDbType.VarChar).Value = Class_RstGlobais.GlobalUtilizador
            MyCommand.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = CodCliente
            MyCommand.Parameters.Add("@CodDesenho", SqlDbType.VarChar).Value = CodDesenho

            Str01 = MyCommand.CommandText

            MyCommand.ExecuteNonQuery()

            'passivel de alteração 1 linha BASTA COLOCAR A FALSE
            Class_RstGlobais.InsereNoLog(True, MyCommand.CommandText, False)

            MyConn.Close()

        Catch ex As Exception

            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            MyConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' The row is found by client, design and variant number, within the colour when the design
    ''' has rows of that colour (variants are numbered per colour). Otherwise colour is not part of
    ''' the key, so StrCodCor here overwrites it. Client and design are written back unchanged.
    ''' </summary>
    Public Sub ActualizaDesenho(CodCliente As String, CodDesenho As String, DescDesenho As String, Largura As String, Altura As String, QtdPecasHora As Integer, Obs As String, Concluido As Boolean, Activo As Boolean, TempEstufa As Double, VelocidadeEstufa As Integer, IntIdRef As Integer, StrRefCliente As String, StrCodCor As String, StrReferenciaERP As String, ByRef ErroStr As String)


        ErroStr = ""

        Dim Str01 As String = String.Empty

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn

            Dim StrSqlUpdate As String = "UPDATE dbo.T03_Desenhos "
            ' Worked case for the WHERE clause: design D10 has variant 1 in colour AZ and variant
            ' 1 in colour VM. A call with IntIdRef 1 and colour AZ updates only the AZ row. A call
            ' with colour PR, which has no rows, makes NOT EXISTS true, so both variant-1 rows
            ' match and both get colour PR.
            Dim StrSqlUSet As String = " Set " _
            & "StrCodCliente = " & "@CodCliente," _
             & "StrCodDesenho = " & "@CodDesenho," _
             & "StrDescricaoDesenho = " & "@DescDesenho," _
             & "FltLargura = " & "@Largura," _
             & "FltAltura = " & "@Altura," _
             & "IntQtdPecasHora=" & "@QtdPecasHora," _
             & "StrObs=" & "@Obs," _
             & "BitFechado=" & "@Concluido," _
             & "BitActivo=" & "@Activo," _
             & "DtmAlteracao =GETDATE()," _
             & "StrUserAlteracao=" & "@Utilizador," _
             & "FltTempEstufa = " & "@TempEstufa," _
             & "IntVelocidadeEstufa = " & "@VelocidadeEstufa," _
             & "StrCodArtigoCliente = " & "@StrRefCliente," _
             & "StrCodCor = " & "@StrCodCor," _
             & "StrReferenciaERP = " & "@StrReferenciaERP" _
             & " where StrCodCliente = " & "@CodCliente" _
             & " and StrCodDesenho = " & "@CodDesenho" _
             & " and IntIdArtigoCliente = " & "@IntIdRef" _
             & " and (StrCodCor = @StrCodCor or not exists (select 1 from dbo.T03_Desenhos where StrCodCliente = @CodCliente and StrCodDesenho = @CodDesenho and StrCodCor = @StrCodCor))"

            MyComand.CommandText = StrSqlUpdate & StrSqlUSet
            MyComand.Parameters.AddWithValue("@CodCliente", If(CodCliente, ""))
            MyComand.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))
            MyComand.Parameters.AddWithValue("@DescDesenho", If(DescDesenho, ""))
            MyComand.Parameters.AddWithValue("@Largura", If(Class_RstGlobais.DoubleToQuery(Largura), ""))
            MyComand.Parameters.AddWithValue("@Altura", If(Class_RstGlobais.DoubleToQuery(Altura), ""))
            MyComand.Parameters.AddWithValue("@QtdPecasHora", QtdPecasHora)
            MyComand.Parameters.AddWithValue("@Obs", If(Obs, ""))
            MyComand.Parameters.AddWithValue("@Concluido", Concluido)
            MyComand.Parameters.AddWithValue("@Activo", Activo)
            MyComand.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, ""))
            MyComand.Parameters.AddWithValue("@TempEstufa", TempEstufa)
            MyComand.Parameters.AddWithValue("@VelocidadeEstufa", VelocidadeEstufa)
            MyComand.Parameters.AddWithValue("@StrRefCliente", If(StrRefCliente, ""))
            MyComand.Parameters.AddWithValue("@StrCodCor", If(StrCodCor, ""))
            MyComand.Parameters.AddWithValue("@StrReferenciaERP", If(StrReferenciaERP, ""))
            MyComand.Parameters.AddWithValue("@IntIdRef", IntIdRef)

            Str01 = MyComand.CommandText

            MyComand.ExecuteNonQuery()

            'passivel de alteração 1 linha BASTA COLOCAR A FALSE
            Class_RstGlobais.InsereNoLog(True, MyComand.CommandText, False)

            MyConn.Close()

        Catch ex As Exception

            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            MyConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Sets the colour of variant 1 (IntIdArtigoCliente = 1) of a client design, the variant
    ''' InsereDesenho creates. Other variants keep their colour.
    ''' </summary>
    Public Sub ActualizaCorDesenho(CodCliente As String, CodDesenho As String, StrCodCor As String, ByRef ErroStr As String)

        ErroStr = ""

        Dim Str01 As String = String.Empty

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyComand As New SqlClient.SqlCommand
            MyComand.Connection = MyConn

            Dim StrSqlUpdate As String = "UPDATE dbo.T03_Desenhos "
            Dim StrSqlUSet As String = "SET StrCodCor = @StrCodCor " _
                                       & "where StrCodCliente = " & "@CodCliente" _
                                       & " and StrCodDesenho = " & "@CodDesenho" _
                                       & " and IntIdArtigoCliente = 1"
            MyComand.CommandText = StrSqlUpdate & StrSqlUSet
            MyComand.Parameters.AddWithValue("@StrCodCor", If(StrCodCor, ""))
            MyComand.Parameters.AddWithValue("@CodCliente", If(CodCliente, ""))
            MyComand.Parameters.AddWithValue("@CodDesenho", If(CodDesenho, ""))

            Str01 = MyComand.CommandText

            ' Unlike the other writes in this class, this update is not passed to InsereNoLog.
            MyComand.ExecuteNonQuery()

            MyConn.Close()

        Catch ex As Exception

            ErroStr = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace

        Finally
            MyConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Collects into Referencias the distinct client article codes linked to an article in
    ''' T99_0204_SubArtTam, and returns True when at least one was found.
    ''' </summary>
    Public Function VerificaReferenciasArtigo(CodArtigo As String, ByRef Referencias As List(Of String)) As Boolean

        VerificaReferenciasArtigo = False

        ' Clearing first means the list holds only this call's results. If Referencias is Nothing
        ' the error is swallowed; the later Add calls then fail inside their own Try and nothing
        ' is returned.
        Try
            Referencias.Clear()
        Catch : End Try

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyComand As New SqlClient.SqlCommand

            MyComand.Connection = MyConn
            MyComand.CommandText = "SELECT DISTINCT [StrCodArtigoCliente] FROM [T99_0204_SubArtTam] WHERE [StrCodArtigo] = @CodArtigo "
            MyComand.Parameters.AddWithValue("@CodArtigo", If(CodArtigo, ""))

            Dim reader As SqlClient.SqlDataReader = MyComand.ExecuteReader()

            If reader.HasRows Then
                Do
                    While reader.Read()
                        Dim StrRef As String = String.Empty
                        ' A NULL StrCodArtigoCliente cannot be assigned to a String, so that row
                        ' is skipped rather than added.
                        Try
                            StrRef = reader("StrCodArtigoCliente")
                            Referencias.Add(StrRef)
                        Catch : End Try
                    End While
                Loop While reader.NextResult()

                ' The result depends on the list count, not on HasRows, so rows that were all
                ' skipped still give False.
                If Referencias.Count > 0 Then VerificaReferenciasArtigo = True 'Pode ter mais que uma ref, mas não conta 'em
            Else
                VerificaReferenciasArtigo = False
            End If

            reader.Close()

        Catch
            'Provavel que não existam mais peças desse artigo, logo nao há ref's, logo retorna False

            Return False
        Finally
            MyConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Lists in Artigos the other articles that use the same client reference in
    ''' T99_0204_SubArtTam, and returns True when there is any. For example, if reference R1 is
    ''' linked to articles A and B, calling with A gives [B] and True.
    ''' </summary>
    Public Function RefereciaNoutroArtigo(Artigo As String, Referencia As String, ByRef Artigos As List(Of String)) As Boolean
        RefereciaNoutroArtigo = False

        Try
            Artigos.Clear()
        Catch : End Try

        Dim MyConn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Try

            MyConn.Open()

            Dim MyComand As New SqlClient.SqlCommand

            MyComand.Connection = MyConn
            ' NOT ... = @Artigo excludes the article being checked, so an article that is the only
            ' user of the reference returns False.
            MyComand.CommandText = "SELECT DISTINCT [StrCodArtigo] FROM [T99_0204_SubArtTam] WHERE [StrCodArtigoCliente] = @Referencia AND NOT [StrCodArtigo] = @Artigo "
            MyComand.Parameters.AddWithValue("@Referencia", If(Referencia, ""))
            MyComand.Parameters.AddWithValue("@Artigo", If(Artigo, ""))

            Dim reader As SqlClient.SqlDataReader = MyComand.ExecuteReader()

            If reader.HasRows Then
                Do
                    While reader.Read()
                        Dim StrArt As String = String.Empty
                        Try
                            StrArt = reader("StrCodArtigo")
                            Artigos.Add(StrArt)
                        Catch : End Try
                    End While
                Loop While reader.NextResult()

                ' As in VerificaReferenciasArtigo, rows whose code could not be read are skipped,
                ' and an error anywhere returns False, the same as "no other article".
                If Artigos.Count > 0 Then RefereciaNoutroArtigo = True 'Pode ter mais que uma ref, mas não conta 'em
            Else
                RefereciaNoutroArtigo = False
            End If

            reader.Close()

        Catch
            'Provavel que não existam mais peças desse artigo, logo nao há ref's, logo retorna False

            Return False
        Finally
            MyConn.Close()
        End Try

    End Function
End Class

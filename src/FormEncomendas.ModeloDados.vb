' Declares small helper types and the SQL Server read and write for one row of the
' Mov_Encomenda_Modelos table. The nested modelo class holds a row's values in private fields.
' getdata fills those fields from the row whose intId equals _Id, and update writes them back to
' that same intId, so _Id must be set before either runs. Each method opens its own connection
' from Class_RstGlobais.conexao, closes it in a Finally block and does not let exceptions escape.
' Mensagens holds fixed Portuguese user messages for validation, save and delete outcomes.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Tables
Imports BETRACEDLL
Imports Eticadata.Tables
Imports Eticadata.Movs
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Explicit values start at 1, so a default (zero) value of this enum matches neither member.
    ''' </summary>
    Public Enum repositoryTipe
        CODIGO = 1
        DESCRICAO = 2
    End Enum

    ''' <summary>
    ''' Pairs a code with a quantity. The constructor sets an empty code and zero quantity, so a new
    ''' instance never holds a Nothing code.
    ''' </summary>
    Public Class myTmpClass

        Public Sub New()
            _Codigo = String.Empty
            _Qtd = 0
        End Sub

        Private _Codigo As String
        Public Property Codigo() As String
            Get
                Return _Codigo
            End Get
            Set(ByVal Value As String)
                _Codigo = Value
            End Set
        End Property

        Private _Qtd As Decimal
        Public Property Qtd() As Decimal
            Get
                Return _Qtd
            End Get
            Set(ByVal Value As Decimal)
                _Qtd = Value
            End Set
        End Property

    End Class


    Partial Public Class encomenda

        ''' <summary>
        ''' These are constants only, so the structure is used through its type name and never needs
        ''' an instance.
        ''' </summary>
        Structure Mensagens
            Public Const msg_invalid_codigo As String = "Código não válido."
            Public Const msg_invalid_descricao As String = "Descrição não válida."
            Public Const msg_invalid_cliente As String = "Cliente não válido."
            Public Const msg_invalid_equipa As String = "Equipa não válida."
            Public Const msg_invalid_cond_pagamento As String = "Condição de pagamento não válida."

            Public Const msg_save_error As String = "Erro ao gravar encomenda."
            ''' <summary>
            ''' This is a separate message from msg_save_error so callers can report a key clash
            ''' apart from other save failures.
            ''' </summary>
            Public Const msg_save_duplicated As String = "Erro ao gravar encomenda. Chave duplicada."

            Public Const msg_delete_success As String = "Encomenda eliminado com sucesso"
            Public Const msg_delete_error As String = "Erro ao eliminar encomenda."
        End Structure

        Partial Public Class modelo



            ''' <summary>
            ''' Overwrites every editable column of the row with intId = _Id and returns True unless
            ''' an exception occurs. The affected-row count from ExecuteNonQuery is not checked, so
            ''' a missing intId still returns True.
            ''' </summary>
            Private Function update() As Boolean
                Dim retvalue As Boolean = True
                ' The connection is created per call and closed in Finally, so no connection is
                ' shared between update and getdata.
                Dim Sql_Connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim Sql_Command As SqlClient.SqlCommand = New SqlClient.SqlCommand
                Try
                    Sql_Connection.Open()
                    Sql_Command.Connection = Sql_Connection
                    ' dtmDataAlteracao takes the server's GETDATE(), not the client clock.
                    ' dtmDataRegisto and strUserRegisto are left out, so the original registration
                    ' data is never changed here.
                    Sql_Command.CommandText = "UPDATE Mov_Encomenda_Modelos SET strSeccao = @Seccao, strExercicio = @Exercicio, strTipoDoc = @TipoDoc, intNumero = @Numero, intLinha = @Linha, strHashCab = @Hash, strCodArtigo = @CodArtigo, fltQtd = @Qtd, strCodEquipa = @CodEquipa, strCodEquipamento = @CodEquipamento, strCodJogador = @CodJogador, strNomeJogador = @NomeJogador, strNomeJogadorCamisola = @NomeJogadorCamisola, strNumJogador = @NumJogador, bitJogadorGR = @JogadorGR, strCodModelo = @CodModelo, strDescModelo = @DescModelo, strFamiliaModelo = @CodFamilia, strCodCor = @CodCor, strDescCor = @DescCor, strCodTamanho = @CodTamanho, strDescTamanho = @DescTamanho, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User, intIdEquipamento = @Equipamento " & _
                                                "WHERE intId = @Id "


                    ' Every value goes through a typed parameter, so text fields such as player
                    ' names are never spliced into the SQL string.
                    Sql_Command.Parameters.Add("@Id", SqlDbType.Int).Value = _Id
                    Sql_Command.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = _Seccao
                    Sql_Command.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = _Exercicio
                    Sql_Command.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = _TipoDoc
                    Sql_Command.Parameters.Add("@Numero", SqlDbType.Int).Value = _Numero
                    Sql_Command.Parameters.Add("@Linha", SqlDbType.Int).Value = _Linha

                    Sql_Command.Parameters.Add("@Hash", SqlDbType.VarChar).Value = _HashCab
                    Sql_Command.Parameters.Add("@CodArtigo", SqlDbType.VarChar).Value = _Artigo_Codigo
                    ' The integer quantity is sent as a decimal, so a stored fraction such as
                    ' 2.5 is overwritten by a whole number.
                    Sql_Command.Parameters.Add("@Qtd", SqlDbType.Decimal).Value = _Quantidade
                    Sql_Command.Parameters.Add("@CodEquipa", SqlDbType.VarChar).Value = _Equipa_Codigo
                    Sql_Command.Parameters.Add("@CodEquipamento", SqlDbType.VarChar).Value = _Equipamento_Codigo
                    Sql_Command.Parameters.Add("@CodJogador", SqlDbType.VarChar).Value = _Jogador_Codigo
                    Sql_Command.Parameters.Add("@NomeJogador", SqlDbType.VarChar).Value = _Jogador_Nome
                    Sql_Command.Parameters.Add("@NomeJogadorCamisola", SqlDbType.VarChar).Value = _Jogador_Nome_Camisola
                    Sql_Command.Parameters.Add("@NumJogador", SqlDbType.VarChar).Value = _Jogador_Numero
                    Sql_Command.Parameters.Add("@JogadorGR", SqlDbType.Bit).Value = _Jogador_GR
                    Sql_Command.Parameters.Add("@CodModelo", SqlDbType.VarChar).Value = _Modelo_Codigo
                    Sql_Command.Parameters.Add("@DescModelo", SqlDbType.VarChar).Value = _Modelo_Descricao
                    Sql_Command.Parameters.Add("@CodFamilia", SqlDbType.VarChar).Value = _Modelo_Familia
                    Sql_Command.Parameters.Add("@CodCor", SqlDbType.VarChar).Value = _Modelo_Cor_Codigo
                    Sql_Command.Parameters.Add("@DescCor", SqlDbType.VarChar).Value = _Modelo_Cor_Descricao
                    Sql_Command.Parameters.Add("@CodTamanho", SqlDbType.VarChar).Value = _Tamanho_Codigo
                    Sql_Command.Parameters.Add("@DescTamanho", SqlDbType.VarChar).Value = _Tamanho_Descricao
                    ' The value is sent as text to intIdEquipamento, and the server converts it. A
                    ' value that does not convert makes ExecuteNonQuery throw, and the method
                    ' returns False.
                    Sql_Command.Parameters.Add("@Equipamento", SqlDbType.VarChar).Value = _IdEquipamento
                    ' The user written is whatever _UserAlteracao holds. After getdata and no
                    ' change, that is the previous editor's name.
                    Sql_Command.Parameters.Add("@User", SqlDbType.VarChar).Value = _UserAlteracao

                    ' Any failure here or in Open skips to the Catch block. The caller only sees
                    ' the False result, not the exception.
                    Sql_Command.ExecuteNonQuery()
                    retvalue = True
                Catch ex As Exception
                    retvalue = False
                Finally
                    ' Close runs on both success and failure, and it also runs when Open itself
                    ' failed.
                    Sql_Connection.Close()
                    Sql_Command = Nothing
                    Sql_Connection = Nothing
                End Try

                Return retvalue

            End Function

            ''' <summary>
            ''' Loads the row with intId = _Id into the fields. Errors are swallowed, so a caller
            ''' cannot tell a failed load from a successful one except by inspecting the fields.
            ''' </summary>
            Private Sub getdata()
                Dim Sql_Connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim Sql_Command As SqlClient.SqlCommand = New SqlClient.SqlCommand
                Dim Sql_Rst_GetData As SqlClient.SqlDataReader
                Try
                    Sql_Connection.Open()
                    Sql_Command.Connection = Sql_Connection
                    Sql_Command.CommandText = "SELECT intId, strSeccao, strExercicio, strTipoDoc, intNumero, intLinha, strHashCab, strCodArtigo, fltQtd, strCodEquipa, strCodEquipamento, strCodJogador, strNomeJogador, strNomeJogadorCamisola, strNumJogador, bitJogadorGR, strCodModelo, strDescModelo, strFamiliaModelo, strCodCor, strDescCor, strCodTamanho, strDescTamanho, dtmDataRegisto, strUserRegisto, dtmDataAlteracao, strUserAlteracao, intIdEquipamento " & _
                                                "FROM Mov_Encomenda_Modelos " & _
                                                "WHERE intId = @Id"
                    ' _Id must already hold the target key. It is the only input, and it is read
                    ' back from the row afterwards.
                    Sql_Command.Parameters.Add("@Id", SqlDbType.Int).Value = _Id
                    Sql_Rst_GetData = Sql_Command.ExecuteReader()
                    ' The result of Read is not examined. If no row matches, the first Item access
                    ' below throws, and the outer Catch leaves every field as it was.
                    Sql_Rst_GetData.Read()


                    ' These key columns and strHashCab are read without a DBNull check. A
                    ' conversion failure here ends the load at that point, and later fields keep
                    ' their earlier values.
                    _Id = Sql_Rst_GetData.Item("intId")
                    _Seccao = Sql_Rst_GetData.Item("strSeccao")
                    _Exercicio = Sql_Rst_GetData.Item("strExercicio")
                    _TipoDoc = Sql_Rst_GetData.Item("strTipoDoc")
                    _Numero = Sql_Rst_GetData.Item("intNumero")
                    _Linha = Sql_Rst_GetData.Item("intLinha")

                    _HashCab = Sql_Rst_GetData.Item("strHashCab")
                    ' Nullable columns fall back to an empty string, zero or False. For example, a
                    ' NULL fltQtd loads as 0 rather than aborting the load.
                    _Artigo_Codigo = If(IsDBNull(Sql_Rst_GetData.Item("strCodArtigo")), String.Empty, Sql_Rst_GetData.Item("strCodArtigo"))
                    _Quantidade = If(IsDBNull(Sql_Rst_GetData.Item("fltQtd")), 0, Sql_Rst_GetData.Item("fltQtd"))
                    _Equipa_Codigo = If(IsDBNull(Sql_Rst_GetData.Item("strCodEquipa")), String.Empty, Sql_Rst_GetData.Item("strCodEquipa"))
                    _Equipamento_Codigo = If(IsDBNull(Sql_Rst_GetData.Item("strCodEquipamento")), String.Empty, Sql_Rst_GetData.Item("strCodEquipamento"))
                    _Jogador_Codigo = If(IsDBNull(Sql_Rst_GetData.Item("strCodJogador")), String.Empty, Sql_Rst_GetData.Item("strCodJogador"))
                    _Jogador_Nome = If(IsDBNull(Sql_Rst_GetData.Item("strNomeJogador")), String.Empty, Sql_Rst_GetData.Item("strNomeJogador"))
                    _Jogador_Nome_Camisola = If(IsDBNull(Sql_Rst_GetData.Item("strNomeJogadorCamisola")), String.Empty, Sql_Rst_GetData.Item("strNomeJogadorCamisola"))
                    ' The player number is stored as text, so a leading zero such as "07" is kept
                    ' as written.
                    _Jogador_Numero = If(IsDBNull(Sql_Rst_GetData.Item("strNumJogador")), "", Sql_Rst_GetData.Item("strNumJogador"))
                    _Jogador_GR = If(IsDBNull(Sql_Rst_GetData.Item("bitJogadorGR")), False, Sql_Rst_GetData.Item("bitJogadorGR"))
                    _Modelo_Codigo = If(IsDBNull(Sql_Rst_GetData.Item("strCodModelo")), String.Empty, Sql_Rst_GetData.Item("strCodModelo"))
                    _Modelo_Descricao = If(IsDBNull(Sql_Rst_GetData.Item("strDescModelo")), String.Empty, Sql_Rst_GetData.Item("strDescModelo"))
                    _Modelo_Familia = If(IsDBNull(Sql_Rst_GetData.Item("strFamiliaModelo")), String.Empty, Sql_Rst_GetData.Item("strFamiliaModelo"))
                    _Modelo_Cor_Codigo = If(IsDBNull(Sql_Rst_GetData.Item("strCodCor")), String.Empty, Sql_Rst_GetData.Item("strCodCor"))
                    _Modelo_Cor_Descricao = If(IsDBNull(Sql_Rst_GetData.Item("strDescCor")), String.Empty, Sql_Rst_GetData.Item("strDescCor"))
                    _Tamanho_Codigo = If(IsDBNull(Sql_Rst_GetData.Item("strCodTamanho")), String.Empty, Sql_Rst_GetData.Item("strCodTamanho"))
                    _Tamanho_Descricao = If(IsDBNull(Sql_Rst_GetData.Item("strDescTamanho")), String.Empty, Sql_Rst_GetData.Item("strDescTamanho"))
                    ' A NULL equipment id becomes 0, and update would then send that 0 back as the
                    ' parameter value.
                    _IdEquipamento = If(IsDBNull(Sql_Rst_GetData.Item("intIdEquipamento")), 0, Sql_Rst_GetData.Item("intIdEquipamento"))

                    ' The audit fields sit in their own Try block so a failed read here does not
                    ' stop the method. If the date fails, the user field is not read either and
                    ' keeps its prior value.
                    Try
                        _DataRegisto = Sql_Rst_GetData.Item("dtmDataRegisto")
                        _UserRegisto = Sql_Rst_GetData.Item("strUserRegisto")
                    Catch ex As Exception

                    End Try

                    ' This pair is handled the same way as the registration pair. update later
                    ' writes _UserAlteracao back, so whatever is loaded here is what gets saved
                    ' unless it is changed first.
                    Try
                        _DataAlteracao = Sql_Rst_GetData.Item("dtmDataAlteracao")
                        _UserAlteracao = Sql_Rst_GetData.Item("strUserAlteracao")
                    Catch ex As Exception

                    End Try

                    ' The reader is closed before the connection in Finally, but only on the
                    ' success path.
                    Sql_Rst_GetData.Close()
                Catch ex As Exception
                Finally
                    ' The connection is closed whether or not the load succeeded, so a later
                    ' update opens a fresh one.
                    Sql_Connection.Close()
                    Sql_Rst_GetData = Nothing
                    Sql_Command = Nothing
                    Sql_Connection = Nothing
                End Try
            End Sub

        End Class
        
    End Class


End Class

' Saves a customer order held in encomenda to the Mov_Encomenda_Cab table and, when asked, first
' creates or updates the matching customer-order document in the ERP through myEtiApp. gravar
' drives the whole path: the optional gravar_ERP and update_ERP_document calls, then
' validate_save, then isNew to choose insert or update, then the gravar of each line and of each
' model whose article matches that line, and finally getdata. The methods share the instance's
' message and afected_rows members, the conexao connection string and GlobalUtilizador. Each
' database helper opens and closes its own connection and no transaction spans them, so a failure
' part way leaves the rows already written in place.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraBars
Imports BETRACEDLL.Class_RstGlobais


Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Classes"
    Partial Public Class encomenda

#Region "Variaveis"
        Private _Id As Integer = 0
        Private _Seccao As String = String.Empty
        Private _Exercicio As String = String.Empty
        Private _TipoDoc As String = String.Empty
        Private _Numero As Integer = 0
        ''' <summary>
        ''' Identifies the stored header row: isNew looks the row up by this value, and a blank
        ''' value makes gravar take the insert path.
        ''' </summary>
        Private _Hash As String = String.Empty
        Private _Data As DateTime = Date.Now
        Private _Anulado As Boolean = False
        Private _Cliente_Codigo As String = String.Empty
        Private _Cliente_Nome As String = String.Empty
        Private _NumeroExterno As String = String.Empty
        Private _Desconto As Decimal = 0
        Private _Condicao_Pagamento As String = String.Empty
        Private _Moeda_Codigo As String = String.Empty
        Private _Observao As String = String.Empty
        Private _Estado_Codigo As String = String.Empty
        Private _Estado_Data As DateTime = Date.Now
        Private _Estado_Observacao As String = String.Empty
        Private _Total_Desconto As Decimal = 0
        Private _Total_Documento As Decimal = 0
        ''' <summary>
        ''' Keys of the linked ERP document. gravar_ERP creates a new ERP document when any of the
        ''' three texts is blank or the number is 0, and opens the existing one otherwise.
        ''' </summary>
        Private _ERP_Seccao As String = String.Empty
        Private _ERP_Exercicio As String = String.Empty
        Private _ERP_Tipo_Doc As String = String.Empty
        Private _ERP_Numero As Integer = 0
        Private _ERP_StrNumero As String = 0
        ''' <summary>
        ''' gravar saves lines and models after the header and stamps each with the header key and
        ''' hash. A model is tied to a line by article code, not by position.
        ''' </summary>
        Private _Linhas As New List(Of encomenda.linha)
        Private _Modelos As New List(Of encomenda.modelo)
        Private _DataRegisto As DateTime = Date.Now
        Private _UserRegisto As String = String.Empty
        Private _DataAlteracao As DateTime = Date.Now
        Private _UserAlteracao As String = String.Empty

#End Region

        ''' <summary>
        ''' Used for a new order. The number is the next free one for the section, exercise and
        ''' document type at construction time, and gravar takes a fresh one again before inserting,
        ''' so this value may change on save. getdata runs only after all four key fields are set.
        ''' </summary>
        Public Sub New(ByVal seccao As String, ByVal exercicio As String, ByVal tipodoc As String)
            Me._Seccao = seccao
            Me._Exercicio = exercicio
            Me._TipoDoc = tipodoc
            Me._Numero = getNumeroLivre(Me._Seccao, Me._Exercicio, Me._TipoDoc)
            getdata()
        End Sub

        ''' <summary>
        ''' Used for an existing order identified by its full key. getdata runs after the key fields
        ''' are set.
        ''' </summary>
        Public Sub New(ByVal seccao As String, ByVal exercicio As String, ByVal tipodoc As String, ByVal numero As Integer)
            Me._Seccao = seccao
            Me._Exercicio = exercicio
            Me._TipoDoc = tipodoc
            Me._Numero = numero
            getdata()
        End Sub

        ''' <summary>
        ''' Returns the highest stored number for the section, exercise and type plus one. With 41
        ''' as the highest number the result is 42. With no rows, or when the query fails, the
        ''' result is 1.
        ''' </summary>
        Public Shared Function getNumeroLivre(ByVal seccao As String, ByVal exercicio As String, ByVal tipoDoc As String) As Integer
            ' A blank document type gives 0 without touching the database.
            If String.IsNullOrWhiteSpace(tipoDoc) Then
                Return 0
            Else
                Dim ret As Integer = 0
                Dim lastNr As Integer = 0
                Dim cn As New SqlClient.SqlConnection(conexao)
                Dim cm As New SqlClient.SqlCommand
                Try
                    cn.Open()
                    cm.Connection = cn
                    cm.CommandText = "SELECT TOP 1 intNumero FROM Mov_Encomenda_Cab WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc ORDER BY intNumero DESC"
                    cm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = seccao
                    cm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = exercicio
                    cm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = tipoDoc
                    ' With no matching row, ExecuteScalar returns Nothing, which converts to 0
                    ' here and then yields 1 below.
                    lastNr = cm.ExecuteScalar
                Catch ex As Exception
                    ' Any error is treated like an empty table, so numbering restarts at 1.
                    lastNr = 0
                Finally
                    cn.Close()
                    cm = Nothing
                    cn = Nothing
                End Try
                If lastNr = 0 Then
                    ret = 1
                Else
                    ret = lastNr
                    ret += 1
                End If
                Return ret
            End If
        End Function

        ''' <summary>
        ''' The result reports the steps that ran, and on failure message holds the reason. With
        ''' gravarERP set, the ERP document is written before the local rows, so an ERP failure
        ''' stops the save before anything local is written.
        ''' </summary>
        Public Function gravar(ByVal gravarERP As Boolean) As Boolean
            Dim ret As Boolean = False
            afected_rows = 0
            ' Both ERP steps must succeed. update_ERP_document uses the current key, so for an
            ' order not yet in the table it matches no row and still reports success, because an
            ' update of zero rows is not an error.
            If gravarERP Then
                ret = gravar_ERP()
                If ret Then
                    If Not update_ERP_document() Then
                        ret = False
                    End If
                End If
                If Not ret Then Return ret
            End If
            ' Runs after any ERP save. The only check is the payment condition.
            If Not validate_save() Then Return ret
            Dim novo As Boolean? = isNew()
            ' A blank hash forces the insert path whatever isNew returned. If isNew fails it
            ' returns False, so a non-blank hash then goes to update.
            novo = If(String.IsNullOrWhiteSpace(Me._Hash), True, novo)
            If novo Then
                ' The number is read again right before the insert, so an order saved elsewhere
                ' since construction does not keep this order on the same number.
                Me._Numero = getNumeroLivre(Me._Seccao, Me._Exercicio, Me._TipoDoc)
                ret = insert()
            Else
                ret = update()
            End If
            If ret Then
                For Each linha In Me._Linhas
                    ' Needed because a failed model save below only leaves the inner loop. This
                    ' check ends the outer loop on the next pass.
                    If Not ret Then Exit For
                    linha.Seccao = Me._Seccao
                    linha.Exercicio = Me._Exercicio
                    linha.TipoDoc = Me._TipoDoc
                    linha.Numero = Me._Numero
                    linha.HashCab = Me._Hash
                    linha.UserRegisto = GlobalUtilizador
                    linha.UserAlteracao = GlobalUtilizador
                    ' On the first failed line its message is copied up and no further lines or
                    ' models are saved. Lines saved before it stay saved.
                    If Not linha.gravar Then
                        Me.message = linha.message
                        ret = False
                        Exit For
                    End If
                    If ret Then
                        For Each modelo In Me._Modelos
                            ' Every model with the same article as this line is saved with this
                            ' line's number. If two lines share an article, those models are saved
                            ' once per line and end up with the later line's number.
                            If linha.Artigo_Codigo = modelo.Artigo_Codigo Then
                                modelo.Seccao = Me._Seccao
                                modelo.Exercicio = Me._Exercicio
                                modelo.TipoDoc = Me._TipoDoc
                                modelo.Numero = Me._Numero
                                modelo.Linha = linha.Linha
                                modelo.HashCab = Me._Hash
                                modelo.UserRegisto = GlobalUtilizador
                                modelo.UserAlteracao = GlobalUtilizador
                                If Not modelo.gravar Then
                                    Me.message = "Erro ao gravar quantidades por jogador."
                                    ret = False
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next
            End If
            ' Runs on success and failure alike, after all saves.
            Me.getdata()
            Return ret
        End Function

        ''' <summary>
        ''' Only the payment condition is required. A blank or whitespace value fails with a
        ''' message.
        ''' </summary>
        Private Function validate_save() As Boolean
            If String.IsNullOrWhiteSpace(Me._Condicao_Pagamento) Then
                Me.message = "Condição de pagamento não válida."
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' True when no header row has the current hash. A database error gives False, which sends
        ''' gravar to update unless the hash is blank.
        ''' </summary>
        Private Function isNew() As Boolean
            Dim ret As Boolean = True
            Dim cn As New SqlClient.SqlConnection(conexao)
            Dim cm As New SqlClient.SqlCommand
            Try
                cn.Open()
                cm.Connection = cn
                ' The CASE returns bit 0 when a row with the hash exists and 1 otherwise, so
                ' ExecuteScalar yields the "is new" answer directly.
                cm.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Cab WHERE strHash = @Hash) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                cm.Parameters.Add("@Hash", SqlDbType.VarChar).Value = Me._Hash
                ret = cm.ExecuteScalar
            Catch ex As Exception
                ret = False
            Finally
                cn.Close()
                cm = Nothing
                cn = Nothing
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Runs the same existence test as isNew for a value passed in. The argument is compared
        ''' with strHash, not with intNumero, and an error gives False.
        ''' </summary>
        Public Shared Function isNovo(ByVal nr_encomenda As String) As Boolean
            Dim ret As Boolean = True
            Dim cn As New SqlClient.SqlConnection(conexao)
            Dim cm As New SqlClient.SqlCommand
            Try
                cn.Open()
                cm.Connection = cn
                cm.CommandText = "SELECT CASE WHEN EXISTS (SELECT TOP 1 * FROM Mov_Encomenda_Cab WHERE strHash = @Numero) THEN CAST(0 AS BIT) ELSE CAST(1 AS BIT) END"
                cm.Parameters.Add("@Numero", SqlDbType.VarChar).Value = nr_encomenda
                ret = cm.ExecuteScalar
            Catch ex As Exception
                ret = False
            Finally
                cn.Close()
                cm = Nothing
                cn = Nothing
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Writes one header row. dtmDataRegisto comes from the server clock and the registering
        ''' user from _UserRegisto. Any failure returns False with a message, and no exception
        ''' leaves the method.
        ''' </summary>
        Private Function insert() As Boolean
            Dim ret As Boolean = True
            Dim cn As New SqlClient.SqlConnection(conexao)
            Dim cm As New SqlClient.SqlCommand
            Try
                cn.Open()
                cm.Connection = cn
                cm.CommandText = "INSERT INTO Mov_Encomenda_Cab (strSeccao, strExercicio, strTipoDoc, intNumero, strHash, dtmData, bitAnulado, strCodCliente, strNomeCliente, strNumExterno, fltDesconto, strCodPag, strCodMoeda, strObs, strEstado, dtmEstado, strEstadoObs, fltTotalDesconto, fltTotal, strERP_Seccao, strERP_Exercicio, strERP_TipoDoc, intERP_Numero, dtmDataRegisto, strUserRegisto, strERP_Numero, bitConcluida, dtmDataConcluida) VALUES (@Seccao, @Exercicio, @TipoDoc, @Numero, @Hash, @Data, @Anulado, @CodCliente, @NomeCliente, @NumExterno, @Desconto, @CodPagamento, @CodMoeda, @Obs, @CodEstado, @DataEstado, @ObsEstado, @TotalDesconto, @Total, @ERP_Seccao, @ERP_Exercicio, @ERP_TipoDoc, @ERP_Numero, GETDATE(), @User, @StrERPNumero, @Concluida, @DataConcluida)"
                cm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Me._Seccao
                cm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Me._Exercicio
                cm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = Me._TipoDoc
                cm.Parameters.Add("@Numero", SqlDbType.Int).Value = Me._Numero
                cm.Parameters.Add("@Hash", SqlDbType.VarChar).Value = Me._Hash
                ' SqlDbType.Date keeps only the date part of _Data, here and in update.
                cm.Parameters.Add("@Data", SqlDbType.Date).Value = Me._Data
                cm.Parameters.Add("@Anulado", SqlDbType.Bit).Value = Me._Anulado
                cm.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = Me._Cliente_Codigo
                cm.Parameters.Add("@NomeCliente", SqlDbType.VarChar).Value = Me._Cliente_Nome
                cm.Parameters.Add("@NumExterno", SqlDbType.VarChar).Value = Me._NumeroExterno
                cm.Parameters.Add("@Desconto", SqlDbType.Decimal).Value = Me._Desconto
                cm.Parameters.Add("@CodPagamento", SqlDbType.VarChar).Value = Me._Condicao_Pagamento
                cm.Parameters.Add("@CodMoeda", SqlDbType.VarChar).Value = Me._Moeda_Codigo
                cm.Parameters.Add("@Obs", SqlDbType.VarChar).Value = Me._Observao
                cm.Parameters.Add("@CodEstado", SqlDbType.VarChar).Value = Me._Estado_Codigo
                cm.Parameters.Add("@DataEstado", SqlDbType.DateTime).Value = Me._Estado_Data
                cm.Parameters.Add("@ObsEstado", SqlDbType.VarChar).Value = Me._Estado_Observacao
                cm.Parameters.Add("@TotalDesconto", SqlDbType.Decimal).Value = Me._Total_Desconto
                cm.Parameters.Add("@Total", SqlDbType.Decimal).Value = Me._Total_Documento
                ' The ERP columns are filled from the _ERP_ fields.
                cm.Parameters.Add("@ERP_Seccao", SqlDbType.VarChar).Value = Me._ERP_Seccao
                cm.Parameters.Add("@ERP_Exercicio", SqlDbType.VarChar).Value = Me._ERP_Exercicio
                cm.Parameters.Add("@ERP_TipoDoc", SqlDbType.VarChar).Value = Me._ERP_Tipo_Doc
                cm.Parameters.Add("@ERP_Numero", SqlDbType.Int).Value = Me._ERP_Numero
                cm.Parameters.Add("@StrERPNumero", SqlDbType.NVarChar).Value = Me._ERP_StrNumero
                cm.Parameters.Add("@Concluida", SqlDbType.Bit).Value = Concluida
                ' The completion date is the client's current time when Concluida is set,
                ' otherwise NULL.
                cm.Parameters.Add("@DataConcluida", SqlDbType.DateTime).Value = If(Concluida, Date.Now, DBNull.Value)
                cm.Parameters.Add("@User", SqlDbType.VarChar).Value = Me._UserRegisto
                Me.afected_rows = cm.ExecuteNonQuery
                ret = True
            Catch ex As System.Data.SqlClient.SqlException
                ' 2627 is the SQL Server error for a primary key or unique constraint violation
                ' and is reported as a duplicate key. Other SQL errors also carry the stack trace.
                If ex.Number = 2627 Then
                    Me.message = "Erro ao gravar encomenda. Chave duplicada." & vbNewLine & "ERROR: " & ex.Message
                Else
                    Me.message = "Erro ao gravar encomenda." & vbNewLine & "ERROR: " & ex.Message & vbNewLine & ex.StackTrace
                End If
                ret = False
            Catch ex As Exception
                ret = False
                Me.message = "Erro ao gravar encomenda." & vbNewLine & "ERROR: " & ex.Message
            Finally
                cn.Close()
                cm = Nothing
                cn = Nothing
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Rewrites the editable header columns of the row found by section, exercise, type and
        ''' number, not by hash. The change user is GlobalUtilizador, not _UserAlteracao, and the
        ''' change time comes from the server. A key that matches no row still returns True.
        ''' </summary>
        Private Function update() As Boolean
            Dim ret As Boolean = True
            Dim cn As New SqlClient.SqlConnection(conexao)
            Dim cm As New SqlClient.SqlCommand
            Try
                cn.Open()
                cm.Connection = cn
                ' The CASE has no ELSE, so saving with Concluida cleared sets dtmDataConcluida
                ' back to NULL. The key columns, strHash and strERP_Numero are not changed here.
                cm.CommandText = "UPDATE Mov_Encomenda_Cab SET dtmData = @Data, strCodCliente = @CodCliente, strNomeCliente = @NomeCliente, strNumExterno = @NumExterno, fltDesconto = @Desconto, strCodPag = @CodPagamento, strCodMoeda = @CodMoeda, strObs = @Obs, strEstado = @CodEstado, dtmEstado = @DataEstado, strEstadoObs = @ObsEstado, fltTotalDesconto = @TotalDesconto, fltTotal = @Total, strERP_Seccao = @ERP_Seccao, strERP_Exercicio = @ERP_Exercicio, strERP_TipoDoc = @ERP_TipoDoc, intERP_Numero = @ERP_Numero, bitConcluida = @Concluida, dtmDataConcluida = CASE WHEN @Concluida = 1 THEN ISNULL(dtmDataConcluida, @DataConcluida) END, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero "
                cm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Me._Seccao
                cm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Me._Exercicio
                cm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = Me._TipoDoc
                cm.Parameters.Add("@Numero", SqlDbType.Int).Value = Me._Numero
                cm.Parameters.Add("@Data", SqlDbType.Date).Value = Me._Data
                cm.Parameters.Add("@CodCliente", SqlDbType.VarChar).Value = Me._Cliente_Codigo
                cm.Parameters.Add("@NomeCliente", SqlDbType.VarChar).Value = Me._Cliente_Nome
                cm.Parameters.Add("@NumExterno", SqlDbType.VarChar).Value = Me._NumeroExterno
                cm.Parameters.Add("@Desconto", SqlDbType.Decimal).Value = Me._Desconto
                cm.Parameters.Add("@CodPagamento", SqlDbType.VarChar).Value = Me._Condicao_Pagamento
                cm.Parameters.Add("@CodMoeda", SqlDbType.VarChar).Value = Me._Moeda_Codigo
                cm.Parameters.Add("@Obs", SqlDbType.VarChar).Value = Me._Observao
                cm.Parameters.Add("@CodEstado", SqlDbType.VarChar).Value = Me._Estado_Codigo
                cm.Parameters.Add("@DataEstado", SqlDbType.DateTime).Value = Me._Estado_Data
                cm.Parameters.Add("@ObsEstado", SqlDbType.VarChar).Value = Me._Estado_Observacao
                cm.Parameters.Add("@TotalDesconto", SqlDbType.Decimal).Value = Me._Total_Desconto
                cm.Parameters.Add("@Total", SqlDbType.Decimal).Value = Me._Total_Documento
                cm.Parameters.Add("@ERP_Seccao", SqlDbType.VarChar).Value = Me._ERP_Seccao
                cm.Parameters.Add("@ERP_Exercicio", SqlDbType.VarChar).Value = Me._ERP_Exercicio
                cm.Parameters.Add("@ERP_TipoDoc", SqlDbType.VarChar).Value = Me._ERP_Tipo_Doc
                cm.Parameters.Add("@ERP_Numero", SqlDbType.Int).Value = Me._ERP_Numero
                cm.Parameters.Add("@Concluida", SqlDbType.Bit).Value = Concluida
                ' While Concluida is set, the current time is used only when no completion date
                ' is stored yet.
                cm.Parameters.Add("@DataConcluida", SqlDbType.DateTime).Value = If(Concluida, Date.Now, DBNull.Value)
                cm.Parameters.Add("@User", SqlDbType.VarChar).Value = GlobalUtilizador
                Me.afected_rows = cm.ExecuteNonQuery
                ret = True
            Catch ex As Exception
                ret = False
                Me.message = "Erro ao gravar encomenda." & vbNewLine & "ERROR: " & ex.Message
            Finally
                cn.Close()
                cm = Nothing
                cn = Nothing
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Builds the ERP customer-order document from the header and lines and saves it. On
        ''' success the ERP keys are copied back from the saved header. Calls before the Try, such
        ''' as opening the exercise and section or setting lines, are not guarded here, so their
        ''' exceptions pass to the caller of gravar.
        ''' </summary>
        Private Function gravar_ERP() As Boolean
            Dim ret As Boolean = True
            Me.message = String.Empty
            Dim criarDocumento As Boolean = True
            ' Without a complete ERP key, a new document is created in the order's own exercise
            ' and section. With one, the ERP document's exercise and section are opened so Find
            ' can reach it.
            If String.IsNullOrWhiteSpace(Me._ERP_Seccao) OrElse String.IsNullOrWhiteSpace(Me._ERP_Exercicio) OrElse String.IsNullOrWhiteSpace(Me._ERP_Tipo_Doc) OrElse
                Me._ERP_Numero = 0 Then
                criarDocumento = True
                Class_RstGlobais.myEtiApp.OpenExercicio(Me._Exercicio)
                Class_RstGlobais.myEtiApp.OpenSeccao(Me._Seccao)
            Else
                criarDocumento = False
                Class_RstGlobais.myEtiApp.OpenExercicio(Me._ERP_Exercicio)
                Class_RstGlobais.myEtiApp.OpenSeccao(Me._ERP_Seccao)
            End If
            'verifica se o cliente é isento do iva
            Dim ent As Eticadata.ERP.Cliente = Class_RstGlobais.myEtiApp.Tabelas.Clientes.Find(_Cliente_Codigo)
            ' Defaults apply unless the found client is not new and is flagged as tax exempt. In
            ' that case its exemption reason and official code are read for use on the lines.
            Dim codTaxaIsento As Integer = 1
            Dim codMotivoIsencaoIVA As String = String.Empty
            Dim motivoIsencaoIVA As String = String.Empty
            If Not ent.IsNew Then
                If ent.IsentoIVA Then
                    codTaxaIsento = 5
                    codMotivoIsencaoIVA = ent.CodMotivoIsencaoIVA
                    motivoIsencaoIVA = ent.MotivoIsencaoIVA
                End If
            End If
            Dim mov As Eticadata.ERP.MovEncomenda
            ' A new document is started from the order's own document type. An existing one is
            ' located by the stored ERP type, exercise, number and section.
            If criarDocumento Then
                mov = Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasCli.GetNew(Me._TipoDoc)
            Else
                mov = Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasCli.Find(Me._ERP_Tipo_Doc, Me._ERP_Exercicio, Me._ERP_Numero, Me._ERP_Seccao)
            End If
            ' Only a new document gets the client applied through AlteraEntidade. An existing one
            ' just has CodEntidade set below.
            If mov.IsNew Then
                mov.AlteraEntidade(0, Me._Cliente_Codigo, True)
            End If
            ' The currency is changed through AlteraMoeda rather than a header field. The header
            ' discount comes from _Desconto.
            With mov.Cabecalho
                .CodEntidade = Me._Cliente_Codigo
                mov.AlteraMoeda(_Moeda_Codigo, False, False)
                .NumRequisicao = _NumeroExterno
                .Data = Me._Data
                .CodCondPag = _Condicao_Pagamento
                .Obs = _Observao
                .DescontoCab = _Desconto
            End With
            ' lin.Linha is used directly as the ERP line index, so each local line number
            ' addresses the ERP line with the same number.
            For Each lin In Me._Linhas
                ' Type 0 lines carry an article. Article, quantity, unit price, tax code and first
                ' discount are set, plus the exemption reason when the client has one.
                If lin.TipoLinha = 0 Then
                    mov.AlteraArtigo(lin.Linha, lin.Artigo_Codigo, True, False, False, 0, False, False, False, False)
                    mov.AlteraQuantidade(lin.Linha, lin.Quantidade, True, False, False)
                    mov.AlteraPrecoUnitario(lin.Linha, lin.Preco, False)
                    mov.AlteraTaxaIVA(lin.Linha, lin.IVA_Codigo)
                    ' Both reason fields are set only when the reason text is non-empty. The
                    ' official code alone does not trigger this.
                    If Not motivoIsencaoIVA = "" Then
                        mov.Lines(lin.Linha).MotivoIsencaoIVA = motivoIsencaoIVA
                        mov.Lines(lin.Linha).MotivoIsencaoIVACodOfi = codMotivoIsencaoIVA
                    End If
                    With mov.Lines(lin.Linha)
                        .Desconto1 = lin.Desconto
                    End With
                ElseIf lin.TipoLinha = 5 Then
                    ' Type 5 lines become text lines holding only the description. Lines of other
                    ' types are left unchanged apart from the totals recalculation.
                    With mov.Lines(lin.Linha)
                        .TipoLinha = False
                        .DescArtigo = lin.Artigo_Descricao
                    End With
                End If
                ' Totals are recalculated after each line, whatever its type.
                mov.CalculaTotais(lin.Linha)
            Next
            ' With no lines, nothing is validated or saved and ret stays True, so gravar goes on
            ' with the ERP keys unchanged.
            If mov.CountLin > 0 Then
                Try
                    ' The message tags failures by kind: [1] means the update reported an error
                    ' code, [2] means validation failed, and [3] means an exception was thrown.
                    If mov.Validate(True) Then
                        Class_RstGlobais.myEtiApp.Movimentos.MovEncomendasCli.Update(mov)
                        ' An empty EtiErrorCode after Update is the success signal. Only then are
                        ' the section, exercise, type abbreviation, number and its text form taken
                        ' from the saved header.
                        If String.IsNullOrEmpty(mov.EtiErrorCode) Then
                            ERP_Seccao = mov.Cabecalho.CodSeccao
                            ERP_Exercicio = mov.Cabecalho.CodExercicio
                            ERP_Tipo_Doc = mov.Cabecalho.AbrevTpDoc
                            ERP_Numero = mov.Cabecalho.Numero
                            ERP_StrNumero = mov.Cabecalho.NumeroStr
                            ret = True
                        Else
                            ret = False
                            Me.message = "[1]Erro ao criar encomenda no eticadata: " & mov.EtiErrorDescription & vbNewLine & mov.EtiWarningDescription
                        End If
                    Else
                        Me.message = "[2]Erro ao criar encomenda no eticadata: " & mov.EtiErrorDescription & vbNewLine & mov.EtiWarningDescription
                        ret = False
                    End If
                Catch ex As Exception
                    Me.message = "[3]Erro ao criar encomenda no eticadata: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                    ret = False
                End Try
            End If
            mov = Nothing


            Return ret
        End Function

        ''' <summary>
        ''' Writes the four ERP key fields onto the header row with the current local key. In the
        ''' code shown, only insert writes the text form of the ERP number. A key that matches no
        ''' row is not an error and returns True.
        ''' </summary>
        Private Function update_ERP_document() As Boolean
            Dim ret As Boolean = True
            Dim cn As New SqlClient.SqlConnection(conexao)
            Dim cm As New SqlClient.SqlCommand
            Try
                cn.Open()
                cm.Connection = cn
                cm.CommandText = "UPDATE Mov_Encomenda_Cab SET strERP_Seccao = @ERP_Seccao, strERP_Exercicio = @ERP_Exercicio, strERP_TipoDoc = @ERP_TipoDoc, intERP_Numero = @ERP_Numero WHERE strSeccao = @Seccao AND strExercicio = @Exercicio AND strTipoDoc = @TipoDoc AND intNumero = @Numero "
                cm.Parameters.Add("@Seccao", SqlDbType.VarChar).Value = Me._Seccao
                cm.Parameters.Add("@Exercicio", SqlDbType.VarChar).Value = Me._Exercicio
                cm.Parameters.Add("@TipoDoc", SqlDbType.VarChar).Value = Me._TipoDoc
                cm.Parameters.Add("@Numero", SqlDbType.Int).Value = Me._Numero
                cm.Parameters.Add("@ERP_Seccao", SqlDbType.VarChar).Value = Me._ERP_Seccao
                cm.Parameters.Add("@ERP_Exercicio", SqlDbType.VarChar).Value = Me._ERP_Exercicio
                cm.Parameters.Add("@ERP_TipoDoc", SqlDbType.VarChar).Value = Me._ERP_Tipo_Doc
                cm.Parameters.Add("@ERP_Numero", SqlDbType.Int).Value = Me._ERP_Numero
                Me.afected_rows = cm.ExecuteNonQuery
                ret = True
            Catch ex As Exception
                ret = False
                Me.message = "Erro ao gravar encomenda." & vbNewLine & "ERROR: " & ex.Message
            Finally
                cn.Close()
                cm = Nothing
                cn = Nothing
            End Try
            Return ret
        End Function

    End Class
#End Region

End Class

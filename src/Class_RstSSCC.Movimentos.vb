Imports System.Data.SqlClient

Partial Public Class Class_RstSSCC

    ''' <summary>
    ''' Creates a pallet in Mov_SSCC_Cab (and M01_SSCC_Cab) and returns its id and SSCC. With validaArtigo the
    ''' article must exist in the ERP. estado, when above 0, is recorded as the pallet's first
    ''' state. Runs on the caller's connection and transaction when given; otherwise in its own
    ''' transaction. Any failure is returned in erro and nothing is written.
    ''' </summary>
    Public Sub NovoSSCC(ByRef id As Integer, ByRef sscc As String, ByVal codArtigo As String, ByVal descArtigo As String,
                        ByVal tamanho As String, ByVal peca As String, ByVal dataProducao As Date, ByVal partida As String, ByVal carro As String,
                        ByVal lote As String, ByVal qtdInicial As Decimal, ByVal qtdActual As Decimal, ByVal qtdProd As Decimal, ByVal peso As Double,
                        ByVal dataRegisto As Date, ByVal modulo As String, ByVal ssccMisto As Boolean, ByVal armazem As String, ByVal obs As String,
                        ByVal ordemFabrico As String, ByVal localizacao As String, ByVal estado As Integer, ByVal fechado As Boolean,
                        ByVal validaArtigo As Boolean, ByRef erro As String, ByVal hashOrdem As String,
                        ByVal conn As SqlConnection, ByVal trans As SqlTransaction)
        ' The local connection and transaction stay Nothing when the caller passes conn. Only in
        ' that case does this method commit, roll back or close anything, so a caller's
        ' transaction is always left for the caller to finish.
        Dim cnLocal As SqlConnection = Nothing
        Dim trLocal As SqlTransaction = Nothing
        Try
            ' When conn is given, trans is used exactly as passed, so every command below runs
            ' inside the caller's transaction.
            If conn Is Nothing Then
                cnLocal = New SqlConnection(Class_RstGlobais.conexao)
                cnLocal.Open()
                trLocal = cnLocal.BeginTransaction
                conn = cnLocal
                trans = trLocal
            End If

            ' The article check runs before any write. A missing article throws here, before
            ' anything is inserted, and the message names the code.
            If validaArtigo Then
                Using cmd As New SqlCommand("SELECT COUNT(*) FROM View_ERP_Artigos WHERE strCodigo = @Artigo", conn, trans)
                    cmd.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = If(codArtigo, String.Empty)
                    If CInt(cmd.ExecuteScalar) = 0 Then Throw New Exception("Artigo " & codArtigo & " não existe.")
                End Using
            End If

            ' The row is inserted under a unique provisional code, so its id can be found again
            ' without relying on identity functions; the real SSCC is derived from that id.
            Dim provisorio As String = Guid.NewGuid.ToString("N")
            ' Every text argument that is Nothing is stored as an empty string, bitEliminado
            ' always starts at 0, and the two Decimal quantities are stored as Double in the Float
            ' columns.
            Using cmd As New SqlCommand("INSERT INTO Mov_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strTamanho, strPeca, dtmDataProducao, " &
                                        "strPartida, strCarro, strIA_10_Lote, fltQuantidadeInicial, fltQtdActual, fltPeso, strModulo, bitSSCCMisto, " &
                                        "strCodArmazem, strObs, strOrdemFabrico, strLocalizacao, bitFechado, bitEliminado, strHashOrdem, dtmDataRegisto, strUserRegisto) " &
                                        "VALUES (@SSCC, @Artigo, @Descricao, @Tamanho, @Peca, @DataProducao, @Partida, @Carro, @Lote, @QtdInicial, @QtdActual, " &
                                        "@Peso, @Modulo, @Misto, @Armazem, @Obs, @OrdemFabrico, @Localizacao, @Fechado, 0, @HashOrdem, @DataRegisto, @User)", conn, trans)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = provisorio
                cmd.Parameters.Add("@Artigo", SqlDbType.NVarChar).Value = If(codArtigo, String.Empty)
                cmd.Parameters.Add("@Descricao", SqlDbType.NVarChar).Value = If(descArtigo, String.Empty)
                cmd.Parameters.Add("@Tamanho", SqlDbType.NVarChar).Value = If(tamanho, String.Empty)
                cmd.Parameters.Add("@Peca", SqlDbType.NVarChar).Value = If(peca, String.Empty)
                cmd.Parameters.Add("@DataProducao", SqlDbType.DateTime).Value = dataProducao
                cmd.Parameters.Add("@Partida", SqlDbType.NVarChar).Value = If(partida, String.Empty)
                cmd.Parameters.Add("@Carro", SqlDbType.NVarChar).Value = If(carro, String.Empty)
                cmd.Parameters.Add("@Lote", SqlDbType.NVarChar).Value = If(lote, String.Empty)
                cmd.Parameters.Add("@QtdInicial", SqlDbType.Float).Value = CDbl(qtdInicial)
                cmd.Parameters.Add("@QtdActual", SqlDbType.Float).Value = CDbl(qtdActual)
                cmd.Parameters.Add("@Peso", SqlDbType.Float).Value = peso
                cmd.Parameters.Add("@Modulo", SqlDbType.NVarChar).Value = If(modulo, String.Empty)
                cmd.Parameters.Add("@Misto", SqlDbType.Bit).Value = ssccMisto
                cmd.Parameters.Add("@Armazem", SqlDbType.NVarChar).Value = If(armazem, String.Empty)
                cmd.Parameters.Add("@Obs", SqlDbType.NVarChar).Value = If(obs, String.Empty)
                cmd.Parameters.Add("@OrdemFabrico", SqlDbType.NVarChar).Value = If(ordemFabrico, String.Empty)
                cmd.Parameters.Add("@Localizacao", SqlDbType.NVarChar).Value = If(localizacao, String.Empty)
                cmd.Parameters.Add("@Fechado", SqlDbType.Bit).Value = fechado
                cmd.Parameters.Add("@HashOrdem", SqlDbType.NVarChar).Value = If(hashOrdem, String.Empty)
                cmd.Parameters.Add("@DataRegisto", SqlDbType.DateTime).Value = dataRegisto
                ' The registering user comes from the global user, not from a parameter, and the
                ' M01 copy and the production row take it too.
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = If(Class_RstGlobais.GlobalUtilizador, String.Empty)
                cmd.ExecuteNonQuery()
            End Using

            Dim novoId As Integer
            ' The provisional code is a fresh GUID, so this lookup finds only the row just
            ' inserted on this connection and transaction.
            Using cmd As New SqlCommand("SELECT intId FROM Mov_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", conn, trans)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = provisorio
                novoId = CInt(cmd.ExecuteScalar)
            End Using
            ' The pallet is also kept in the shop-floor table (M01_SSCC_Cab), where the stock screens
            ' and labels read SSCCs; its id there numbers the SSCC, as for every other SSCC.
            Dim idM01 As Integer
            ' The M01 row is copied from the Mov row just written, so both hold the same values
            ' even where the column names differ (strPeca to StrPeça, strUserRegisto to strUser).
            ' The INSERT returns no result set, so ExecuteScalar reads the SELECT that follows it,
            ' again found by the provisional code.
            Using cmd As New SqlCommand("INSERT INTO M01_SSCC_Cab (strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, StrPeça, StrTamanho, strIA_10_Lote, fltQuantidadeInicial, " &
                                        "fltQtdActual, fltPeso, strModulo, bitSSCCMisto, strCodArmazem, strObs, strOrdemFabrico, strUser, dtmDataRegisto, bitEliminado) " &
                                        "SELECT strIA_00_SSCC, strArtigoCodigo, strArtigoDescricao, strPeca, strTamanho, strIA_10_Lote, fltQuantidadeInicial, " &
                                        "fltQtdActual, fltPeso, strModulo, bitSSCCMisto, strCodArmazem, strObs, strOrdemFabrico, strUserRegisto, dtmDataRegisto, 0 FROM Mov_SSCC_Cab WHERE intId = @Id; " &
                                        "SELECT intIdCabSSCC FROM M01_SSCC_Cab WHERE strIA_00_SSCC = @SSCC", conn, trans)
                cmd.Parameters.Add("@Id", SqlDbType.Int).Value = novoId
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = provisorio
                idM01 = CInt(cmd.ExecuteScalar)
            End Using
            ' The SSCC is built from the M01 id, not from the Mov_SSCC_Cab id returned in id.
            Dim novoSSCC As String = obj_RstMovSSCC.CodigoSSCC(idM01)
            ' Both tables get the real code in one batch, replacing the GUID. The production and
            ' state rows are keyed by this final code, so they must come after this update.
            Using cmd As New SqlCommand("UPDATE Mov_SSCC_Cab SET strIA_00_SSCC = @SSCC WHERE intId = @Id; UPDATE M01_SSCC_Cab SET strIA_00_SSCC = @SSCC WHERE intIdCabSSCC = @IdM01", conn, trans)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = novoSSCC
                cmd.Parameters.Add("@Id", SqlDbType.Int).Value = novoId
                cmd.Parameters.Add("@IdM01", SqlDbType.Int).Value = idM01
                cmd.ExecuteNonQuery()
            End Using

            ' The pallet's produced quantity is kept per production row (Mov_Producao), where the
            ' pallet lists sum it.
            If CDbl(qtdProd) <> 0 Then
                ' This runs only for a nonzero produced quantity, so a quantity of 0 writes no
                ' production row.
                Using cmd As New SqlCommand("INSERT INTO Mov_Producao (strSSCC, fltQtdProd, dtmDataRegisto, strUserRegisto) VALUES (@SSCC, @Qtd, GETDATE(), @User)", conn, trans)
                    cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = novoSSCC
                    cmd.Parameters.Add("@Qtd", SqlDbType.Float).Value = CDbl(qtdProd)
                    cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = If(Class_RstGlobais.GlobalUtilizador, String.Empty)
                    cmd.ExecuteNonQuery()
                End Using
            End If

            ' A state of 0 or below records no state. AtualizarEstado reports failure through
            ' msgEstado instead of throwing, so the message is thrown again here to reach the
            ' Catch and undo the pallet.
            If estado > 0 Then
                Dim msgEstado As String = String.Empty
                AtualizarEstado(novoSSCC, estado, Class_RstGlobais.GlobalUtilizador, msgEstado, conn, trans)
                If Not String.IsNullOrWhiteSpace(msgEstado) Then Throw New Exception(msgEstado)
            End If

            ' The ByRef outputs and the instance's properties are set only after every write
            ' succeeded. On failure, id and sscc keep the values the caller passed.
            If trLocal IsNot Nothing Then trLocal.Commit()
            id = novoId
            sscc = novoSSCC
            ' The instance's Codigo and quantities are set too, so after a successful call this
            ' object describes the new pallet.
            Codigo = novoSSCC
            QtdInicial = qtdInicial
            QtdAtual = qtdActual
        Catch ex As Exception
            ' With a caller's transaction nothing is rolled back here. The writes already made
            ' stay pending in that transaction, and the caller must undo them, as DivideSSCC does
            ' by throwing on erro.
            If trLocal IsNot Nothing Then
                Try
                    ' A failing rollback is ignored, so erro still carries the original failure
                    ' rather than the rollback's.
                    trLocal.Rollback()
                Catch
                End Try
            End If
            ' erro is written only on failure. A caller must pass it empty and test it afterwards,
            ' as DivideSSCC does.
            erro = "Erro ao criar SSCC: " & ex.Message
        Finally
            If cnLocal IsNot Nothing Then cnLocal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Moves qtd from pallet sscc to a new pallet of the same article, batch and order, and returns
    ''' its SSCC in novoSSCC. Warehouse and location default to the source's; estado 0 keeps the
    ''' source's state; peso is the new pallet's weight. Runs on the caller's connection and
    ''' transaction when given; otherwise in its own transaction. Failures come back in msg.
    ''' </summary>
    Public Shared Sub DivideSSCC(ByVal sscc As String, ByVal qtd As Double, ByRef novoSSCC As String, ByVal utilizador As String,
                                 ByVal armazem As String, ByVal localizacao As String, ByVal peso As Double, ByVal estado As Integer,
                                 ByVal obs As String, ByRef msg As String, ByVal conn As SqlConnection, ByVal trans As SqlTransaction)
        ' This uses the same pattern as NovoSSCC: its own connection and transaction only when
        ' conn is Nothing.
        Dim cnLocal As SqlConnection = Nothing
        Dim trLocal As SqlTransaction = Nothing
        Try
            If conn Is Nothing Then
                cnLocal = New SqlConnection(Class_RstGlobais.conexao)
                cnLocal.Open()
                trLocal = cnLocal.BeginTransaction
                conn = cnLocal
                trans = trLocal
            End If

            ' Only a pallet that is not deleted can be divided. An unknown or deleted code yields
            ' no row and fails below.
            Dim origem As New DataTable
            Using cmd As New SqlCommand("SELECT strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQtdActual, strCodArmazem, strLocalizacao, strOrdemFabrico, strHashOrdem " &
                                        "FROM Mov_SSCC_Cab WHERE strIA_00_SSCC = @SSCC AND bitEliminado = 0", conn, trans)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    origem.Load(dr)
                End Using
            End Using
            If origem.Rows.Count = 0 Then Throw New Exception("SSCC " & sscc & " não existe.")
            Dim o As DataRow = origem.Rows(0)
            ' A NULL current quantity counts as 0, and then any qtd is rejected by the check
            ' below.
            Dim qtdOrigem As Double = If(IsDBNull(o("fltQtdActual")), 0, CDbl(o("fltQtdActual")))
            ' The check accepts 0 < qtd <= qtdOrigem. With 10 on the pallet, qtd 10 is accepted
            ' and leaves 0, while qtd 0 or 10.5 is rejected before anything is written.
            If qtd <= 0 OrElse qtd > qtdOrigem Then Throw New Exception("Quantidade a dividir inválida (" & qtd & " de " & qtdOrigem & ").")

            ' Both tables are decreased by the same amount, matched by code. The subtraction uses
            ' the stored value at update time, not qtdOrigem read above.
            Using cmd As New SqlCommand("UPDATE Mov_SSCC_Cab SET fltQtdActual = fltQtdActual - @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC; " &
                                        "UPDATE M01_SSCC_Cab SET fltQtdActual = fltQtdActual - @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC", conn, trans)
                cmd.Parameters.Add("@Qtd", SqlDbType.Float).Value = qtd
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = If(utilizador, String.Empty)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = sscc
                cmd.ExecuteNonQuery()
            End Using

            ' An estado of 0 or below takes the source pallet's current state. It is read before
            ' the new pallet exists, on the same connection and transaction.
            If estado <= 0 Then estado = GetEstado(sscc, conn, trans)
            ' An obs that is empty or "0" adds nothing. Otherwise it follows the source code after
            ' " - " in the new pallet's observation text.
            Dim texto As String = "Divisão do SSCC " & sscc & If(String.IsNullOrWhiteSpace(obs) OrElse obs = "0", "", " - " & obs)
            Dim novo As New Class_RstSSCC
            Dim novoId As Integer = 0
            Dim novoCodigo As String = String.Empty
            Dim erro As String = String.Empty
            ' The new pallet gets qtd as its initial, current and produced quantity, so NovoSSCC
            ' also writes a production row. The article check is skipped, and the pallet starts
            ' open. Passing conn and trans puts the new pallet in the same transaction as the
            ' decrease above.
            novo.NovoSSCC(novoId, novoCodigo, o("strArtigoCodigo").ToString, o("strArtigoDescricao").ToString, "", "", Date.Now, "", "",
                          o("strIA_10_Lote").ToString, CDec(qtd), CDec(qtd), CDec(qtd), peso, Date.Now, "Divisão SSCC", False,
                          If(String.IsNullOrWhiteSpace(armazem), o("strCodArmazem").ToString, armazem), texto, o("strOrdemFabrico").ToString,
                          If(String.IsNullOrWhiteSpace(localizacao), o("strLocalizacao").ToString, localizacao), estado, False, False, erro,
                          o("strHashOrdem").ToString, conn, trans)
            ' NovoSSCC does not roll back a caller's transaction, so its error is thrown here.
            ' That sends control to the Catch, which rolls back the decrease together with the
            ' partial new pallet when this method owns the transaction.
            If Not String.IsNullOrWhiteSpace(erro) Then Throw New Exception(erro)

            ' novoSSCC is set only after the commit. On failure it keeps the value the caller
            ' passed.
            If trLocal IsNot Nothing Then trLocal.Commit()
            novoSSCC = novoCodigo
        Catch ex As Exception
            If trLocal IsNot Nothing Then
                Try
                    trLocal.Rollback()
                Catch
                End Try
            End If
            ' msg is written only on failure, so callers test it for text after the call.
            msg = "Erro ao dividir SSCC: " & ex.Message
        Finally
            If cnLocal IsNot Nothing Then cnLocal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Records a new state of the pallet (see ESTADOS); GetEstado then returns it. Runs on the
    ''' caller's connection and transaction when given. Failures come back in msg.
    ''' </summary>
    Public Shared Sub AtualizarEstado(ByVal sscc As String, ByVal estado As Integer, ByVal utilizador As String, ByRef msg As String,
                                      ByVal conn As SqlConnection, ByVal trans As SqlTransaction)
        ' No transaction is opened here. Without conn, the insert runs alone on a new connection
        ' and takes effect at once.
        Dim cnLocal As SqlConnection = Nothing
        Try
            If conn Is Nothing Then
                cnLocal = New SqlConnection(Class_RstGlobais.conexao)
                cnLocal.Open()
                conn = cnLocal
                ' A trans passed without conn is dropped, since it cannot belong to the new
                ' connection.
                trans = Nothing
            End If
            ' Each call inserts a new state row rather than changing an earlier one, so earlier
            ' states stay recorded.
            Using cmd As New SqlCommand("INSERT INTO Mov_SSCC_Estados (strSSCC, intEstado, dtmDataRegisto, strUserRegisto) VALUES (@SSCC, @Estado, GETDATE(), @User)", conn, trans)
                cmd.Parameters.Add("@SSCC", SqlDbType.NVarChar).Value = If(sscc, String.Empty)
                cmd.Parameters.Add("@Estado", SqlDbType.Int).Value = estado
                cmd.Parameters.Add("@User", SqlDbType.NVarChar).Value = If(utilizador, String.Empty)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' msg is set only on failure. NovoSSCC passes an empty string and throws if any text
            ' comes back.
            msg = "Erro ao alterar estado do SSCC: " & ex.Message
        Finally
            If cnLocal IsNot Nothing Then cnLocal.Close()
        End Try
    End Sub

End Class

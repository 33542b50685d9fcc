''' <summary>
''' Reads and records ink usage on printing machines against SQL Server tables. Shared query methods
''' fill DataTables or ByRef outputs for selection screens, and shared write methods put an SSCC
''' onto a machine and log its consumption. Each method opens its own connection from
''' BETRACEDLL.Class_RstGlobais.conexao and shows errors in a message box instead of throwing. The
''' write path starts with EnviarParaMaquina, which inserts an open M03_TintasProducao row.
''' ConsumoTinta and its wrappers then log consumption, close that row and set the SSCC header
''' quantity. Open rows (bitConcluido NULL) are the shared state that ValidaSSCC_EmMaquina tests to
''' allow or block each operation.
''' </summary>
Public Class Class_RstControloTintas

    ''' <summary>
    ''' Strings start at String.Empty and quantities at 0, so reading any property before it is set
    ''' gives an empty value rather than Nothing.
    ''' </summary>
    Public Sub New()
        _NumOF = String.Empty
        _codDesenho = String.Empty
        _ofSelecionada = String.Empty
        _picDesenho = String.Empty
        _qtdProduzir = 0
        _qtdProduzida = 0
    End Sub

    ''' <summary>
    ''' These instance properties only hold values for callers; none of the Shared methods below
    ''' read or write them.
    ''' </summary>
    Private _NumOF As String
    Public Property NumOF() As String
        Get
            Return _NumOF
        End Get
        Set(ByVal Value As String)
            _NumOF = Value
        End Set
    End Property

    Private _codDesenho As String
    Public Property codDesenho() As String
        Get
            Return _codDesenho
        End Get
        Set(ByVal Value As String)
            _codDesenho = Value
        End Set
    End Property

    Private _ofSelecionada As String
    Public Property ofSelecionada() As String
        Get
            Return _ofSelecionada
        End Get
        Set(ByVal Value As String)
            _ofSelecionada = Value
        End Set
    End Property

    Private _qtdProduzir As Decimal
    Public Property qtdProduzir() As Decimal
        Get
            Return _qtdProduzir
        End Get
        Set(ByVal Value As Decimal)
            _qtdProduzir = Value
        End Set
    End Property

    Private _qtdProduzida As Decimal
    Public Property qtdProduzida() As Decimal
        Get
            Return _qtdProduzida
        End Get
        Set(ByVal Value As Decimal)
            _qtdProduzida = Value
        End Set
    End Property

    Private _picDesenho As String
    Public Property picDesenho() As String
        Get
            Return _picDesenho
        End Get
        Set(ByVal Value As String)
            _picDesenho = Value
        End Set
    End Property

    '' Consulta para lista de máquinas para seleção
    Public Shared Function GetMaquinas() As DataTable
        ' Only SqlException is caught, so after the message box the caller gets an empty table, or
        ' the rows loaded before the failure. Fill opens and closes the connection itself because
        ' it is handed a closed one.
        Dim dt = New DataTable

        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = sqlConnection1
        ' GROUP BY over all four source columns collapses duplicate view rows to one per machine,
        ' drawing, parent and order. A machine with no order still appears, with its NULL NumOF
        ' shown as 'Nenhuma OF'. The machine code is returned twice, as Maquina and CodigoMaquina.
        cmd.CommandText = "SELECT StrCodMaquina AS [Maquina], 
                            StrCodMaquina AS [CodigoMaquina], 
                            COALESCE(CONVERT(varchar(11),NumOF, 1), 'Nenhuma OF') AS [Ordem], 
                            StrCodDesenho AS [Desenho], 
                            StrDesenhoPai AS [DesenhoPai]
                            FROM View_Prod_ListaTodasMaquinasOF
                            group by StrCodMaquina, StrCodDesenho, StrDesenhoPai, NumOF"

        Try
            Dim reader As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            ' The invariant locale keeps the table's string comparisons and sorting independent of
            ' the user's regional settings.
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            reader.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

    Public Shared Function GetCamadas(ByVal versao As String) As DataTable
        Dim dt = New DataTable

        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = sqlConnection1
        ' Lists the layers of one version, leaving out SECADOR and COLA entries and any row whose
        ' BitEliminado is set; IdCamada carries IntNumOrdem.
        cmd.CommandText = "SELECT [IntIdProcesso], [StrCamada] as [Camada], [IntNumOrdem] as [IdCamada] FROM [View_ListaProcessosVersoes] WHERE [IntIdVersao] = @Versao AND [StrCamada] <> 'SECADOR' AND [StrCamada] <> 'COLA' AND [BitEliminado] IS NULL"

        '' Parâmetros
        cmd.Parameters.AddWithValue("Versao", versao)

        Try
            Dim reader As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            reader.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

    Public Shared Function GetSSCCsEquivalentes(ByVal desenho As String, ByVal camada As String) As DataTable
        Dim dt = New DataTable

        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Dim tinta As String
        ' The drawing code needs at least three dot-separated parts. With fewer, d(1) or d(2)
        ' raises IndexOutOfRangeException, which the SqlException handler does not catch, so it
        ' reaches the caller.
        Dim d() = desenho.Split(".")
        cmd.Connection = sqlConnection1
        cmd.CommandText = "SELECT [StrSSCC] as [SSCC] FROM [T034_TintasFormulas] WHERE [BitEliminado] = 0 AND [StrCodArtigo] = @Tinta"

        Try
            '' Parâmetros
            tinta = (d(0)).Replace("E", "T") & "." & d(1) & "." & d(2) & "." & camada
            cmd.Parameters.AddWithValue("Tinta", tinta)

            Dim reader As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            reader.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

    Public Shared Function GetQtdPorProduzir(ByVal desenho As String) As String
        Dim qtd As String = String.Empty
        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = sqlConnection1
        ' Sums the pieces still to be printed for one drawing; grouping on the single filtered
        ' drawing gives at most one row.
        cmd.CommandText = "SELECT desenho, sum(qtd) as quantidade FROM View_PLN_PecasPorEstampar WHERE desenho = @Desenho GROUP BY desenho"

        '' Parâmetros
        cmd.Parameters.AddWithValue("Desenho", desenho)

        Try
            sqlConnection1.Open()
            Dim reader As SqlClient.SqlDataReader
            reader = cmd.ExecuteReader()

            '' Verifica se existe informação
            If Not reader.HasRows Then
                ' With no pending pieces the method returns "0"; the Finally block still closes
                ' the connection on this early return.
                Return "0"
            End If

            reader.Read()
            Try
                ' CInt rounds the sum half to even before it becomes the String result, e.g. 12.5
                ' gives "12" and 13.5 gives "14". A NULL sum fails the conversion and yields "0".
                qtd = CInt(reader("quantidade"))
            Catch ex As Exception
                qtd = "0"
            End Try

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            sqlConnection1.Close()
        End Try
        ' After a SqlException qtd is still String.Empty rather than "0", so callers get an empty
        ' string on database errors.
        Return qtd
    End Function

    Public Shared Sub GetDadosOrdem(ByVal ordem As String, ByRef idMovimento As Integer, ByRef maquina As String)
        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = sqlConnection1
        ' Joins each order header to its lines on number, year, company and document. Only the
        ' first returned row is read, so with several lines per order the machine comes from
        ' whichever row the server returns first.
        cmd.CommandText = "Select A.strNumero as Numero, A.intIdMovimentoProd as IdMovimento, B.strCodMaquina as Maquina
                                From M01_PLN_OrdensFabrico_Cab As A, M01_PLN_OrdensFabrico_Lin As B
                                Where B.intNumero = A.intNumero And
                                B.strAno = A.strAno And
                                B.chrEmp = A.chrEmp And
                                B.strDoc = A.strDoc And
                                strNumero = @Ordem"

        '' Parâmetros
        cmd.Parameters.AddWithValue("Ordem", ordem)

        Try
            sqlConnection1.Open()
            Dim reader As SqlClient.SqlDataReader
            reader = cmd.ExecuteReader()

            '' Verifica se existe informação
            If Not reader.HasRows Then
                ' An unknown order resets both outputs; after a SqlException they instead keep
                ' whatever values the caller passed in.
                idMovimento = 0
                maquina = String.Empty
                Exit Sub
            End If

            reader.Read()
            Try
                ' Each output has its own fallback, so a NULL movement id yields 0 while the
                ' machine is still read.
                idMovimento = CInt(reader("IdMovimento"))
            Catch ex As Exception
                idMovimento = 0
            End Try
            Try
                maquina = reader("Maquina").ToString()
            Catch ex As Exception
                maquina = String.Empty
            End Try
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            sqlConnection1.Close()
        End Try
    End Sub

    '' Pesquisa os desenhos em produção da máquina
    Public Shared Function GetDesenhosEmProducao(ByVal maquina As String) As DataTable
        Dim dt = New DataTable

        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = sqlConnection1
        ' Returns only non-deleted plans that started within the last eight days. Unfinished plans
        ' come first, then not-started ones, newest start first within each group. COALESCE shows
        ' NULL flags as 0, but ORDER BY uses the raw columns, where NULL sorts before 0 and 1.
        cmd.CommandText = "SELECT strNumero AS [Ordem], strCodDesenho AS [Desenho], dtmInicio AS [Inicio], dtmFim AS [Fim], fltQtdPrevista AS [Previsto], COALESCE(bitIniciado,0) AS [IsIniciado], COALESCE(bitConcluido,0) AS [IsConcluido]
                            FROM View_PLN_ListaPlaneamentoMaquina_Historico WHERE strCodMaquina = @Maquina AND bitEliminado IS NULL AND dtmInicio > DATEADD(day, -8, GETDATE()) ORDER BY bitConcluido asc, bitIniciado asc, dtmInicio desc"

        Try
            '' Parâmetros
            cmd.Parameters.AddWithValue("Maquina", maquina)

            Dim reader As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            reader.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

    Public Shared Function GetSSCCEmMaquina(ByVal maquina As String) As DataTable
        Dim dt = New DataTable

        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = sqlConnection1
        ' An SSCC counts as on the machine while its production row has neither a final quantity
        ' nor the concluded flag; UpdateTintaProducao sets both, which drops it from this list.
        ' EnviarParaMaquina stores the machine as "Maq " plus the description, so @Maquina must
        ' carry that prefix to match those rows.
        cmd.CommandText = "SELECT 
                            a.strSSCC AS SSCC, 
                            a.fltQtdEntrada AS QTD, 
                            a.dtmDataRegisto AS Data,
                            c.StrCodDesenho AS Desenho,
                            s.strArtigoDescricao AS Camada
                            FROM 
                            M03_TintasProducao as A, 
                            M04_MovimentosMaquina as C,
                            M01_SSCC_Cab as S
                            WHERE 
                            A.strSSCC = S.strIA_00_SSCC AND
                            A.intIdMovimentoMaq = C.IntId AND
                            fltQtdAtual IS NULL AND 
                            bitConcluido IS NULL AND 
                            strMaquina = @Maquina AND
                            a.dtmDataRegisto > '2021-05-01'
                            order by Desenho, Data"

        Try
            '' Parâmetros
            cmd.Parameters.AddWithValue("Maquina", maquina)

            Dim reader As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            reader.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        Return dt
    End Function

    Public Shared Function EnviarParaMaquina(ByVal sscc As String, ByVal movimento As String, ByVal pesoinicial As String, ByVal descricaomaquina As String) As Boolean
        '' Verifica se já não está na máquina
        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Try
            sqlConnection1.Open()
            cmd.Connection = sqlConnection1
            ' First phase: an SSCC that already has an open production row is refused before
            ' anything is inserted.
            cmd.CommandText = "SELECT COUNT(1) FROM M03_TintasProducao WHERE bitConcluido IS NULL AND strSSCC = @SSCC"

            '' Parâmetros
            cmd.Parameters.AddWithValue("SSCC", sscc)

            '' Procura
            If cmd.ExecuteScalar > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("O SSCC já se encontra em produção.", "Erro", MessageBoxButtons.OK)
                Return False
            End If

        Catch ex As Exception
            ' Any failure here, including connection errors, skips the insert and returns False.
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
            Return False
        Finally
            sqlConnection1.Close()
        End Try

        '' Insere sscc em produção
        sqlConnection1 = New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        cmd = New SqlClient.SqlCommand
        Try
            sqlConnection1.Open()
            cmd.Connection = sqlConnection1
            ' The inserted row leaves fltQtdAtual and bitConcluido NULL, which is what
            ' ValidaSSCC_EmMaquina and GetSSCCEmMaquina treat as being on the machine.
            cmd.CommandText = "INSERT INTO M03_TintasProducao ([intIdMovimentoMaq],[strSSCC],[fltQtdEntrada],[dtmDataRegisto],[strUserRegisto],[strMaquina])  VALUES (@Movimento, @SSCC, @PesoInicial, GETDATE(), @User, @Maquina)"

            '' Parâmetros
            cmd.Parameters.AddWithValue("SSCC", sscc)
            cmd.Parameters.AddWithValue("Movimento", movimento)
            ' CDbl parses the weight text with the current culture. Non-numeric text throws
            ' InvalidCastException, which the handler below catches, so nothing is inserted and
            ' False is returned.
            cmd.Parameters.AddWithValue("PesoInicial", CDbl(pesoinicial))
            ' Machine descriptions are stored with a "Maq " prefix, e.g. "3" is saved as "Maq 3".
            cmd.Parameters.AddWithValue("Maquina", "Maq " & descricaomaquina)
            cmd.Parameters.AddWithValue("User", BETRACEDLL.Class_RstGlobais.GlobalUtilizador)

            '' Executa
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
            Return False
        Finally
            sqlConnection1.Close()
        End Try
        Return True
    End Function

    '' Constantes
    Public Const CONST_COZINHA As Integer = 1
    ''' <summary>
    ''' These codes are written to intIdTipoConsumo. ConsumoTinta treats CONST_PRODUCAO and
    ''' CONST_DIVISAO specially, and the wrappers below pass the other codes.
    ''' </summary>
    Public Const CONST_PRODUCAO As Integer = 2
    Public Const CONST_LAVAGEM As Integer = 3
    Public Const CONST_DERRAME As Integer = 4
    Public Const CONST_SECAGEM As Integer = 5
    Public Const CONST_RECEBESOBRA As Integer = 6
    Public Const CONST_FORNECESOBRA As Integer = 7
    Public Const CONST_DESPERDICIOSOBRA As Integer = 8
    Public Const CONST_DIVISAO As Integer = 9

    Public Shared Function ValidaSSCC_EmMaquina(ByVal sscc As String) As Boolean
        '' Verifica se já não está na máquina
        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Try
            sqlConnection1.Open()
            cmd.Connection = sqlConnection1
            ' Returns True only when the SSCC has an open production row. Any error is shown and
            ' also returns False, the same answer as not being on a machine.
            cmd.CommandText = "SELECT COUNT(1) FROM M03_TintasProducao WHERE bitConcluido IS NULL AND strSSCC = @SSCC"

            '' Parâmetros
            cmd.Parameters.AddWithValue("SSCC", sscc)

            '' Procura
            If cmd.ExecuteScalar = 0 Then
                Return False
            End If

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
            Return False
        Finally
            sqlConnection1.Close()
        End Try
        Return True
    End Function

    Public Shared Sub InsereConsumo(ByVal sscc As String, ByVal tipoconsumo As Integer, ByVal consumo As Double)
        '' Insere o consumo            
        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Try
            sqlConnection1.Open()
            cmd.Connection = sqlConnection1
            ' The header id is the 10 characters starting at zero-based index 7 of the SSCC. A
            ' shorter string throws ArgumentOutOfRangeException, which the handler shows, and
            ' nothing is inserted.
            cmd.CommandText = "INSERT INTO M03_TintasProducao_Consumos ([intIdSSCC_Cab],[intIdTipoConsumo],[fltQtdConsumo],[dtmDataRegisto],[strUserRegisto])  VALUES (@SSCC, @TipoConsumo, @QtdConsumo, GETDATE(), @User)"

            '' Parâmetros
            cmd.Parameters.AddWithValue("SSCC", sscc.Substring(7, 10))
            cmd.Parameters.AddWithValue("TipoConsumo", tipoconsumo)
            cmd.Parameters.AddWithValue("QtdConsumo", consumo)
            cmd.Parameters.AddWithValue("User", BETRACEDLL.Class_RstGlobais.GlobalUtilizador)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            sqlConnection1.Close()
        End Try
    End Sub

    Public Shared Sub UpdateTintaProducao(ByVal pesoatual As Double, ByVal sscc As String)
        '' Updates na última linha do sscc
        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Try
            sqlConnection1.Open()
            cmd.Connection = sqlConnection1
            ' Closes every open production row of the SSCC at once and records the weight left, so
            ' ValidaSSCC_EmMaquina then returns False for it. If there is no open row, nothing
            ' changes.
            cmd.CommandText = "UPDATE M03_TintasProducao SET fltQtdAtual = @QtdAtual, bitConcluido = 1, strUserAlteracao = @User, dtmDataAlteracao = GETDATE() WHERE strSSCC = @SSCC AND bitConcluido IS NULL"

            '' Parâmetros
            cmd.Parameters.AddWithValue("QtdAtual", pesoatual)
            cmd.Parameters.AddWithValue("User", BETRACEDLL.Class_RstGlobais.GlobalUtilizador)
            cmd.Parameters.AddWithValue("SSCC", sscc)

            '' Executa
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            sqlConnection1.Close()
        End Try
    End Sub

    Public Shared Sub UpdateCabSSCC(ByVal pesoatual As Double, ByVal sscc As String)
        '' Updates na última linha do sscc
        Dim sqlConnection1 As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        Try
            sqlConnection1.Open()
            cmd.Connection = sqlConnection1
            ' Overwrites the header's current quantity with the given weight, so the last call
            ' wins.
            cmd.CommandText = "UPDATE M01_SSCC_Cab SET fltQtdActual = @QtdAtual, strUserAlteracao = @User, dtmDataAlteracao = GETDATE() WHERE strIA_00_SSCC = @SSCC"

            '' Parâmetros
            cmd.Parameters.AddWithValue("QtdAtual", pesoatual)
            cmd.Parameters.AddWithValue("User", BETRACEDLL.Class_RstGlobais.GlobalUtilizador)
            cmd.Parameters.AddWithValue("SSCC", sscc)

            '' Executa
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            sqlConnection1.Close()
        End Try
    End Sub

    Public Shared Function ConsumoTinta(ByVal tipoconsumo As Integer, ByVal sscc As String, ByVal pesoatual As Double, ByVal consumo As Double) As Boolean
        ' Production is the only type allowed while the SSCC is on the machine; every other type
        ' is refused in that case.
        If tipoconsumo <> CONST_PRODUCAO Then
            If ValidaSSCC_EmMaquina(sscc) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("O SSCC encontra-se na máquina.", "Erro", MessageBoxButtons.OK)
                Return False
            End If
        End If

        ' Division records no consumption and leaves open rows alone; only the header quantity
        ' below is updated.
        If tipoconsumo <> CONST_DIVISAO Then
            InsereConsumo(sscc, tipoconsumo, consumo)

            ' Closing the open row here means that, after a production consumption, the SSCC no
            ' longer counts as on the machine.
            UpdateTintaProducao(pesoatual, sscc)
        End If

        '' Atualiza também o stock pois já não se regista o inventário físico
        '' Verica se nos interessa pois não fazia sentido acrescentar um novo campo
        UpdateCabSSCC(pesoatual, sscc)

        ' The helpers show their own errors and return nothing, so True here only means the
        ' on-machine check passed.
        Return True
    End Function

    '' Wrappers para o ConsumoTinta para ser mais simples na proc de chamada 
    Public Shared Function ConsumoProducao(ByVal sscc As String, ByVal pesoatual As Double, ByVal consumo As Double) As Boolean
        Return ConsumoTinta(CONST_PRODUCAO, sscc, pesoatual, consumo)
    End Function

    Public Shared Function Desperdicio_Derrame(ByVal sscc As String, ByVal pesoatual As Double, ByVal consumo As Double) As Boolean
        Return ConsumoTinta(CONST_DERRAME, sscc, pesoatual, consumo)
    End Function

    Public Shared Function Desperdicio_Secagem(ByVal sscc As String, ByVal consumo As Double) As Boolean
        ' Passes 0 as the current weight, so the header quantity is set to 0.
        Return ConsumoTinta(CONST_SECAGEM, sscc, 0, consumo)
    End Function

    Public Shared Function Desperdicio_LavagemBalde(ByVal sscc As String, ByVal pesoatual As Double, ByVal consumo As Double) As Boolean
        ' Passes 0 as the current weight, so the header quantity ends at 0.
        Return ConsumoTinta(CONST_LAVAGEM, sscc, 0, consumo)
    End Function

    Public Shared Function Divisao(ByVal sscc As String, ByRef novo_sscc As String, ByVal pesoatual As Double, ByVal pesobalde As Double) As Boolean
        ' The source SSCC must be off the machine before it is split.
        If ValidaSSCC_EmMaquina(sscc) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("O SSCC encontra-se na máquina.", "Erro", MessageBoxButtons.OK)
            Return False
        End If

        '' Invoca a divisão para criar o novo sscc
        Dim sscc_Obj As New obj_RstMovSSCC
        ' True is returned once DivideSSCC returns without throwing.
        sscc_Obj.DivideSSCC(sscc, pesoatual, novo_sscc, BETRACEDLL.Class_RstGlobais.GlobalUtilizador, pesobalde)

        Return True
    End Function

    Public Shared Function TransfereDesperdicio(ByVal ssccDestino As String, ByVal ssccOrigem As String, ByVal consumoRecebe As Double, ByVal consumoFornece As Double, ByVal consumoDesperdicio As Double, ByVal pesoatualDestino As Double, ByVal pesoatualOrigem As Double) As Boolean
        ' Both SSCCs must be off the machine; each ConsumoTinta call below repeats the same check.
        If ValidaSSCC_EmMaquina(ssccDestino) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("O SSCC de Destino encontra-se na máquina.", "Erro", MessageBoxButtons.OK)
            Return False
        End If

        If ValidaSSCC_EmMaquina(ssccOrigem) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("O SSCC de Origem encontra-se na máquina.", "Erro", MessageBoxButtons.OK)
            Return False
        End If

        ' The three steps run on separate connections with no transaction, so if a later step
        ' returns False the earlier writes stay.
        If Not ConsumoTinta(CONST_RECEBESOBRA, ssccDestino, pesoatualDestino, consumoRecebe) Then
            Return False
        End If

        If Not ConsumoTinta(CONST_FORNECESOBRA, ssccOrigem, pesoatualOrigem, consumoFornece) Then
            Return False
        End If

        ' The waste step passes 0 as the weight, so the origin header ends at 0 even though the
        ' previous step set it to pesoatualOrigem, e.g. 5.0 after supplying, then 0 after this
        ' call.
        If Not ConsumoTinta(CONST_DESPERDICIOSOBRA, ssccOrigem, 0, consumoDesperdicio) Then
            Return False
        End If

        Return True
    End Function
End Class

' Runs the shop-floor production screen: the operator picks a customer order or a stock order (or
' scans one), picks a section tile, then starts and ends production and interruptions for that
' section. Nearly every loader resolves the active order the same way, preferring the stock order
' editor when it has a value and falling back to the customer order editor, and takes the section
' from the focused tile. The info grid gcInfo is the shared working set: carregarProducao fills
' it, and the start, finish, breakage and section-check steps all read its rows. Finishing when
' every section tile is flagged as produced marks the order header complete and creates one SSCC
' per order line in gcArtigosGeral. The enabled states of the four action buttons encode the
' current phase: idle, producing or paused.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports BETRACEDLL

Public Class FormProducao
    ''' <summary>
    ''' Seconds added per timer tick. Both tick handlers set it to 1 before use and terminarProducao
    ''' resets it to 0, so it never holds a running total.
    ''' </summary>
    Private segs As Integer = 0
    ''' <summary>
    ''' Fills the customer and stock order pickers, puts the buttons in the idle state, then loads
    ''' the section tiles; carregarSeccoes leaves no tile focused, so no section is selected at
    ''' start.
    ''' </summary>
    Private Sub FormProducao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarClienteProducao()
        carregarOfStock()
        bloquearBotoes()
        carregarSeccoes()
    End Sub

    ''' <summary>
    ''' Rebinds the stock order picker from getAllOfStock, using col_codigo as both stored value and
    ''' display text; it also runs each time the popup opens, so the list is refreshed then.
    ''' Captions sit inside Try, so a missing column only stops the remaining caption changes and
    ''' best-fit still runs.
    ''' </summary>
    Private Sub carregarOfStock()
        glueOfStock.Properties.DataSource = Class_RstFolhaProducao.getAllOfStock
        glueOfStock.Properties.ValueMember = "col_codigo"
        glueOfStock.Properties.DisplayMember = "col_codigo"
        glueOfStock.Properties.PopulateViewColumns()
        Try
            gluevOfStock.Columns("col_codigo").Caption = "Código"
            gluevOfStock.Columns("col_data").Caption = "Data Registo"
            gluevOfStock.Columns("col_completo").Visible = False
        Catch ex As Exception
            'colunas
        End Try
        gluevOfStock.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Rebinds the customer picker from getClientesProducao, keyed and shown by col_codigo;
    ''' glueCliente_QueryPopUp calls it again so the list is current whenever it opens.
    ''' </summary>
    Private Sub carregarClienteProducao()
        glueCliente.Properties.DataSource = Class_RstExpedicao.getClientesProducao
        glueCliente.Properties.ValueMember = "col_codigo"
        glueCliente.Properties.DisplayMember = "col_codigo"
        glueCliente.Properties.PopulateViewColumns()
        Try
            gluevCliente.Columns("col_codigo").Caption = "Código"
            gluevCliente.Columns("col_descricao").Caption = "Descrição"
        Catch ex As Exception
            'colunas
        End Try
        gluevCliente.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Loads the breakage grid for the active order. The stock order wins when both editors have a
    ''' value; otherwise the customer order is used, which may itself be empty.
    ''' </summary>
    Private Sub carregarQuebras()
        Dim numOf As String = String.Empty
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            numOf = glueOF.EditValue
        Else
            numOf = glueOfStock.EditValue
        End If

        gcQuebras.DataSource = Class_RstProducao.Quebra.getView(numOf)
    End Sub

    ''' <summary>
    ''' Binds the section tiles to the sections returned for the "P" argument. The tile template
    ''' must hold at least three TileViewItemElement entries, wired to code, description and the
    ''' Producao flag.
    ''' </summary>
    Public Sub carregarSeccoes()
        gcSeccoes.DataSource = Class_RstSeccao.getView("P")

        'Atribuir as colunas do grid as colunas do formato tile
        TryCast(gc_tvSeccoes.TileTemplate(0), TileViewItemElement).Column = gc_tvSeccoes.Columns("col_codigo")
        TryCast(gc_tvSeccoes.TileTemplate(1), TileViewItemElement).Column = gc_tvSeccoes.Columns("col_descricao")
        TryCast(gc_tvSeccoes.TileTemplate(2), TileViewItemElement).Column = gc_tvSeccoes.Columns("Producao")
        ' Integer.MinValue is the grid's invalid row handle, so no tile is left focused;
        ' carregarProducao and carregarPausas then take their no-section branches until a tile is
        ' clicked or focus is restored.
        gc_tvSeccoes.FocusedRowHandle = Integer.MinValue
        'retirar a coluna da ordem das seções
        Try
            gc_tvSeccoes.Columns("intOrdem").Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds one second to the H:M:S text in lblTimer on each tick by parsing it back into a
    ''' TimeSpan. CInt parses each part, so the unpadded form written by carregarTempoProducao (for
    ''' example "1:5:3") is accepted, and the result is written back padded as "01:05:04".
    ''' </summary>
    Private Sub TempoSeccao_Tick(sender As Object, e As EventArgs) Handles TempoSeccao.Tick
        segs = 1
        Dim SplitTempo() As String = lblTimer.Text.Split(CChar(":"))
        Dim parte As TimeSpan = New TimeSpan(CInt(SplitTempo(0)), CInt(SplitTempo(1)), CInt(SplitTempo(2)))
        lblTimer.Text = parte.Add(New TimeSpan(0, 0, segs)).ToString()
    End Sub

    ''' <summary>
    ''' Shows elapsed production time for the active order as the end date minus the start date,
    ''' both from getDataInicioFim (True asks for the start, False for the end).
    ''' </summary>
    Private Sub carregarTempoProducao()
        Dim numOf As String = String.Empty
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            numOf = glueOF.EditValue
        Else
            numOf = glueOfStock.EditValue
        End If

        Dim dataInicio As Date
        Dim dataFim As Date
        dataInicio = Class_RstProducao.getDataInicioFim(numOf, True)
        dataFim = Class_RstProducao.getDataInicioFim(numOf, False)

        ' A Date compared with Nothing is compared with its default value, so when no start date
        ' comes back the label keeps its current text.
        If dataInicio <> Nothing Then
            Dim tempo As TimeSpan = dataFim - dataInicio
            ' Written without zero padding: 1 h 5 min 3 s gives "1:5:3"; the tick handlers accept
            ' this form.
            lblTimer.Text = tempo.Hours & ":" & tempo.Minutes & ":" & tempo.Seconds
        End If

    End Sub

    ''' <summary>
    ''' Applies the same one-second advance as TempoSeccao_Tick to the interruption clock. It
    ''' expects the H:M:S text set when an interruption starts or by verificarPausas.
    ''' </summary>
    Private Sub TempoInterrupcao_Tick(sender As Object, e As EventArgs) Handles TempoInterrupcao.Tick
        segs = 1
        Dim SplitTempo() As String = lblTempoInterrupcao.Text.Split(CChar(":"))
        Dim parte As TimeSpan = New TimeSpan(CInt(SplitTempo(0)), CInt(SplitTempo(1)), CInt(SplitTempo(2)))
        lblTempoInterrupcao.Text = parte.Add(New TimeSpan(0, 0, segs)).ToString()
    End Sub

    ''' <summary>
    ''' Idle state: only starting production is allowed. Ending production and both interruption
    ''' buttons stay disabled until a run starts.
    ''' </summary>
    Public Sub bloquearBotoes()
        btnIniciarProd.Enabled = True
        btnFimProd.Enabled = False
        btnIniciarInterrupcao.Enabled = False
        btnFimInterrupcao.Enabled = False
    End Sub

    ''' <summary>
    ''' One handler serves all four action buttons and branches on the button that raised the click.
    ''' </summary>
    Private Sub BTNs_Click(sender As Object, e As EventArgs) Handles btnIniciarProd.Click, btnFimProd.Click, btnIniciarInterrupcao.Click, btnFimInterrupcao.Click
        If sender Is btnIniciarProd Then
            ' With no tile focused the value defaults to False, so the missing-section check below
            ' reports it.
            Dim seccaoProduzida As Boolean = If(gc_tvSeccoes.IsValidRowHandle(gc_tvSeccoes.FocusedRowHandle), gc_tvSeccoes.GetFocusedRowCellValue("Producao"), False)
            ' The checks run in this order, and each one ends the click: section already produced,
            ' no order in either editor, no tile focused. Only then is the operator asked to
            ' confirm.
            If seccaoProduzida Then
                MsgBox("Já foi produzida toda a quantidade destinada á secção selecionada.")
                Exit Sub
            End If
            ' And evaluates both sides. Production needs at least one of the two order editors to
            ' hold a value.
            If String.IsNullOrWhiteSpace(glueOF.EditValue) And String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
                MsgBox("Não pode iniciar produção sem um código de encomenda.")
                Exit Sub
            End If
            If Not gc_tvSeccoes.IsValidRowHandle(gc_tvSeccoes.FocusedRowHandle) Then
                MsgBox("Não pode iniciar produção sem indicar uma secção.")
                Exit Sub
            End If
            ' The confirmation text uses the customer order editor's display text and the focused
            ' tile's description.
            Dim frase As String = "Pretende iniciar a encomenda " & glueOF.Text & " na secção " & gc_tvSeccoes.GetFocusedRowCellValue("col_descricao")
            If MsgBox(frase, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                iniciarProducao()
            End If


        ElseIf sender Is btnFimProd Then

            ' Manual finish. False makes the breakage dialog run first, and cancelling it leaves
            ' production running.
            terminarProducao(False)

        ElseIf sender Is btnIniciarInterrupcao Then
            ' Opens the motive dialog modally. The interruption is recorded and the screen moved
            ' to the paused state only when its Estado is OK.
            Dim objInterrupcao As New FormIniciarInterrupcao
            objInterrupcao.ShowDialog()
            If objInterrupcao.Estado = DialogResult.OK Then 'verifica se o motivo foi criado ou cancelado para prosseguir
                ' Passing the dialog makes controlarInterrupcao take the motive from it and record
                ' the start of the interruption.
                controlarInterrupcao(objInterrupcao)
                ' Resets the interruption clock so its tick handler counts from the start of this
                ' pause.
                lblTempoInterrupcao.Text = "00:00:00"
                ' Paused state: only ending the interruption is allowed.
                btnIniciarProd.Enabled = False
                btnFimInterrupcao.Enabled = True
                btnFimProd.Enabled = False
                btnIniciarInterrupcao.Enabled = False


                ' Reloads the pause list. When a tile is focused this also runs verificarPausas on
                ' the new rows and selects the pauses tab.
                carregarPausas()
                TabPane1.SelectedPage = tnpPausas
            End If
            objInterrupcao = Nothing

        ElseIf sender Is btnFimInterrupcao Then
            ' Called without a dialog, so the motive is read from the last row of the pause grid
            ' loaded by carregarPausas.
            controlarInterrupcao()
            ' Back to the producing state: the operator can finish or pause again.
            btnIniciarProd.Enabled = False
            btnFimInterrupcao.Enabled = False
            btnFimProd.Enabled = True
            btnIniciarInterrupcao.Enabled = True

            carregarPausas()
        End If
    End Sub

    ''' <summary>
    ''' Ends production of the focused section. picking is True when the finish comes from a scan in
    ''' txtOrdemFabrico, which skips the breakage dialog. After unlocking the selectors it records
    ''' the section as produced, reloads the grids and re-checks section completion. When every tile
    ''' is flagged as produced, it closes the whole order.
    ''' </summary>
    Private Sub terminarProducao(ByVal picking As Boolean)
        Dim todoOf As Boolean
        If picking = False Then 'só ativa a inserção de quebras se estiver a terminar a produção manualmente e não com o picking
            ' False means the breakage dialog was cancelled, so nothing below runs and production
            ' stays open.
            todoOf = inserirQuebras()
            If todoOf = False Then
                Exit Sub
            End If
        End If
        ' Stopping TempoSeccao lets the form close again, because FormProducao_Closing refuses to
        ' close while it is enabled.
        TempoSeccao.Stop()
        segs = 0
        btnIniciarProd.Enabled = True
        btnFimInterrupcao.Enabled = False
        btnFimProd.Enabled = False
        btnIniciarInterrupcao.Enabled = False
        ' Unlocks section and order selection, which iniciarProducao disabled.
        gbSeccoes.Enabled = True
        glueCliente.Enabled = True
        glueOF.Enabled = True
        glueOfStock.Enabled = True

        ' Must run while the finished section's tile is still focused and gcInfo still holds its
        ' rows, because atualizarSeccaoProduzida reads both.
        atualizarSeccaoProduzida()
        carregarQuebras() 'quebras so tem os erros da seccao em que estou
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            carregarProducao(False)
        Else
            carregarProducao(True)
        End If
        ' Marks the focused tile as produced only if every reloaded row is complete. With zero
        ' rows the loop never exits early, so the tile is marked.
        verificarQuebras() 'só dá check na seccao se tiver todas as quebras fechadas
        Dim primeiraVerificacao As Boolean = True
        'verificar se todas as seccoes estao completas
        For numLinhasSeccoes = 0 To gc_tvSeccoes.RowCount - 1
            Dim seccaoProduzida As Boolean = gc_tvSeccoes.GetRowCellValue(numLinhasSeccoes, "Producao")

            If Not seccaoProduzida Then
                primeiraVerificacao = False
                Exit For
            End If
        Next
        If primeiraVerificacao = True Then 'se primeiraverificaçao = true, todas as secções estão completas
            'é preciso gerar o código sscc e armazem para cada linha da ordem de fabrico e encomendar (possivelmente)
            Dim codArmazem As String = String.Empty

            ' The warehouse code is taken only when the dialog returns OK. On cancel the order is
            ' still marked complete and the SSCCs are created with an empty warehouse code.
            Dim objArmazem As New FormArmazemFimProducao
            objArmazem.ShowDialog()
            If objArmazem.Estado = DialogResult.OK Then
                codArmazem = objArmazem.CodArmazem
            End If

            'atualizar estado ofabrico para completo
            updateCabCompleto()
            ' novoSSCC clears the tile focus and reloads the grids, so nothing after this call can
            ' rely on the focused section.
            novoSSCC(codArmazem)

        End If
    End Sub
    ''' <summary>
    ''' Sets the focused tile's Producao flag once every row in gcInfo has col_completo True. An
    ''' incomplete row leaves the flag as it was; this method never sets it back to False.
    ''' </summary>
    Private Sub verificarQuebras()
        'verificar se há alguma linha por completar
        For numLinhasQuebras = 0 To gc_gvInfo.RowCount - 1
            Dim estadoQuebra As Boolean = gc_gvInfo.GetRowCellValue(numLinhasQuebras, "col_completo")

            If estadoQuebra = False Then
                Exit Sub 'se alguma linha não estiver completa, nao pode dar um check na seccao
            End If
        Next
        'se não houver nenhuma linha por resolver pode dar um check na secção
        gc_tvSeccoes.SetFocusedRowCellValue("Producao", True)
    End Sub
    ''' <summary>
    ''' Records the start through controlarProducao using the rows already in gcInfo, so the grid
    ''' must hold the chosen order and section first. It then moves to the producing state, locks
    ''' section and order selection for the run, and reloads the grid to show the saved state.
    ''' </summary>
    Private Sub iniciarProducao()
        controlarProducao(True)
        btnIniciarProd.Enabled = False  'data inicio
        btnFimInterrupcao.Enabled = False
        btnFimProd.Enabled = True
        btnIniciarInterrupcao.Enabled = True
        gbSeccoes.Enabled = False
        glueCliente.Enabled = False
        glueOF.Enabled = False
        glueOfStock.Enabled = False
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            carregarProducao(False)
        Else
            carregarProducao(True)
        End If
    End Sub

    ''' <summary>
    ''' Saves one section record per row of gcInfo for the focused section and the active order,
    ''' keyed by each row's article and player codes. The same Seccao instance is reused, so only
    ''' CodArtigo and CodJogador change between saves.
    ''' </summary>
    Private Sub atualizarSeccaoProduzida()
        Dim seccao As New Class_RstFolhaProducao.Seccao
        Dim codSeccao As String = gc_tvSeccoes.GetRowCellValue(gc_tvSeccoes.FocusedRowHandle, "col_codigo")
        seccao.CodSeccao = codSeccao
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            seccao.NumOf = glueOF.EditValue
        Else
            seccao.NumOf = glueOfStock.EditValue
        End If

        For i = 0 To gc_gvInfo.RowCount - 1
            seccao.CodArtigo = gc_gvInfo.GetRowCellValue(i, "col_cod_artigo")
            seccao.CodJogador = gc_gvInfo.GetRowCellValue(i, "col_cod_jogador")
            seccao.gravar(Nothing, Nothing)
        Next

    End Sub

    ''' <summary>
    ''' Saves a production record for each row of gcInfo that is not yet complete and skips complete
    ''' rows. With inicioFim True it records a start with the row's produced quantity. With False it
    ''' marks the row complete and saves the requested quantity as produced, so requested 12 with 9
    ''' produced is saved as 12.
    ''' </summary>
    Private Sub controlarProducao(ByVal inicioFim As Boolean)
        ' One object serves every row. Each field is reassigned per row, and Completo stays True
        ' for later rows once the finish branch sets it.
        Dim objProducao As New Class_RstProducao
        Dim completo As Boolean = False
        'Se inicio = true, controlar inicio de producao
        'Caso contrario, controlar fim de producao
        For f = 0 To gc_gvInfo.RowCount - 1
            Dim estadoQuebra As Boolean = False
            estadoQuebra = gc_gvInfo.GetRowCellValue(f, "col_completo")
            If estadoQuebra Then
                completo = True
            Else
                Try

                    If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
                        objProducao.NumOf = glueOF.EditValue
                    Else
                        objProducao.NumOf = glueOfStock.EditValue
                    End If
                    objProducao.CodArtigo = gc_gvInfo.GetRowCellValue(f, "col_cod_artigo")
                    objProducao.QtdRequisitada = gc_gvInfo.GetRowCellValue(f, "col_qtd")
                    objProducao.CodSeccao = gc_gvInfo.GetRowCellValue(f, "col_cod_seccao")
                    objProducao.CodJogador = gc_gvInfo.GetRowCellValue(f, "col_cod_jogador")
                    If inicioFim Then
                        objProducao.QtdProduzida = gc_gvInfo.GetRowCellValue(f, "col_qtd_produzida")
                    Else
                        objProducao.Completo = True
                        objProducao.QtdProduzida = gc_gvInfo.GetRowCellValue(f, "col_qtd")
                    End If

                    ' A failed save becomes an exception so that row's error is shown; the loop
                    ' then continues with the next row.
                    If objProducao.gravar(False) = False Then
                        Throw New Exception()
                    End If
                Catch ex As Exception
                    MsgBox(ex, MsgBoxStyle.Critical)
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks the order header complete. A stock order is sent with a fixed stock customer code
    ''' instead of the value in the customer picker.
    ''' </summary>
    Private Sub updateCabCompleto()
        Dim completa As Boolean
        Dim codCliente As String = glueCliente.EditValue
        Dim numOf As String = String.Empty
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            numOf = glueOF.EditValue
        Else
            numOf = glueOfStock.EditValue
            codCliente = "STOCK-TELTELIN"
        End If

        completa = Class_RstFolhaProducao.updateOFCompleta(codCliente, numOf)
        If completa = False Then
            MsgBox("Não foi possível atualizar o estado do O.F. para completo.", MsgBoxStyle.Exclamation, "BE TRACE")
        End If
    End Sub

    ''' <summary>
    ''' Creates and links one SSCC per line of the whole order. Clearing the tile focus first makes
    ''' carregarProducao take its no-section branch, which loads every order line into
    ''' gcArtigosGeral. The loop then reads each line's article, quantity, line key HashLin and
    ''' header hash.
    ''' </summary>
    Private Sub novoSSCC(ByVal codArmazem As String)
        gc_tvSeccoes.FocusedRowHandle = Integer.MinValue
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            carregarProducao(False)
        Else
            carregarProducao(True)
        End If
        TabPane1.SelectedPage = tnpArtigosOf
        For linhas = 0 To gc_gvArtigosGeral.RowCount - 1
            Dim codArtigo As String = gc_gvArtigosGeral.GetRowCellValue(linhas, "col_cod_artigo")
            Dim descArtigo As String = gc_gvArtigosGeral.GetRowCellValue(linhas, "col_desc_artigo")
            Dim numOf As String
            If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
                numOf = glueOF.EditValue
            Else
                numOf = glueOfStock.EditValue
            End If

            Dim quantidade As String = gc_gvArtigosGeral.GetRowCellValue(linhas, "col_qtd")
            Dim chave As String = gc_gvArtigosGeral.GetRowCellValue(linhas, "HashLin")
            Dim _stridentificacao As String = String.Empty
            Dim cabHash As String = gc_gvArtigosGeral.GetRowCellValue(linhas, "col_hash_cab_encomenda")
            Dim NumOrigem As String = String.Empty
            ' NumOrigem is passed to getERPStrNumero with the header hash, and its value
            ' afterwards becomes the SSCC's document number.
            Class_RstEncomenda.getERPStrNumero(cabHash, NumOrigem)
            Dim noDoc As String = NumOrigem
            ' A DBNull document type or size becomes an empty string before it is passed on.
            Dim tipoDoc As String = If(IsDBNull(gc_gvArtigosGeral.GetRowCellValue(linhas, "strTipoDoc")), "", gc_gvArtigosGeral.GetRowCellValue(linhas, "strTipoDoc"))
            Dim descTamanho As String = If(IsDBNull(gc_gvArtigosGeral.GetRowCellValue(linhas, "strDescTamanho")), "", gc_gvArtigosGeral.GetRowCellValue(linhas, "strDescTamanho"))
            Dim codSSCC As String = String.Empty
            Dim objMov As New obj_RstMovSSCC
            ' The same quantity is given in two argument positions. The user comes from
            ' Class_RstGlobais.GlobalUtilizador, and the order number is upper-cased.
            objMov.NovoSSCC(0,
                              codSSCC,
                              codArtigo,
                              descArtigo,
                              "",
                              descTamanho,
                              "",
                              "",
                              "",
                              0,
                              quantidade,
                              quantidade,
                              0,
                              Class_RstGlobais.GlobalUtilizador, "Produção", False, codArmazem, "", "", "", _stridentificacao, UCase(numOf),
                              noDoc, tipoDoc)
            ' Links the SSCC held in codSSCC to the order line identified by HashLin, with that
            ' quantity.
            objMov.RelacionarSSCCLinOF(codSSCC, quantidade, chave)
        Next
    End Sub

    ''' <summary>
    ''' Records the start or end of an interruption. With a dialog passed in, it is a start and the
    ''' motive comes from the dialog; without one, it is an end and the motive comes from the last
    ''' row of gcPausas. The section code and description come from the focused tile, so a tile must
    ''' still be focused.
    ''' </summary>
    Private Sub controlarInterrupcao(Optional ByVal fa As FormIniciarInterrupcao = Nothing)
        'Decidir se é hora de iniciar ou terminar interrupcao
        'Existe um objeto FormIniciarInterrupcao sse estiver a iniciar uma interrupção
        Dim codMotivo As String
        Dim descMotivo As String
        Dim objInterrupcao As New Class_RstProducao.interupcao
        If fa Is Nothing Then 'terminar interrupçao
            Dim numLinhaInfo As Integer
            numLinhaInfo = gc_gvPausas.RowCount - 1
            codMotivo = gc_gvPausas.GetRowCellValue(numLinhaInfo, "col_cod_motivo")
            descMotivo = gc_gvPausas.GetRowCellValue(numLinhaInfo, "col_desc_motivo")
        Else 'iniciar interrupçao
            codMotivo = fa._CodMotivo
            descMotivo = fa._DescMotivo
        End If
        Dim hashOf As String
        ' The order hash comes from the first order line, so gcArtigosGeral must already be loaded
        ' for this order.
        hashOf = gc_gvArtigosGeral.GetRowCellValue(0, "col_hash")
        Try
            objInterrupcao.CodMotivo = codMotivo
            objInterrupcao.DescMotivo = descMotivo
            If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
                objInterrupcao.CodOf = glueOF.EditValue
            Else
                objInterrupcao.CodOf = glueOfStock.EditValue
            End If
            objInterrupcao.HashOf = hashOf
            objInterrupcao.CodSeccao = gc_tvSeccoes.GetFocusedRowCellValue("col_codigo")
            objInterrupcao.DescSeccao = gc_tvSeccoes.GetFocusedRowCellValue("col_descricao")
            ' Any failed save shows the same generic error message.
            If objInterrupcao.gravar() = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MsgBox("Erro ao gravar ordem de produção.", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Close()
    End Sub

    ''' <summary>
    ''' Reloads gcInfo for the order in glueOF, or in glueOfStock when numOfStock is True, and for
    ''' the focused section. With both an order and a section, it shows that section's rows. With an
    ''' order but no section, it shows every section's rows, loads the order lines into
    ''' gcArtigosGeral and recomputes each tile's Producao flag. With no order, gcInfo stays empty.
    ''' </summary>
    Private Sub carregarProducao(Optional ByVal numOfStock As Boolean = False)
        ' Setting Nothing raises gcInfo_DataSourceChanged, which returns early, and leaves the
        ' grid empty when no order is set.
        gcInfo.DataSource = Nothing
        Dim numOf As String = glueOF.EditValue

        If numOfStock = True Then
            numOf = glueOfStock.EditValue
        End If
        Dim codSeccao As String = gc_tvSeccoes.GetFocusedRowCellValue("col_codigo") 'codigo da seccao com o check de focused row seleccionado

        'obter o cod da seccao e da ordem de fabrico e preencher o grid com a produçao
        If Not String.IsNullOrWhiteSpace(numOf) And Not String.IsNullOrWhiteSpace(codSeccao) Then
            TabPane1.SelectedPage = tnpInfo
            gcInfo.DataSource = Class_RstProducao.getView(numOf, codSeccao)
            ' Hidden after binding because gcInfo_DataSourceChanged keeps col_cod_seccao visible.
            gc_gvInfo.Columns("col_cod_seccao").Visible = False
        End If

        'se não houver seccao mas houver encomenda, preenche o grid com as secções de uma encomenda
        If Not String.IsNullOrWhiteSpace(numOf) And String.IsNullOrWhiteSpace(codSeccao) Then
            gcInfo.DataSource = Class_RstProducao.getView(numOf, "")
            gcArtigosGeral.DataSource = Class_RstFolhaProducao.Linha.getView(numOf)

            ' gcInfo now holds every section's rows, which verificarProducaoSeccao needs to judge
            ' each tile.
            For numlinhasSeccoes = 0 To gc_tvSeccoes.RowCount - 1
                Dim seccao As String = gc_tvSeccoes.GetRowCellValue(numlinhasSeccoes, "col_codigo")
                If verificarProducaoSeccao(seccao) Then
                    gc_tvSeccoes.SetRowCellValue(numlinhasSeccoes, "Producao", True)
                Else
                    gc_tvSeccoes.SetRowCellValue(numlinhasSeccoes, "Producao", False)
                End If
            Next
            TabPane1.SelectedPage = tnpArtigosOf
        End If
        ' Runs in every case, including when no order is set.
        carregarTempoProducao()
        gc_gvInfo.BestFitColumns()
        gc_gvArtigosGeral.BestFitColumns()
        ' Leaves no info row focused.
        gc_gvInfo.FocusedRowHandle = Integer.MinValue
    End Sub

    ''' <summary>
    ''' Loads pauses for the active order. With no tile focused it asks for all sections by passing
    ''' an empty section code and skips verificarPausas, which needs a focused tile.
    ''' </summary>
    Private Sub carregarPausas()
        Dim numOf As String
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            numOf = glueOF.EditValue
        Else
            numOf = glueOfStock.EditValue
        End If
        Dim codSeccao As String = gc_tvSeccoes.GetFocusedRowCellValue("col_codigo")
        If String.IsNullOrWhiteSpace(codSeccao) Then
            gcPausas.DataSource = Class_RstProducao.interupcao.getView(numOf, "")
        Else
            gcPausas.DataSource = Class_RstProducao.interupcao.getView(numOf, codSeccao)
            verificarPausas()
        End If
    End Sub

    ''' <summary>
    ''' A pause row counts as still open when col_user_alteracao is empty or DBNull. DBNull is first
    ''' mapped to an empty string, which VB compares equal to Nothing. For the first open row it
    ''' shows the time elapsed since col_data_registo, switches to the paused state and selects the
    ''' pauses tab.
    ''' </summary>
    Private Sub verificarPausas()
        'se estiver uma pausa aberta, inicia o cronometro que lhe está associado
        If gc_tvSeccoes.IsValidRowHandle(gc_tvSeccoes.FocusedRowHandle) Then
            For linhasTempos = 0 To gc_gvPausas.RowCount - 1
                Dim numRegisto As String = If(IsDBNull(gc_gvPausas.GetRowCellValue(linhasTempos, "col_user_alteracao")), "", gc_gvPausas.GetRowCellValue(linhasTempos, "col_user_alteracao"))
                If numRegisto = Nothing Then
                    Dim data As Date = gc_gvPausas.GetRowCellValue(linhasTempos, "col_data_registo")
                    ' A pause started at 10:00:00 and checked at 11:02:05 gives "1:2:5", which the
                    ' interruption tick handler then advances.
                    Dim tempo As TimeSpan = Date.Now - data
                    lblTempoInterrupcao.Text = tempo.Hours & ":" & tempo.Minutes & ":" & tempo.Seconds
                    btnIniciarProd.Enabled = False  'data inicio
                    btnFimInterrupcao.Enabled = True
                    btnFimProd.Enabled = False
                    btnIniciarInterrupcao.Enabled = False
                    TabPane1.SelectedPage = tnpPausas
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns False as soon as a row of the given section in gcInfo is incomplete, and True
    ''' otherwise. A section with no rows counts as produced: with rows (A, True) and (B, False), A
    ''' gives True, B gives False and a section C with no rows gives True.
    ''' </summary>
    Private Function verificarProducaoSeccao(ByVal seccao As String) As Boolean

        Dim resultado As Boolean = True
        For railInfo = 0 To gc_gvInfo.RowCount - 1
            Dim codSeccao As String = gc_gvInfo.GetRowCellValue(railInfo, "col_cod_seccao")
            Dim completo As Boolean = gc_gvInfo.GetRowCellValue(railInfo, "col_completo")
            If seccao = codSeccao Then
                If Not completo Then
                    resultado = False
                    Exit For
                End If
            End If
        Next
        Return resultado
    End Function

    ''' <summary>
    ''' Selecting a tile enables the scan box, shows the label print button only for the last tile,
    ''' and reloads that section's production and pauses. It then checks whether a run is already in
    ''' progress.
    ''' </summary>
    Private Sub gc_tvSeccoes_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvSeccoes.ItemClick
        txtOrdemFabrico.Enabled = True
        ' IsLastRow refers to the focused tile.
        If gc_tvSeccoes.IsLastRow Then
            btnImprimirEtiqueta.Visible = True
        Else
            btnImprimirEtiqueta.Visible = False
        End If
        ' Start is enabled here, but carregarPausas and verificarProducaoEmCurso below can switch
        ' the buttons to the paused or producing state.
        btnIniciarProd.Enabled = True
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            carregarProducao(False)
        Else
            carregarProducao(True)
        End If
        Me.carregarPausas()
        If (gc_tvSeccoes.IsValidRowHandle(gc_tvSeccoes.FocusedRowHandle)) Then
            verificarProducaoEmCurso()
        End If


    End Sub

    ''' <summary>
    ''' Colours each info row by col_completo: green when complete, khaki otherwise. Reset clears
    ''' any earlier appearance first.
    ''' </summary>
    Private Sub gc_gvInfo_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvInfo.RowStyle
        e.Appearance.Reset()

        Dim rhand As Integer = e.RowHandle
        Dim completo As Boolean = gc_gvInfo.GetRowCellValue(rhand, "col_completo")
        If completo Then
            e.Appearance.BackColor = Color.SpringGreen
        Else
            e.Appearance.BackColor = Color.Khaki
        End If
    End Sub

    ''' <summary>
    ''' Only produced sections are recoloured green; other tiles keep their template appearance.
    ''' </summary>
    Private Sub gc_tvSeccoes_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles gc_tvSeccoes.ItemCustomize
        Dim rownum As Integer = e.RowHandle
        Dim estadoSeccao As Boolean = gc_tvSeccoes.GetRowCellValue(rownum, "Producao")
        If estadoSeccao Then
            TryCast(e.Item.AppearanceItem, DevExpress.XtraEditors.TileItemAppearances).Normal.BackColor = Color.SpringGreen

        End If

    End Sub

    ''' <summary>
    ''' Sets captions and hides key columns across the info, breakage, pause and order line grids.
    ''' One Try covers all of them, so the first missing column ends the method and every later
    ''' change is skipped. The order of statements therefore decides what still gets applied.
    ''' </summary>
    Private Sub alterarColunas()
        Try
            'colunas grid info
            gc_gvInfo.Columns("col_cod_artigo").Caption = "Cod. Artigo"
            gc_gvInfo.Columns("col_desc_artigo").Caption = "Desc. Artigo"
            gc_gvInfo.Columns("col_cod_equipamento").Caption = "Equipamento"
            gc_gvInfo.Columns("col_desc_equipamento").Caption = "Desc. Equipamento"
            gc_gvInfo.Columns("col_cod_jogador").Caption = "Cod. Jogador"
            gc_gvInfo.Columns("col_nome_jogador").Caption = "Nome Jogador"
            gc_gvInfo.Columns("col_num_jogador").Caption = "Núm. Jogador"
            gc_gvInfo.Columns("col_qtd").Caption = "Qtd. Requisitada"
            gc_gvInfo.Columns("col_num_cab").Caption = "Núm. OF"
            gc_gvInfo.Columns("col_hash_cab").Caption = "Hash. OF"
            gc_gvInfo.Columns("col_cod_seccao").Caption = "Cod. Secção"
            gc_gvInfo.Columns("col_desc_seccao").Caption = "Desc. Secção"
            gc_gvInfo.Columns("col_qtd_produzida").Caption = "Qtd. Produzida"
            gc_gvInfo.Columns("col_desc_cor").Caption = "Cor"
            gc_gvInfo.Columns("col_desc_tam").Caption = "Tamanho"

            'colunas grid quebras
            gc_gvQuebras.Columns("col_desc_seccao").Caption = "Secção"
            gc_gvQuebras.Columns("col_qtd_conforme").Caption = "Qtd. Conforme"
            gc_gvQuebras.Columns("col_qtd_nao_conforma").Caption = "Qtd. Não Conforme"
            gc_gvQuebras.Columns("col_desc_motivo").Caption = "Motivo"
            gc_gvQuebras.Columns("col_cod_artigo").Caption = "Cód. Artigo"
            gc_gvQuebras.Columns("col_desc_artigo").Caption = "Artigo"
            gc_gvQuebras.Columns("col_descricao_quebras").Caption = "Descrição"
            gc_gvQuebras.Columns("col_cod_seccao").Visible = False
            gc_gvQuebras.Columns("col_cod_motivo").Visible = False
            gc_gvQuebras.Columns("col_cod_of").Visible = False

            gc_gvPausas.Columns("col_desc_seccao").Caption = "Secção"
            gc_gvPausas.Columns("col_desc_motivo").Caption = "Motivo"
            gc_gvPausas.Columns("col_data_registo").Caption = "Data Inicio"
            gc_gvPausas.Columns("col_user_registo").Caption = "User Inicio"
            gc_gvPausas.Columns("col_data_alteracao").Caption = "Data Fim"
            gc_gvPausas.Columns("col_user_alteracao").Caption = "User Fim"
            ' Start and end dates are shown to the second.
            gc_gvPausas.Columns("col_data_registo").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            gc_gvPausas.Columns("col_data_registo").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
            gc_gvPausas.Columns("col_data_alteracao").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            gc_gvPausas.Columns("col_data_alteracao").DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"


            gc_gvPausas.Columns("col_cod_motivo").Visible = False

            gc_gvArtigosGeral.Columns("col_cod_artigo").Caption = "Cód. Artigo"
            gc_gvArtigosGeral.Columns("col_cod_artigo").VisibleIndex = 0
            gc_gvArtigosGeral.Columns("col_desc_artigo").Caption = "Desc. Artigo"
            gc_gvArtigosGeral.Columns("col_cod_equipamento").Caption = "Equipamento"
            gc_gvArtigosGeral.Columns("col_descricao_equipamento").Caption = "Desc. Equipamento"
            gc_gvArtigosGeral.Columns("col_cod_jogador").Caption = "Cód. Jogador"
            gc_gvArtigosGeral.Columns("col_nome_jogador").Caption = "Nome Jogador"
            gc_gvArtigosGeral.Columns("col_num_jogador").Caption = "Núm. Jogador"
            gc_gvArtigosGeral.Columns("col_qtd").Caption = "Qtd."
            gc_gvArtigosGeral.Columns("col_qtd_produzida").Caption = "Qtd. Produzida"
            gc_gvArtigosGeral.Columns("col_cod_modelo").Caption = "Cód. Modelo"
            gc_gvArtigosGeral.Columns("strDescTamanho").Caption = "Tamanho"
            gc_gvArtigosGeral.Columns("strDescCor").Caption = "Cor"
        Catch ex As Exception
            'colunas
        End Try
    End Sub

    ''' <summary>
    ''' Opens the label printing dialog for the active order, preferring the stock order.
    ''' </summary>
    Private Sub btnImprimirEtiqueta_Click(sender As Object, e As EventArgs) Handles btnImprimirEtiqueta.Click
        Dim frm As New FormImprimirEtiquetaOF
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            frm._NumOf = glueOF.EditValue
        Else
            frm._NumOf = glueOfStock.EditValue
        End If
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Needs a focused order line. Otherwise it warns and switches to that tab so the operator can
    ''' pick one.
    ''' </summary>
    Private Sub btnVerEquipamento_Click(sender As Object, e As EventArgs) Handles btnVerEquipamento.Click
        If Not gc_gvArtigosGeral.IsValidRowHandle(gc_gvArtigosGeral.FocusedRowHandle) Then
            MsgBox("Selecione a linha que pretende ver o equipamento.", MsgBoxStyle.Exclamation, "BE TRACE")
            TabPane1.SelectedPage = tnpArtigosOf
            Exit Sub
        End If
        Dim codEquipamento As String = gc_gvArtigosGeral.GetFocusedRowCellValue("col_cod_equipamento")
        Dim frm As New FormVisualizaPDF
        frm.FormPedido = "Producao"
        frm.CodEquipamento = codEquipamento
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Refuses to close while the section timer is enabled.
    ''' </summary>
    Private Sub FormProducao_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If TempoSeccao.Enabled = True Then
            MsgBox("Não pode sair da produção quando existe produção em curso.", MsgBoxStyle.Exclamation, "BE TRACE")
            e.Cancel = True
            Exit Sub
        Else

        End If
    End Sub

    ''' <summary>
    ''' Opens the viewer for the active order, preferring the stock order.
    ''' </summary>
    Private Sub btnVerDesenho_Click(sender As Object, e As EventArgs) Handles btnVerDesenho.Click
        Dim frm As New FormVisualizaPDF
        frm.FormPedido = "Producao"
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            frm.CodOrdemFabrico = glueOF.EditValue
        Else
            frm.CodOrdemFabrico = glueOfStock.EditValue
        End If

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Changing customer clears the chosen order and its list, then reloads the list for the new
    ''' customer. Clearing glueOF raises its own change handler first.
    ''' </summary>
    Private Sub glueCliente_EditValueChanged(sender As Object, e As EventArgs) Handles glueCliente.EditValueChanged
        If Not String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            glueOF.EditValue = String.Empty
        End If
        glueOF.Properties.DataSource = Nothing
        Dim codCliente As String = glueCliente.EditValue
        If String.IsNullOrWhiteSpace(codCliente) Then Exit Sub
        carregarOF(codCliente)
    End Sub

    ''' <summary>
    ''' Binds the order picker to the given customer's orders, passing False as the second argument.
    ''' col_numero is both the value and the display text.
    ''' </summary>
    Private Sub carregarOF(ByVal codCliente As String)
        glueOF.Properties.DataSource = Class_RstFolhaProducao.getOFbyCliente(codCliente, False)
        glueOF.Properties.DisplayMember = "col_numero"
        glueOF.Properties.ValueMember = "col_numero"
        glueOF.Properties.PopulateViewColumns()
        Try
            gluevOF.Columns("col_numero").Caption = "Número OF"
            gluevOF.Columns("col_data_registo").Caption = "Data Registo"
            gluevOF.Columns("col_completo").Visible = False
        Catch ex As Exception
            'colunas
        End Try
        gluevOF.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Keeps the two order editors exclusive: choosing a customer order clears the stock order,
    ''' which raises glueOfStock_EditValueChanged before this handler goes on. It then resets the
    ''' timer and reloads sections, production, breakages, pauses and captions.
    ''' </summary>
    Private Sub glueOF_EditValueChanged(sender As Object, e As EventArgs) Handles glueOF.EditValueChanged
        If Not String.IsNullOrWhiteSpace(glueOfStock.EditValue) And Not String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            glueOfStock.EditValue = String.Empty
        End If
        lblTimer.Text = "00:00:00"
        ' carregarSeccoes clears the tile focus, so the handle is saved here and restored at the
        ' end. In between, carregarProducao runs with no section, loads all sections and
        ' recomputes the tile flags.
        Dim indexSeccao As Integer = gc_tvSeccoes.FocusedRowHandle
        Me.carregarSeccoes()
        Me.carregarProducao()
        Me.carregarQuebras()
        Me.carregarPausas()
        Me.alterarColunas()
        gc_tvSeccoes.FocusedRowHandle = indexSeccao
    End Sub

    ''' <summary>
    ''' When gcInfo shows a run in progress, warns, reloads and puts the screen in the producing
    ''' state with the selectors locked, as iniciarProducao does, but saves nothing.
    ''' </summary>
    Private Sub verificarProducaoEmCurso()
        Dim producao As Boolean = ProducaoEmCurso() 'verifica se a ordem de fabrico/ ordem stock está em produçao

        If producao Then 'todos os grids aparecem preenchidos e os botões em baixo preparados
            MsgBox("Esta ordem de fabrico encontra-se em produção.", MsgBoxStyle.Exclamation, "BE TRACE")
            If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
                carregarProducao()
            Else
                carregarProducao(True)
            End If
            carregarPausas()
            ' These button states are set after carregarPausas, so they replace any paused state
            ' verificarPausas set.
            btnIniciarProd.Enabled = False  'data inicio
            btnFimInterrupcao.Enabled = False
            btnFimProd.Enabled = True
            btnIniciarInterrupcao.Enabled = True
            gbSeccoes.Enabled = False
            glueCliente.Enabled = False
            glueOF.Enabled = False
            glueOfStock.Enabled = False
        Else
        End If

    End Sub

    ''' <summary>
    ''' A row counts as in progress when dtmDataRegisto has a value and dtmDataAlteracao is DBNull.
    ''' The first such row returns True.
    ''' </summary>
    Private Function ProducaoEmCurso() As Boolean
        For linhas = 0 To gc_gvInfo.RowCount - 1
            If Not IsDBNull(gc_gvInfo.GetRowCellValue(linhas, "dtmDataRegisto")) And IsDBNull(gc_gvInfo.GetRowCellValue(linhas, "dtmDataAlteracao")) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Marks completed orders green in the order dropdown.
    ''' </summary>
    Private Sub gluevOF_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gluevOF.RowCellStyle
        Dim completa As Boolean = gluevOF.GetRowCellValue(e.RowHandle, "col_completo")
        If completa Then
            e.Appearance.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Mirror of glueOF_EditValueChanged for stock orders. It also checks for a run in progress
    ''' before the tile focus is restored, so that check runs with no focused section.
    ''' </summary>
    Private Sub glueOfStock_EditValueChanged(sender As Object, e As EventArgs) Handles glueOfStock.EditValueChanged
        If Not String.IsNullOrWhiteSpace(glueOF.EditValue) And Not String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            glueOF.EditValue = String.Empty
        End If
        lblTimer.Text = "00:00:00"
        Dim indexSeccao As Integer = gc_tvSeccoes.FocusedRowHandle
        Me.carregarSeccoes()
        Me.carregarProducao(True)
        Me.carregarQuebras()
        Me.carregarPausas()
        Me.alterarColunas()
        verificarProducaoEmCurso()
        gc_tvSeccoes.FocusedRowHandle = indexSeccao
    End Sub

    ''' <summary>
    ''' Reloads the customers each time the dropdown opens.
    ''' </summary>
    Private Sub glueCliente_QueryPopUp(sender As Object, e As EventArgs) Handles glueCliente.QueryPopUp
        carregarClienteProducao()
    End Sub
    ''' <summary>
    ''' Opening the order dropdown clears the current order and rebuilds the list for the current
    ''' customer, so the order must be picked again.
    ''' </summary>
    Private Sub glueOF_QueryPopUp(sender As Object, e As EventArgs) Handles glueOF.QueryPopUp
        If Not String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            glueOF.EditValue = String.Empty
        End If
        glueOF.Properties.DataSource = Nothing
        Dim codCliente As String = glueCliente.EditValue
        If String.IsNullOrWhiteSpace(codCliente) Then Exit Sub
        carregarOF(codCliente)
    End Sub

    Private Sub glueOfStock_QueryPopUp(sender As Object, e As EventArgs) Handles glueOfStock.QueryPopUp
        carregarOfStock()
    End Sub

    ''' <summary>
    ''' Marks completed stock orders green in their dropdown.
    ''' </summary>
    Private Sub gluevOfStock_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gluevOfStock.RowStyle
        Dim completa As Boolean = gluevOfStock.GetRowCellValue(e.RowHandle, "col_completo")
        If completa Then
            e.Appearance.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Sums the unproduced quantity over all rows of gcInfo and gives it to the breakage dialog
    ''' with the order and the focused section. Returns False only when the dialog is cancelled. If
    ''' the dialog reports no breakages, controlarProducao(False) closes the rows as fully produced.
    ''' </summary>
    Private Function inserirQuebras() As Boolean
        Dim quebra As New FormQuebra
        Dim quantidadeNaoProduzida As Integer

        For i = 0 To gc_gvInfo.RowCount - 1
            quantidadeNaoProduzida = 0
            Dim quantidadeRequisitada As Integer = gc_gvInfo.GetRowCellValue(i, "col_qtd")
            Dim quantidadeConforme As Integer = gc_gvInfo.GetRowCellValue(i, "col_qtd_produzida")
            ' Requested 10 with 8 produced adds 2, and requested 5 with 5 produced adds 0, so
            ' QtdProduzida grows by 2.
            quantidadeNaoProduzida = quantidadeRequisitada - quantidadeConforme
            quebra.QtdProduzida += quantidadeNaoProduzida

        Next
        If String.IsNullOrWhiteSpace(glueOfStock.EditValue) Then
            quebra.NumOf = glueOF.EditValue
        Else
            quebra.NumOf = glueOfStock.EditValue
        End If


        quebra.CodSeccao = gc_tvSeccoes.GetFocusedRowCellValue("col_codigo")
        quebra.DescSeccao = gc_tvSeccoes.GetFocusedRowCellValue("col_descricao")
        quebra.ShowDialog()
        If quebra.Estado = DialogResult.Cancel Then
            Return False
        Else
            If quebra.Quebras = False Then 'se não inseriu quebras faz update ao estado das linhas para completo
                controlarProducao(False)
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Scan entry that acts only on Enter with a non-blank code. A run already in progress is
    ''' finished without the breakage dialog, then the scanned order is loaded and production starts
    ''' at once.
    ''' </summary>
    Private Sub txtOrdemFabrico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOrdemFabrico.KeyDown
        If Not e.KeyCode = Keys.Enter Or String.IsNullOrWhiteSpace(txtOrdemFabrico.EditValue) Then Exit Sub

        Dim producao As Boolean = ProducaoEmCurso()
        If producao Then
            terminarProducao(True)
        End If
        Dim numOF As String = txtOrdemFabrico.EditValue
        'se começar por PSTOCK é uma ordem de fabrico de stock
        If Not numOF.StartsWith("PSTOCK") Then
            Dim [of] As Class_RstFolhaProducao = New Class_RstFolhaProducao(numOF)
            glueCliente.EditValue = [of].CodCliente
            glueOF.EditValue = [of].NumOF
            carregarProducao()
        Else
            glueOfStock.EditValue = numOF
            carregarProducao(True)
        End If
        ' Starts with whatever tile focus and gcInfo rows the loads above left.
        iniciarProducao()
        txtOrdemFabrico.Focus()
    End Sub

    ''' <summary>
    ''' Selecting all the text lets the next scan replace the previous code.
    ''' </summary>
    Private Sub txtOrdemFabrico_GotFocus(sender As Object, e As EventArgs) Handles txtOrdemFabrico.GotFocus
        txtOrdemFabrico.SelectAll()
    End Sub

    ''' <summary>
    ''' Each time gcInfo is bound, shows only the listed columns in a fixed order. Every listed name
    ''' must exist in the new data, because the column lookups are used directly.
    ''' </summary>
    Private Sub gcInfo_DataSourceChanged(sender As Object, e As EventArgs) Handles gcInfo.DataSourceChanged
        If gcInfo.DataSource Is Nothing Then
            Return
        End If
        Dim colunasPermitidas As New List(Of String) From {"col_cod_artigo",
                                         "col_cod_equipamento",
                                         "col_nome_camisola",
                                         "col_num_jogador",
                                         "col_qtd",
                                         "col_cod_seccao",
                                         "col_qtd_produzida",
                                         "col_desc_cor",
                                         "col_desc_tam"}

        For Each coluna As DevExpress.XtraGrid.Columns.GridColumn In gc_gvInfo.Columns
            If Not colunasPermitidas.Contains(coluna.FieldName) Then
                coluna.Visible = False
            End If
        Next
        gc_gvInfo.Columns("col_cod_artigo").VisibleIndex = 0
        gc_gvInfo.Columns("col_cod_equipamento").VisibleIndex = 1
        gc_gvInfo.Columns("col_nome_camisola").VisibleIndex = 2
        gc_gvInfo.Columns("col_num_jogador").VisibleIndex = 3
        gc_gvInfo.Columns("col_qtd").VisibleIndex = 4
        gc_gvInfo.Columns("col_cod_seccao").VisibleIndex = 5
        gc_gvInfo.Columns("col_qtd_produzida").VisibleIndex = 6
        gc_gvInfo.Columns("col_desc_cor").VisibleIndex = 7
        gc_gvInfo.Columns("col_desc_tam").VisibleIndex = 8
    End Sub

    ''' <summary>
    ''' Hides bookkeeping and key columns of the order lines and orders the rest. Like
    ''' gcInfo_DataSourceChanged, it assumes every named column exists.
    ''' </summary>
    Private Sub gcArtigosGeral_DataSourceChanged(sender As Object, e As EventArgs) Handles gcArtigosGeral.DataSourceChanged
        If gcArtigosGeral.DataSource Is Nothing Then
            Return
        End If


        gc_gvArtigosGeral.Columns("col_cod_cor").Visible = False
        gc_gvArtigosGeral.Columns("col_num").Visible = False
        gc_gvArtigosGeral.Columns("col_hash").Visible = False
        gc_gvArtigosGeral.Columns("col_num_cab_encomenda").Visible = False
        gc_gvArtigosGeral.Columns("col_hash_cab_encomenda").Visible = False
        gc_gvArtigosGeral.Columns("col_completo").Visible = False
        gc_gvArtigosGeral.Columns("bitEliminado").Visible = False
        gc_gvArtigosGeral.Columns("strTipoDoc").Visible = False
        gc_gvArtigosGeral.Columns("HashLin").Visible = False
        gc_gvArtigosGeral.Columns("col_desc_artigo").Visible = False
        gc_gvArtigosGeral.Columns("col_descricao_equipamento").Visible = False
        gc_gvArtigosGeral.Columns("col_cod_jogador").Visible = False
        gc_gvArtigosGeral.Columns("col_nome_jogador").Visible = False
        gc_gvArtigosGeral.Columns("col_cod_modelo").Visible = False
        gc_gvArtigosGeral.Columns("strExercicio").Visible = False
        gc_gvArtigosGeral.Columns("strCodtamanho").Visible = False
        gc_gvArtigosGeral.Columns("col_cod_equipamento").VisibleIndex = 1
        gc_gvArtigosGeral.Columns("NomeCamisola").VisibleIndex = 2
        gc_gvArtigosGeral.Columns("col_num_jogador").Visible = True
        gc_gvArtigosGeral.Columns("strSeccao").VisibleIndex = 4
        gc_gvArtigosGeral.Columns("col_qtd").VisibleIndex = 5
        gc_gvArtigosGeral.Columns("col_qtd_produzida").VisibleIndex = 6
        gc_gvArtigosGeral.Columns("strDescCor").VisibleIndex = 7
        gc_gvArtigosGeral.Columns("strDescTamanho").VisibleIndex = 8

    End Sub

End Class

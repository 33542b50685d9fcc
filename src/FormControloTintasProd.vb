' Runs the production paint-control screen. The operator picks a machine tile, which loads that
' machine's drawings in production and its paint-bucket SSCCs; picking a drawing then shows its
' order details and image. A timer copies the weight from FormRst0Principal into the labels; when
' the scale is switched off, an on-screen keypad is used instead. The texts of lblSSCC,
' LabelPesoInicial, LabelPesoBalde and LabelPesoAtual are the working state that the scan, action,
' print and division handlers share, and an empty lblSSCC means no bucket is loaded. Each action
' computes weights from those labels, passes them to Class_RstControloTintas, and then clears the
' state through LimparSSCC.
Imports BeTrace.MyExtensions
Imports BeTrace.Rastreabilidade
Imports DevExpress.XtraEditors
Public Class FormControloTintasProd

    Dim doc As New Class_RstControloTintas
    Dim LastRecept As String = String.Empty

    Dim mySerialPort As New IO.Ports.SerialPort(BETRACEDLL.Class_RstGlobais.COM_Balanca_A)

#Region "Ao Carregar Form"
    ''' <summary>
    ''' The timer starts first, so the scale is polled from the moment the form opens. The machines
    ''' are then loaded with no tile focused, and DesativarCampos keeps the detail panels locked
    ''' until a machine is chosen.
    ''' </summary>
    Private Sub FormControloTintasProd_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized
        TimerBalanca.Start()

        CarregarMaquinas()
        DesativarCampos()

        ' Assigning the checkbox raises CheckedChanged only when the value actually changes. That
        ' handler shows the scale panel and hides the keypad.
        cbBalanca.Checked = True

    End Sub
#End Region

#Region "Fechar Janela"
    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
#End Region

#Region "Obter/Carregar Maquinas e Desenhos "

    ''' <summary>
    ''' Rebinds the machine tiles inside BeginUpdate/EndUpdate, so the grid redraws once.
    ''' </summary>
    Private Sub CarregarMaquinas()
        gcMaquinas.BeginUpdate()
        gcMaquinas.DataSource = Class_RstControloTintas.GetMaquinas()
        gcMaquinas.EndUpdate()
        tvMaquinas.RefreshData()
        ' Integer.MinValue is the "nothing focused" marker. Both FocusedRowChanged handlers test
        ' for it, so a reload selects no machine and loads nothing dependent.
        tvMaquinas.FocusedRowHandle = Integer.MinValue
    End Sub

    ''' <summary>
    ''' Fills the detail labels from the focused drawing row. It also limits the SSCC tiles to that
    ''' drawing and swaps in the drawing's picture.
    ''' </summary>
    Private Sub CarregarDetalhesDesenho()
        'Detalhe da Carga
        lblOF.Text = tvDesenhosEmProducao.GetFocusedRowCellValue("Ordem")
        lblCodDesenho.Text = tvDesenhosEmProducao.GetFocusedRowCellValue("Desenho")
        lblDesenhoInicio.Text = tvDesenhosEmProducao.GetFocusedRowCellValue("Inicio")
        lblDesenhoFim.Text = tvDesenhosEmProducao.GetFocusedRowCellValue("Fim")

        lblQtdPorProduzir.Text = Class_RstControloTintas.GetQtdPorProduzir(tvDesenhosEmProducao.GetFocusedRowCellValue("Desenho"))

        ' Only the filter changes here; the SSCC data already loaded for the machine is kept, so
        ' switching drawings needs no database call.
        tvSSCCEmMaquina.ActiveFilterString = "[Desenho] = '" & tvDesenhosEmProducao.GetFocusedRowCellValue("Desenho") & "'"
        tvSSCCEmMaquina.ExpandAllGroups()

        'Tenta carregar imagem do desenho
        Try
            ' The new image is assigned before the old one is disposed, so the control never holds
            ' a disposed image. If FromFile throws, the previous picture stays shown and is not
            ' disposed.
            Dim imgAnterior As Image = picDesenho.Image
            picDesenho.Image = Image.FromFile(BETRACEDLL.Class_RstGlobais.getImageLocation(tvDesenhosEmProducao.GetFocusedRowCellValue("Desenho")))
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            picDesenho.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Catch ex As Exception
            MsgBox("Erro ao carregar imagem do desenho." & vbCrLf & "Erro: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Counterpart of CarregarDetalhesDesenho, used when the drawing focus becomes
    ''' Integer.MinValue. It blanks the labels and releases the current image.
    ''' </summary>
    Private Sub LimpaDetalhesDesenho()
        'Detalhe da Carga
        lblOF.Text = String.Empty
        lblCodDesenho.Text = String.Empty
        lblDesenhoInicio.Text = String.Empty
        lblDesenhoFim.Text = String.Empty
        lblQtdPorProduzir.Text = String.Empty

        'Limpa imagem do desenho
        Try
            Dim imgAnterior As Image = picDesenho.Image
            picDesenho.Image = Nothing
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
        Catch ex As Exception
            MsgBox("Erro ao carregar imagem do desenho." & vbCrLf & "Erro: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the drawings for one machine code and clears the focus, so no drawing details load
    ''' until the operator taps a tile.
    ''' </summary>
    Private Sub CarregarDesenhosEmProducao(maquina As String)

        gcDesenhosEmProducao.BeginUpdate()
        gcDesenhosEmProducao.DataSource = Class_RstControloTintas.GetDesenhosEmProducao(maquina)
        gcDesenhosEmProducao.EndUpdate()
        tvDesenhosEmProducao.RefreshData()
        tvDesenhosEmProducao.FocusedRowHandle = Integer.MinValue

    End Sub

    ''' <summary>
    ''' Loads the SSCC tiles for a machine label such as "Maq 3". The optional filter is applied
    ''' after the data is bound; the default "" removes any filter left from before.
    ''' </summary>
    Private Sub CarregarSSCCEmMaquina(maquina As String, Optional filtro As String = "")

        gcSSCCEmMaquina.BeginUpdate()
        gcSSCCEmMaquina.DataSource = Class_RstControloTintas.GetSSCCEmMaquina(maquina)
        gcSSCCEmMaquina.EndUpdate()
        tvSSCCEmMaquina.RefreshData()
        tvSSCCEmMaquina.FocusedRowHandle = Integer.MinValue
        ' Expands the grouping so the tiles are visible without opening each group by hand.
        tvSSCCEmMaquina.ExpandGroupLevel(1)

        tvSSCCEmMaquina.ActiveFilterString = filtro

    End Sub

#End Region

#Region "Cores"
    ''' <summary>
    ''' The colour depends only on the row's OF value. The text "Nenhuma OF" makes the tile red and
    ''' disables it, so it cannot be selected; any other value gives a green, selectable tile. The
    ''' same assignments run once per row in the view.
    ''' </summary>
    Private Sub tvMaquinas_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs) Handles tvMaquinas.ItemCustomize

        Dim os As String = tvMaquinas.GetRowCellValue(e.RowHandle, "OF")

        For rowDesenho = 0 To tvMaquinas.RowCount - 1

            If os = "Nenhuma OF" Then

                'Desativar maquinas sem desenhos

                e.Item.Enabled = False

                e.Item.AppearanceItem.Normal.BackColor = Color.White
                e.Item.AppearanceItem.Normal.ForeColor = Color.Red
                e.Item.AppearanceItem.Normal.FontStyleDelta = FontStyle.Bold
                e.Item.AppearanceItem.Normal.BorderColor = Color.Red

                e.Item.AppearanceItem.Pressed.BackColor = Color.Red
                e.Item.AppearanceItem.Pressed.ForeColor = Color.White
                e.Item.AppearanceItem.Pressed.FontStyleDelta = FontStyle.Bold
                e.Item.AppearanceItem.Pressed.BorderColor = Color.Red

                e.Item.AppearanceItem.Focused.BackColor = Color.Red
                e.Item.AppearanceItem.Focused.ForeColor = Color.White
                e.Item.AppearanceItem.Focused.FontStyleDelta = FontStyle.Bold
                e.Item.AppearanceItem.Focused.BorderColor = Color.Red
            Else

                e.Item.AppearanceItem.Normal.BackColor = Color.White
                e.Item.AppearanceItem.Normal.ForeColor = Color.Green
                e.Item.AppearanceItem.Normal.FontStyleDelta = FontStyle.Bold
                e.Item.AppearanceItem.Normal.BorderColor = Color.Green

                e.Item.AppearanceItem.Pressed.BackColor = Color.Green
                e.Item.AppearanceItem.Pressed.ForeColor = Color.White
                e.Item.AppearanceItem.Pressed.FontStyleDelta = FontStyle.Bold
                e.Item.AppearanceItem.Pressed.BorderColor = Color.Green

                e.Item.AppearanceItem.Focused.BackColor = Color.Green
                e.Item.AppearanceItem.Focused.ForeColor = Color.White
                e.Item.AppearanceItem.Focused.FontStyleDelta = FontStyle.Bold
                e.Item.AppearanceItem.Focused.BorderColor = Color.Green
            End If

        Next

    End Sub

    ''' <summary>
    ''' Tints each SSCC tile with its ColorRGB value, expected as "#RRGGBB". The text is white on
    ''' dark colours and black otherwise.
    ''' </summary>
    Private Sub tvSSCCEmMaquina_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs)
        Try
            Dim fcol As String = tvSSCCEmMaquina.GetRowCellValue(e.RowHandle, "ColorRGB")
            ' Each pair of hex digits is parsed through Val with the "&H" prefix. For example,
            ' "#1A2B3C" gives R=26, G=43 and B=60.
            Dim _R As Integer = Val("&H" + fcol.Substring(1, 2))
            Dim _G As Integer = Val("&H" + fcol.Substring(3, 2))
            Dim _B As Integer = Val("&H" + fcol.Substring(5, 2))

            Dim lim As Integer = 128
            ' A colour counts as dark only when all three channels are below 128. "#1A2B3C" is
            ' dark and gets white text; "#FF0000" has R=255, so it gets black text.
            Dim _dark As Boolean = _R < lim And _G < lim And _B < lim

            e.Item.AppearanceItem.Normal.BackColor = ColorTranslator.FromHtml(fcol)
            e.Item.AppearanceItem.Normal.ForeColor = If(_dark, Color.White, Color.Black)
            e.Item.AppearanceItem.Normal.BorderColor = Color.Black
        Catch ex As Exception
            ' A null, short or unparsable colour string ends up here, and the tile falls back to
            ' white with red text.
            e.Item.AppearanceItem.Normal.BackColor = Color.White
            e.Item.AppearanceItem.Normal.ForeColor = Color.Red
            e.Item.AppearanceItem.Normal.BorderColor = Color.Red
        Finally
            e.Item.AppearanceItem.Normal.FontStyleDelta = FontStyle.Bold

        End Try

    End Sub

    ''' <summary>
    ''' Colours drawing tiles by their production state. A DBNull or non-boolean flag fails the
    ''' conversion and drops into the white/red fallback.
    ''' </summary>
    Private Sub tvDesenhosEmProducao_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs) Handles tvDesenhosEmProducao.ItemCustomize
        Try
            Dim _IsIniciado As Boolean = tvDesenhosEmProducao.GetRowCellValue(e.RowHandle, "IsIniciado")
            Dim _IsConcluido As Boolean = tvDesenhosEmProducao.GetRowCellValue(e.RowHandle, "IsConcluido")

            Dim colorConcluido As Color = Color.LightGray
            Dim colorIniciado As Color = Color.LightSkyBlue
            Dim colorClicado As Color = Color.LightGreen


            ' The checks run in a fixed order: concluded wins over started, so a drawing with both
            ' flags set is grey. A drawing with neither flag is light green.
            If _IsConcluido = True Then
                e.Item.AppearanceItem.Normal.BackColor = colorConcluido
            Else
                If _IsIniciado = True Then
                    e.Item.AppearanceItem.Normal.BackColor = colorIniciado
                Else
                    e.Item.AppearanceItem.Normal.BackColor = colorClicado
                End If
            End If

            e.Item.AppearanceItem.Normal.ForeColor = Color.Black
            e.Item.AppearanceItem.Normal.BorderColor = Color.Black

        Catch ex As Exception
            e.Item.AppearanceItem.Normal.BackColor = Color.White
            e.Item.AppearanceItem.Normal.ForeColor = Color.Red
            e.Item.AppearanceItem.Normal.BorderColor = Color.Red
        Finally
            e.Item.AppearanceItem.Normal.FontStyleDelta = FontStyle.Bold
        End Try

    End Sub
#End Region

#Region "Focused Row Changed"
    ''' <summary>
    ''' A valid machine focus unlocks the panels and loads two lists from different columns.
    ''' Drawings use CodigoMaquina, while SSCCs use "Maq " plus Maquina.
    ''' </summary>
    Private Sub tvMaquinas_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles tvMaquinas.FocusedRowChanged
        If e.FocusedRowHandle <> Integer.MinValue Then
            AtivarCampos()
            CarregarDesenhosEmProducao(tvMaquinas.GetFocusedRowCellValue("CodigoMaquina"))
            CarregarSSCCEmMaquina("Maq " & tvMaquinas.GetFocusedRowCellValue("Maquina"))
        End If

    End Sub

    ''' <summary>
    ''' The reloads in CarregarDesenhosEmProducao set the focus to Integer.MinValue, which routes
    ''' here and clears the details.
    ''' </summary>
    Private Sub tvDesenhosEmProducao_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles tvDesenhosEmProducao.FocusedRowChanged

        If e.FocusedRowHandle = Integer.MinValue Then
            LimpaDetalhesDesenho()
        Else
            CarregarDetalhesDesenho()
        End If
    End Sub
#End Region

#Region "Ativar, Desativar ,Atualizar Campos"

    ''' <summary>
    ''' Exact mirror of DesativarCampos for the panels and labels. A new field added to one should
    ''' be added to the other.
    ''' </summary>
    Private Sub AtivarCampos()

        gpDetalhesProd.Enabled = True
        gpDesenhosEmProducao.Enabled = True
        gpSSCCEmMaquina.Enabled = True

        lblMaqSelecionada.Visible = False
        lblMaqSelecionada4.Visible = False
        lblMaqSelecionada5.Visible = False

        'Detalhe da Carga - Designação

        Inicio.Visible = True
        Fim.Visible = True
        lblDesenhoInicio.Visible = True
        lblDesenhoFim.Visible = True
        lblCodDesenho.Visible = True
        lblOF.Visible = True
        lblQtdPorProduzir.Visible = True
        Quantidade.Visible = True
        Ofs.Visible = True
        CodigoDesenho.Visible = True
        QuantidadeProduzida.Visible = True
    End Sub

    ''' <summary>
    ''' Besides hiding the detail fields, this clears both dependent grids, so stale drawings from
    ''' the previous machine cannot be acted on.
    ''' </summary>
    Private Sub DesativarCampos()

        gpDetalhesProd.Enabled = False
        gpDesenhosEmProducao.Enabled = False
        gpSSCCEmMaquina.Enabled = False

        gcDesenhosEmProducao.DataSource = Nothing
        gcSSCCEmMaquina.DataSource = Nothing

        lblMaqSelecionada.Visible = True
        lblMaqSelecionada4.Visible = True
        lblMaqSelecionada5.Visible = True

        'Detalhe da Carga

        Inicio.Visible = False
        Fim.Visible = False
        lblDesenhoInicio.Visible = False
        lblDesenhoFim.Visible = False
        lblCodDesenho.Visible = False
        lblOF.Visible = False
        lblQtdPorProduzir.Visible = False
        Quantidade.Visible = False
        Ofs.Visible = False
        CodigoDesenho.Visible = False
        QuantidadeProduzida.Visible = False

        ' UnlockAfterDivisao also calls LimparSSCC. A refresh therefore cancels any division in
        ' progress and drops the loaded bucket.
        UnlockAfterDivisao()
        BtnScanSSCC.Enabled = True

    End Sub

    ''' <summary>
    ''' After reloading, no machine is focused, so everything stays locked until a tile is picked.
    ''' </summary>
    Private Sub btnAtualizar_Click(sender As Object, e As EventArgs) Handles btnAtualizar.Click
        CarregarMaquinas()
        DesativarCampos()
    End Sub

#End Region

#Region "BALANÇA"

    ''' <summary>
    ''' Resets the displayed weight and switches the input mode. With the scale off, the numeric
    ''' keypad appears and LabelPesoAtual is typed by hand; with it on, the keypad is hidden and the
    ''' timer drives the labels.
    ''' </summary>
    Private Sub cbBalanca_CheckedChanged(sender As Object, e As EventArgs) Handles cbBalanca.CheckedChanged

        LabelPesoBalanca.Text = "0"

        If cbBalanca.Checked = False Then
            gbPesobalanca.Visible = False
            LabelPesoNet.Visible = False
            TableLayoutPanelPad.Enabled = True
            TableLayoutPanelPad.Visible = True
            BtnAtivarBalanca.Text = "Ativar" & Chr(13) & Chr(10) & " Balança"
        Else
            gbPesobalanca.Visible = True
            LabelPesoNet.Visible = False
            TableLayoutPanelPad.Enabled = False
            TableLayoutPanelPad.Visible = False
            BtnAtivarBalanca.Text = "Desativar" & Chr(13) & Chr(10) & " Balança"
        End If

        LabelPesoBalanca.BackColor = Color.Transparent

    End Sub

    ''' <summary>
    ''' Each tick overwrites both weight labels while the scale is enabled. Keypad entry is
    ''' therefore only meaningful when the checkbox is cleared.
    ''' </summary>
    Private Sub TimerBalanca_Tick(sender As Object, e As EventArgs) Handles TimerBalanca.Tick
        'Se a checkbox estiver marcada obtém os seguintes dados
        If Not cbBalanca.Checked Then
            Exit Sub
        End If

        ' leitura do peso da balança
        Dim dou_PesoLeitura As Double = FormRst0Principal.PesoBalanca
        LabelPesoBalanca.Text = FormatNumber(dou_PesoLeitura, 4)
        LabelPesoAtual.Text = FormatNumber(dou_PesoLeitura, 4)
        ' A pale yellow background flags a weight the scale reports as not yet stable.
        LabelPesoBalanca.BackColor = If(FormRst0Principal.PesoEstavel, Color.Transparent, Color.FromArgb(255, 255, 173))
        LabelPesoNet.Visible = FormRst0Principal.PesoNet

        Me.Refresh()


    End Sub

    ''' <summary>
    ''' Converts dots to commas so that later CDbl calls and the keypad's comma logic see one
    ''' separator. Reassigning Text raises this event once more, but no dot remains the second time,
    ''' so the chain stops.
    ''' </summary>
    Private Sub LabelPesoBalanca_TextChanged(sender As Object, e As EventArgs) Handles LabelPesoBalanca.TextChanged
        'corrigir o ponto / vírgula do separador decimal
        LabelPesoBalanca.Text = LabelPesoBalanca.Text.Replace(".", ",")

    End Sub

    Private Sub LabelPesoAtual_TextChanged(sender As Object, e As EventArgs) Handles LabelPesoAtual.TextChanged
        LabelPesoAtual.Text = LabelPesoAtual.Text.Replace(".", ",")
    End Sub

    ''' <summary>
    ''' Builds LabelPesoAtual from keypad presses. "X" resets it to "0", and a decimal key adds a
    ''' comma only once. Starting from "0", pressing 5, "," and 2 gives "5,2".
    ''' </summary>
    Private Sub BtnClick(sender As Object, e As EventArgs) Handles BtnX.Click, BtnDec.Click, Btn0.Click, Btn1.Click, Btn2.Click,
        Btn3.Click, Btn4.Click, Btn5.Click, Btn6.Click, Btn7.Click, Btn8.Click, Btn9.Click
        Dim cBtn As Button

        If TypeOf sender Is Button Then
            cBtn = DirectCast(sender, Button)

            If cBtn.Text = "." Or cBtn.Text = "," Then
                If Not LabelPesoAtual.Text.Contains(",") Then
                    LabelPesoAtual.Text &= ","
                End If
            Else
                If cBtn.Text = "X" Then
                    LabelPesoAtual.Text = "0"
                Else
                    ' A leading "0" is replaced rather than appended to, so pressing 7 from "0"
                    ' gives "7", not "07".
                    If LabelPesoAtual.Text = "0" Then
                        LabelPesoAtual.Text = cBtn.Text
                    Else
                        LabelPesoAtual.Text &= cBtn.Text
                    End If
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Ativa ou Desativa a Balança
    ''' </summary>
    Private Sub BtnAtivarBalanca_Click(sender As Object, e As EventArgs) Handles BtnAtivarBalanca.Click
        ' Toggling the checkbox reuses the CheckedChanged handler for all panel changes.
        cbBalanca.Checked = Not cbBalanca.Checked
    End Sub

#End Region

#Region "LEITURA DE SSCC"


    ''' <summary>
    ''' Sends the loaded bucket to the focused drawing's order. It needs an SSCC, a non-zero initial
    ''' weight, a focused drawing and an order already in production (idMovimento not 0).
    ''' </summary>
    Private Sub BtnEnviarParaMaquina_Click(sender As Object, e As EventArgs) Handles BtnEnviarParaMaquina.Click

        If lblSSCC.Text = String.Empty Then
            Exit Sub
        End If

        ' Compares the label text with "0", so a value such as "0,0000" passes this check.
        If LabelPesoInicial.Text = "0" Then
            XtraMessageBox.Show("Peso inicial inválido.", "Erro",
                                MessageBoxButtons.OK)
            Exit Sub
        End If

        If tvDesenhosEmProducao.FocusedRowHandle = Integer.MinValue Then
            XtraMessageBox.Show("O desenho não se encontra selecionado.", "Erro",
                                MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim [of] As String = tvDesenhosEmProducao.GetFocusedRowCellValue("Ordem")

        Dim idMovimento As Integer = 0
        Dim maquina As String = String.Empty

        ' idMovimento = 0 means the order has not started production, and sending is refused.
        Class_RstControloTintas.GetDadosOrdem([of], idMovimento, maquina)

        If idMovimento = 0 Then
            XtraMessageBox.Show("Apenas pode enviar tintas para a máquina, caso o desenho tenha iniciado produção.", "Erro",
                               MessageBoxButtons.OK)
            Exit Sub

        End If

        ' After confirmation, the SSCC list is reloaded with the drawing filter, so the view stays
        ' on the same drawing.
        If XtraMessageBox.Show("Pretende enviar a tinta para o desenho " &
                                   tvDesenhosEmProducao.GetFocusedRowCellValue("Desenho") & " e ordem " & [of] & "?",
                               "Aviso", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            'actualiza dados, o peso actual será o inicial, ou seja lançamento de saída de tinta
            Class_RstControloTintas.EnviarParaMaquina(lblSSCC.Text, idMovimento, LabelPesoInicial.Text, maquina)

            'limpar SSCC
            LimparSSCC()

            'recarregar Lista 
            CarregarSSCCEmMaquina("Maq " & tvMaquinas.GetFocusedRowCellValue("Maquina"), "[Desenho] = '" & tvDesenhosEmProducao.GetFocusedRowCellValue("Desenho") & "'")

        End If

    End Sub


    ''' <summary>
    ''' Books production consumption: net remaining = current minus bucket tare, and consumed =
    ''' initial minus net. For example, initial 10, current 7,5 and tare 0,5 give net 7 and
    ''' consumption 3.
    ''' </summary>
    Private Sub BtnConsumoProducao_Click(sender As Object, e As EventArgs) Handles BtnConsumoProducao.Click
        Dim pesoConsumido As Double
        Dim pesoAtual As Double

        If lblSSCC.Text = String.Empty Then
            Exit Sub
        End If

        pesoConsumido = CDbl(LabelPesoInicial.Text) - (CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text))
        pesoAtual = CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text)

        ' actualiza ultimo peso e baixa total de producao
        Class_RstControloTintas.ConsumoProducao(lblSSCC.Text, pesoAtual, pesoConsumido)
        LimparSSCC()

    End Sub

    ''' <summary>
    ''' Uses the same weight formulas as BtnConsumoProducao, but records the loss as a spill.
    ''' </summary>
    Private Sub BtnDerrame_Click(sender As Object, e As EventArgs) Handles BtnDerrame.Click
        Dim pesoConsumido As Double
        Dim pesoAtual As Double

        If lblSSCC.Text = String.Empty Then
            Exit Sub
        End If

        pesoConsumido = CDbl(LabelPesoInicial.Text) - (CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text))
        pesoAtual = CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text)

        ' actualiza ultimo peso e registo de derrame 
        Class_RstControloTintas.Desperdicio_Derrame(lblSSCC.Text, pesoAtual, pesoConsumido)
        LimparSSCC()
    End Sub

    ''' <summary>
    ''' Dried paint is written off whole: the full initial weight counts as consumed, and no scale
    ''' reading is used.
    ''' </summary>
    Private Sub BtnSecagem_Click(sender As Object, e As EventArgs) Handles BtnSecagem.Click
        Dim pesoConsumido As Double

        If lblSSCC.Text = String.Empty Then
            Exit Sub
        End If

        pesoConsumido = CDbl(LabelPesoInicial.Text)
        Class_RstControloTintas.Desperdicio_Secagem(lblSSCC.Text, pesoConsumido)
        LimparSSCC()
    End Sub

    ''' <summary>
    ''' Same consumed/remaining split as the other actions, with the net weight computed inline.
    ''' </summary>
    Private Sub BtnLavagemBalde_Click(sender As Object, e As EventArgs) Handles BtnLavagemBalde.Click
        Dim pesoConsumido As Double


        If lblSSCC.Text = String.Empty Then
            Exit Sub
        End If

        pesoConsumido = CDbl(LabelPesoInicial.Text) - (CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text))
        Class_RstControloTintas.Desperdicio_LavagemBalde(lblSSCC.Text, CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text), pesoConsumido)
        LimparSSCC()

    End Sub


    ''' <summary>
    ''' Moves leftover paint from the loaded bucket to a second scanned SSCC. The receiving bucket's
    ''' recorded weights are fetched first and then combined with the loaded bucket's consumption.
    ''' </summary>
    Private Sub BtnTransferirSobras_Click(sender As Object, e As EventArgs) Handles BtnTransferirSobras.Click
        Dim pesoInicial As Double
        Dim pesoNovo As Double
        Dim sSCCReceptor As String

        If lblSSCC.Text = String.Empty Then
            Exit Sub
        End If

        sSCCReceptor = XtraInputBox.Show("SSCC do Balde Origem:", "SSCC", String.Empty)

        ' abortou
        If sSCCReceptor = String.Empty Then Exit Sub
        ' verificar leitura do uid
        Dim num As Integer
        ' Scans of 18 or more characters lose a leading "00", so a 20-character code beginning
        ' "00" becomes 18 characters. Shorter input must be an integer; it is padded to 11 digits
        ' and prefixed with "3560000", so "42" becomes "356000000000000042".
        If sSCCReceptor.Length >= 18 Then
            If sSCCReceptor.StartsWith("00") Then
                sSCCReceptor = sSCCReceptor.Substring(2)
            End If
        Else
            If Not Integer.TryParse(sSCCReceptor, num) Then
                Exit Sub
            End If
            sSCCReceptor = "3560000" & Format(num, "00000000000")
        End If

        ' verifica se existe uid 
        Dim sscc As String = sSCCReceptor
        ' Both weights are still 0 here, so they start as "0". Whatever GetDetalheSSCC leaves in
        ' the strings is converted back to Double after the call.
        Dim pesoInicial_Trans As String = "" & pesoInicial
        Dim pesoNovo_Trans As String = "" & pesoNovo
        Dim cod_artigo As String = ""
        Dim mov_doc As String = ""
        Dim mov_num As String = ""
        Dim mov_linha As String = ""

        Dim res As Boolean = obj_RstMovSSCC.GetDetalheSSCC(sscc, pesoInicial_Trans, pesoNovo_Trans, cod_artigo, mov_doc, mov_num, mov_linha)
        pesoNovo = CDbl(pesoNovo_Trans)
        pesoInicial = CDbl(pesoInicial_Trans)
        If Not res Then
            XtraMessageBox.Show("O SSCC não foi encontrado.", "Erro",
                               MessageBoxButtons.OK)

            Exit Sub
        End If

        'cálculos
        Dim pesoInicial_FRBalde As Double = CDbl(LabelPesoInicial.Text) - (CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text))
        ' pesoInicial_FRBalde is what left the loaded bucket. For example, 10 - (7,5 - 0,5) = 3.
        ' The origin value pesoInicial - (pesoInicial + 3) simplifies to -3.
        Dim pesoNovo_OrigemBalde As Double = pesoInicial - (pesoInicial + pesoInicial_FRBalde)

        ' The destination becomes the receiving bucket's initial weight plus the transferred
        ' amount: 20 - (-3) = 23. pesoRDLote is the loaded bucket's net weight, 7 in this example.
        Dim pesoNovo_DestinoBalde As Double = pesoInicial - pesoNovo_OrigemBalde
        Dim pesoRDLote As Double = CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text)

        Dim pesoRDLoteEmLinha As Double = pesoNovo_DestinoBalde

        Class_RstControloTintas.TransfereDesperdicio(lblSSCC.Text, sSCCReceptor, pesoInicial_FRBalde, pesoNovo_OrigemBalde, pesoNovo_DestinoBalde, pesoRDLote, pesoRDLoteEmLinha)
        LimparSSCC()

    End Sub

    ''' <summary>
    ''' Loads a bucket into the working state. The scan is normalised like the other readers, then
    ''' its initial weight and tare are fetched into the labels.
    ''' </summary>
    Private Sub BtnScanSSCC_Click(sender As Object, e As EventArgs) Handles BtnScanSSCC.Click

        ' Leitura de sscc 
        Dim sSCC As String

        sSCC = XtraInputBox.Show("Leitura do SSCC:", "SSCC", String.Empty)

        ' abortou
        If sSCC = String.Empty Then Exit Sub
        ' verificar leitura do uid
        Dim num As Integer
        If sSCC.Length >= 18 Then
            If sSCC.StartsWith("00") Then
                sSCC = sSCC.Substring(2)
            End If
        Else
            If Not Integer.TryParse(sSCC, num) Then
                Exit Sub
            End If
            sSCC = "3560000" & Format(num, "00000000000")
        End If

        ' ver se existe uid 
        Dim cod_artigo As String = ""
        Dim mov_doc As String = ""
        Dim mov_num As String = ""
        Dim mov_linha As String = ""
        ' The labels' current texts are passed in, and whatever comes back is written straight to
        ' the labels, even when the lookup fails.
        Dim PesoInicial As String = LabelPesoInicial.Text
        Dim PesoNovo As String = LabelPesoBalde.Text

        Dim res As Boolean = obj_RstMovSSCC.GetDetalheSSCC(sSCC, PesoInicial, PesoNovo, cod_artigo, mov_doc, mov_num, mov_linha)

        LabelPesoBalde.Text = PesoNovo
        LabelPesoInicial.Text = PesoInicial

        If res Then
            lblSSCC.Text = sSCC
        Else
            ' On a failed lookup, LimparSSCC resets the labels just written, so no partial state
            ' remains.
            LimparSSCC()
            XtraMessageBox.Show("O SSCC não foi encontrado.", "Erro",
                               MessageBoxButtons.OK)

        End If

    End Sub

    ''' <summary>
    ''' Resets the shared working state. Every action handler relies on an empty lblSSCC to refuse
    ''' to run.
    ''' </summary>
    Private Sub LimparSSCC()
        LabelPesoInicial.Text = "0"
        LabelPesoBalde.Text = "0"
        LabelPesoAtual.Text = "0"
        lblSSCC.Text = String.Empty
    End Sub

#End Region

#Region "Imprimir"

    ''' <summary>
    ''' Prints the label for the loaded SSCC and brings the label preview form forward.
    ''' </summary>
    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        If lblSSCC.Text = "" Then
            XtraMessageBox.Show("Nenhum SSCC selecionado.", "Erro",
                          MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim impressao As New Obj_RstImpressao
        impressao.ImprimeEtiquetaTintas(lblSSCC.Text)

        FormRst9Etiqueta2.Show()
        FormRst9Etiqueta2.Refresh()

    End Sub

#End Region

#Region "Divisao de Tinta"

    ''' <summary>
    ''' Division mode disables every action and the scanner, leaving only the tare, confirm and
    ''' cancel buttons, so the loaded SSCC cannot change mid-division.
    ''' </summary>
    Private Sub BlockBeforeDivisao()
        BtnEnviarParaMaquina.Enabled = False
        BtnConsumoProducao.Enabled = False
        BtnDerrame.Enabled = False
        BtnSecagem.Enabled = False
        BtnTransferirSobras.Enabled = False
        BtnLavagemBalde.Enabled = False
        btnDividir.Enabled = False
        btnBalde.Visible = True
        btnConfirm.Visible = True
        btnCancel.Visible = True
        BtnScanSSCC.Enabled = False

    End Sub
    ''' <summary>
    ''' Every exit from division, whether success, error or cancel, ends here. It restores the
    ''' buttons and clears the loaded bucket.
    ''' </summary>
    Private Sub UnlockAfterDivisao()
        BtnEnviarParaMaquina.Enabled = True
        BtnConsumoProducao.Enabled = True
        BtnDerrame.Enabled = True
        BtnSecagem.Enabled = True
        BtnTransferirSobras.Enabled = True
        BtnLavagemBalde.Enabled = True
        btnDividir.Enabled = True
        btnBalde.Visible = False
        btnConfirm.Visible = False
        btnCancel.Visible = False
        BtnScanSSCC.Enabled = True
        LimparSSCC()
    End Sub

    Private Sub btnConfirm_Click(sender As Object, e As EventArgs) Handles btnConfirm.Click
        ' The label text is compared with 0 through implicit conversion, so the tare captured by
        ' btnBalde must be above zero.
        If LabelPesoBalde.Text <= 0 Then
            XtraMessageBox.Show("O peso de balde deve ser positivo.", "Erro",
                           MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim strPesoInicial, strPesoNovo As String
        strPesoInicial = String.Empty
        strPesoNovo = String.Empty
        'obter o peso inicial de forma a actualizar 
        obj_RstMovSSCC.GetDetalheSSCC(lblSSCC.Text, strPesoInicial, strPesoNovo, "", "", "", "")

        ' The new bucket's content is the current reading minus its tare. For example, reading 4,2
        ' with tare 0,7 gives 3,5.
        Dim pesoNovo As Double = CDbl(LabelPesoAtual.Text) - CDbl(LabelPesoBalde.Text)
        Dim pesoBalde As Double = CDbl(LabelPesoBalde.Text)
        Dim ssccNovo As String = String.Empty

        ' Divisao returns the new bucket's code through ssccNovo. When it reports False, nothing
        ' is printed.
        If Not Class_RstControloTintas.Divisao(lblSSCC.Text, ssccNovo, pesoNovo, pesoBalde) Then
            XtraMessageBox.Show("Ocorreu algum erro no processo de divisão.", "Erro",
                           MessageBoxButtons.OK)
            UnlockAfterDivisao()
            Exit Sub
        End If

        ' Imprime Etiquetas 
        Dim impressao As New Obj_RstImpressao
        ' The label is printed for the newly created SSCC, not the source bucket.
        impressao.ImprimeEtiquetaTintas(ssccNovo)

        FormRst9Etiqueta2.Show()
        FormRst9Etiqueta2.Refresh()

        UnlockAfterDivisao()
    End Sub

    ''' <summary>
    ''' Leaves division mode without creating anything.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        UnlockAfterDivisao()

    End Sub
    ''' <summary>
    ''' Starts division: lock the actions, clear the weights and scan the source SSCC. The operator
    ''' then presses btnBalde to tare the new bucket, pours paint, and confirms.
    ''' </summary>
    Private Sub btnDividir_Click(sender As Object, e As EventArgs) Handles btnDividir.Click
        BlockBeforeDivisao()
        ' Leitura do SSCC Origem
        LabelPesoBalde.Text = "0"
        LabelPesoAtual.Text = "0"
        LabelPesoInicial.Text = "0"
        lblSSCC.Text = String.Empty

        ' An empty answer (cancel) unlocks and leaves, so the screen never stays in locked mode.
        Dim sscc As String = XtraInputBox.Show("Leitura do SSCC:", "SSCC", String.Empty)

        ' abortou
        If sscc = String.Empty Then
            UnlockAfterDivisao()
            Exit Sub
        End If

        ' verificar leitura do uid
        Dim num As Integer

        If sscc.Length >= 18 Then
            If sscc.StartsWith("00") Then
                sscc = sscc.Substring(2)
            End If
        Else
            ' Unlike the other readers, this one reports a bad scan before leaving, because the
            ' screen is already locked.
            If Not Integer.TryParse(sscc, num) Then

                XtraMessageBox.Show("Erro na leitura do SSCC.", "Erro",
                           MessageBoxButtons.OK)
                UnlockAfterDivisao()
                Exit Sub
            End If
            sscc = "3560000" & Format(num, "00000000000")
        End If
        ' Verifica se o sscc se encontra em maquina para receber tintas
        If Class_RstControloTintas.ValidaSSCC_EmMaquina(sscc) Then
            ' Reached when ValidaSSCC_EmMaquina returns True: a bucket currently at a machine
            ' cannot be divided.
            XtraMessageBox.Show("O SSCC encontra-se na máquina.", "Erro",
                                      MessageBoxButtons.OK)
            UnlockAfterDivisao()
            Exit Sub
        End If

        ' verifica se existe uid 
        Dim strPesoInicial, strPesoNovo As String
        strPesoInicial = String.Empty
        strPesoNovo = String.Empty
        'obter o peso inicial de forma a actualizar 
        If obj_RstMovSSCC.GetDetalheSSCC(sscc, strPesoInicial, strPesoNovo, "", "", "", "") Then
            ' The SSCC is set only after both checks pass, so confirm always works on a validated
            ' source.
            lblSSCC.Text = sscc
        Else
            XtraMessageBox.Show("O SSCC não foi encontrado.", "Erro",
                       MessageBoxButtons.OK)
            UnlockAfterDivisao()
            Exit Sub
        End If
        XtraMessageBox.Show("Entrou no modo de divisão. " & vbCrLf &
                        "Deve clicar no botão de balde para definir a tara do novo balde. " & vbCrLf &
                        "De seguida adicine a tinta ao balde. " & vbCrLf &
                        "Para concluir deve confirmar a operação, de forma a gerar o novo SSCC.", "Ajuda",
                       MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Captures the current reading as the new bucket's tare. It must be pressed with the empty
    ''' bucket on the scale, before paint is added.
    ''' </summary>
    Private Sub btnBalde_Click(sender As Object, e As EventArgs) Handles btnBalde.Click
        LabelPesoBalde.Text = LabelPesoAtual.Text
    End Sub

#End Region

End Class

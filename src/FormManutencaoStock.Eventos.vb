' Handles the stock maintenance form's events, with no visible tab headers, so every page
' (adjustment, new SSCC, split, import, label) is reached only through its button. SSCC entry is
' validated when the form is shown with an initial SSCC, on Enter and on leaving the box. Excel
' import rows are checked cell by cell as they change, and rows with an error are painted yellow.
' A new SSCC is created and set to the CONFORME state in one SQL transaction, and its labels are
' printed only after that transaction commits. The adjustment direction and the selected state are
' kept as form state for other handlers.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports BETRACEDLL
Imports BETRACEDLL.Class_RstGlobais
Imports BETRACEDLL.CL_Utilities
Imports BETRACEDLL.CL_MSSQL
Imports BETRACEDLL.Class_RstConstantes
Imports BETRACEDLL.CL_Reporting

Partial Public Class FormManutencaoStock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set by the constructor and applied in Shown; blank means no SSCC is prefilled.
    ''' </summary>
    Dim SsccInicial As String = String.Empty

    ''' <summary>
    ''' Portuguese user messages, each shown in a message box titled "BE TRACE".
    ''' </summary>
    Dim msg_art_n_matPrima As String = "Artigo não é Matéria Prima"
    Dim msg_erro_ler_ID_sscc As String = "Erro ao ler ID do SSCC"
    Dim msg_selec_sscc As String = "Selecione o SSCC"
    Dim msg_insira_qtdCorreta_sscc As String = "Insira a Quantidade Correta do SSCC!"
    Dim msg_n_diminuir_qtd_sscc_Entstock As String = "Nao é permitido diminuir a Qtd do SSCC na Entrada de Stock!"
    Dim msg_n_aumentar_qtd_sscc_Saidstock As String = "Nao é permitido aumentar a Qtd do SSCC na Saída de Stock!"
    Dim msg_insira_qtdSuperior_0_sscc As String = "Insira Uma Quantidade Superior que 0 no SSCC!"
    Dim msg_impossivelValidar_casasdecimais As String = "Impossivel validar tantas casas decimais, por favor coloque menos casas decimais!"
    Dim msg_apenas_valores_numericos As String = "Apenas é permitido colocar valores numéricos." & vbCrLf & "Por favor utilize a virgula para introduzir casas decimais."
    Dim msg_qtd_n_valida As String = "Quantidade não válida"
    Dim msg_falta_preencher_artigo As String = "Falta preencher o artigo!"
    Dim msg_falta_preencher_lote As String = "Falta preencher o lote!"
    Dim msg_falta_preencher_qtd As String = "Falta preencher a quantidade!"
    Dim msg_falta_preencher_localizacao As String = "Falta preencher a localização!"
    ''' <summary>
    ''' Numeric Tag of the last state button pressed in gbEstado; stays 0 until one is pressed.
    ''' </summary>
    Dim ESTADO_SELECIONADO As Integer = 0

    ''' <summary>
    ''' The optional SSCC is only stored here; it is loaded into txtSSCC and validated once the form
    ''' is shown.
    ''' </summary>
    Public Sub New(Optional ByVal SsccInicial As String = "")
        ' Chamada necessária para o designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada a InitializeComponent().
        Me.SsccInicial = SsccInicial
    End Sub

    Private Sub FormManutencaoStock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With headers hidden and no page selected, the form opens on an empty pane until a button
        ' picks a page.
        tabPane.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        tabPane.SelectedTabPage = Nothing
    End Sub

    Private Sub FormManutencaoStock_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.WindowState = FormWindowState.Maximized
        ' A blank or whitespace initial SSCC skips both the prefill and the validation.
        If Not String.IsNullOrWhiteSpace(SsccInicial) Then
            Me.txtSSCC.EditValue = SsccInicial
            ValidarSSCC()
        End If
    End Sub

#Region "CONTROL EVENTS"
    Private Sub btnEntradaStock_Click(sender As Object, e As EventArgs) Handles btnEntradaStock.Click
        If tnpAcerto.PageVisible Then tabPane.SelectedTabPage = tnpAcerto
        ' lblAcerto.Tag carries the adjustment direction, 1 for a stock entry; it is set even when
        ' the adjustment page is not visible.
        Me.lblAcerto.Tag = 1
    End Sub
    Private Sub btnSaidaStock_Click(sender As Object, e As EventArgs)

        If tnpAcerto.PageVisible Then tabPane.SelectedTabPage = tnpAcerto
        ' -1 marks a stock exit, the opposite sign of the entry button.
        Me.lblAcerto.Tag = -1
    End Sub
    Private Sub btnCriarSSCC_Click(sender As Object, e As EventArgs) Handles btnCriarSSCC.Click
        If tnpNovoSSCC.PageVisible Then tabPane.SelectedTabPage = tnpNovoSSCC
    End Sub
    Private Sub btnDividirSSCC_Click(sender As Object, e As EventArgs) Handles btnDividirSSCC.Click
        If tnpDivisaoSSCC.PageVisible Then tabPane.SelectedTabPage = tnpDivisaoSSCC
    End Sub
    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
    Private Sub txtSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSCC.KeyDown
        If e.KeyCode = Keys.Enter Then ValidarSSCC()
    End Sub
    Private Sub TXTs_INT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSSCC.KeyPress
        ' When validaTextBoxsNumeric returns True the key press is marked handled, so the
        ' character is discarded.
        e.Handled = validaTextBoxsNumeric(sender, e)
    End Sub
    Private Sub txtSSCC_Leave(sender As Object, e As EventArgs) Handles txtSSCC.Leave
        ValidarSSCC()
    End Sub
    ''' <summary>
    ''' Despite its name, this validates txtQtdSSCC and never cancels, so focus always leaves the
    ''' box.
    ''' </summary>
    Private Sub txtSSCC_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtQtdSSCC.Validating
        Dim str As Decimal = 0
        Try
            ' Implicit conversion of the edited value to Decimal; a value too large for Decimal
            ' raises OverflowException.
            str = txtQtdSSCC.EditValue
        Catch exA As System.OverflowException
            ' After an overflow, str keeps its initial 0, so the assignment below resets the box
            ' to 0.
            MsgBox(msg_impossivelValidar_casasdecimais & vbNewLine & exA.Message, vbCritical, "BE TRACE")
        Catch ex As Exception
            MsgBox(msg_apenas_valores_numericos, vbCritical, "BE TRACE")
            txtQtdSSCC.EditValue = 0
            Exit Sub
        End Try
        Try
            ' On success the value is written back as a Decimal, normalising the box's contents.
            txtQtdSSCC.EditValue = str
        Catch ex As Exception : End Try

    End Sub
    Private Sub glueArtigos_QueryPopUp(sender As Object, e As CancelEventArgs) Handles glueArtigos.QueryPopUp
        ' The article list is reloaded every time the popup opens, so it reflects current data.
        CarregarArtigos()
    End Sub
    Private Sub txtSSCC_Click(sender As Object, e As EventArgs) Handles txtSSCC.Click
        ' Clicking clears the SSCC so a new code can be typed or scanned; leaving the box then
        ' validates it again.
        txtSSCC.EditValue = Nothing
    End Sub
    Private Sub btnConfirmarAcerto_Click(sender As Object, e As EventArgs) Handles btnConfirmarAcerto.Click
        ConfirmarAcerto()
    End Sub
    Private Sub btnCancelarAcerto_Click(sender As Object, e As EventArgs) Handles btnCancelarAcerto.Click
        CancelarAcerto()
    End Sub
    Private Sub btnArmazem_Click(sender As Object, e As EventArgs) Handles btnArmazem.Click
        ' The current warehouse, shelf and position/level texts are joined and passed as the
        ' dialog's starting location.
        Dim _f As New FormSelecionaLocalizacao(txtArmazem.Text & txtEstante.Text & txtPosicaoNivel.Text, False)
        If _f.ShowDialog() = DialogResult.OK Then
            ' The selection is applied only when all four parts are non-blank; position and level
            ' are joined into one box.
            If Not String.IsNullOrWhiteSpace(_f.codArmazem) AndAlso Not String.IsNullOrWhiteSpace(_f.codEstante) AndAlso Not String.IsNullOrWhiteSpace(_f.codPosicao) AndAlso Not String.IsNullOrWhiteSpace(_f.codNivel) Then
                txtArmazem.Text = _f.codArmazem
                txtEstante.Text = _f.codEstante
                txtPosicaoNivel.Text = _f.codPosicao & _f.codNivel
            End If
        End If
    End Sub
    Private Sub TXTs_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles txtQtdSSCC.EditValueChanging, txtQtdCorreta.EditValueChanging, txtQtdDividir.EditValueChanging
        Try
            ' CInt rounds first, so -0.4 becomes 0 and is kept, while -0.6 becomes -1 and is
            ' replaced by 0; values that are not numeric or too large for Integer also end up as
            ' 0.
            If CInt(e.NewValue) < 0 Then Throw New Exception
        Catch ex As Exception
            e.NewValue = 0
        End Try
    End Sub
    Private Sub TXTs_Popup(sender As Object, e As EventArgs) Handles txtQtdSSCC.Popup, txtQtdCorreta.Popup, txtQtdDividir.Popup
        ' Each child of the popup window is cast to SimpleButton, so every control there must be a
        ' button or the cast throws.
        Dim controls = DirectCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls
        Dim lstIndexes_dis As New List(Of Integer)
        ' Positions in the popup's control collection whose buttons are disabled.
        lstIndexes_dis.AddRange({2, 3, 4, 5, 13, 17, 22, 23, 24})

        For i = 0 To controls.Count - 1
            Dim ctr = DirectCast(controls(i), DevExpress.XtraEditors.SimpleButton)
            If lstIndexes_dis.Contains(i) Then ctr.Enabled = False
        Next
    End Sub
    Private Sub txtSSCC_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles txtSSCC.MouseDoubleClick
        ' Double-clicking the SSCC box calls callTeclado for that box; the lote box does the same
        ' on a single click.
        Call callTeclado(sender, False)
    End Sub
    Private Sub txtLote_MouseClick(sender As Object, e As MouseEventArgs) Handles txtLote.MouseClick
        Call callTeclado(sender, False)
    End Sub
    Private Sub btnConfirmarNovoSSCC_Click(sender As Object, e As EventArgs) Handles btnConfirmarNovoSSCC.Click
        CriarSSCC()
    End Sub
    Private Sub btnConfirmarDivisao_Click(sender As Object, e As EventArgs) Handles btnConfirmarDivisao.Click
        DividirSSCC()
    End Sub
    Private Sub btnCancelarNovoSSCC_Click(sender As Object, e As EventArgs) Handles btnCancelarNovoSSCC.Click
        ' Cancelling leaves the new SSCC page by deselecting every page.
        tabPane.SelectedTabPage = Nothing
    End Sub
    Private Sub FormManutencaoStock_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportacao.Click
        If tnpImportacao.PageVisible Then tabPane.SelectedTabPage = tnpImportacao
    End Sub
    Private Sub btnAbrirExcel_Click(sender As Object, e As EventArgs) Handles btnAbrirExcel.Click
        LerExcel()
    End Sub
    Private Sub txtFicheiro_Click(sender As Object, e As EventArgs) Handles txtFicheiro.Click
        ' If the dialog is cancelled, FileName is empty and txtFicheiro is cleared.
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Excel (*.xlsx, *.xls)|*.xlsx;*.xls"
        ofd.ShowDialog()
        txtFicheiro.Text = ofd.FileName

    End Sub
    Private Sub GridView1_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridView1.RowCellStyle
        ' Negative handles are not data rows, so there is no DataRow to read errors from.
        If e.RowHandle < 0 Then Exit Sub
        ' Column errors are set in CellValueChanged and in btnAplicarDefaults_Click; any cell
        ' carrying one is painted light yellow.
        Dim _msgErro = GridView1.GetDataRow(e.RowHandle).GetColumnError(e.Column.FieldName)

        If Not String.IsNullOrWhiteSpace(_msgErro) Then
            e.Appearance.BackColor = Color.LightYellow
        End If
    End Sub
    Private Sub btnImportarExcel_Click(sender As Object, e As EventArgs) Handles btnImportarExcel.Click
        Importar()
    End Sub
    Private Sub GridView1_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        If e.Column Is GridView1.Columns("col_artigo") Then
            ' The new value is upper-cased before being matched exactly against the article list.
            Dim producto = e.Value.ToString().ToUpper()
            Dim codArtNaoExistente As Boolean = Not Class_RstArtigo.GetListaSimples.Exists(Function(x) x = producto)
            If codArtNaoExistente Then
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_artigo", "Artigo inexistente.")
            Else
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_artigo", Nothing)
            End If
        ElseIf e.Column Is GridView1.Columns("col_lote") Then
            ' The lote is upper-cased and matched against the lot list in the same way as
            ' articles.
            Dim Lote = e.Value.ToString().ToUpper()
            Dim loteNaoExistente As Boolean = Not obj_RstMovLotes.GetListaSimples.Exists(Function(x) x = Lote)
            If loteNaoExistente Then
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_lote", "Lote inexistente.")
            Else
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_lote", Nothing)
            End If
        ElseIf e.Column Is GridView1.Columns("col_pcr") Then
            Dim pcr As Decimal = 0
            Try
                ' Both '.' and ',' become SeparadorDecimal before conversion, so with ',' as
                ' separator "2.5" becomes "2,5"; "1.234,5" becomes "1,234,5", which fails and is
                ' flagged as not numeric.
                pcr = e.Value.ToString().Replace(".", SeparadorDecimal).Replace(",", SeparadorDecimal)
            Catch ex As Exception
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_pcr", "Insira uma valor numérico.")
                Exit Sub
            End Try
            ' Zero is accepted; only negative PCR values are flagged.
            If pcr < 0 Then
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_pcr", "PCR não válido.")
            Else
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_pcr", Nothing)
            End If
        ElseIf e.Column Is GridView1.Columns("col_qtd") Then
            Dim qtd As Decimal = 0
            Try
                ' Quantity uses the same separator rewrite but is only checked for being numeric;
                ' any sign passes here.
                qtd = e.Value.ToString().Replace(".", SeparadorDecimal).Replace(",", SeparadorDecimal)
            Catch ex As Exception
                GridView1.GetDataRow(e.RowHandle).SetColumnError("col_qtd", "Insira uma valor numérico.")
                Exit Sub
            End Try
            GridView1.GetDataRow(e.RowHandle).SetColumnError("col_qtd", Nothing)
        End If
    End Sub
    Private Sub Controlos_Properties_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles glueLocalizacoes.ButtonClick, glueArmazens.ButtonClick, glueLotes.ButtonClick
        ' Button index 0 clears the lookup's value.
        If e.Button.Index = 0 Then
            Dim ctr = DirectCast(sender, GridLookUpEdit)
            ctr.EditValue = Nothing
        End If
    End Sub
    Private Sub glueArmazens_QueryPopUp(sender As Object, e As CancelEventArgs) Handles glueArmazens.QueryPopUp
        CarregarArmazens()
    End Sub
    Private Sub glueLocalizacoes_QueryPopUp(sender As Object, e As CancelEventArgs) Handles glueLocalizacoes.QueryPopUp
        CarregarLocalizacoes()
    End Sub
    Private Sub glueLotes_QueryPopUp(sender As Object, e As CancelEventArgs) Handles glueLotes.QueryPopUp
        CarregarLotes()
    End Sub
    Private Sub btnAplicarDefaults_Click(sender As Object, e As EventArgs) Handles btnAplicarDefaults.Click
        Dim _Armazem As String = glueArmazens.EditValue
        Dim Default_Armazem = _Armazem
        Dim _Local As String = glueLocalizacoes.EditValue
        Dim Default_Local = _Local
        Dim _Lote As String = glueLotes.EditValue

        ' Nothing is applied when all three lookups are empty.
        If String.IsNullOrWhiteSpace(_Armazem) AndAlso String.IsNullOrWhiteSpace(_Local) AndAlso String.IsNullOrWhiteSpace(_Lote) Then
            MsgBox("Não existem valores para serem aplicados.", MsgBoxStyle.Exclamation, "BE TRACE") : Exit Sub
        End If

        Dim chkArt As Boolean = False
        ' Answering Yes lets each article's own default location replace the chosen location row
        ' by row.
        If MsgBox("Se possível, utilizar localização default definida na ficha de cada produto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "BE TRACE") = MsgBoxResult.Yes Then chkArt = True
        ' The grid's data source must be a DataTable for this cast.
        Dim dt As DataTable = GridControl1.DataSource
        GridView1.BeginUpdate()
        For Each dr As DataRow In dt.Rows
            ' Defaults are restored for every row so one article's location never carries over to
            ' the next row.
            _Local = Default_Local
            _Armazem = Default_Armazem

            If chkArt Then
                Dim _localArt = Class_RstArtigo.GetLocalizacao(dr("col_artigo"))
                If Not String.IsNullOrWhiteSpace(_localArt) Then
                    _Local = _localArt
                    ' The warehouse is the location minus its last four characters, e.g.
                    ' "A01E0203" gives "A01E"; a location shorter than four characters makes
                    ' Strings.Left throw.
                    _Armazem = Strings.Left(_Local, _Local.Length - 4)
                End If
            End If
            ' The warehouse is only filled into empty or DBNull cells, while the location is
            ' overwritten whenever one is known.
            If Not String.IsNullOrWhiteSpace(_Armazem) AndAlso (IsDBNull(dr("col_armazem")) OrElse String.IsNullOrWhiteSpace(dr("col_armazem"))) Then dr("col_armazem") = _Armazem
            ' In a single-line If, the statements after the colon also depend on the condition, so
            ' the error is cleared only when a value was written.
            If Not String.IsNullOrWhiteSpace(_Local) Then dr("col_localizacao") = _Local : dr.SetColumnError("col_localizacao", Nothing)
            ' The default lote only replaces lots that currently carry a column error.
            If Not String.IsNullOrWhiteSpace(_Lote) AndAlso Not String.IsNullOrWhiteSpace(dr.GetColumnError("col_lote")) Then dr("col_lote") = _Lote : dr.SetColumnError("col_lote", Nothing)
        Next
        GridView1.EndUpdate()
        GridView1.BestFitColumns()
    End Sub

    Private Sub GridControl1_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles GridControl1.ProcessGridKey
        If e.KeyData = Keys.Delete Then
            Dim countRows As Integer = GridView1.SelectedRowsCount
            If Not countRows > 0 Then Exit Sub
            ' Builds "Remover 1 linha?" or, for three rows, "Remover 3 linhas?"; anything but Yes
            ' leaves the rows.
            If MsgBox("Remover " & countRows & " linha" & If(countRows > 1, "s", "") & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "BE TRACE") <> MsgBoxResult.Yes Then Exit Sub

            GridView1.DeleteSelectedRows()
            ' Only a confirmed deletion marks the key handled; otherwise the grid processes Delete
            ' itself.
            e.Handled = True
        End If
    End Sub

    Private Sub gluevArtigos_ShownEditor(sender As Object, e As System.EventArgs) Handles gluevArtigos.ShownEditor
        ' When the grid opens an editor in gluevArtigos, callTeclado is called for that editor.
        Call callTeclado(gluevArtigos.ActiveEditor, False)
    End Sub
    Private Sub btnAbater_Click(sender As Object, e As EventArgs) Handles btnConforme.Click, btnParaDevolucao.Click, btnNaoConf.Click, btnAbater.Click, btnParaEscolha.Click
        Dim btn = DirectCast(sender, DevExpress.XtraEditors.SimpleButton)
        ' The pressed button's Tag must convert to Integer, otherwise CInt throws.
        ESTADO_SELECIONADO = CInt(btn.Tag)
        For Each ctr As Control In gbEstado.Controls
            Dim btnSelection = TryCast(ctr, DevExpress.XtraEditors.SimpleButton)
            If btnSelection Is Nothing Then Continue For

            ' Only the pressed button stays highlighted; the others get their appearance reset.
            If btnSelection Is btn Then
                btnSelection.Appearance.BackColor = Color.LightSteelBlue
            Else
                btnSelection.Appearance.Reset()
            End If
        Next
    End Sub

#Region "BARCODES IMPRESSÃO"
    ''' <summary>
    ''' An explicit SSCC argument takes precedence over txtSSCC. Returns False only when neither
    ''' gives a code, after asking the user to select one.
    ''' </summary>
    Private Async Function ImprimirEtiqueta(EtiqsUnitarias As Boolean, Optional SSCC As String = "", Optional conn As SqlConnection = Nothing, Optional trans As SqlTransaction = Nothing) As Task(Of Boolean)
        Dim _ssccImpresso As String = If(String.IsNullOrWhiteSpace(SSCC), txtSSCC.Text, SSCC)
        If String.IsNullOrWhiteSpace(_ssccImpresso) Then
            MsgBox(msg_selec_sscc, vbExclamation, "BE TRACE")
            txtSSCC.Focus()
            Return False
        End If

        ' With unit labels, one label is printed per unit of txtQtdSSCC (a quantity of 3 prints
        ' three); otherwise exactly one.
        For i = 1 To If(EtiqsUnitarias, txtQtdSSCC.EditValue, 1) Step 1
            Dim rst As New Obj_RstImpressao
            rst.ImprimeEtiquetaEnt(EtiqsUnitarias, _ssccImpresso, GlobalUtilizador, conn, trans)

            FormEtiqueta1.Show()
            ' The one-second delay between labels is awaited, so the UI stays responsive while
            ' printing.
            Await Task.Delay(1000)
        Next
        Return True
    End Function

#End Region
#End Region

#Region "CRIAR SSCC"
    ''' <summary>
    ''' Both database steps share one connection and transaction. Errors from CriaEtiqueta and
    ''' AtualizarEstado come back in _msgErro and are rethrown, so either failure goes to the
    ''' rollback.
    ''' </summary>
    Private Async Sub CriarSSCC()
        If Not ValidaCriacaoSSCC() Then Exit Sub

        Dim _msgErro As String = String.Empty
        Dim cn As New SqlConnection(conexao)
        Dim cmd As New SqlCommand
        cn.Open()
        cmd.Connection = cn
        Dim trn As SqlTransaction = cn.BeginTransaction

        Try
            'Criar etiqueta
            If Not CriaEtiqueta(_msgErro, cn, trn) Then Throw New Exception(_msgErro)

            ' The state change uses the SSCC currently in txtSSCC.
            Dim _sscc = txtSSCC.Text
            'Alterar estado 3
            Class_RstSSCC.AtualizarEstado(_sscc, Class_RstSSCC.ESTADOS.CONFORME, GlobalUtilizador, _msgErro, cn, trn)
            If Not String.IsNullOrWhiteSpace(_msgErro) Then Throw New Exception(_msgErro)

            'Passar para a TAB das etiquetas
            If tnpEtiqueta.PageVisible Then tabPane.SelectedTabPage = tnpEtiqueta

            ' The checkbox is read before the commit and passed into the printing step.
            Dim etiqsUnitarias As Boolean = chkEtiquetasUnitarias.Checked
            ' The label creation is committed before printing, so no transaction stays open
            ' while the labels are printed.
            trn.Commit()
            btnConfirmarNovoSSCC.Enabled = False
            ' Printing runs after the commit; if it throws, trn.Connection is already Nothing, so
            ' the Catch skips the rollback and the created SSCC stays.
            Await ImprimirEtiqueta(etiqsUnitarias, "", Nothing, Nothing)

        Catch ex As Exception
            ' A failure before the commit undoes both the label creation and the
            ' state change to 3.
            If trn.Connection IsNot Nothing Then trn.Rollback()
            MsgBox("ERRO: " & ex.Message & vbNewLine & ex.StackTrace, vbCritical, "BE TRACE")
            ' On error the main form's progress bar is reset to 0.
            atualizaProgressBar(FormRst0Principal.ToolStripProgressBar1, 0)
        Finally
            ' Runs after printing completes or after an error, so the button is disabled only
            ' while labels print.
            btnConfirmarNovoSSCC.Enabled = True
            cn.Close()
            cmd = Nothing
            trn = Nothing
            cn = Nothing
        End Try
    End Sub

#End Region
End Class

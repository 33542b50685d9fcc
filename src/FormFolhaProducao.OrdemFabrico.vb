' Drives a production-order sheet screen. The fiscal-year, section and document-type lookups are
' filled from ERP lists and act as filters for the OF lookup. Picking an OF loads its product rows
' and copies section, year, type and order number from the first row back into those lookups. It
' also locks editing through allowEdit and controlEdit, and ticks the section tiles already linked
' to that OF. The first, previous, next and last buttons step through OFs and switch each other on
' or off. Saving needs at least one ticked section tile. The family and model lookups build a
' colour-by-size grid for stock lines.
Partial Public Class FormFolhaProducao
    Inherits System.Windows.Forms.Form

#Region "Carregar dados dos Campos Fixos"
    Private Sub carregarExercicioEncomenda()
        Dim dtbExercicio As New DataTable
        ' The New DataTable is discarded and replaced by the returned list. The first column is
        ' renamed so that ValueMember and DisplayMember can use the fixed name col_codigo whatever
        ' the source column is called.
        dtbExercicio = Class_ERP.Exercicio.getLista
        dtbExercicio.Columns(0).ColumnName = "col_codigo"

        glueExercicio.Properties.DataSource = dtbExercicio
        glueExercicio.Properties.ValueMember = "col_codigo"
        glueExercicio.Properties.DisplayMember = "col_codigo"

        ' PopulateViewColumns creates the view columns from the data source, so the captions can
        ' only be set after it. The Try swallows the error when a named column is absent.
        glueExercicio.Properties.PopulateViewColumns()

        Try
            gluevExercicio.Columns("col_codigo").Caption = "Código"
        Catch ex As Exception

        End Try
        gluevExercicio.BestFitColumns()
    End Sub

    Private Sub carregarSeccoesEncomenda()
        Dim dtbSeccoes As New DataTable
        dtbSeccoes = Class_ERP.Seccao.getLista
        ' Only the first two columns are renamed. A list with fewer than two columns throws here,
        ' before the lookup is bound.
        dtbSeccoes.Columns(0).ColumnName = "col_codigo"
        dtbSeccoes.Columns(1).ColumnName = "col_descricao"

        glueSeccao.Properties.DataSource = dtbSeccoes
        glueSeccao.Properties.ValueMember = "col_codigo"
        glueSeccao.Properties.DisplayMember = "col_codigo"

        glueSeccao.Properties.PopulateViewColumns()

        Try
            gluevSeccao.Columns("col_codigo").Caption = "Código"
            gluevSeccao.Columns("col_descricao").Caption = "Descrição"

        Catch ex As Exception

        End Try
        gluevSeccao.BestFitColumns()
    End Sub

    Private Sub CarregarTiposDoc()
        Dim dtb As New DataTable
        ' The two Boolean arguments are passed as they stand. Columns 0 and 1 are then renamed to
        ' the same fixed names the other lookups use.
        dtb = Class_ERP.TipoDocumento.getListaEncomendas(True, False)
        dtb.Columns(0).ColumnName = "col_codigo"
        dtb.Columns(1).ColumnName = "col_descricao"

        glueTipoDoc.Properties.DataSource = New BindingSource(dtb, Nothing)
        glueTipoDoc.Properties.DisplayMember = "col_codigo"
        glueTipoDoc.Properties.ValueMember = "col_codigo"
        glueTipoDoc.Properties.PopulateViewColumns()

        Try
            gluevTipoDoc.Columns("col_codigo").Caption = "Abreviatura"
            gluevTipoDoc.Columns("col_descricao").Caption = "Descrição"
        Catch ex As Exception

        End Try
        gluevTipoDoc.BestFitColumns()

        glueTipoDoc.Refresh()
    End Sub

    Private Sub CarregarOFs()

        ' Reads the current filter values straight from the lookups. Any of them is Nothing when
        ' its lookup is empty, and they are passed to getview unchanged together with the selected
        ' OF.
        Dim codSeccao As String = glueSeccao.EditValue
        Dim codExericio As String = glueExercicio.EditValue
        Dim tipoDoc As String = glueTipoDoc.EditValue
        Dim selOF As String = glueOF.EditValue

        glueOF.Properties.DataSource = Class_RstFolhaProducao.getview(codSeccao, codExericio, tipoDoc, selOF)
        glueOF.Properties.DisplayMember = "col_numero"
        glueOF.Properties.ValueMember = "col_numero"
        glueOF.Properties.PopulateViewColumns()
        ' All caption and visibility changes share one Try, so a missing column stops every change
        ' after it. For example, without col_num_encomenda, col_data stays visible.
        Try
            gluevOF.Columns("col_numero").Caption = "Núm. OF"
            gluevOF.Columns("col_num_encomenda").Caption = "Núm. Enc."
            gluevOF.Columns("col_nome_cliente").Caption = "Cliente"
            gluevOF.Columns("col_data").Visible = False

        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub glueOF_EditValueChanged(sender As Object, e As EventArgs) Handles glueOF.EditValueChanged

        ' This runs every time the OF lookup changes, including when the navigation buttons or the
        ' save path assign EditValue in code.
        Dim selOF As String = glueOF.EditValue

        If Not (String.IsNullOrWhiteSpace(selOF)) Then
            'Carregar dados da of
            carregarArtigosProd()

            Try
                'Necessidade de ir para a consulta buscar info
                Dim dadosAno As String
                ' Values are taken from row 0 of the product grid just loaded by
                ' carregarArtigosProd. Each value is written back only when non-blank, so a blank
                ' field keeps the lookup's previous value.
                dadosAno = gc_gvArtigosProducao.GetRowCellValue(0, "strSeccao")
                If Not (String.IsNullOrWhiteSpace(dadosAno)) Then
                    ' Assigning these lookups fires their own EditValueChanged handlers.
                    ' glueTipoDoc and txtNumEnc only reload the OF list when glueOF is empty, so
                    ' with an OF selected these write-backs do not clear the screen.
                    glueSeccao.EditValue = dadosAno
                End If

                dadosAno = gc_gvArtigosProducao.GetRowCellValue(0, "strExercicio")
                If Not (String.IsNullOrWhiteSpace(dadosAno)) Then
                    glueExercicio.EditValue = dadosAno
                End If

                dadosAno = gc_gvArtigosProducao.GetRowCellValue(0, "strTipoDoc")
                If Not (String.IsNullOrWhiteSpace(dadosAno)) Then
                    glueTipoDoc.EditValue = dadosAno
                End If

                dadosAno = gc_gvArtigosProducao.GetRowCellValue(0, "col_num_cab_encomenda")
                If Not (String.IsNullOrWhiteSpace(dadosAno)) Then
                    txtNumEnc.EditValue = dadosAno
                End If


                ' Editing is locked only when the OF actually returned product rows. An OF with no
                ' rows leaves allowEdit as it was.
                If gc_gvArtigosProducao.RowCount > 0 Then
                    allowEdit = False
                    controlEdit()
                End If

            Catch ex As Exception

            End Try

            'carregar dados do artigo
            carregarArtigos()

            carregarSeccoes()
        Else
            ' With no OF selected, the screen is cleared with mode 4 and the OF list is reloaded
            ' from the current filters.
            limparInfo(4)
            CarregarOFs()
        End If

        ' Runs in both branches, so after clearing it still queries the section ticks using the
        ' now-empty OF value.
        carregarSelecaoSeccoesPorOF()
    End Sub

    ''' <summary>
    ''' Mirrors allowEdit into the enabled state of TableLayoutPanel2. Callers must set allowEdit
    ''' before calling it.
    ''' </summary>
    Private Sub controlEdit()
        If allowEdit Then
            TableLayoutPanel2.Enabled = True
        Else
            TableLayoutPanel2.Enabled = False
        End If
    End Sub

#Region "Apresentar nas seccões só as que já foram selecionadas antes"
    ''' <summary>
    ''' For each section tile, asks whether the selected OF already uses that section and sets
    ''' col_chk to 1 if so. It never sets 0, so tiles not linked keep whatever tick they already
    ''' had.
    ''' </summary>
    Private Sub carregarSelecaoSeccoesPorOF()
        Dim selOf As String = glueOF.EditValue
        Dim idx As Integer
        For idx = 0 To gc_tvSeccoes.RowCount - 1
            Dim codSeccao As String = gc_tvSeccoes.GetRowCellValue(idx, "col_cod_seccao")
            Dim valorChk As Boolean = Class_RstFolhaProducao.Seccao.getSelecaoSeccaoPorOf(selOf, codSeccao)
            If valorChk Then
                gc_tvSeccoes.SetRowCellValue(idx, "col_chk", 1)
            End If
        Next
    End Sub

#End Region


    Private Sub txtNumEnc_EditValueChanged(sender As Object, e As EventArgs) Handles txtNumEnc.EditValueChanged
        Dim numEnc As String = txtNumEnc.EditValue

        Dim selOF As String = glueOF.EditValue
        ' A change to the order number only reloads the OF list while no OF is selected.
        If String.IsNullOrWhiteSpace(selOF) Then
            limparInfo(4)
            CarregarOFs()
        End If
    End Sub

    Private Sub glueOF_Properties_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles glueOF.ButtonClick
        ' clique no botão ira apresentar o botão novo Ordem de Fabrico
        If e.Button.Index = 0 Then 'o símbolo do botão está na posição 0 na esquerda pois foi criado assim
            ' Button index 0 clears the screen with mode 0 and reloads the OF list; any other
            ' button index is ignored.
            limparInfo(0)
            CarregarOFs()
        End If
    End Sub

    Private Sub btnNovo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnNovo.ItemClick
        ' Clears everything and reloads the product rows. It then unlocks editing and enables both
        ' tab pages.
        limparInfo(0)
        carregarArtigosProd()
        tnpStock.Enabled = True
        tnpOfEnc.Enabled = True
        allowEdit = True
        controlEdit()
        ' The order number and OF lookups are disabled while a new sheet is being entered.
        ' glueTipoDoc_EditValueChanged re-enables them.
        txtNumEnc.Enabled = False
        glueOF.Enabled = False
        limparDados()
    End Sub

    Private Sub btnGravar_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGravar.ItemClick

        Dim numEnc As String = txtNumEnc.EditValue
        Dim numOF As String = String.Empty
        ' The OF path and the stock path are chosen by which field has content. For example, an OF
        ' selected with an empty lblOfStock gives a new numOF and an empty ofStock, so only
        ' gravar(numOF) runs.
        If Not (String.IsNullOrWhiteSpace(glueOF.EditValue)) Then
            numOF = criarNumeroProducao()
        End If

        Dim ofStock As String = String.Empty
        If Not (String.IsNullOrWhiteSpace(lblOfStock.Text)) Then
            ofStock = gerarCodOfStock()
        End If

        Dim nomeCliente As String = txtNomeCliente.EditValue
        Dim resultadoValidacao As Boolean = False

        'valida secções que existam
        resultadoValidacao = validarSeccoes()

        If resultadoValidacao = False Then
            MsgBox("Para poder prosseguir com o gravar da da ordem de fabrico tem que selecionar as secções.")
            Exit Sub
        End If

        'id o nOFerc interno, indica q o gravar é feito pk tipo_doc indica q é encomendas ou stock
        If (resultadoValidacao) Then

            If String.IsNullOrWhiteSpace(ofStock) Then
                gravar(numOF)
            End If


            ' For example, a stock code in lblOfStock with no OF selected leaves numOF empty, so
            ' only gravar(ofStock) runs.
            If String.IsNullOrWhiteSpace(numOF) Then
                gravar(ofStock)
            End If

            ' After saving, the OF lookup is rebound to getFicitonalData built from the order
            ' number, numOF and client name. Then drawing insertion is enabled and editing is
            ' locked again.
            glueOF.Properties.DataSource = Class_RstFolhaProducao.getFicitonalData(numEnc, numOF, nomeCliente)
            glueOF.Properties.ValueMember = "col_numero"
            glueOF.Properties.DisplayMember = "col_numero"
            glueOF.Properties.PopulateViewColumns()
            btnInserirVerDesenho.Enabled = True
            allowEdit = False
            controlEdit()
        End If

    End Sub

    ''' <summary>
    ''' Returns True on the first tile whose col_chk equals 1. It returns False when no tile is
    ''' ticked, including when there are no tiles.
    ''' </summary>
    Private Function validarSeccoes() As Boolean
        Dim idx As Integer
        For idx = 0 To gc_tvSeccoes.RowCount - 1
            If gc_tvSeccoes.GetRowCellValue(idx, "col_chk") = 1 Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub btnSair_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSair.ItemClick
        Me.Close()
    End Sub

    Private Sub glueTipoDoc_EditValueChanged(sender As Object, e As EventArgs) Handles glueTipoDoc.EditValueChanged
        ' se o tipo de documento alterar, então limpo o utilizador para pesquisar outra vez
        Dim selOF As String = glueOF.EditValue
        ' Acts only when no OF is selected. It clears with mode 3, reloads the OF list and
        ' re-enables the two editors that btnNovo disables.
        If String.IsNullOrWhiteSpace(selOF) Then
            limparInfo(3)
            CarregarOFs()
            txtNumEnc.Enabled = True
            glueOF.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Rows with bitEliminado true get a light coral background. Rows with it false have their
    ''' appearance reset, so a restyled row does not keep an old colour.
    ''' </summary>
    Private Sub gc_gvArtigosProducao_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gc_gvArtigosProducao.RowStyle
        If gc_gvArtigosProducao.GetRowCellValue(e.RowHandle, "bitEliminado") Then
            e.Appearance.BackColor = Color.LightCoral

        End If
        If Not gc_gvArtigosProducao.GetRowCellValue(e.RowHandle, "bitEliminado") Then
            e.Appearance.Reset()
        End If
    End Sub

    Private Sub FormFolhaProducao_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Perguntar ao Utilizador se pretende sair se ele não tiver guardado as alterações feitas
        If (btnGravar.Enabled) Then
            If MsgBox("Dados por gravar, deseja sair sem gravar?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                'Não cancelo e fecho o ecran
            Else
                e.Cancel = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Mode 1 disables first and previous, mode 2 disables next and last; any other value does
    ''' nothing. DesbloquearControlos uses the same modes to enable.
    ''' </summary>
    Private Sub BloquearControlos(ByVal bloqueado As Integer)
        Select Case bloqueado
            Case 1
                btnAnterior.Enabled = False
                btnPrimeiro.Enabled = False
            Case 2
                btnSeguinte.Enabled = False
                btnUltimo.Enabled = False
        End Select
    End Sub

    Private Sub DesbloquearControlos(ByVal desbloqueado As Integer)
        Select Case desbloqueado
            Case 1
                btnAnterior.Enabled = True
                btnPrimeiro.Enabled = True
            Case 2
                btnSeguinte.Enabled = True
                btnUltimo.Enabled = True
        End Select
    End Sub

    Private Sub btnAnterior_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAnterior.ItemClick
        Dim desbloquear As Integer = 2
        limparInfo(1)
        tabPane.SelectedPage = tnpOfEnc
        'Apanhar o próximo da lista (codCliente)
        Dim customerCode As String = ""
        ' With no OF selected, the result of getAnterior("") is assigned even when empty. With an
        ' OF selected, an empty result leaves the current OF in place.
        If String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            customerCode = Class_RstFolhaProducao.getAnterior("")
            ' Assigning EditValue fires glueOF_EditValueChanged, which loads the chosen OF's rows
            ' and section ticks.
            glueOF.EditValue = customerCode
            lblNumOf.Text = customerCode
        Else
            customerCode = Class_RstFolhaProducao.getAnterior(glueOF.EditValue)
            If Not (String.IsNullOrWhiteSpace(customerCode)) Then
                glueOF.EditValue = customerCode
                lblNumOf.Text = customerCode
            End If
        End If
        allowEdit = False
        controlEdit()
        ' After stepping back there may be a later OF, so next and last are re-enabled.
        DesbloquearControlos(desbloquear)
    End Sub

    Private Sub btnSeguinte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSeguinte.ItemClick
        Dim desbloquear As Integer = 1
        limparInfo(1)
        tabPane.SelectedPage = tnpOfEnc
        'Apanhar o próximo da lista (codCliente)
        Dim customerCode As String = ""
        If String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            customerCode = Class_RstFolhaProducao.getSeguinte("")
            glueOF.EditValue = customerCode
            lblNumOf.Text = customerCode
        Else
            ' Same pattern as btnAnterior. An empty result from getSeguinte keeps the current OF,
            ' and first and previous are re-enabled afterwards.
            customerCode = Class_RstFolhaProducao.getSeguinte(glueOF.EditValue)
            If Not (String.IsNullOrWhiteSpace(customerCode)) Then
                glueOF.EditValue = customerCode
                lblNumOf.Text = customerCode
            End If
        End If
        allowEdit = False
        controlEdit()
        DesbloquearControlos(desbloquear)
    End Sub

    Private Sub btnUltimo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUltimo.ItemClick
        Dim bloquear As Integer = 2
        Dim desbloquear As Integer = 1
        limparInfo(0)
        tabPane.SelectedPage = tnpOfEnc
        Dim customerCode As String = Class_RstFolhaProducao.getUltimo
        glueOF.EditValue = customerCode
        lblNumOf.Text = customerCode
        allowEdit = False
        controlEdit()
        ' Jumping to the last OF disables next and last and enables first and previous.
        ' btnPrimeiro does the reverse.
        BloquearControlos(bloquear)
        DesbloquearControlos(desbloquear)
    End Sub

    Private Sub btnPrimeiro_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrimeiro.ItemClick
        Dim bloquear As Integer = 1
        Dim desbloquear As Integer = 2
        limparInfo(0)
        tabPane.SelectedPage = tnpOfEnc
        Dim customerCode As String = Class_RstFolhaProducao.getPrimeiro
        glueOF.EditValue = customerCode
        lblNumOf.Text = customerCode
        allowEdit = False
        controlEdit()
        BloquearControlos(bloquear)
        DesbloquearControlos(desbloquear)
    End Sub

    ''' <summary>
    ''' Shared by the order number box's MouseClick and the OF lookup's MouseDown. Each passes its
    ''' control to callTeclado with False.
    ''' </summary>
    Private Sub teclado_MouseClick(sender As Object, e As MouseEventArgs) Handles txtNumEnc.MouseClick, glueOF.MouseDown
        Call BETRACEDLL.Class_RstGlobais.callTeclado(sender, False)
    End Sub

    Private Sub btnInserirVerDesenho_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInserirVerDesenho.ItemClick
        Dim OFselecionada As String
        ' Uses the selected OF when there is one, otherwise the stock code shown in lblOfStock.
        If String.IsNullOrWhiteSpace(glueOF.EditValue) Then
            OFselecionada = lblOfStock.Text
        Else
            OFselecionada = glueOF.EditValue
        End If

        Dim existeOF As Boolean
        ' existeOF is queried before the empty check, so it is also called with an empty code.
        existeOF = Class_RstFolhaProducao.existeOF(OFselecionada)

        If String.IsNullOrWhiteSpace(OFselecionada) Then
            MsgBox("Selecione uma Ordem de Produção para poder introduzir/vêr um desenho.", vbExclamation, "BE TRACE")
            Exit Sub
        End If

        ' The viewer is refused when the code is empty or when existeOF returns True.
        If existeOF Then
            MsgBox("Guarde a Ordem de Fabrico em causa antes de inserir um desenho.", vbExclamation, "BE TRACE")
            Exit Sub
        End If

        ' Opens the PDF form modally with the "Permitir" request value, the OF code and the
        ' selected fiscal year.
        Dim frm As New FormVisualizaPDF
        frm.FormPedido = "Permitir"

        frm.CodOrdemFabrico = OFselecionada
        frm.ExercicioOF = glueExercicio.EditValue

        frm.ShowDialog()
    End Sub

    Private Sub gc_tvSeccoes_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvSeccoes.ItemClick
        'Desativar tiles
        Dim idx As Integer = e.Item.RowHandle
        ' Clicking a tile flips col_chk between 0 and 1. Any other value is left unchanged.
        ' ItemCustomize then colours ticked tiles.
        If gc_tvSeccoes.GetRowCellValue(idx, "col_chk") = 0 Then
            gc_tvSeccoes.SetRowCellValue(idx, "col_chk", 1)
        ElseIf gc_tvSeccoes.GetRowCellValue(idx, "col_chk") = 1 Then
            gc_tvSeccoes.SetRowCellValue(idx, "col_chk", 0)
        End If
    End Sub

    Private Sub gc_tvSeccoes_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs) Handles gc_tvSeccoes.ItemCustomize
        Dim idx As Integer = e.Item.RowHandle
        If gc_tvSeccoes.IsValidRowHandle(idx) Then
            ' col_chk is read as a Boolean, so 1 paints the tile spring green and 0 resets it to
            ' the default appearance.
            Dim value As Boolean = gc_tvSeccoes.GetRowCellValue(idx, "col_chk")
            If value Then
                e.Item.AppearanceItem.Normal.BackColor = System.Drawing.Color.SpringGreen
            Else
                e.Item.AppearanceItem.Reset()
            End If

        End If
    End Sub

#Region "Carrega Familias/ Modelos"
    Private Sub carregarFamilias()
        glueFamilia.Properties.DataSource = Class_RstFamilia.getView
        glueFamilia.Properties.DisplayMember = "Descrição"
        glueFamilia.Properties.ValueMember = "Código"
    End Sub

    ''' <summary>
    ''' With the default empty family code, getView is called with "" and its result is bound
    ''' without a family filter applied here.
    ''' </summary>
    Private Sub carregarModelos(Optional ByVal codFamilia As String = "")
        glueLinModelo.Properties.DataSource = Class_RstModelo.getView(codFamilia)
        glueLinModelo.Properties.DisplayMember = "strDescricao"
        glueLinModelo.Properties.ValueMember = "strCodigo"

        Try
            gluevLinModelo.Columns("strCodigo").Caption = "Código"
            gluevLinModelo.Columns("strDescricao").Caption = "Descrição"
            gluevLinModelo.Columns("bitInativo").Caption = "Inativo"
            gluevLinModelo.Columns("strGrelhaCor").Caption = "Código"
        Catch ex As Exception

        End Try
        gluevLinModelo.BestFitColumns()
    End Sub

    Private Sub glueFamilia_EditValueChanged(sender As Object, e As EventArgs) Handles glueFamilia.EditValueChanged
        Dim codFamilia As String = glueFamilia.EditValue
        ' The stock grid is emptied on every family change. Models are reloaded only for a
        ' non-blank family, while clearing with mode 5 always runs.
        gcArtigosStock.DataSource = Nothing
        If Not (String.IsNullOrWhiteSpace(codFamilia)) Then
            carregarModelos(codFamilia)
        End If
        limparInfo(5)
    End Sub

    Private Sub glueLinModelo_EditValueChanged(sender As Object, e As EventArgs) Handles glueLinModelo.EditValueChanged
        Dim codModelo As String = glueLinModelo.EditValue
        If Not (String.IsNullOrWhiteSpace(codModelo)) Then
            ' The colour-by-size grid is built only when a model is chosen. Clearing with mode 6
            ' runs afterwards in either case.
            carregarTabelaArtigos()
        End If
        limparInfo(6)
    End Sub


#End Region


#Region "Funcao Para Carregar os stocks do Modelo"
    ''' <summary>
    ''' Builds an unbound table: a colour description column, a hidden colour code column, then one
    ''' Integer column per size. Each size column is named by the size's Código and captioned by its
    ''' Descrição.
    ''' </summary>
    Private Sub carregarTabelaArtigos()
        Dim codFamilia As String = glueFamilia.EditValue
        Dim codGrelhaTamanho As String = Class_RstFamilia.getCodGrelhaTamanho(codFamilia)
        gcArtigosStock.DataSource = Nothing

        Dim dtbArtigos As New DataTable
        ' The size grid code comes from the selected family, so the set of size columns depends on
        ' glueFamilia and not on the model.
        Dim dtbTamanhos As DataTable = Class_RstFamilia.getGrelhaTam(codGrelhaTamanho)

        Dim coluna As New DataColumn
        Dim colCodCor As New DataColumn

        With coluna
            .Caption = "Cor"
            .ColumnName = "col_desc_cor"
        End With
        dtbArtigos.Columns.Add(coluna)


        With colCodCor
            .Caption = "codCor"
            .ColumnName = "col_cod_cor"
        End With
        dtbArtigos.Columns.Add(colCodCor)

        ' For example, a size grid with 3 rows gives a table with 5 columns: colour description,
        ' colour code and 3 Integer size columns.
        For Each lnhTam As DataRow In dtbTamanhos.Rows
            Dim colTam As New DataColumn
            With colTam
                .Caption = lnhTam.Item("Descrição")
                .ColumnName = lnhTam.Item("Código")
                .DataType = GetType(Integer)
            End With
            dtbArtigos.Columns.Add(colTam)
        Next


        Dim codModelo As String = glueLinModelo.EditValue
        Dim codGrelha As String = Class_RstModelo.getGrelhaCor(codModelo)
        Try
            ' The colour grid is looked up through the ERP application object using the model's
            ' colour grid code. If Find returns Nothing, the member access throws, the Catch
            ' swallows it, and the table is bound with columns but no rows.
            With Class_RstGlobais.myEtiApp.Tabelas.Grelhas.Find(codGrelha)
                Dim numCores As Integer = .CountLin
                ' numCores is used as a condition, so zero skips the loop. For example, 4 colour
                ' lines give 4 rows indexed 0 to 3, each with its code and description and empty
                ' size cells.
                If numCores Then
                    For idx As Integer = 0 To numCores - 1
                        Dim lnhDados As DataRow
                        lnhDados = dtbArtigos.NewRow
                        Dim codCor As String = .CodGrelha(idx)
                        Dim descCor As String = .DescricaoLinhaGrelha(idx)

                        lnhDados.Item("col_desc_cor") = descCor
                        lnhDados.Item("col_cod_cor") = codCor
                        dtbArtigos.Rows.Add(lnhDados)

                    Next
                End If
            End With
        Catch ex As Exception

        End Try

        gcArtigosStock.DataSource = dtbArtigos

        ' não mostra estas colunas
        gc_gvArtigosStock.Columns("col_cod_cor").Visible = False

        ' Only the colour description column is given an explicit edit setting and has its editor
        ' removed before it is fitted. The size columns keep the view's defaults.
        For Each colGrid As DevExpress.XtraGrid.Columns.GridColumn In gc_gvArtigosStock.Columns
            If colGrid.FieldName = "col_desc_cor" Then
                colGrid.OptionsColumn.AllowEdit = True
                colGrid.ColumnEdit = Nothing
                colGrid.BestFit()
            End If
        Next

        gc_gvArtigosStock.BestFitColumns()

    End Sub



#End Region
    Private Sub btnAdicionarLinha_Click(sender As Object, e As EventArgs) Handles btnAdicionarLinha.Click
        ' The stock code is generated into lblOfStock before validation, so the label is filled
        ' even when validarEntrada fails. btnGravar then treats the non-empty label as the stock
        ' path.
        lblOfStock.Text = gerarCodOfStock()

        Dim vai_GravarDadosBD As Boolean = False

        vai_GravarDadosBD = validarEntrada()

        ' Stock lines are added only when validarEntrada returns True. The order tab page is then
        ' disabled.
        If (vai_GravarDadosBD) Then
            addLinhasStock()
            tnpOfEnc.Enabled = False
        End If


    End Sub


End Class

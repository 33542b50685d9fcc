' Records non-conforming quantities found at the end of production of an order in one section,
' then links that production to a roll. The caller sets NumOf, CodSeccao, DescSeccao and
' QtdProduzida before the form loads, because Load reads them to fetch the order's articles. The
' user builds an in-memory table of breaks from the article grid and the motive lookup, then ticks
' the sections that must answer for them, then confirms. Confirming saves the breaks and writes
' production records per article and per ticked section. It then totals the quantities into a roll
' record. Estado and Quebras report the outcome to the caller after Close.
Imports BETRACEDLL.Class_RstGlobais
Imports BeTrace.Globais
Public Class FormQuebra

    ''' <summary>
    ''' Stays Cancel unless the confirm flow gets through saving and roll association. The caller
    ''' reads it after the form closes.
    ''' </summary>
    Public Property Estado As DialogResult = DialogResult.Cancel

    ''' <summary>
    ''' Compared in associarRoloOf with the last quantity stored for the order's roll. In the
    ''' recovery case it is used as both roll quantities.
    ''' </summary>
    Public Property QtdProduzida As Integer = 0

    Public Property DescSeccao As String = String.Empty

    ''' <summary>
    ''' Section under which break records and completed production records are written. It also
    ''' filters the article grid at load.
    ''' </summary>
    Public Property CodSeccao As String = String.Empty

    ''' <summary>
    ''' Order number used to load articles, stamped on every break row and production record, and
    ''' used to find an existing roll. It must be set before Load.
    ''' </summary>
    Public Property NumOf As String = String.Empty

    ''' <summary>
    ''' Set True only when breaks were saved and the section production was updated.
    ''' </summary>
    Public Property Quebras As Boolean = False

    Public Property ProducaoRecuperacao As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(qtd As Integer, numeroEncomenda As String)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The break table is created empty here and is the only store of added breaks until confirm.
    ''' carregarArtigos depends on NumOf and CodSeccao already being set.
    ''' </summary>
    Private Sub FormQuebra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarMotivos()
        carregarTabelaQuebras()
        carregarArtigos()
        carregarSeccoes()

    End Sub

    Private Sub carregarSeccoes()

        ' col_chk from this source holds the tick state that confirm reads.
        gcSeccoes.DataSource = Class_RstSeccao.getSeccaoPorModelo("")

        ' Template elements are tied to columns by index, so the designed tile template must keep
        ' elements at positions 0, 2 and 3. Index 1 is left as designed.
        CType(gc_tvSeccoes.TileTemplate(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSeccoes.Columns("col_descricao")
        CType(gc_tvSeccoes.TileTemplate(2), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSeccoes.Columns("col_chk")
        CType(gc_tvSeccoes.TileTemplate(3), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSeccoes.Columns("col_cod_seccao")

        ' col_chk becomes the tile view's check column, the same field that ItemClick toggles and
        ' ItemCustomize colours.
        gc_tvSeccoes.ColumnSet.CheckedColumn = gc_tvSeccoes.Columns("col_chk")


        ' Integer.MinValue is the grid's invalid row handle, so no tile starts focused.
        gc_tvSeccoes.FocusedRowHandle = Integer.MinValue

    End Sub

    Private Sub btnMenos_Click(sender As Object, e As EventArgs) Handles btnMenos.Click
        ' Text is converted implicitly, so a non-numeric entry raises a cast error. The count
        ' never goes below 0.
        Dim qtd As Integer = txtQtdNaoConf.Text
        If qtd > 0 Then
            qtd -= 1
            txtQtdNaoConf.Text = qtd
        End If
    End Sub

    Private Sub btnMais_Click(sender As Object, e As EventArgs) Handles btnMais.Click

        ' No upper bound. The value is not checked against the article's quantity here or in
        ' btnAdicionar.
        Dim qtd As Integer = txtQtdNaoConf.Text
        qtd += 1
        txtQtdNaoConf.Text = qtd

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        ' Quebras is left untouched and no records are written on cancel.
        Estado = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click


        '--verifica se a grid de secções selecciona foi preenchida
        Dim qtd As Integer = gc_gvNaoConf.RowCount
        ' With no break rows the section check is skipped. Example: 2 break rows with no ticked
        ' tile blocks confirm, while 0 break rows with no ticked tile goes on to terminarProducao.
        Dim seccoesPreenchida As Boolean = confirmarSeccoesSelecionadas()

        If seccoesPreenchida = False And qtd <> 0 Then

            MsgBox("Seleciona as secções que devem responder à quebra")
            Return

        End If

        ' Only saving is guarded here. A failure inside gravar, atualizarProducaoSeccao or
        ' terminarProducao leaves the form open with Estado still Cancel. Records written before
        ' the failure are not undone here.
        Try
            If qtd <> 0 Then
                '--["Grava tabela de quebras"]--
                gravar()
                '--[atualiza a tabela de producao]
                atualizarProducaoSeccao()
                ' Set only after both calls have returned, so Quebras True means both breaks and
                ' section rows were written.
                _Quebras = True
            Else
                '--["Não existem quebras - Termina a produção --"]--
                terminarProducao()
            End If
        Catch ex As Exception
            MsgBox("Erro ao gravar produção.", vbCritical)
            Return
        End Try
        '--[Associar Rolo]--

        associarRoloOf()

        ' Reached only after associarRoloOf, which sits outside the Try. An exception from it
        ' propagates out of this handler while the dialog is still open.
        Estado = DialogResult.OK
        Me.Close()

    End Sub

    Private Function confirmarSeccoesSelecionadas() As Boolean

        ' Returns at the first ticked tile. An empty section list gives False.
        For i As Integer = 0 To gc_tvSeccoes.RowCount - 1

            ' ItemClick keeps col_chk at 0 or 1, and the implicit conversion maps 1 to True.
            Dim chk As Boolean = gc_tvSeccoes.GetRowCellValue(i, "col_chk")

            If chk Then Return True

        Next

        Return False

    End Function

    Private Sub atualizarProducaoSeccao()

        Dim objProducao As New Class_RstProducao

        ' Every article is first marked complete for the current section, then the loop below adds
        ' incomplete records for the ticked sections. If this call throws, no section record is
        ' written.
        terminarProducao()

        ' One record per ticked section and per break row: 2 ticked sections and 3 break rows give
        ' 6 gravar calls.
        For i As Integer = 0 To gc_tvSeccoes.RowCount - 1

            Dim checado As Boolean = gc_tvSeccoes.GetRowCellValue(i, "col_chk")

            If checado Then

                Try

                    For j As Integer = 0 To gc_gvNaoConf.RowCount - 1

                        ' A single Class_RstProducao instance is reused, so every field it writes
                        ' is set again on each pass.
                        objProducao.NumOf = _NumOf
                        objProducao.CodArtigo = gc_gvNaoConf.GetRowCellValue(j, "col_cod_artigo")
                        objProducao.Completo = False
                        objProducao.CodSeccao = gc_tvSeccoes.GetRowCellValue(i, "col_cod_seccao")
                        objProducao.CodJogador = gc_gvNaoConf.GetRowCellValue(j, "col_cod_jogador")
                        ' The quantity sent to the other section is the break row's conforming
                        ' quantity, not its non-conforming one.
                        objProducao.QtdProduzida = gc_gvNaoConf.GetRowCellValue(j, "col_qtd_conforme")
                        ' A failure ends the rows. The Catch below reports it and passes it on
                        ' to the confirm handler.
                        If Not objProducao.gravar(True) Then Throw New Exception()

                    Next

                Catch ex As Exception

                    MsgBox(ex, MsgBoxStyle.Critical)
                    Throw

                End Try


            End If

        Next

    End Sub

    Private Sub terminarProducao()

        Dim objProducao As New Class_RstProducao


        ' Writes one completed record per article row, using the requested quantity col_qtd and
        ' the section given by the caller.
        For i As Integer = 0 To gc_gvArtigos.RowCount - 1

            objProducao.NumOf = _NumOf
            objProducao.CodArtigo = gc_gvArtigos.GetRowCellValue(i, "col_cod_artigo")
            objProducao.Completo = True
            objProducao.CodSeccao = _CodSeccao
            objProducao.CodJogador = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")
            objProducao.QtdProduzida = gc_gvArtigos.GetRowCellValue(i, "col_qtd")
            ' The bare exception carries no message. The confirm handler's Catch shows its own
            ' text.
            If Not objProducao.gravar(True) Then Throw New Exception()

        Next

    End Sub

    Private Sub associarRoloOf()

        Dim ProducaoRecuperacaoBool As Boolean = False
        Dim qtdQuebras As Integer = gc_gvNaoConf.RowCount
        Dim qtdArtigo As Double = 0.0
        Dim qtdPreenchida As Double = 0.0
        Dim qtdProduzidaDB As Double = 0.0
        Dim qtdNaoConformaQuebras As Integer = 0
        ' qtdArtigo sums the requested quantity over all articles. qtdPreenchida starts from the
        ' same quantity, but for an article with differing break rows it replaces that quantity
        ' with the rows' conforming quantities. qtdNaoConformaQuebras sums the non-conforming
        ' quantities of matching rows.
        For i As Integer = 0 To gc_gvArtigos.RowCount - 1

            Dim codArtigoGridArtigos As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_artigo")
            Dim codJogadorGridArtigos As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_jogador")
            Dim codTamanhoGridArtigos As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_tam")
            Dim codCorGridArtigos As String = gc_gvArtigos.GetRowCellValue(i, "col_cod_cor")
            Dim qtdGridArtigos As Integer = gc_gvArtigos.GetRowCellValue(i, "col_qtd")
            Dim qtdSubtraida As Boolean = False

            qtdArtigo += qtdGridArtigos
            qtdPreenchida += qtdGridArtigos

            For j As Integer = 0 To gc_gvNaoConf.RowCount - 1

                Dim codArtigoGridNaoCOnf As String = gc_gvNaoConf.GetRowCellValue(j, "col_cod_artigo")
                Dim codJogadorGridNaoCOnf As String = gc_gvNaoConf.GetRowCellValue(j, "col_cod_jogador")
                Dim codTamanhoGridNaoCOnf As String = gc_gvNaoConf.GetRowCellValue(j, "col_cod_tam")
                Dim codCorGridNaoCOnf As String = gc_gvNaoConf.GetRowCellValue(j, "col_cod_cor")
                Dim qtdConforme As String = gc_gvNaoConf.GetRowCellValue(j, "col_qtd_conforme")
                Dim qtdNaoConforme As String = gc_gvNaoConf.GetRowCellValue(j, "col_qtd_nao_conforma")

                ' A break row matches an article only when the article, player, size and colour
                ' codes are all equal. Unmatched break rows add nothing to any total.
                If codArtigoGridArtigos = codArtigoGridNaoCOnf And codJogadorGridArtigos = codJogadorGridNaoCOnf And codTamanhoGridArtigos = codTamanhoGridNaoCOnf And codCorGridArtigos = codCorGridNaoCOnf Then

                    ' Example: an article with qty 10 and break rows conforming 7 and 2
                    ' (non-conforming 3 and 1). The 10 is subtracted once and 7 and 2 are added,
                    ' giving qtdPreenchida 9 and qtdNaoConformaQuebras 4. A row whose conforming
                    ' value equals the article qty changes nothing here.
                    If qtdGridArtigos <> qtdConforme Then
                        ' qtdSubtraida ensures the article's own quantity comes off only once,
                        ' however many break rows match.
                        If Not qtdSubtraida Then qtdPreenchida -= qtdGridArtigos
                        qtdSubtraida = True
                        qtdPreenchida += qtdConforme
                    End If
                    ' Added for every matching row, even when its conforming quantity equals the
                    ' article quantity.
                    qtdNaoConformaQuebras += gc_gvNaoConf.GetRowCellValue(j, "col_qtd_nao_conforma")

                End If

            Next


        Next

        Dim QtdProduzidaTotal As Integer = 0
        Dim QtdProduzidaToday As Integer = 0
        ' QtdProduzidaTotal, as left by this call, is compared with QtdProduzida in the recovery
        ' test below.
        Class_RstRolo.getLastQtdProduzida(NumOf, QtdProduzidaTotal)
        Class_RstRolo.getFirstQtdProduzida(NumOf, QtdProduzidaToday)

        Dim respExister As Boolean
        Dim idRoloProducaoWasStarted As Integer = 0
        ' The Boolean result decides whether the order already has a roll.
        ' idRoloProducaoWasStarted holds the id used below when no new roll is picked.
        respExister = Class_RstProducao.getIdRolo(idRoloProducaoWasStarted, NumOf)

        If respExister = False Then


            ' With no roll on the order the user must pick one. The id is read from the dialog
            ' after it closes and before Dispose.
            Dim frmAssociarRolo As New FormAssociarRolo
            frmAssociarRolo.ShowDialog()
            idRoloProducaoWasStarted = frmAssociarRolo.IDRolo
            frmAssociarRolo.Dispose()

        Else
            ' Marks the recovery case whatever the user answers below.
            ProducaoRecuperacaoBool = True

            ' Only No opens the roll picker. Yes and Cancel both keep the existing roll.
            If MsgBox("Esta O.F. já tem um rolo associado." + vbNewLine + "Associar a producao de momento ao mesmo rolo?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.No Then

                Dim frmAssociarRolo As New FormAssociarRolo
                frmAssociarRolo.ShowDialog()
                idRoloProducaoWasStarted = frmAssociarRolo.IDRolo
                frmAssociarRolo.Dispose()

            End If
        End If

        Dim objRolo As New Class_RstRolo

        objRolo.IdRolo = idRoloProducaoWasStarted
        objRolo.NumOf = NumOf

        ' Recovery case: the order already had a roll, no break changed the filled total, and the
        ' stored total differs from QtdProduzida. Example: requested 20, filled 20, stored 15 and
        ' QtdProduzida 20 give 20 and 20. Any other combination falls to the sum-based branch.
        If (ProducaoRecuperacaoBool = True And qtdArtigo = qtdPreenchida And Not QtdProduzidaTotal = _QtdProduzida) Then

            objRolo.QtdAProduzir = _QtdProduzida
            objRolo.QtdProduzida = _QtdProduzida

        Else

            ' Both values are Doubles built from whole-number sums, so CInt keeps them exact.
            objRolo.QtdAProduzir = CInt(qtdArtigo)
            objRolo.QtdProduzida = CInt(qtdPreenchida)

        End If

        ' The non-conforming total across all matching break rows, whichever branch set the
        ' quantities.
        objRolo.QtdQuebras = qtdNaoConformaQuebras

        ' Outside the confirm Try, so an exception raised here propagates out of
        ' btnConfirmar_Click.
        objRolo.gravar(Nothing, Nothing)

    End Sub

    Private Sub gravar()

        ' One Quebra object is reused for all rows. The section fields are set once before the
        ' loop, and the row fields are overwritten on each pass.
        Dim quebra As New Class_RstProducao.Quebra

        ' Always true when btnConfirmar calls this, since it only calls with rows present.
        If gc_gvNaoConf.RowCount > 0 Then

            Try

                quebra.CodSeccao = _CodSeccao
                quebra.DescSeccao = _DescSeccao

                For i As Integer = 0 To gc_gvNaoConf.RowCount - 1

                    quebra.QtdConforme = gc_gvNaoConf.GetRowCellValue(i, "col_qtd_conforme")
                    quebra.QtdNaoConforme = gc_gvNaoConf.GetRowCellValue(i, "col_qtd_nao_conforma")
                    quebra.CodMotivo = gc_gvNaoConf.GetRowCellValue(i, "col_cod_motivo")
                    quebra.DescMotivo = gc_gvNaoConf.GetRowCellValue(i, "col_desc_motivo")
                    ' The order is taken from the row, which btnAdicionar filled from NumOf.
                    quebra.NumOF = gc_gvNaoConf.GetRowCellValue(i, "col_cod_of")
                    quebra.CodArtigo = gc_gvNaoConf.GetRowCellValue(i, "col_cod_artigo")
                    quebra.DescArtigo = gc_gvNaoConf.GetRowCellValue(i, "col_desc_artigo")
                    quebra.CodModelo = gc_gvNaoConf.GetRowCellValue(i, "col_cod_modelo")
                    ' The column name matches the spelling created in carregarTabelaQuebras, so
                    ' both must change together.
                    quebra.DescricaoQuebra = gc_gvNaoConf.GetRowCellValue(i, "col_obseracao_quebra")

                    If Not quebra.gravar Then Throw New Exception()

                Next

            Catch ex As Exception

                ' Rows saved before the failure stay saved. The confirm flow then stops before
                ' the production update.
                MsgBox("Erro ao gravar motivo.", vbCritical)
                Throw

            End Try

        End If

    End Sub

    Private Sub carregarMotivos()

        ' Values bind by col_cod and display col_desc. btnAdicionar stores both, reading the
        ' description through GetDisplayText.
        glueMotivo.Properties.DataSource = Class_RstMotivo.getviewMotivo(False)
        glueMotivo.Properties.ValueMember = "col_cod"
        glueMotivo.Properties.DisplayMember = "col_desc"

        ' Creates the popup view's columns from the source. This must run before the Columns
        ' lookups below, which would otherwise find no column.
        glueMotivo.Properties.PopulateViewColumns()

        gluevMotivo.Columns("col_desc").Caption = "Motivo"
        gluevMotivo.Columns("col_cod").Visible = False
        gluevMotivo.Columns("col_interrupcao").Visible = False
        gluevMotivo.Columns("col_quebra").Visible = False
        gluevMotivo.Columns("col_eliminado").Visible = False

        gluevMotivo.BestFitColumns()

    End Sub

    Private Sub carregarTabelaQuebras()

        ' Breaks added with btnAdicionar live only in this table until confirm, and are lost on
        ' cancel.
        Dim dt As New DataTable

        ' Every column is String, so quantities are converted implicitly when read in
        ' associarRoloOf and gravar.
        dt.Columns.Add("col_qtd_nao_conforma", GetType(String))
        dt.Columns.Add("col_qtd_conforme", GetType(String))
        dt.Columns.Add("col_cod_modelo", GetType(String))
        dt.Columns.Add("col_cod_jogador", GetType(String))
        dt.Columns.Add("col_num_jogador", GetType(String))
        dt.Columns.Add("col_nome_jogador", GetType(String))
        dt.Columns.Add("col_cod_equipamento", GetType(String))
        dt.Columns.Add("col_desc_equipamento", GetType(String))
        dt.Columns.Add("col_cod_motivo", GetType(String))
        dt.Columns.Add("col_desc_motivo", GetType(String))
        dt.Columns.Add("col_cod_of", GetType(String))
        dt.Columns.Add("col_hash_of", GetType(String))
        dt.Columns.Add("col_cod_artigo", GetType(String))
        dt.Columns.Add("col_desc_artigo", GetType(String))
        dt.Columns.Add("col_cod_cor", GetType(String))
        dt.Columns.Add("col_desc_cor", GetType(String))
        dt.Columns.Add("col_cod_tam", GetType(String))
        dt.Columns.Add("col_desc_tam", GetType(String))
        dt.Columns.Add("col_obseracao_quebra", GetType(String))

        ' btnAdicionar reads gcNaoConf.DataSource back as a DataTable, so the source must stay a
        ' DataTable.
        gcNaoConf.DataSource = dt

        gc_gvNaoConf.Columns("col_qtd_conforme").Caption = "Qtd. Conforme"
        gc_gvNaoConf.Columns("col_qtd_nao_conforma").Caption = "Qtd. Não Conforme"
        gc_gvNaoConf.Columns("col_desc_motivo").Caption = "Motivo"

        gc_gvNaoConf.Columns("col_cod_artigo").Caption = "Cód. Artigo"
        gc_gvNaoConf.Columns("col_desc_artigo").Caption = "Desc. Artigo"
        gc_gvNaoConf.Columns("col_desc_cor").Caption = "Cor"
        gc_gvNaoConf.Columns("col_desc_tam").Caption = "Tamanho"
        gc_gvNaoConf.Columns("col_obseracao_quebra").Caption = "Obervações"

        ' The codes stay in the table for saving and matching, but are hidden from the user.
        gc_gvNaoConf.Columns("col_desc_equipamento").Visible = False
        gc_gvNaoConf.Columns("col_num_jogador").Visible = False
        gc_gvNaoConf.Columns("col_nome_jogador").Visible = False
        gc_gvNaoConf.Columns("col_cod_of").Visible = False
        gc_gvNaoConf.Columns("col_cod_motivo").Visible = False
        gc_gvNaoConf.Columns("col_hash_of").Visible = False
        gc_gvNaoConf.Columns("col_cod_modelo").Visible = False
        gc_gvNaoConf.Columns("col_cod_equipamento").Visible = False
        gc_gvNaoConf.Columns("col_cod_cor").Visible = False
        gc_gvNaoConf.Columns("col_cod_tam").Visible = False
        gc_gvNaoConf.Columns("col_cod_jogador").Visible = False

    End Sub

    Private Sub carregarArtigos()

        ' Needs NumOf and CodSeccao already set. Every column named below must exist in the
        ' returned view, or its lookup has no column to set.
        gcArtigos.DataSource = Class_RstProducao.getViewProducao(_NumOf, CodSeccao)

        gc_gvArtigos.Columns("col_cod_artigo").Caption = "Cód. Artigo"
        gc_gvArtigos.Columns("col_desc_artigo").Caption = "Desc. Artigo"
        gc_gvArtigos.Columns("strCodModelo").Caption = "Cód. Modelo"
        gc_gvArtigos.Columns("col_qtd").Caption = "Qtd. Requisitada"
        gc_gvArtigos.Columns("col_nome_jogador").Caption = "Jogador"
        gc_gvArtigos.Columns("col_num_jogador").Caption = "Nº. Jogador"
        gc_gvArtigos.Columns("col_desc_cor").Caption = "Cor"
        gc_gvArtigos.Columns("col_desc_tam").Caption = "Tamanho"

        gc_gvArtigos.Columns("col_desc_equipamento").Visible = False
        gc_gvArtigos.Columns("col_cod_equipamento").Visible = False
        gc_gvArtigos.Columns("col_cod_jogador").Visible = False
        gc_gvArtigos.Columns("col_num_cab").Visible = False
        gc_gvArtigos.Columns("col_hash_cab").Visible = False
        gc_gvArtigos.Columns("col_cod_seccao").Visible = False
        gc_gvArtigos.Columns("col_desc_seccao").Visible = False
        ' Hidden: the code uses col_qtd as the article quantity throughout.
        gc_gvArtigos.Columns("col_qtd_produzida").Visible = False
        gc_gvArtigos.Columns("col_completo").Visible = False
        gc_gvArtigos.Columns("dtmDataRegisto").Visible = False
        gc_gvArtigos.Columns("dtmDataAlteracao").Visible = False
        gc_gvArtigos.Columns("dtmDataRegisto").Visible = False
        gc_gvArtigos.Columns("strUserRegisto").Visible = False
        gc_gvArtigos.Columns("dtmDataAlteracao").Visible = False
        gc_gvArtigos.Columns("strUserAlteracao").Visible = False
        gc_gvArtigos.Columns("bitEliminado").Visible = False
        gc_gvArtigos.Columns("col_cod_cor").Visible = False
        gc_gvArtigos.Columns("col_cod_tam").Visible = False
        gc_gvArtigos.Columns("col_hash_lin").Visible = False

        ' An invalid handle, so btnAdicionar refuses until the user taps an article.
        gc_gvArtigos.FocusedRowHandle = Integer.MinValue

    End Sub

    Private Sub gc_gvArtigos_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gc_gvArtigos.FocusedRowChanged

        txtDescArtigo.Text = "Desc. Artigo"

        Dim rowF As Integer = e.FocusedRowHandle
        ' Overwrites the placeholder just set with the focused article's description.
        txtDescArtigo.Text = gc_gvArtigos.GetRowCellValue(rowF, "col_desc_artigo")

    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click

        ' The non-conforming quantity must be non-zero. The conforming quantity is not checked, so
        ' 0 conforming is accepted.
        If txtQtdNaoConf.EditValue = 0 Then
            MsgBox("Quantidade não conforme não indicada.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        ' Also rejects the initial unfocused state set in carregarArtigos.
        If Not gc_gvArtigos.IsValidRowHandle(gc_gvArtigos.FocusedRowHandle) Then
            MsgBox("Artigo não selecionado.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(glueMotivo.EditValue) Then
            MsgBox("Motivo não selecionado.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(txtDescricaoQuebra.EditValue) Then
            MsgBox("Quebra sem descrição.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If


        ' Both quantities are taken as typed, and nothing ties their sum to the article quantity.
        Dim qtdCon As Integer = txtQtdConforme.EditValue
        Dim qtdNCon As String = txtQtdNaoConf.EditValue
        Dim codJog As String = gc_gvArtigos.GetFocusedRowCellValue("col_cod_jogador")
        Dim numJog As String = gc_gvArtigos.GetFocusedRowCellValue("col_num_jogador")
        Dim nomeJog As String = gc_gvArtigos.GetFocusedRowCellValue("col_nome_jogador")
        Dim codEqui As String = gc_gvArtigos.GetFocusedRowCellValue("col_cod_equipamento")
        Dim descEqui As String = gc_gvArtigos.GetFocusedRowCellValue("col_desc_equipamento")
        Dim codMot As String = glueMotivo.EditValue
        Dim descMot As String = glueMotivo.Properties.GetDisplayText(codMot)
        ' The order comes from the form, not from the grid row.
        Dim codOF As String = _NumOf
        Dim hashOF As String = gc_gvArtigos.GetFocusedRowCellValue("col_hash_cab")
        Dim codArtigo As String = gc_gvArtigos.GetFocusedRowCellValue("col_cod_artigo")
        Dim descArtigo As String = gc_gvArtigos.GetFocusedRowCellValue("col_desc_artigo")
        Dim codModelo As String = gc_gvArtigos.GetFocusedRowCellValue("strCodModelo")
        Dim codCor As String = gc_gvArtigos.GetFocusedRowCellValue("col_cod_cor")
        Dim descCor As String = gc_gvArtigos.GetFocusedRowCellValue("col_desc_cor")
        Dim codTam As String = gc_gvArtigos.GetFocusedRowCellValue("col_cod_tam")
        Dim descTam As String = gc_gvArtigos.GetFocusedRowCellValue("col_desc_tam")
        Dim obsQuebra As String = txtDescricaoQuebra.EditValue

        Dim dt As DataTable = gcNaoConf.DataSource
        ' Each click appends a new row, even for an article already listed. associarRoloOf adds
        ' all matching rows together.
        Dim dr As DataRow = dt.NewRow

        dr("col_qtd_conforme") = qtdCon
        dr("col_qtd_nao_conforma") = qtdNCon
        dr("col_cod_jogador") = codJog
        dr("col_num_jogador") = numJog
        dr("col_nome_jogador") = nomeJog
        dr("col_cod_equipamento") = codEqui
        dr("col_desc_equipamento") = descEqui
        dr("col_cod_motivo") = codMot
        dr("col_desc_motivo") = descMot
        dr("col_cod_of") = codOF
        dr("col_hash_of") = hashOF
        dr("col_cod_artigo") = codArtigo
        dr("col_desc_artigo") = descArtigo
        dr("col_cod_modelo") = codModelo
        dr("col_cod_cor") = codCor
        dr("col_desc_cor") = descCor
        dr("col_cod_tam") = codTam
        dr("col_desc_tam") = descTam
        dr("col_obseracao_quebra") = obsQuebra

        ' The input fields keep their values after adding, so repeated clicks add identical rows.
        dt.Rows.Add(dr)

        gc_gvNaoConf.BestFitColumns()

    End Sub

    Private Sub txtDescricaoQuebra_MouseUp(sender As Object, e As MouseEventArgs) Handles txtDescricaoQuebra.MouseUp
        ' Passes the released editor to callTeclado from Globais.
        callTeclado(sender, False)
    End Sub

    Private Sub btnMenosConforme_Click(sender As Object, e As EventArgs) Handles btnMenosConforme.Click
        ' Same rules as btnMenos, applied to the conforming quantity.
        Dim qtd As Integer = txtQtdConforme.Text
        If qtd > 0 Then
            qtd -= 1
            txtQtdConforme.Text = qtd
        End If
    End Sub

    Private Sub btnMaisConforme_Click(sender As Object, e As EventArgs) Handles btnMaisConforme.Click
        Dim qtd As Integer = txtQtdConforme.Text
        qtd += 1
        txtQtdConforme.Text = qtd
    End Sub

    Private Sub gc_tvSeccoes_ItemClick(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemClickEventArgs) Handles gc_tvSeccoes.ItemClick

        Dim rH As Integer = e.Item.RowHandle

        ' Toggles between 0 and 1; any other value in col_chk is left as it is. ItemCustomize
        ' colours the tile from the resulting value.
        If gc_tvSeccoes.GetRowCellValue(rH, "col_chk") = 0 Then

            gc_tvSeccoes.SetRowCellValue(rH, "col_chk", 1)


        ElseIf gc_tvSeccoes.GetRowCellValue(rH, "col_chk") = 1 Then

            gc_tvSeccoes.SetRowCellValue(rH, "col_chk", 0)

        End If


    End Sub

    Private Sub gc_tvSeccoes_ItemCustomize(sender As Object, e As DevExpress.XtraGrid.Views.Tile.TileViewItemCustomizeEventArgs) Handles gc_tvSeccoes.ItemCustomize

        Dim rH As Integer = e.Item.RowHandle

        ' Handles outside the data are skipped.
        If gc_tvSeccoes.IsValidRowHandle(rH) Then
            If gc_tvSeccoes.GetRowCellValue(rH, "col_chk") Then
                e.Item.AppearanceItem.Normal.BackColor = Color.SpringGreen
            Else
                ' Returns an unticked tile to its default appearance, removing the green.
                e.Item.AppearanceItem.Reset()
            End If
        End If

    End Sub

    Private Sub gc_gvArtigos_CalcRowHeight(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowHeightEventArgs) Handles gc_gvArtigos.CalcRowHeight

    End Sub

End Class

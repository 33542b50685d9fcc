' Drives a receiving screen. The user drills down through tile views: a confecção, then its
' expedição, then its equipas, modelos, tamanhos and finally its SSCCs. Each chosen SSCC is added
' as a line to gc_gvArtigos and the reception document is saved. The header and every line are
' written through one SQL transaction, so either all rows persist or none do. Two pieces of shared
' state coordinate the handlers. The recessaoSaved flag decides when a new document id is fetched.
' The Enabled state of btnGuardarDocumento acts as the "unsaved changes" marker that the Closing,
' Novo and navigation handlers read and reset.
Imports BETRACEDLL
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraEditors

Partial Public Class FormExpedicaoRececao_OLD
    Inherits Form

    ''' <summary>
    ''' Writes the header from the form fields, then every row currently in gc_gvArtigos, all
    ''' through the same connection and transaction. A False result from any gravar call is turned
    ''' into an exception, which shows one error message and rolls back the header along with any
    ''' lines already written.
    ''' </summary>
    Private Sub gravarDocumentoRecessao()
        Dim gravouDoc As Boolean = False

        'Gravar documento da receção
        Dim idDoc As Integer = txtIdDocumento.EditValue
        Dim doc As New Class_RstDocumentoRececao
        ' One linha object is refilled with each grid row's values before it is added to
        ' doc.LstMovimentos and written.
        Dim linha As New Class_RstDocumentoRececao.linha
        Dim numDoc As String = txtIdDoc.EditValue
        Dim dataRececao As DateTime = dtpDataRececao.Value()
        Dim matricula As String = txtMatricula.EditValue
        Dim tipoDoc As String = glueTipoDoc.EditValue

        Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cn.Open()
        cmd.Connection = cn

        Dim trans As SqlClient.SqlTransaction = cn.BeginTransaction
        Try
            'Gravar documento de receção
            doc.IdDocumento = idDoc
            doc.NumDocumento = numDoc
            doc.DataRececao = dataRececao
            doc.Matricula = matricula
            doc.TipoDoc = tipoDoc

            If Not doc.gravar(cn, trans) Then
                Throw New Exception
            End If

            For p As Integer = 0 To gc_gvArtigos.RowCount - 1
                ' Each line is linked to the header through doc.IdDocumento, the number from
                ' txtIdDocumento, not through the typed document number in numDoc.
                linha.NumDocumento = doc.IdDocumento
                linha.SSCC = gc_gvArtigos.GetRowCellValue(p, "col_sscc")
                linha.ArmazemOrigem = gc_gvArtigos.GetRowCellValue(p, "col_arm_origem")
                linha.LocalizacaoDestino = gc_gvArtigos.GetRowCellValue(p, "col_localizacao")
                linha.CodArmazemDestino = gc_gvArtigos.GetRowCellValue(p, "col_cod_arm_destino")
                linha.CodEstanteDestino = gc_gvArtigos.GetRowCellValue(p, "col_cod_estante")
                linha.PosicaoDestino = gc_gvArtigos.GetRowCellValue(p, "col_cod_posicao")
                linha.CodArtigo = gc_gvArtigos.GetRowCellValue(p, "col_cod_artigo")
                linha.DescArtigo = gc_gvArtigos.GetRowCellValue(p, "col_desc_artigo")
                linha.NumeroExpedicao = gc_gvArtigos.GetRowCellValue(p, "col_num_exp")
                linha.QtdExpedida = gc_gvArtigos.GetRowCellValue(p, "col_qtd")
                linha.QtdRececionada = gc_gvArtigos.GetRowCellValue(p, "col_qtd_rececionada")

                doc.LstMovimentos.Add(linha)


                If Not linha.gravar(cn, trans, 0) Then
                    Throw New Exception
                End If

            Next

            ' The commit happens only after every row has been written. gravouDoc is set after it,
            ' so the save button is disabled only when the whole document really reached the
            ' database.
            trans.Commit()
            gravouDoc = True
        Catch ex As Exception
            MsgBox("Erro ao gravar documento de receção", MsgBoxStyle.Critical)
            trans.Rollback()
        Finally
            cn.Close()
            cmd = Nothing
            trans = Nothing
            cn = Nothing
        End Try

        ' Disabling the button is what the Closing and Novo handlers read as "document saved", so
        ' no warning appears afterwards.
        If gravouDoc Then btnGuardarDocumento.Enabled = False

    End Sub

    ''' <summary>
    ''' Moves a received article into the warehouse chosen in the location labels. It returns the
    ''' new SSCC when the original had to be split, and String.Empty when the whole SSCC moved or
    ''' when an error was caught.
    ''' </summary>
    Private Function gravar(ByVal artigo As Class_RstExpedicao.linha) As String
        gravar = String.Empty

        Dim codArmazem As String = lblArmazem.Text
        ' The location code is the warehouse, shelf and position+level labels joined with no
        ' separator. For example, "A1", "E02" and "P3N1" give "A1E02P3N1", matching how
        ' btnArmazem_Click fills the labels.
        Dim codlocal As String = codArmazem & lblEstante.Text & lblPosicaoNivel.Text

        Dim cn As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlClient.SqlCommand
        cn.Open()
        cmd.Connection = cn

        Dim trans As SqlClient.SqlTransaction = cn.BeginTransaction
        Try


            ' The text in lblQtd is compared with the received quantity. If they are equal, say 10
            ' and "10", the full quantity arrived and the existing SSCC is only re-warehoused. If
            ' 4 of 10 arrived, the else branch splits off 4 into a new SSCC.
            If artigo.QtdRececionada = lblQtd.Text Then
                artigo.QtdRececionada = 0
                If Not artigo.updateArmazemSSCC(cn, trans) Then
                    Throw New Exception
                End If
            Else

                'Partir SSCC
                Dim sscc As String = String.Empty
                Dim msgErro As String = String.Empty
                'Partir sscc original
                Class_RstSSCC.DivideSSCC(artigo.SSCC, artigo.QtdRececionada, sscc, Class_RstGlobais.GlobalUtilizador, codArmazem, codlocal, 0, 0, "", msgErro, Nothing, Nothing)
                If Not String.IsNullOrWhiteSpace(msgErro) Then
                    Throw New Exception
                End If
                gravar = sscc
            End If

            trans.Commit()
        Catch ex As Exception
            MsgBox("Erro ao atualizar armazéns.", MsgBoxStyle.Critical)
            trans.Rollback()
        Finally
            cn.Close()
            cmd = Nothing
            trans = Nothing
            cn = Nothing
        End Try

    End Function

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The save button follows the grid: it is available whenever at least one article line exists.
    ''' </summary>
    Private Sub gc_gvArtigos_RowCountChanged(sender As Object, e As EventArgs) Handles gc_gvArtigos.RowCountChanged
        If gc_gvArtigos.RowCount > 0 Then
            btnGuardarDocumento.Enabled = True
        Else
            btnGuardarDocumento.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' While the save button is enabled, the document counts as unsaved, so the user must confirm.
    ''' Any answer other than Yes sets e.Cancel and keeps the form open.
    ''' </summary>
    Private Sub FormExpedicaoRececao_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Caso não tenha sido gravado o documento de receção
        If btnGuardarDocumento.Enabled Then
            Dim result As Integer = MsgBox("Está prestes a sair sem guardar um documento!" & vbNewLine &
                                           "Ao sair não terá um registo documento da receção." & vbNewLine &
                                           "Pretende sair?", MsgBoxStyle.YesNo, "BE TRACE")
            If result <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If

        End If


    End Sub

    ''' <summary>
    ''' Reads the SSCC and received quantity of the focused article row. Without a valid focused
    ''' row, it only shows the selection message and returns.
    ''' </summary>
    Private Sub btnEtiquetas_Click(sender As Object, e As EventArgs) Handles btnEtiquetas.Click
        Dim sscc As String = ""
        Dim qtd As Double = 0
        Dim dataReceção As Date = dtpDataRececao.Value

        If gc_gvArtigos.IsValidRowHandle(gc_gvArtigos.FocusedRowHandle) Then
            sscc = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_sscc")
            qtd = gc_gvArtigos.GetRowCellValue(gc_gvArtigos.FocusedRowHandle, "col_qtd_rececionada")
        Else
            MsgBox("É necessário selecionar o SSCC que pretende imprimir a etiqueta.", MsgBoxStyle.Information, "BE TRACE")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Clearing first matters because limparIfoSSCC also blanks the destination labels, so a
    ''' previously chosen location never carries over to another SSCC.
    ''' </summary>
    Private Sub gc_tvSSCC_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvSSCC.ItemClick
        limparIfoSSCC()
        carregarInfoSSCC()
    End Sub

    ''' <summary>
    ''' Rejects an empty or zero received quantity and a missing destination warehouse. It then adds
    ''' the line, refreshes the SSCC tiles and details, and saves the document. Each click writes
    ''' the header and every grid row again, not only the new row.
    ''' </summary>
    Private Sub btnAdicionarLinha_Click(sender As Object, e As EventArgs) Handles btnAdicionarLinha.Click

        ' Convert.ToString turns Nothing into an empty string, and OrElse skips the "= 0"
        ' comparison when the value is empty, so that comparison only ever sees a filled value.
        If String.IsNullOrEmpty(Convert.ToString(txtQtdRececioanda.EditValue)) OrElse txtQtdRececioanda.EditValue = 0 Then
            MsgBox("Insira a quantidade rececionada.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        If String.IsNullOrWhiteSpace(lblArmazem.Text) Then
            MsgBox("Escolha um armazém de destino.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If


        Dim sscc As String = txtSSCC.EditValue
        adicionarLinha(sscc)
        gc_gvArtigos.BestFitColumns()

        carregarSSCC()
        carregarInfoSSCC()


        ' A new document id is fetched only for the first line after Novo resets recessaoSaved.
        ' Later lines reuse the same id.
        If Not recessaoSaved Then
            carregarIdDocumento()
        End If

        gravarDocumentoRecessao()
        recessaoSaved = True

    End Sub

    ''' <summary>
    ''' Copies the focused SSCC tile into txtSSCC. getInfoExpedicao then fills the ByRef locals, and
    ''' atualizarInfo shows them on the form.
    ''' </summary>
    Private Sub carregarInfoSSCC()
        txtSSCC.EditValue = gc_tvSSCC.GetRowCellValue(gc_tvSSCC.FocusedRowHandle, "col_sscc")
        Dim stSSCC As String = txtSSCC.EditValue
        Dim stCodArmazem, stCodArt, stDescArt As String
        stCodArmazem = ""
        stCodArt = ""
        stDescArt = ""
        Dim stNumExp As String
        stNumExp = ""
        Dim dcqtd As Double
        dcqtd = 0
        Dim dcqtdPendente As Double
        dcqtdPendente = 0
        Class_RstExpedicao.getInfoExpedicao(stSSCC, stCodArmazem, stCodArt, stDescArt, dcqtd, stNumExp, dcqtdPendente)
        atualizarInfo(stCodArmazem, stCodArt, stDescArt, stNumExp, dcqtd)
    End Sub

    ''' <summary>
    ''' If there are unsaved changes and the user answers No, it exits before recessaoSaved is
    ''' reset, so the current document stays exactly as it was.
    ''' </summary>
    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        'criar um novo documento de receção
        If btnGuardarDocumento.Enabled Then
            Dim result As Integer = MsgBox("Está prestes a iniciar um novo documento sem guardar as alterações!" & vbNewLine &
                                           "Pretende continuar?", MsgBoxStyle.YesNo, "BE TRACE")

            If result = MsgBoxResult.Yes Then
                limparForm()
            Else
                Exit Sub
            End If
        Else
            limparForm()
        End If

        recessaoSaved = False

    End Sub

    ''' <summary>
    ''' Resets every input, clears all drill-down focus and both grids, returns to the first
    ''' selection page, and loads a fresh document id.
    ''' </summary>
    Private Sub limparForm()
        txtSSCC.EditValue = String.Empty
        lblDescArmOri.Text = String.Empty
        lblCodArtigo.Text = String.Empty
        lblDesc.Text = String.Empty
        lblQtd.Text = String.Empty

        txtIdDoc.EditValue = String.Empty
        txtMatricula.EditValue = String.Empty
        txtIdDocumento.EditValue = String.Empty
        dtpDataRececao.Value = DateTime.Now
        glueTipoDoc.EditValue = String.Empty

        gc_tvSSCC.FocusedRowHandle = Integer.MinValue


        gc_tvConfecao.FocusedRowHandle = Integer.MinValue
        gc_tvExpedicao.FocusedRowHandle = Integer.MinValue

        ' Rows are deleted from the last index down to 0, so removing one row never shifts the
        ' index of a row still waiting to be deleted.
        For nLinha As Integer = gc_gvArtigos.RowCount - 1 To 0 Step -1
            gc_gvArtigos.DeleteRow(nLinha)
        Next

        For nLinha As Integer = gc_tvSSCC.RowCount - 1 To 0 Step -1
            gc_tvSSCC.DeleteRow(nLinha)
        Next

        tnpSelecao.SelectedPage = tnpConfecao

        ' The button is disabled explicitly after the deletions, so the fresh document does not
        ' count as having unsaved changes.
        btnGuardarDocumento.Enabled = False

        carregarIdDocumento()

    End Sub

    ''' <summary>
    ''' Each drill-down handler reads the focused rows of the earlier levels, binds the next grid,
    ''' and rebinds its tile template. It then clears focus with Integer.MinValue so no tile starts
    ''' selected, and switches tnpSelecao to the next page.
    ''' </summary>
    Private Sub gc_tvConfecao_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvConfecao.ItemClick
        limparIfoSSCC()

        Dim codConfecao As String = gc_tvConfecao.GetRowCellValue(gc_tvConfecao.FocusedRowHandle, "col_codigo")
        Dim dt As DataTable = Class_RstExpedicao.getExpedicaoPorConfecao(codConfecao)
        gcExpedicao.DataSource = dt

        ' Template elements are matched to columns by position, so the order of elements in the
        ' tile template must follow these indexes.
        TryCast(gc_tvExpedicao.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvExpedicao.Columns("col_numero")
        TryCast(gc_tvExpedicao.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvExpedicao.Columns("col_data_expedicao")

        gc_tvExpedicao.FocusedRowHandle = Integer.MinValue
        tnpSelecao.SelectedPage = tnpExpedicao

    End Sub

    Private Sub gc_tvExpedicao_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvExpedicao.ItemClick
        limparIfoSSCC()

        Dim numExpedicao As String = gc_tvExpedicao.GetRowCellValue(gc_tvExpedicao.FocusedRowHandle, "col_numero")


        gcEquipas.DataSource = Class_RstExpedicao.getNomeEquipasDescEquipamentoPorExpedicao(numExpedicao)

        TryCast(gc_tvEquipas.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvEquipas.Columns("col_cod_equipa")
        TryCast(gc_tvEquipas.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvEquipas.Columns("col_nome_equipa")
        TryCast(gc_tvEquipas.TileTemplate.Item(2), TileViewItemElement).Column = gc_tvEquipas.Columns("col_cod_equipamento")
        TryCast(gc_tvEquipas.TileTemplate.Item(3), TileViewItemElement).Column = gc_tvEquipas.Columns("col_nome_equipamento")

        gc_tvEquipas.FocusedRowHandle = Integer.MinValue
        tnpSelecao.SelectedPage = tnpEquipa
    End Sub

    Private Sub gc_tvEquipas_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvEquipas.ItemClick
        limparIfoSSCC()

        ' The expedição number still comes from the focus kept on gc_tvExpedicao. That is why the
        ' earlier levels never reset their own focus after a click.
        Dim numExpedicao As String = gc_tvExpedicao.GetRowCellValue(gc_tvExpedicao.FocusedRowHandle, "col_numero")
        Dim codEquipa As String = gc_tvEquipas.GetRowCellValue(gc_tvEquipas.FocusedRowHandle, "col_cod_equipa")
        Dim codEquipamento As String = gc_tvEquipas.GetRowCellValue(gc_tvEquipas.FocusedRowHandle, "col_cod_equipamento")

        gcModelos.DataSource = Class_RstExpedicao.getModelo(numExpedicao, codEquipa, codEquipamento)

        TryCast(gc_tvModelos.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvModelos.Columns("col_modelo")
        TryCast(gc_tvModelos.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvModelos.Columns("col_cor")
        TryCast(gc_tvModelos.TileTemplate.Item(2), TileViewItemElement).Column = gc_tvModelos.Columns("col_gr")

        gc_tvModelos.FocusedRowHandle = Integer.MinValue
        tnpSelecao.SelectedPage = tnpModelos

    End Sub

    Private Sub gc_tvModelos_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvModelos.ItemClick
        limparIfoSSCC()

        Dim numExpedicao As String = gc_tvExpedicao.GetRowCellValue(gc_tvExpedicao.FocusedRowHandle, "col_numero")
        Dim codEquipa As String = gc_tvEquipas.GetRowCellValue(gc_tvEquipas.FocusedRowHandle, "col_cod_equipa")
        Dim codEquipamento As String = gc_tvEquipas.GetRowCellValue(gc_tvEquipas.FocusedRowHandle, "col_cod_equipamento")
        Dim modelo As String = gc_tvModelos.GetRowCellValue(gc_tvModelos.FocusedRowHandle, "col_modelo")
        Dim cor As String = gc_tvModelos.GetRowCellValue(gc_tvModelos.FocusedRowHandle, "col_cor")
        Dim gr As String = gc_tvModelos.GetRowCellValue(gc_tvModelos.FocusedRowHandle, "col_gr")

        ' col_gr is read as a string and converted with CBool, so it must hold a value VB can
        ' convert, such as "True" or "False".
        gcTamanhos.DataSource = Class_RstExpedicao.getTamanhos(numExpedicao, codEquipa, codEquipamento, modelo, cor, CBool(gr))

        TryCast(gc_tvTamanhos.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvTamanhos.Columns("col_tamanho")
        TryCast(gc_tvTamanhos.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvTamanhos.Columns("col_artigo")

        gc_tvTamanhos.FocusedRowHandle = Integer.MinValue

    End Sub

    ''' <summary>
    ''' Loads the SSCCs for the chosen tamanho, then clears the SSCC focus so no SSCC details load
    ''' until a tile is clicked.
    ''' </summary>
    Private Sub gc_tvTamanhos_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles gc_tvTamanhos.ItemClick
        limparIfoSSCC()
        carregarSSCC()

        gc_tvSSCC.FocusedRowHandle = Integer.MinValue

    End Sub

    ''' <summary>
    ''' Depends on the focused rows of gc_tvExpedicao and gc_tvTamanhos. btnAdicionarLinha_Click
    ''' calls it again so the tile colours pick up the updated received quantities.
    ''' </summary>
    Private Sub carregarSSCC()
        Dim numExpedicao As String = gc_tvExpedicao.GetRowCellValue(gc_tvExpedicao.FocusedRowHandle, "col_numero")
        Dim artigo As String = gc_tvTamanhos.GetRowCellValue(gc_tvTamanhos.FocusedRowHandle, "col_artigo")

        gcSSCC.DataSource = Class_RstExpedicao.linha.getViewSSCC(numExpedicao, artigo)

        TryCast(gc_tvSSCC.TileTemplate.Item(0), TileViewItemElement).Column = gc_tvSSCC.Columns("col_sscc")
        TryCast(gc_tvSSCC.TileTemplate.Item(1), TileViewItemElement).Column = gc_tvSSCC.Columns("col_cod_jogador")
        TryCast(gc_tvSSCC.TileTemplate.Item(2), TileViewItemElement).Column = gc_tvSSCC.Columns("col_qtd_rececionada")
        TryCast(gc_tvSSCC.TileTemplate.Item(3), TileViewItemElement).Column = gc_tvSSCC.Columns("col_qtd")
        TryCast(gc_tvSSCC.TileTemplate.Item(4), TileViewItemElement).Column = gc_tvSSCC.Columns("col_nome_jogador")

        tnpSelecao.SelectedPage = tnpSSCC

    End Sub

    ''' <summary>
    ''' Opens the location picker with the current joined location. The labels change only when the
    ''' picker returns OK and all four codes are non-empty.
    ''' </summary>
    Private Sub btnArmazem_Click(sender As Object, e As EventArgs) Handles btnArmazem.Click
        Dim localizacaoAtual As String = String.Empty

        localizacaoAtual = lblArmazem.Text & lblEstante.Text & lblPosicaoNivel.Text

        Using frmArm As New FormSelecionaLocalizacao(localizacaoAtual, True)
        frmArm.ShowDialog()

        If frmArm.DialogResult = DialogResult.OK Then
            If frmArm.codArmazem <> "" AndAlso
                        frmArm.codEstante <> "" AndAlso
                        frmArm.codPosicao <> "" AndAlso
                        frmArm.codNivel <> "" Then
                lblArmazem.Text = frmArm.codArmazem
                lblEstante.Text = frmArm.codEstante
                ' Position and level share one label; gravar and this handler both depend on that
                ' concatenation when they rebuild the location code.
                lblPosicaoNivel.Text = frmArm.codPosicao & frmArm.codNivel
            End If
        End If
        End Using

    End Sub

    ''' <summary>
    ''' Colours each SSCC tile by progress. With col_qtd 10: received 0 leaves the default colour, 4
    ''' gives Khaki, 10 gives SpringGreen, and 12 matches neither test, so it stays default.
    ''' </summary>
    Private Sub gc_tvSSCC_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles gc_tvSSCC.ItemCustomize
        Dim qtd_rec As Double = gc_tvSSCC.GetRowCellValue(e.RowHandle, "col_qtd_rececionada")
        Dim qtd As Double = gc_tvSSCC.GetRowCellValue(e.RowHandle, "col_qtd")

        If qtd_rec = 0 Then Exit Sub

        If qtd_rec > 0 And qtd_rec < qtd Then
            e.Item.AppearanceItem.Normal.BackColor = Color.Khaki
        End If

        If qtd_rec = qtd Then
            e.Item.AppearanceItem.Normal.BackColor = Color.SpringGreen
        End If
    End Sub

    Private Sub limparIfoSSCC()
        txtSSCC.EditValue = String.Empty
        lblCodArtigo.Text = String.Empty
        lblDesc.Text = String.Empty
        lblDescArmOri.Text = String.Empty
        lblQtd.Text = String.Empty
        txtQtdRececioanda.EditValue = String.Empty
        lblArmazem.Text = String.Empty
        lblEstante.Text = String.Empty
        lblPosicaoNivel.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Steps back one document id, then loads its header and lines. The save button is disabled
    ''' only after loading, so field changes made while loading are not counted as unsaved edits.
    ''' </summary>
    Private Sub btnAnterior_Click(sender As Object, e As EventArgs) Handles btnAnterior.Click

        txtIdDocumento.EditValue = txtIdDocumento.EditValue - 1

        carregarInfoDocumento()
        carregarDocumento()

        btnGuardarDocumento.Enabled = False
        recessaoSaved = True

        ' The check uses the new id. Moving from 1 to 0 gives 0 - 1 < 0, so Anterior is disabled
        ' at id 0.
        If txtIdDocumento.EditValue - 1 < 0 Then
            btnAnterior.Enabled = False
            btnSeguinte.Enabled = True
        Else
            btnAnterior.Enabled = True
            btnSeguinte.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Steps forward one document id. Seguinte is disabled when the loaded document has no lines,
    ''' which is taken as the end of the saved documents.
    ''' </summary>
    Private Sub btnSeguinte_Click(sender As Object, e As EventArgs) Handles btnSeguinte.Click

        txtIdDocumento.EditValue = txtIdDocumento.EditValue + 1

        carregarInfoDocumento()
        carregarDocumento()

        btnGuardarDocumento.Enabled = False
        recessaoSaved = True

        If gc_gvArtigos.RowCount = 0 Then
            btnSeguinte.Enabled = False
            btnAnterior.Enabled = True
        Else
            btnSeguinte.Enabled = True
            btnAnterior.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' getInfo fills the four ByRef locals. If any control assignment throws, the remaining
    ''' assignments are skipped and no message is shown.
    ''' </summary>
    Private Sub carregarInfoDocumento()

        Dim stMtr As String = ""
        Dim stDoc As String = ""
        Dim stTipoDoc As String = ""
        Dim dtDataRec As DateTime
        Dim doc As Integer = txtIdDocumento.EditValue

        Class_RstDocumentoRececao.getInfo(doc, stMtr, stDoc, stTipoDoc, dtDataRec)
        Try
            txtMatricula.EditValue = stMtr
            txtIdDoc.EditValue = stDoc
            glueTipoDoc.EditValue = stTipoDoc
            dtpDataRececao.Value = dtDataRec
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Binding the grid can change its row count and so trigger RowCountChanged, which enables the
    ''' save button. Both navigation handlers therefore disable the button after calling this.
    ''' </summary>
    Private Sub carregarDocumento()

        Dim doc As String = txtIdDocumento.EditValue

        gcArtigos.DataSource = Class_RstDocumentoRececao.linha.getViewOld(doc)

    End Sub

    ''' <summary>
    ''' Etiquetas is enabled only while an article row with a valid handle has focus, which matches
    ''' the guard inside btnEtiquetas_Click.
    ''' </summary>
    Private Sub gc_gvArtigos_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gc_gvArtigos.FocusedRowChanged
        If gc_gvArtigos.IsValidRowHandle(e.FocusedRowHandle) Then
            btnEtiquetas.Enabled = True
        Else
            btnEtiquetas.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Rows whose col_gr is True are highlighted in LightYellow.
    ''' </summary>
    Private Sub gc_tvModelos_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles gc_tvModelos.ItemCustomize
        Dim nLinha As Integer = e.RowHandle
        Dim gr As Boolean = gc_tvModelos.GetRowCellValue(nLinha, "col_gr")

        'Define cor para artigos gramagem
        If gr Then
            e.Item.AppearanceItem.Normal.BackColor = Color.LightYellow
        End If

    End Sub

    ''' <summary>
    ''' Any change to the document number marks the document unsaved. This also fires when
    ''' limparForm and carregarInfoDocumento set the field, which is why their callers disable the
    ''' button afterwards.
    ''' </summary>
    Private Sub txtIdDoc_EditValueChanged(sender As Object, e As EventArgs) Handles txtIdDoc.EditValueChanged
        btnGuardarDocumento.Enabled = True

    End Sub

End Class

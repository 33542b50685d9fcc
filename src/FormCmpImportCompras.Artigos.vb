' Builds and saves new articles from an imported file. It copies file-grid rows (dgvFicheiro) into
' the article grid (dgvArtigos) by barcode, and lets the user assign a family, category and unit
' to ticked rows through combo boxes. Each ticked article is saved to the Eticadata ERP article
' table and through Class_CmpArtigos. Column positions are shared form fields: file_* index the
' file grid, art_* the article grid, and a value of -1 means the column is absent. The lists
' Familias, Categorias and Medidas must be loaded first, because validation and saving both look
' names up in them.
Imports Eticadata.Generics
Imports Eticadata.Tables
Imports Eticadata.Movs
Imports Eticadata.ERP
Partial Public Class FormCmpImportCompras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills dgvArtigos with one row for each file row whose barcode is in Artigos, copying only
    ''' the fields listed in camposArtigo whose file column exists.
    ''' </summary>
    Private Sub PreencheGrelhaArtigos(Artigos As List(Of String))
        Dim countColunas As Integer
        LimpaIndexArtigo()
        ' Finds the article-grid column of each known field by its header text. A header that is
        ' not present leaves its index as LimpaIndexArtigo set it, and the save code skips any
        ' index that is not above -1.
        For Each Col As DataGridViewColumn In dgvArtigos.Columns
            If Col.HeaderText = "Código Barras" Then
                art_barcode = Col.Index
            End If
            If Col.HeaderText = "Descrição" Then
                art_desc = Col.Index
            End If
            If Col.HeaderText = "Referência Fornecedor" Then
                art_reffornecedor = Col.Index
            End If
            If Col.HeaderText = "IVA" Then
                art_iva = Col.Index
            End If
            If Col.HeaderText = "Unidade Medida" Then
                art_medida = Col.Index
            End If
            If Col.HeaderText = "Preço Venda" Then
                art_PVP = Col.Index
            End If
        Next
        ' countColunas is really the index of the grid row being filled; it goes up once for each
        ' row added.
        countColunas = 0
        For Each codigo As String In Artigos
            ' Every file row with a matching barcode adds a row, so a code that appears twice in
            ' the file gives two article rows, and a code not in the file adds none.
            For Each linha As DataGridViewRow In dgvFicheiro.Rows
                If codigo = linha.Cells(file_barcode).Value Then
                    dgvArtigos.Rows.Add()
                    ' The loop runs from field 0 through countColunasArtigo inclusive. Each field
                    ' is written one column to the right of its index, so field 0 goes into grid
                    ' column 1.
                    For index As Integer = 0 To countColunasArtigo
                        Select Case camposArtigo(0, index)
                            Case "Referência Fornecedor"
                                ' If the file has no such column the cell is left empty; the same
                                ' rule holds for each case below.
                                If file_reffornecedor > -1 Then
                                    dgvArtigos(index + 1, countColunas).Value = linha.Cells(file_reffornecedor).Value
                                End If
                            Case "Código Barras"
                                If file_barcode > -1 Then
                                    dgvArtigos(index + 1, countColunas).Value = linha.Cells(file_barcode).Value
                                End If
                            Case "Descrição"

                                If file_desc > -1 Then
                                    dgvArtigos(index + 1, countColunas).Value = linha.Cells(file_desc).Value
                                End If
                            Case "IVA"

                                If file_iva > -1 Then
                                    dgvArtigos(index + 1, countColunas).Value = linha.Cells(file_iva).Value
                                End If
                            Case "Unidade Medida"

                                If file_medida > -1 Then
                                    dgvArtigos(index + 1, countColunas).Value = linha.Cells(file_medida).Value
                                End If
                            Case "Preço Venda"
                                If file_PVP > -1 Then
                                    dgvArtigos(index + 1, countColunas).Value = linha.Cells(file_PVP).Value
                                End If
                        End Select
                    Next
                    countColunas += 1
                End If

            Next
        Next
    End Sub

    ''' <summary>
    ''' Saves every row whose chkArtigo is ticked. Rows that fail or are skipped stay editable,
    ''' while saved rows are marked and locked.
    ''' </summary>
    Private Sub btnGravaArtigos_Click(sender As Object, e As EventArgs) Handles btnGravaArtigos.Click
        Dim errosgravacao As Integer = 0
        For Each row As DataGridViewRow In dgvArtigos.Rows
            If row.Cells("chkArtigo").Value = True Then
                Dim verifica As Boolean = True

                If verifica Then
                    ' The checks run in order (code, then category, then family), and the first
                    ' one that fails ends that row's checks, so a row shows at most one message.
                    If row.Cells("codArtigo").Value = "" Then
                        MsgBox("Código Artigo não selecionada para o artigo " & row.Cells(art_barcode).Value & ", impossivel continuar.")
                        verifica = False
                        errosgravacao += 1
                    End If
                End If

                If verifica Then
                    If row.Cells("categoria").Value = "" Then
                        MsgBox("Categoria não selecionada para o artigo " & row.Cells(art_barcode).Value & ", impossivel continuar.")
                        verifica = False
                        errosgravacao += 1
                    End If
                End If
                If verifica Then
                    If row.Cells("familia").Value = "" Then
                        ' Yes continues with no family; No or Cancel skips the row.
                        Dim resp As MsgBoxResult = MsgBox("Não selecionou a familia para o artigo " & row.Cells(art_barcode).Value & "." & vbNewLine & " Deseja continuar?", MsgBoxStyle.YesNoCancel)
                        If Not resp = MsgBoxResult.Yes Then
                            verifica = False
                        End If
                    End If

                End If

                If verifica Then
                    ' Two records are built side by side from the same cells: art_DRB for the ERP
                    ' and art_CMP for the local store.
                    Dim art_CMP As New Class_CmpArtigos
                    Dim art_DRB As Eticadata.ERP.Artigo = myEtiApp.Tabelas.Artigos.GetNew
                    art_DRB.CodigoInterno = myEtiApp.Tabelas.Artigos.DaCodigoInterno
                    art_DRB.Codigo = row.Cells("codArtigo").Value
                    art_DRB.Descricao = row.Cells(art_desc).Value
                    art_DRB.CodigoBarras = row.Cells(art_barcode).Value
                    art_CMP.codArtigo = row.Cells("codArtigo").Value
                    art_CMP.descricao = row.Cells(art_desc).Value
                    art_CMP.codBarras = row.Cells(art_barcode).Value
                    art_CMP.fornedor = selected_fornecedor
                    If art_reffornecedor > -1 Then
                        art_CMP.referenciaFornecedor = row.Cells(art_reffornecedor).Value
                    End If
                    ' A new local article always starts with purchase price 0, no lot or serial
                    ' control, and is flagged as new.
                    art_CMP.precoCompra = 0
                    art_CMP.controlaLotes = False
                    art_CMP.controlaSeries = False
                    art_CMP.novo = True

                    If art_PVP > -1 Then
                        Dim PVP As Double = 0
                        Try
                            Dim valor As String = String.Empty
                            ' Dots become commas before CDbl. For example, "12.50" becomes
                            ' "12,50", which parses to 12.5 under a culture that uses a comma as
                            ' its decimal separator. A value that fails to parse leaves PVP at 0.
                            valor = Replace(row.Cells(art_PVP).Value, ".", ",")
                            PVP = CDbl(valor)
                        Catch ex As Exception

                        End Try
                        ' A zero, negative or unparsable price sets no sale price on either
                        ' record.
                        If PVP > 0 Then
                            art_DRB.PrecosVenda.Linha(1).Preco = PVP
                            art_DRB.PrecosVenda.Linha(1).Iva = If(row.Cells("chkIva").Value, 1, 0)
                            art_DRB.PrecosVenda.Linha(1).Moeda = myEtiApp.Tabelas.Moedas.GetMoedaBase
                            art_CMP.precoVenda = PVP
                            art_CMP.ivaIncluido = CBool(row.Cells("chkIva").Value)
                        End If
                    End If

                    If art_iva > -1 Then
                        Dim IVA As New Class_CmpTaxasIVA
                        ' Matches the rate shown in the row against each known rate's value. If
                        ' none matches, IVA stays a new, empty Class_CmpTaxasIVA, and its codIVA
                        ' is used as it is.
                        For Each taxa As Class_CmpTaxasIVA In TaxasIVA
                            If taxa.valorTaxa = row.Cells(art_iva).Value Then
                                IVA = taxa
                                Exit For
                            End If
                        Next
                        ' One VAT code fills the sale, second sale and purchase VAT fields.
                        art_DRB.CodigoTaxaIvaVenda = IVA.codIVA
                        art_DRB.CodigoTaxaIvaVenda2 = IVA.codIVA
                        art_DRB.CodigoTaxaIvaCompra = IVA.codIVA

                        art_CMP.IVA = IVA
                        IVA = Nothing
                    End If

                    Dim categoria_cmp As New Class_CmpCategorias
                    ' The category is found by the name written into the row by AtribuiCategoria.
                    ' An unmatched name leaves a new, empty Class_CmpCategorias.
                    For Each categoria As Class_CmpCategorias In Categorias
                        If categoria.nomeCategoria = row.Cells("categoria").Value Then
                            categoria_cmp = categoria
                            Exit For
                        End If
                    Next
                    art_DRB.CodigoCategoria = categoria_cmp.codCategoria
                    art_CMP.categoria = categoria_cmp
                    categoria_cmp = Nothing

                    Dim familia_cmp As New Class_CmpFamilias
                    For Each familia As Class_CmpFamilias In Familias
                        If familia.nomeFamilia = row.Cells("familia").Value Then
                            familia_cmp = familia
                            Exit For
                        End If
                    Next
                    ' If setting the ERP family throws, the local record gets a family with an
                    ' empty code and name instead, and the save continues.
                    Try
                        art_DRB.Familia(0) = familia_cmp.codFamilia
                        art_CMP.familia = familia_cmp
                    Catch ex As Exception
                        art_CMP.familia = New Class_CmpFamilias
                        art_CMP.familia.codFamilia = ""
                        art_CMP.familia.nomeFamilia = ""
                    End Try

                    familia_cmp = Nothing

                    ' The one unit column sets the purchase, sale and stock units alike.
                    If art_medida > -1 Then
                        art_DRB.AbrevMedCmp = row.Cells(art_medida).Value
                        art_DRB.AbrevMedVnd = row.Cells(art_medida).Value
                        art_DRB.AbrevMedStk = row.Cells(art_medida).Value
                        art_CMP.codTipoUnidade = row.Cells(art_medida).Value
                    End If
                    art_DRB.NaoAfectaIntrastat = True
                    art_DRB.RetencaoIRS = True
                    ' Validate runs before Update; if it fails, the ERP error description is shown
                    ' and the row is counted as an error.
                    If art_DRB.Validate Then
                        Try
                            myEtiApp.Tabelas.Artigos.Update(art_DRB)
                            ' Update can report a failure through EtiErrorCode without throwing,
                            ' so a non-empty code is treated as an error.
                            If art_DRB.EtiErrorCode <> "" Then
                                MsgBox("Erro ao criar artigo " & row.Cells(art_barcode).Value & vbNewLine &
                                       "ERRO: " & art_DRB.EtiErrorDescription)
                                row.DefaultCellStyle.BackColor = colour_error
                                errosgravacao += 1
                            Else
                                ' The local save runs only after the ERP save succeeds. If it
                                ' fails, the ERP article just created is deleted, so it does not
                                ' remain without its local record.
                                If art_CMP.GravaArtigo Then
                                    ' A saved row is unticked, painted colour_ok and made
                                    ' read-only. cbSelect_CheckedChanged relies on colour_ok to
                                    ' leave these rows alone.
                                    row.Cells("chkSelect").Value = False
                                    row.Cells("chkArtigo").Value = False
                                    row.DefaultCellStyle.BackColor = colour_ok
                                    row.ReadOnly = True
                                Else
                                    myEtiApp.Tabelas.Artigos.Delete(art_DRB)
                                    row.DefaultCellStyle.BackColor = colour_error
                                    errosgravacao += 1
                                End If
                            End If
                        Catch ex As Exception
                            MsgBox("Erro ao criar artigo " & row.Cells(art_barcode).Value & vbNewLine &
                                   "ERRO: " & ex.Message)
                            row.DefaultCellStyle.BackColor = colour_error
                            errosgravacao += 1
                        End Try
                    Else
                        MsgBox("Erro ao criar artigo " & row.Cells(art_barcode).Value & vbNewLine &
                               "ERRO: " & art_DRB.EtiErrorDescription)
                        row.DefaultCellStyle.BackColor = colour_error
                        errosgravacao += 1
                    End If
                    art_CMP = Nothing
                    art_DRB = Nothing
                End If
            End If

        Next
        ' Only rows counted in errosgravacao block the panel. Rows missing a code or category are
        ' counted; rows skipped at the family prompt are not, so the panel can unlock while those
        ' rows remain unsaved.
        If errosgravacao = 0 Then
            pnlDocumento.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks chkSelect on every row except those already saved, which are recognised by
    ''' their colour_ok background, and flips the button text.
    ''' </summary>
    Private Sub cbSelect_CheckedChanged(sender As Object, e As EventArgs) Handles cbSelect.CheckedChanged
        If cbSelect.Checked Then
            For Each row As DataGridViewRow In dgvArtigos.Rows
                If Not row.DefaultCellStyle.BackColor = colour_ok Then
                    row.Cells("chkSelect").Value = True
                End If
            Next
            cbSelect.Text = "Uncheck All"

        Else
            For Each row As DataGridViewRow In dgvArtigos.Rows
                If Not row.DefaultCellStyle.BackColor = colour_ok Then
                    row.Cells("chkSelect").Value = False
                End If
            Next
            cbSelect.Text = "Check All"
        End If
    End Sub


    ''' <summary>
    ''' Typing a non-empty article code ticks chkArtigo, so the row is included in the next save.
    ''' Clearing the code does not untick it; the save loop then reports the missing code.
    ''' </summary>
    Private Sub dgvArtigos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvArtigos.CellEndEdit
        If e.ColumnIndex = dgvArtigos.Columns("codArtigo").Index Then
            If Not (dgvArtigos.Item("codArtigo", e.RowIndex).Value = "") Then
                dgvArtigos.Item("chkArtigo", e.RowIndex).Value = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads Familias and the combo box from Class_CmpFamilias.GetFamilias. Names are what later
    ''' link a row back to a family object, so the list must be loaded before any family is
    ''' validated or saved.
    ''' </summary>
    Public Sub CarregaFamilias()
        cbFamilias.Items.Clear()
        Dim familia As New Class_CmpFamilias
        Familias = familia.GetFamilias

        ' A blank entry comes first and the family names follow in the order GetFamilias returns
        ' them.
        cbFamilias.Items.Add("")
        For Each fam As Class_CmpFamilias In Familias
            cbFamilias.Items.Add(fam.nomeFamilia)
        Next
    End Sub

    ''' <summary>
    ''' Leaving the box validates without alerts; picking from the list validates with alerts.
    ''' </summary>
    Private Sub cbFamilias_Leave(sender As Object, e As EventArgs) Handles cbFamilias.Leave
        ValidaFamilia()
    End Sub
    Private Sub cbFamilias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFamilias.SelectedIndexChanged
        ValidaFamilia(True)
    End Sub

    ''' <summary>
    ''' Accepts the typed or picked text only if it exactly matches a family name. Otherwise it
    ''' clears both the text and selected_familia, so no rows are changed.
    ''' </summary>
    Private Sub ValidaFamilia(Optional enviaAlertas As Boolean = False)
        Dim familia_valid As Boolean = False
        selected_familia = Nothing
        For Each familia As Class_CmpFamilias In Familias
            If cbFamilias.Text = familia.nomeFamilia Then
                selected_familia = familia
                familia_valid = True
                Exit For
            End If
        Next
        If Not familia_valid Then
            cbFamilias.Text = ""
            selected_familia = Nothing
        Else
            NewFamilia(enviaAlertas)
        End If
    End Sub


    Private Sub NewFamilia(Optional enviaAlertas As Boolean = False)
        If Not selected_familia Is Nothing Then
            AtribuiFamilia(enviaAlertas)
        End If
    End Sub

    ''' <summary>
    ''' Writes the combo text into the family cell of every row whose chkSelect is ticked. The save
    ''' handler later resolves that text back to a family by name.
    ''' </summary>
    Private Sub AtribuiFamilia(Optional enviaAlertas As Boolean = False)

        If selected_familia Is Nothing Then
            MsgBox("Familia não selecionada. Por favor selecione primeiro a familia.")
        Else
            Dim rowsAffected As Integer
            rowsAffected = 0
            For Each row As DataGridViewRow In dgvArtigos.Rows
                If row.Cells("chkSelect").Value = True Then
                    row.Cells("familia").Value = cbFamilias.Text
                    rowsAffected += 1
                End If
            Next

            ' The "no rows selected" warning appears only when the call came from a list
            ' selection.
            If enviaAlertas Then
                If rowsAffected = 0 Then
                    MsgBox("Para atribuir a familia tem de selecionar os artigos que pretende. Por favor selecione primeiro e volte a confirmar a familia.")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow as CarregaFamilias, for categories from Class_CmpCategorias.GetCategorias.
    ''' </summary>
    Public Sub CarregaCategorias()
        cbCategorias.Items.Clear()
        Dim categoria As New Class_CmpCategorias
        Categorias = categoria.GetCategorias

        cbCategorias.Items.Add("")
        For Each cat As Class_CmpCategorias In Categorias
            cbCategorias.Items.Add(cat.nomeCategoria)
        Next
    End Sub

    Private Sub cbCategoria_Leave(sender As Object, e As EventArgs) Handles cbCategorias.Leave
        ValidaCategoria()
    End Sub

    ''' <summary>
    ''' Same split as the family box: picking from the list validates with alerts, leaving the box
    ''' validates silently.
    ''' </summary>
    Private Sub cbCategorias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCategorias.SelectedIndexChanged
        ValidaCategoria(True)
    End Sub

    ''' <summary>
    ''' Same exact-name rule as ValidaFamilia: no match clears the box and selected_categoria; a
    ''' match passes on to AtribuiCategoria.
    ''' </summary>
    Private Sub ValidaCategoria(Optional enviaAlertas As Boolean = False)
        Dim categoria_valid As Boolean = False
        selected_categoria = Nothing

        For Each categoria As Class_CmpCategorias In Categorias
            If cbCategorias.Text = categoria.nomeCategoria Then
                selected_categoria = categoria
                categoria_valid = True
                Exit For
            End If
        Next
        If Not categoria_valid Then
            cbCategorias.Text = ""
            selected_categoria = Nothing
        Else
            NewCategoria(enviaAlertas)
        End If
    End Sub

    Private Sub NewCategoria(Optional enviaAlertas As Boolean = False)
        If Not selected_categoria Is Nothing Then
            AtribuiCategoria(enviaAlertas)
        End If
    End Sub

    ''' <summary>
    ''' Puts the category name into every row with chkSelect ticked, and warns only on a list
    ''' selection that reached no rows.
    ''' </summary>
    Private Sub AtribuiCategoria(Optional enviaAlertas As Boolean = False)

        If selected_categoria Is Nothing Then
            MsgBox("Categoria não selecionada. Por favor selecione primeiro a categoria.")
        Else
            Dim rowsAffected As Integer
            rowsAffected = 0
            For Each row As DataGridViewRow In dgvArtigos.Rows
                If row.Cells("chkSelect").Value = True Then
                    row.Cells("categoria").Value = cbCategorias.Text

                    rowsAffected += 1
                End If
            Next

            If enviaAlertas Then
                If rowsAffected = 0 Then
                    MsgBox("Para atribuir a categoria tem de selecionar os artigos que pretende. Por favor selecione primeiro e volte a confirmar a categoria.")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds Medidas from the first column of the ERP unit list, sorts it, and adds it to the
    ''' combo box after a blank entry.
    ''' </summary>
    Private Sub CarregaMedidas()
        cbMedida.Items.Clear()
        Medidas.Clear()
        Dim dv As DataView = myEtiApp.Tabelas.Unidades.GetLstUnidadesMedidas
        For Each linha In dv
            Medidas.Add(linha(0).ToString)
        Next
        ' String.CompareTo gives a culture-aware sort.
        Medidas.Sort(Function(x, y) x.CompareTo(y))
        cbMedida.Items.Add("")
        For Each medida As String In Medidas
            cbMedida.Items.Add(medida)
        Next
    End Sub

    ''' <summary>
    ''' Reloads the units, then asks the user to map each unit that is not in the list onto a known
    ''' one. The choice is applied to both the file grid and the article grid.
    ''' </summary>
    Private Sub EscolheMedidas(MedidasInexistentes As List(Of String))
        CarregaMedidas()
        For Each medida As String In MedidasInexistentes
            Dim f_Medidas As FormCmpEscolheMedida = New FormCmpEscolheMedida(medida, Medidas)
            Dim medida_resp As MsgBoxResult = f_Medidas.ShowDialog
            ' OK with an empty choice leaves that unit unchanged. Any result other than OK stops
            ' the loop, so the remaining units are not asked about.
            If medida_resp = MsgBoxResult.Ok Then
                If f_Medidas.selected_medida = "" Then

                Else
                    If file_medida > -1 Then
                        For Each row As DataGridViewRow In dgvFicheiro.Rows
                            ' Replaces every exact occurrence of the unknown unit in the file
                            ' grid's unit column.
                            If row.Cells(file_medida).Value = medida Then
                                row.Cells(file_medida).Value = f_Medidas.selected_medida
                            End If
                        Next
                    End If
                    'Artigos
                    If art_medida > -1 Then
                        For Each row As DataGridViewRow In dgvArtigos.Rows
                            If row.Cells(art_medida).Value = medida Then
                                row.Cells(art_medida).Value = f_Medidas.selected_medida
                            End If
                        Next
                    End If
                End If

            Else
                ' Disposed here because Exit For skips the disposal at the end of the loop body.
                f_Medidas.Dispose()
                f_Medidas = Nothing
                Exit For
            End If
            f_Medidas.Dispose()
            f_Medidas = Nothing
        Next
    End Sub

    Private Sub cbMedida_Leave(sender As Object, e As EventArgs) Handles cbMedida.Leave
        ValidaMedida()
    End Sub
    Private Sub cbMedida_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMedida.SelectedIndexChanged
        ValidaMedida(True)
    End Sub

    ''' <summary>
    ''' Accepts only exact unit names from Medidas; anything else clears the box and
    ''' selected_medida.
    ''' </summary>
    Private Sub ValidaMedida(Optional enviaAlertas As Boolean = False)
        Dim medida_Valid As Boolean = False

        For Each medida As String In Medidas
            If cbMedida.Text = medida Then
                selected_medida = medida
                medida_Valid = True
                Exit For
            End If
        Next
        If Not medida_Valid Then
            cbMedida.Text = ""
            selected_medida = Nothing
        Else
            NewMedida(enviaAlertas)
        End If
    End Sub

    ''' <summary>
    ''' Passes the alert flag on to AtribuiMedida only when a unit was accepted.
    ''' </summary>
    Private Sub NewMedida(Optional enviaAlertas As Boolean = False)
        If Not selected_medida Is Nothing Then
            AtribuiMedida(enviaAlertas)
        End If
    End Sub

End Class

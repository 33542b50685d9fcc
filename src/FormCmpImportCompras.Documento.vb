' Handles the document side of a purchase import form. Combo boxes for VAT rate, document type,
' fiscal year, section and warehouse are filled from lists, and each choice is checked by matching
' the combo text against its list, which sets or clears a selected_* field. The save button
' depends on those fields being set. It switches myEtiApp to the chosen fiscal year and section,
' finds or creates the purchase document by external number, fills its header and lines from
' dgvFicheiro, and asks the user to confirm the total. It then validates and updates the document
' and mirrors it into the internal database through Class_CmpDocumentos, and finally reopens the
' default Exercicio and secçao.
Imports System.Linq
Imports Eticadata.Generics
Imports Eticadata.ERP
Imports System.Deployment.Application
Partial Public Class FormCmpImportCompras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the combo text (not selected_medida itself) into the art_medida cell of every ticked
    ''' row in dgvArtigos. selected_medida only acts as a guard: when it is Nothing, a message is
    ''' shown and no row changes.
    ''' </summary>
    Private Sub AtribuiMedida(Optional enviaAlertas As Boolean = False)
        Dim totalAtribuidos As Integer
        If selected_medida Is Nothing Then
            MsgBox("Medida não selecionada. Por favor selecione primeiro a medida.")
            Exit Sub
        End If
        totalAtribuidos = 0
        For Each row As DataGridViewRow In dgvArtigos.Rows
            ' Rows whose chkSelect cell is not ticked are left unchanged and are not counted.
            If row.Cells("chkSelect").Value = True Then
                row.Cells(art_medida).Value = cbMedida.Text
                totalAtribuidos += 1
            End If
        Next
        ' The "nothing selected" warning appears only when the caller asks for alerts, so silent
        ' calls with no ticked rows do nothing visible.
        If enviaAlertas Then
            If totalAtribuidos = 0 Then
                MsgBox("Para atribuir a medida tem de selecionar os artigos que pretende. Por favor selecione primeiro e volte a confirmar a medida.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the VAT combo from GetTaxasIVA and keeps the list in TaxasIVA, which ValidaIVA
    ''' later searches by name. The leading blank entry lets the user clear the choice.
    ''' </summary>
    Public Sub CarregaIVA()
        cbIVA.Items.Clear()
        Dim taxas As New Class_CmpTaxasIVA
        TaxasIVA = taxas.GetTaxasIVA
        cbIVA.Items.Add("")
        For Each plv As Class_CmpTaxasIVA In TaxasIVA
            cbIVA.Items.Add(plv.nomeTaxa)
        Next
    End Sub

    ''' <summary>
    ''' Leaving the combo validates without alerts. A valid rate is still applied again to the
    ''' ticked rows.
    ''' </summary>
    Private Sub cbIVA_Leave(sender As Object, e As EventArgs) Handles cbIVA.Leave
        ValidaIVA()
    End Sub

    ''' <summary>
    ''' Picking from the list validates with alerts, so the user is warned when no rows are ticked.
    ''' </summary>
    Private Sub cbIVA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbIVA.SelectedIndexChanged
        ValidaIVA(True)
    End Sub

    ''' <summary>
    ''' Looks for the first rate whose nomeTaxa equals the combo text. With no match, the text and
    ''' selected_taxaIVA are cleared. With a match, the rate is applied straight away to the ticked
    ''' rows through NewIVA.
    ''' </summary>
    Private Sub ValidaIVA(Optional enviaAlertas As Boolean = False)
        Dim validaIva As Boolean
        validaIva = False
        For Each tx As Class_CmpTaxasIVA In TaxasIVA
            If cbIVA.Text = tx.nomeTaxa Then
                selected_taxaIVA = tx
                validaIva = True
                Exit For
            End If
        Next
        If Not validaIva Then
            cbIVA.Text = ""
            selected_taxaIVA = Nothing
        Else
            NewIVA(enviaAlertas)
        End If
    End Sub

    ''' <summary>
    ''' Guard so that AtribuiIVA only runs once a rate has been resolved.
    ''' </summary>
    Private Sub NewIVA(Optional enviaAlertas As Boolean = False)
        If Not selected_taxaIVA Is Nothing Then
            AtribuiIVA(enviaAlertas)
        End If
    End Sub
    ''' <summary>
    ''' Stores the rate's valorTaxa (the value, not its name) in the art_iva cell of each ticked
    ''' row. Alerts follow the same rules as AtribuiMedida.
    ''' </summary>
    Private Sub AtribuiIVA(Optional enviaAlertas As Boolean = False)
        Dim totalAtribuidos As Integer
        If selected_taxaIVA Is Nothing Then
            MsgBox("Taxa de IVA não selecionada. Por favor selecione primeiro a taxa de IVA.")
            Exit Sub
        End If
        totalAtribuidos = 0
        For Each row As DataGridViewRow In dgvArtigos.Rows
            If row.Cells("chkSelect").Value = True Then
                row.Cells(art_iva).Value = selected_taxaIVA.valorTaxa
                totalAtribuidos += 1
            End If
        Next
        If enviaAlertas Then
            If totalAtribuidos = 0 Then
                MsgBox("Para atribuir a taxa de IVA tem de selecionar os artigos que pretende. Por favor selecione primeiro e volte a confirmar a taxa de IVA.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the form after a successful save. It clears both grids and disables the article and
    ''' document panels. Reloading years, sections and document types also reselects the default
    ''' year and section. Discounts go back to "0,00" and both dates to today.
    ''' </summary>
    Private Sub Limpa()
        dgvFicheiro.Rows.Clear()
        dgvArtigos.Rows.Clear()
        pnlArtigos.Enabled = False
        pnlDocumento.Enabled = False
        CarregaExercicios()
        CarregaSeccoes()
        CarregaTiposDocumento()
        cbArmazem.Text = ""
        ' Revalidating after clearing the text brings selected_armazem back in line with the empty
        ' combo.
        ValidaArmazem()
        txtDocNumExterno.Text = ""
        txtDescontoDoc.Text = "0,00"
        txtDescontoFinanceiro.Text = "0,00"
        dtpDataDoc.Value = Date.Now.Date
        dtpDataLancamento.Value = Date.Now.Date

        LimpaFicheiro()
    End Sub

    ''' <summary>
    ''' Rebuilds the read-only preview grid. The column order (barcode, description, price,
    ''' quantity) must match the object array added per line in btnGravaDocumento_Click.
    ''' </summary>
    Private Sub CarregaGrelhaDocumento()
        dgvDocumento.Columns.Clear()
        dgvDocumento.Rows.Clear()
        dgvDocumento.ReadOnly = True

        dgvDocumento.Columns.Add("codArtigo", "Código Barras")
        dgvDocumento.Columns("codArtigo").Width = 150

        dgvDocumento.Columns.Add("descArtigo", "Descrição Artigo")
        dgvDocumento.Columns("descArtigo").Width = 250
        dgvDocumento.Columns("descArtigo").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        dgvDocumento.Columns.Add("preco", "Preço Unitário")
        dgvDocumento.Columns("preco").Width = 100

        dgvDocumento.Columns.Add("qtd", "Quantidade")
        dgvDocumento.Columns("qtd").Width = 100
    End Sub

    ''' <summary>
    ''' True when dgvArtigos is empty or when every row's back colour equals colour_ok. The first
    ''' row with any other colour makes it False; for example, with three rows where the second is
    ''' not colour_ok, the result is False.
    ''' </summary>
    Private Function ValidaArtigosPendentes() As Boolean
        Dim valida As Boolean = False
        Dim total As Integer
        total = dgvArtigos.Rows.Count
        If total = 0 Then
            valida = True
        Else
            Dim valida_linhas As Boolean = True
            For Each row As DataGridViewRow In dgvArtigos.Rows

                If Not row.DefaultCellStyle.BackColor = colour_ok Then
                    valida_linhas = False
                    Exit For
                End If
            Next
            valida = valida_linhas
        End If

        ValidaArtigosPendentes = valida
    End Function

    Private Sub btnGravaDocumento_Click(sender As Object, e As EventArgs) Handles btnGravaDocumento.Click
        ' Saving is blocked while articles remain uncreated, and the user is sent to tab index 1.
        If Not ValidaArtigosPendentes() Then
            MsgBox("Ainda existem artigos por criar, por favor crie todos os artigos primeiro.")
            TabControl1.SelectedIndex = 1
            Exit Sub
        End If

        ' PREPARAR DOCUMENTO
        Dim docOK As Boolean = True
        ' The preview grid is reset before the checks, so an early exit leaves it empty.
        CarregaGrelhaDocumento()

        ' validar se todos os dados do documento estão inseridos.
        If selected_exercicio Is Nothing Then
            ' Required header data is checked in this order. The first missing item gets focus,
            ' and the save stops before myEtiApp is touched.
            MsgBox("Selecione o exercício.")
            cbExercicio.Focus()
            Exit Sub
        End If
        If selected_seccao Is Nothing Then
            MsgBox("Selecione a secção.")
            cbSeccao.Focus()
            Exit Sub
        End If
        If selected_documento Is Nothing Then
            MsgBox("Selecione o tipo de documento.")
            cbTiposDocumento.Focus()
            Exit Sub
        End If
        If txtDocNumExterno.Text = "" Then
            MsgBox("Indique o número externo do documento.")
            txtDocNumExterno.Focus()
            Exit Sub
        End If
        If selected_armazem Is Nothing Then
            MsgBox("Selecione o armazém.")
            cbArmazem.Focus()
            Exit Sub
        End If

        ' preparar documento no Prophet
        ' abrir exercício e secção
        Try
            ' The application is switched to the chosen fiscal year and section. If either switch
            ' fails, the default Exercicio and secçao are reopened (ignoring any further failure)
            ' and the save is abandoned.
            myEtiApp.OpenExercicio(selected_exercicio)
            myEtiApp.OpenSeccao(selected_seccao)
        Catch ex As Exception
            MsgBox("ERRO: " & ex.Message)
            Try
                myEtiApp.OpenExercicio(Exercicio)
                myEtiApp.OpenSeccao(secçao)
            Catch
            End Try
            Exit Sub
        End Try

        ' abrir documento 
        Dim docBD As New Class_CmpDocumentos
        Dim docETI As MovCompra
        ' The lookup runs in the fiscal year and section opened above. If those calls failed,
        ' the save was abandoned before reaching this point.
        docETI = myEtiApp.Movimentos.MovCompras.FindNumExterno(selected_documento.codDocumento, txtDocNumExterno.Text, selected_seccao)
        ' An existing document with this type and external number in the chosen section can be
        ' altered if the user confirms. Answering No abandons the save.
        If Not docETI.IsNew Then
            Dim msg As Microsoft.VisualBasic.MsgBoxResult
            msg = MsgBox("Número externo já existe, deseja alterar esse documento?", MsgBoxStyle.YesNo)

            If msg = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                ' segue o processo para alterar o documento
            Else
                Exit Sub
            End If

        Else
            ' Otherwise the empty lookup result is replaced by a fresh document of the selected
            ' type in the chosen section.
            docETI = myEtiApp.Movimentos.MovCompras.GetNew(selected_documento.codDocumento, selected_seccao)
        End If

        ' This flag is captured before any saving, so the later rollback deletes only a document
        ' created by this run, never an existing one the user chose to alter.
        Dim docNovo As Boolean = docETI.IsNew

        ' gravar cabeçalho
        With docETI.Cabecalho
            ' Only a new document gets the chosen fiscal year; an existing document keeps its own.
            If docETI.IsNew Then
                .CodExercicio = selected_exercicio
            End If
            .NumExterno = txtDocNumExterno.Text
            .Obs = "[BeTrace]: Compra efetuada com base em ficheiro de importação."
            .CodEntidade = selected_fornecedor.codFornecedor
            ' The supplier is set both as the header field and through AlteraEntidade as the
            ' creditor entity.
            docETI.AlteraEntidade(EnumTpEntidade.teEntidadeCredora, selected_fornecedor.codFornecedor, True)
            docETI.AlteraData(dtpDataDoc.Value)
            .DataLancamento = dtpDataLancamento.Value
            .DescontoCab = txtDescontoDoc.Text
            .DescontoFin = txtDescontoFinanceiro.Text

        End With

        ' guardar o documento na BD
        docBD.exercicio = selected_exercicio
        ' docBD mirrors the header values given to docETI so the internal database copy matches
        ' what is sent to myEtiApp.
        docBD.seccao = selected_seccao
        docBD.numExterno = txtDocNumExterno.Text
        docBD.fornecedor = selected_fornecedor
        docBD.dataDocumento = dtpDataDoc.Value
        docBD.dataLancamento = dtpDataLancamento.Value
        docBD.descontoCabecalho = txtDescontoDoc.Text
        docBD.descontoFinanceiro = txtDescontoFinanceiro.Text
        docBD.perfil = selected_perfil
        docBD.tipoDocumento = selected_documento

        Dim index As Integer = 0
        Dim total As Integer = 0

        For Each row As DataGridViewRow In dgvFicheiro.Rows
            index += 1

            Try
                ' criar linha do artigo
                Dim art As New Class_CmpArtigos
                Dim linha As New Class_CmpDocumentos_Linhas
                art.codBarras = row.Cells(file_barcode).Value
                art.quantidade = row.Cells(file_qtd).Value
                art.precoCompra = row.Cells(file_preco).Value

                With docETI
                    .AlteraArmazem(index, selected_armazem.codArmazem)
                    .AlteraArtigo(index, row.Cells(file_barcode).Value)
                    .AlteraPrecoUnitario(index, row.Cells(file_preco).Value)
                    .AlteraQuantidade(index, row.Cells(file_qtd).Value)

                    ' atribuir os descontos nas linhas
                    With .Linha(index)
                        ' A file_desconto index of -1 means the file has no such column. The ERP
                        ' line's discount is then left untouched, and the internal line stores 0.
                        If file_desconto1 > -1 Then
                            .Desconto1 = row.Cells(file_desconto1).Value
                            linha.desconto1 = row.Cells(file_desconto1).Value
                        Else
                            linha.desconto1 = 0
                        End If
                        If file_desconto2 > -1 Then
                            .Desconto2 = row.Cells(file_desconto2).Value
                            linha.desconto2 = row.Cells(file_desconto2).Value
                        Else
                            linha.desconto2 = 0
                        End If
                        If file_desconto3 > -1 Then
                            .Desconto3 = row.Cells(file_desconto3).Value
                            linha.desconto3 = row.Cells(file_desconto3).Value
                        Else
                            linha.desconto3 = 0
                        End If
                    End With
                    ' The line total is recalculated first and then the document totals. This
                    ' keeps CustoTotal (read below) and Cabecalho.Total (shown for confirmation)
                    ' in step with the discounts.
                    .CalculaTotal(index)
                    .CalculaTotais()
                End With

                ' guardar linha do DOCUMENTO
                art.codArtigo = row.Cells(file_barcode).Value

                ' The internal line records the warehouse, the article (whose code is the barcode)
                ' and the line cost total taken from the ERP line.
                linha.armazem = selected_armazem.codArmazem
                linha.artigo = art
                linha.totalLinha = docETI.Linha(index).CustoTotal
                docBD.linhas.Add(linha)

                ' visualizar linha do artigo gravado
                dgvDocumento.Rows.Add(New Object() {row.Cells(file_barcode).Value, row.Cells(file_desc).Value, row.Cells(file_preco).Value, row.Cells(file_qtd).Value})

                total += 1

                art = Nothing
                linha = Nothing

            Catch ex As Exception
                ' A failure on any row stops the loop and marks the document as not OK, so neither
                ' confirmation, validation nor saving happens.
                MsgBox("DOCUMENTO [CRIAR LINHAS]: " & ex.Message & vbNewLine & "FONTE: " & ex.Source & vbNewLine & "DETALHE: " & ex.StackTrace)
                docOK = False
                Exit For
            End Try
        Next

        ' gravar DOCUMENTO no PROPHET
        If docOK Then
            ' confirmar total
            Dim yesno As Microsoft.VisualBasic.MsgBoxResult
            ' The user sees the total with two decimals. Any answer other than Yes cancels the
            ' save.
            yesno = MsgBox("VALOR TOTAL DO DOCUMENTO: " & FormatNumber(docETI.Cabecalho.Total, 2) & vbNewLine & "Confirma o total?", MsgBoxStyle.YesNo)

            If Not yesno = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                docOK = False
            End If
        End If

        If docOK Then
            ' validar
            Try
                ' The document is rejected when Validate returns False or when an error code is
                ' set even after a successful validation.
                If Not docETI.Validate(True) Or Not String.IsNullOrEmpty(docETI.EtiErrorCode) Then
                    MsgBox("DOCUMENTO [VALIDAÇÃO][" & docETI.EtiErrorCode & "]: " & docETI.EtiErrorDescription & ", " & docETI.EtiWarningDescription)
                    docOK = False
                Else
                    ' gravar
                    myEtiApp.Movimentos.MovCompras.Update(docETI, False)
                    ' Update can leave an error code set, so it is checked before the save is
                    ' treated as successful.
                    If Not String.IsNullOrEmpty(docETI.EtiErrorCode) Then
                        MsgBox("DOCUMENTO [UPDATE][" & docETI.EtiErrorCode & "]: " & docETI.EtiErrorDescription & ", " & docETI.EtiWarningDescription)
                        docOK = False
                    Else
                        docOK = True

                        'gravar o documento na BD interna
                        If docBD.GravaDocumento() Then
                            Dim chave As String
                            chave = GetNumDocumento(selected_exercicio, selected_seccao, selected_documento.codDocumento, docETI.Cabecalho.Numero)
                        Else
                            ' If the internal database save fails, a document created by this run
                            ' is deleted from the ERP by year, section, type abbreviation and
                            ' number. An existing document that was altered stays updated.
                            If docNovo Then
                                myEtiApp.Movimentos.MovCompras.Delete(docETI.Cabecalho.CodExercicio, docETI.Cabecalho.CodSeccao, docETI.Cabecalho.AbrevTpDoc, docETI.Cabecalho.Numero, "")
                            End If
                            docOK = False
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Unexpected errors during validation or saving are both logged and shown to the
                ' user.
                Call Log("ERRO: " & ex.Message & vbNewLine & "FONTE: " & ex.Source & vbNewLine & "DETALHE: " & ex.StackTrace, "GRAVA DOCUMENTO")
                MsgBox("ERRO: " & ex.Message & vbNewLine & "FONTE: " & ex.Source & vbNewLine & "DETALHE: " & ex.StackTrace)
                docOK = False
            End Try
        End If

        ' final com tudo a 100 %, se tiver tudo certo limpar
        If docOK Then
            ' On success the whole form is reset. On failure only the preview is cleared, so the
            ' user's input remains for a retry.
            Limpa()
        Else
            dgvDocumento.Rows.Clear()
        End If

        ' voltar a prepara o PROPHET para NORMAL
        Try
            ' The default fiscal year and section are reopened whatever the outcome, and failures
            ' here are ignored.
            myEtiApp.OpenExercicio(Exercicio)
            myEtiApp.OpenSeccao(secçao)
        Catch ex As Exception

        End Try

        docBD = Nothing
        docETI = Nothing
    End Sub

    ''' <summary>
    ''' Builds a readable document key from its parts; for example, "EX1", "S1", "FC", "15" gives
    ''' "EX1 S1 FC - 15".
    ''' </summary>
    Private Function GetNumDocumento(ex As String, sec As String, doc As String, num As String) As String
        GetNumDocumento = ex & " " & sec & " " & doc & " - " & num
    End Function

    ''' <summary>
    ''' Clears the document type combo, its list and the current selection together, so none of them
    ''' is left stale.
    ''' </summary>
    Private Sub LimpaDocs()
        cbTiposDocumento.Items.Clear()
        cbTiposDocumento.Text = ""
        TiposDocumento.Clear()
        selected_documento = Nothing
    End Sub

    ''' <summary>
    ''' Fills the combo from GetDocumentos with a leading blank entry. The list is kept in
    ''' TiposDocumento for ValidaTipoDocumento.
    ''' </summary>
    Private Sub CarregaTiposDocumento()
        cbTiposDocumento.Items.Clear()
        Dim docs As New Class_CmpTiposDocumentos
        TiposDocumento = docs.GetDocumentos
        cbTiposDocumento.Items.Add("")
        For Each doc As Class_CmpTiposDocumentos In TiposDocumento
            cbTiposDocumento.Items.Add(doc.nomeDocumento)
        Next
    End Sub

    Private Sub cbTiposDocumento_Leave(sender As Object, e As EventArgs) Handles cbTiposDocumento.Leave
        ValidaTipoDocumento()
    End Sub

    Private Sub cbTiposDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTiposDocumento.SelectedIndexChanged
        ValidaTipoDocumento()
    End Sub

    ''' <summary>
    ''' Resolves the typed or picked name to a document type, or clears it. On a match it preselects
    ''' that type's warehouse: Armazens index i sits at combo index i + 1 because of the blank first
    ''' item, so a match at index 2 selects entry 3. Changing the index raises
    ''' cbArmazem_SelectedIndexChanged, which sets selected_armazem. The loop does not stop early,
    ''' so the last matching warehouse wins.
    ''' </summary>
    Private Sub ValidaTipoDocumento()
        Dim tipoDOK As Boolean = False
        For Each TD As Class_CmpTiposDocumentos In TiposDocumento
            If cbTiposDocumento.Text = TD.nomeDocumento Then
                selected_documento = TD
                tipoDOK = True
                Exit For
            End If
        Next
        If Not tipoDOK Then
            cbTiposDocumento.Text = ""
            selected_documento = Nothing
        Else
            For index As Integer = 0 To Armazens.Count - 1
                If Armazens(index).codArmazem = selected_documento.codArmazem Then
                    cbArmazem.SelectedIndex = index + 1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads fiscal years from the first column of GetLista, then sorts and reverses them into
    ''' descending order. It selects the entry equal to the default Exercicio, and that selection
    ''' runs ValidaExercicio, which sets selected_exercicio. If no entry matches, nothing is
    ''' selected.
    ''' </summary>
    Private Sub CarregaExercicios()
        cbExercicio.Items.Clear()
        Exercicios.Clear()

        Dim _linhas As DataView
        Dim _linha As Object
        Dim counted As Integer

        _linhas = myEtiApp.Tabelas.Exercicios.GetLista()
        For Each _linha In _linhas
            Exercicios.Add(_linha.item(0).ToString)
        Next
        Exercicios.Sort(Function(x, y) x.CompareTo(y))
        Exercicios.Reverse()

        cbExercicio.Items.Add("")
        For Each ex As String In Exercicios
            cbExercicio.Items.Add(ex)
        Next

        counted = cbExercicio.Items.Count - 1
        For index As Integer = 0 To counted
            If cbExercicio.Items(index).ToString = Exercicio Then
                cbExercicio.SelectedIndex = index
                Exit For
            End If
        Next
    End Sub

    Private Sub cbExercicio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbExercicio.SelectedIndexChanged
        ValidaExercicio()
    End Sub

    Private Sub cbExercicio_Leave(sender As Object, e As EventArgs) Handles cbExercicio.Leave
        ValidaExercicio()
    End Sub

    ''' <summary>
    ''' Accepts only a combo text that is in Exercicios. Anything else clears both the text and
    ''' selected_exercicio.
    ''' </summary>
    Private Sub ValidaExercicio()
        Dim exOK As Boolean = False
        For Each ex As String In Exercicios
            If cbExercicio.Text = ex Then
                selected_exercicio = ex
                exOK = True
                Exit For
            End If
        Next
        If Not exOK Then
            cbExercicio.Text = ""
            selected_exercicio = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CarregaExercicios, except that sections stay in ascending order and the
    ''' default is secçao.
    ''' </summary>
    Private Sub CarregaSeccoes()
        cbSeccao.Items.Clear()
        Seccoes.Clear()

        Dim _linhas As DataView
        Dim _linha As Object
        Dim counted As Integer

        _linhas = myEtiApp.Tabelas.Seccoes.GetLista()
        For Each _linha In _linhas
            Seccoes.Add(_linha.item(0).ToString)
        Next
        Seccoes.Sort(Function(x, y) x.CompareTo(y))

        cbSeccao.Items.Add("")
        For Each sec As String In Seccoes
            cbSeccao.Items.Add(sec)
        Next

        counted = cbSeccao.Items.Count - 1
        For index As Integer = 0 To counted
            If cbSeccao.Items(index).ToString = secçao Then
                cbSeccao.SelectedIndex = index
                Exit For
            End If
        Next
    End Sub

    Private Sub cbSeccao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSeccao.SelectedIndexChanged
        ValidaSeccao()
    End Sub

    Private Sub cbSeccao_Leave(sender As Object, e As EventArgs) Handles cbSeccao.Leave
        ValidaSeccao()
    End Sub

    ''' <summary>
    ''' Accepts only a combo text that is in Seccoes. Anything else clears both the text and
    ''' selected_seccao.
    ''' </summary>
    Private Sub ValidaSeccao()
        Dim exOK As Boolean = False
        For Each ex As String In Seccoes
            If cbSeccao.Text = ex Then
                selected_seccao = ex
                exOK = True
                Exit For
            End If
        Next
        If Not exOK Then
            cbSeccao.Text = ""
            selected_seccao = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The combo items follow Armazens order, shifted by one for the blank entry.
    ''' ValidaTipoDocumento depends on that offset.
    ''' </summary>
    Private Sub CarregaArmazens()
        cbArmazem.Items.Clear()
        Dim arm As New Class_CmpArmazens
        Armazens = arm.GetArmazens
        cbArmazem.Items.Add("")
        For Each plv As Class_CmpArmazens In Armazens
            cbArmazem.Items.Add(plv.nomeArmazem)
        Next
    End Sub

    Private Sub cbArmazem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbArmazem.SelectedIndexChanged
        ValidaArmazem()
    End Sub

    Private Sub cbArmazem_Leave(sender As Object, e As EventArgs) Handles cbArmazem.Leave
        ValidaArmazem()
    End Sub

    ''' <summary>
    ''' Resolves the combo text by nomeArmazem, taking the first match. Unknown text clears both the
    ''' combo and selected_armazem.
    ''' </summary>
    Private Sub ValidaArmazem()
        Dim ArmOK As Boolean = False
        For Each arm As Class_CmpArmazens In Armazens
            If cbArmazem.Text = arm.nomeArmazem Then
                selected_armazem = arm
                ArmOK = True
                Exit For
            End If
        Next
        If Not ArmOK Then
            cbArmazem.Text = ""
            selected_armazem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Discount text boxes are checked only when focus leaves them, not on every keystroke.
    ''' </summary>
    Private Sub txtDescontoDoc_Leave(sender As Object, e As EventArgs) Handles txtDescontoDoc.Leave
        ValidaDescontoCab()
    End Sub

    Private Sub txtDescontoFinanceiro_Leave(sender As Object, e As EventArgs) Handles txtDescontoFinanceiro.Leave
        ValidaDescontoFinanceiro()
    End Sub


End Class

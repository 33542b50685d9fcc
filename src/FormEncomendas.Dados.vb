' Loads, shows and saves a sales order for this form, using an encomenda object kept in the shared
' field item. carregar picks how to build item: a blank order, a new order of a given document
' type, or an existing one found by section, year, type and number. It then copies the header into
' the controls and calls carregarInfoLinhas to rebuild the lines grid from item.Linhas. gravar
' does the reverse: it copies the controls and every grid row back into item, calls item.gravar,
' and on success reloads the stored order through carregar. gravar uses item without checking it,
' so carregar must have set it first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports BETRACEDLL
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports Microsoft.VisualBasic.PowerPacks
Imports Eticadata.Generics
Imports Eticadata.Movs
Imports eli = BETRACEDLL.Class_ERP
Imports imp = BETRACEDLL.Class_Impressao

Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the form from an order chosen by tipoDoc and numero, or by the section, year, type and
    ''' number controls when numero is not zero. It always ends by resetting the title and tabs and
    ''' disabling Save, except on the early exit below.
    ''' </summary>
    Private Sub carregar(ByVal tipoDoc As String, ByVal numero As Integer)

        ' LIMPAR LINHAS
        For i As Integer = gc_gvLinhas.RowCount - 1 To 0 Step -1
            ' Rows are deleted from the last index down so the indices still to visit stay valid
            ' as rows are removed.
            gc_gvLinhas.DeleteRow(i)
        Next

        For i As Integer = gc_gvLinhas.RowCount - 1 To 0 Step -1
            gc_gvLinhas.DeleteRow(i)
        Next

        ' Takes focus off every row in both grids so no focused row is tied to data that is about
        ' to be replaced.
        gc_gvLinhas.FocusInvalidRow()
        gc_gvLista.FocusInvalidRow()

        ' Any error while loading is shown in a message box. The title and tab resets below still run with
        ' whatever item holds.
        Try

            ' With no document type, a blank order is built. The section and year lookups take its
            ' defaults only when empty, so values the user already chose are kept.
            If String.IsNullOrWhiteSpace(tipoDoc) Then

                item = New encomenda()

                If String.IsNullOrWhiteSpace(glueSeccao.EditValue) Then
                    glueSeccao.EditValue = item.Seccao
                End If

                If String.IsNullOrWhiteSpace(glueExercicio.EditValue) Then
                    glueExercicio.EditValue = item.Exercicio
                End If

            Else

                ' Numero 0 means a new order of this type in the selected year. The number shown
                ' afterwards comes from the object that was built.
                If numero = 0 Then
                    item = New encomenda(tipoDoc, glueExercicio.EditValue)

                    If String.IsNullOrEmpty(glueSeccao.EditValue) Then
                        glueSeccao.EditValue = item.Seccao
                    End If

                    If String.IsNullOrWhiteSpace(glueExercicio.EditValue) Then
                        glueExercicio.EditValue = item.Exercicio
                    End If

                    txtNumero.EditValue = item.Numero
                Else
                    ' Or means any one filled control is enough to try a load. The number is read
                    ' from txtNumero, not from the numero parameter.
                    If Not String.IsNullOrWhiteSpace(glueSeccao.EditValue) Or
                       Not String.IsNullOrWhiteSpace(glueExercicio.EditValue) Or
                       Not String.IsNullOrWhiteSpace(glueTipoDoc.EditValue) Then
                        item = New encomenda(glueSeccao.EditValue,
                                               glueExercicio.EditValue,
                                               glueTipoDoc.EditValue,
                                               txtNumero.EditValue)

                    Else
                        ' Leaving here skips the title, tab and Save-button resets after the Try,
                        ' so the form keeps its previous state.
                        Exit Sub
                    End If

                End If

            End If

            ' The order's own load errors are kept in item.message.
            If Not String.IsNullOrEmpty(item.message) Then MsgBox("ERROR: " & item.message, MsgBoxStyle.Critical)

            chkAnulado.Checked = item.Anulado
            chkConcluida.Checked = item.Concluida

            ' An empty client code is turned into Nothing, so the lookup shows no client instead
            ' of searching for an empty key.
            If String.IsNullOrWhiteSpace(item.Cliente_Codigo) Then
                glueCliente.EditValue = Nothing
            Else
                glueCliente.EditValue = item.Cliente_Codigo
            End If


            dtpData.EditValue = item.Data

            txtDesconto.EditValue = item.Desconto
            txtNumExterno.EditValue = item.NumeroExterno
            glueCondPag.EditValue = item.Condicao_Pagamento

            ' The payment condition falls back to the document type's default only when the order
            ' has none and a type was passed in. Blank orders stay empty.
            If glueCondPag.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueCondPag.EditValue) Then

                If Not String.IsNullOrWhiteSpace(tipoDoc) Then

                    Dim ctrl As New Class_ERP.TipoDocumento(item.TipoDoc)

                    glueCondPag.EditValue = ctrl.CondPagamento


                End If

            End If


            glueMoeda.EditValue = item.Moeda_Codigo

            ' The currency defaults to "EUR" under the same rule: only when it is empty and
            ' tipoDoc was given.
            If glueMoeda.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(glueMoeda.EditValue) Then
                If Not String.IsNullOrWhiteSpace(tipoDoc) Then
                    glueMoeda.EditValue = "EUR"
                End If
            End If

            txtCabObs.EditValue = item.Observao

            glueEstados.EditValue = item.Estado_Codigo
            dtpEstado_Data.EditValue = item.Estado_Data
            txtEstado_Obs.EditValue = item.Estado_Observacao

            txtERP_Seccao.EditValue = item.ERP_Seccao
            txtERP_Exercicio.EditValue = item.ERP_Exercicio
            txtERP_TipoDoc.EditValue = item.ERP_Tipo_Doc
            txtERP_Numero.EditValue = item.ERP_Numero
            txtStrNumero.EditValue = item.ERP_StrNumero

            ' The totals are written to Text, not EditValue, so they are shown as the order
            ' computed them.
            txtTotalDesconto.Text = item.Total_Desconto
            txtTotal.Text = item.Total_Documento

            ' carregarInfoLinhas clears the lines grid again before refilling it. Loading the
            ' lines through it alone still leaves an empty grid first.
            carregarInfoLinhas()

            carregarInfoPorJogador()


        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical)
        End Try

        ' The title shows type and number only when both are set. For example, type "ENC" and
        ' number 12 give "ENCOMENDA", a new line, then "(ENC\12)".
        If item Is Nothing OrElse String.IsNullOrWhiteSpace(item.TipoDoc) OrElse item.Numero = 0 Then
            Me.Text = "ENCOMENDA"
        Else
            Me.Text = "ENCOMENDA " & vbNewLine &
                        "(" & item.TipoDoc & "\" & item.Numero & ")"
        End If

        ' Both tab panels go back to their first pages after every load, including one that failed
        ' inside the Try.
        If tpnlCabecalho.SelectedPage IsNot tnpGeral Then
            tpnlCabecalho.SelectedPage = tnpGeral
        End If

        If tpnlLinhas.SelectedPage IsNot tnpLinhas Then
            tpnlLinhas.SelectedPage = tnpLinhas
        End If

        ' Save starts disabled after each load that reaches this point.
        btnGuardar.Enabled = False

    End Sub


    ''' <summary>
    ''' Rebuilds the lines grid from item.Linhas, one grid row per line in list order. item must
    ''' already be set.
    ''' </summary>
    Private Sub carregarInfoLinhas()

        'Limpar grid
        For i As Integer = gc_gvLinhas.RowCount - 1 To 0 Step -1
            gc_gvLinhas.DeleteRow(i)
        Next

        For Each reg_linha As encomenda.linha In item.Linhas

            gc_gvLinhas.AddNewRow()
            ' Each cell below is written through the handle of the row that AddNewRow just
            ' created.
            Dim rowHandle As Integer = gc_gvLinhas.GetRowHandle(gc_gvLinhas.DataRowCount)

            gc_gvLinhas.SetRowCellValue(rowHandle, "col_tipo", reg_linha.TipoLinha)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_lin", reg_linha.Linha)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_posicao", reg_linha.Posicao)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_artigo_codigo", reg_linha.Artigo_Codigo)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_artigo_descricao", reg_linha.Artigo_Descricao)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_artigo_iva_codigo", reg_linha.IVA_Codigo)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_artigo_iva_taxa", reg_linha.IVA_Taxa)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_quantidade", reg_linha.Quantidade)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_preco", reg_linha.Preco)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_artigo_unidade", reg_linha.Unidade)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_desconto", reg_linha.Desconto)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_total_desconto", reg_linha.Total_Desconto)
            gc_gvLinhas.SetRowCellValue(rowHandle, "col_total_linha", reg_linha.Total_Linha)

            ' UpdateCurrentRow commits the new row to the grid's data before the next AddNewRow.
            ' Its result is ignored.
            If gc_gvLinhas.UpdateCurrentRow Then
            End If

        Next

    End Sub


    ''' <summary>
    ''' Copies the form into item and saves it. Any exception, including a failed save, ends in one
    ''' error message box.
    ''' </summary>
    Private Sub gravar()

        Try

            item.Concluida = chkConcluida.Checked

            item.Anulado = chkAnulado.Checked

            ' Header fields are copied before the line check below, so item is already changed in
            ' memory even when the save is then refused.
            item.Cliente_Codigo = glueCliente.EditValue
            item.Cliente_Nome = txtCliente.Text
            item.Data = dtpData.EditValue
            item.Desconto = txtDesconto.EditValue
            item.NumeroExterno = txtNumExterno.EditValue
            item.Condicao_Pagamento = glueCondPag.EditValue
            item.Moeda_Codigo = glueMoeda.EditValue

            item.Observao = txtCabObs.EditValue

            item.Estado_Codigo = glueEstados.EditValue
            item.Estado_Data = dtpEstado_Data.EditValue
            item.Estado_Observacao = txtEstado_Obs.EditValue

            item.ERP_Seccao = txtERP_Seccao.EditValue
            item.ERP_Exercicio = txtERP_Exercicio.EditValue
            item.ERP_Tipo_Doc = txtERP_TipoDoc.EditValue
            item.ERP_Numero = txtERP_Numero.EditValue

            'PASSAR UTILIZADORES A ESTRUTURA
            item.UserRegisto = Class_RstGlobais.GlobalUtilizador
            ' The current global user is recorded as both creator and last editor, on the header
            ' and on every line touched below.
            item.UserAlteracao = Class_RstGlobais.GlobalUtilizador

            ' An order needs at least one data row. Otherwise the user is told and nothing is sent
            ' to storage.
            If Me.gc_gvLinhas.DataRowCount = 0 Then
                MsgBox("Insira pelo menos uma linha na encomenda")
                Exit Sub
            End If

            'LINHAS
            For i As Integer = 0 To Me.gc_gvLinhas.DataRowCount - 1

                Dim encontrado As Boolean = False

                Dim _linha As Integer = gc_gvLinhas.GetRowCellValue(i, "col_lin")
                Dim _tipoLinha As Integer = gc_gvLinhas.GetRowCellValue(i, "col_tipo")
                Dim _posicao As Integer = gc_gvLinhas.GetRowCellValue(i, "col_posicao")
                ' A DBNull cell becomes an empty string for text columns and 0 for numeric ones.
                ' For example, a blank price cell gives _preco = 0.
                Dim _artigo_codigo As String = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_artigo_codigo")),
                                                  String.Empty,
                                                  gc_gvLinhas.GetRowCellValue(i, "col_artigo_codigo"))
                Dim _artigo_descricao As String = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_artigo_descricao")),
                                                     String.Empty,
                                                     gc_gvLinhas.GetRowCellValue(i, "col_artigo_descricao"))
                Dim _iva_codigo As String = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_artigo_iva_codigo")),
                                                       String.Empty,
                                                       gc_gvLinhas.GetRowCellValue(i, "col_artigo_iva_codigo"))
                Dim _iva_taxa As Decimal = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_artigo_iva_taxa")),
                                                       0,
                                                       gc_gvLinhas.GetRowCellValue(i, "col_artigo_iva_taxa"))
                Dim _unidade As String = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_artigo_unidade")),
                                                       String.Empty,
                                                       gc_gvLinhas.GetRowCellValue(i, "col_artigo_unidade"))

                Dim _quantidade As Decimal = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_quantidade")),
                                                0,
                                                gc_gvLinhas.GetRowCellValue(i, "col_quantidade"))
                Dim _preco As Decimal = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_preco")),
                                           0,
                                           gc_gvLinhas.GetRowCellValue(i, "col_preco"))
                Dim _desconto As Decimal = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_desconto")),
                                              0,
                                              gc_gvLinhas.GetRowCellValue(i, "col_desconto"))

                Dim _total_desconto As Decimal = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_total_desconto")),
                                              0,
                                              gc_gvLinhas.GetRowCellValue(i, "col_total_desconto"))
                Dim _total_linha As Decimal = If(IsDBNull(gc_gvLinhas.GetRowCellValue(i, "col_total_linha")),
                                                 0,
                                                 gc_gvLinhas.GetRowCellValue(i, "col_total_linha"))

                ' Grid rows are matched to existing lines by line number only. The first line with
                ' the same number is updated and the search stops.
                For Each reg_linha As encomenda.linha In item.Linhas

                    If _linha = reg_linha.Linha Then

                        reg_linha.Seccao = item.Seccao
                        reg_linha.Exercicio = item.Exercicio
                        reg_linha.TipoDoc = item.TipoDoc
                        reg_linha.Numero = item.Numero

                        ' The line number is reassigned to the value it was matched on, so its
                        ' identity does not change.
                        reg_linha.Linha = _linha
                        reg_linha.Posicao = _posicao
                        reg_linha.TipoLinha = _tipoLinha

                        reg_linha.Artigo_Codigo = _artigo_codigo
                        reg_linha.Artigo_Descricao = _artigo_descricao

                        reg_linha.IVA_Codigo = _iva_codigo
                        reg_linha.IVA_Taxa = _iva_taxa

                        reg_linha.Unidade = _unidade
                        reg_linha.Quantidade = _quantidade
                        reg_linha.Preco = _preco

                        reg_linha.Desconto = _desconto
                        reg_linha.Total_Desconto = _total_desconto
                        reg_linha.Total_Linha = _total_linha

                        reg_linha.UserRegisto = Class_RstGlobais.GlobalUtilizador
                        reg_linha.UserAlteracao = Class_RstGlobais.GlobalUtilizador

                        encontrado = True

                        Exit For

                    End If

                Next

                ' A grid row with no matching line number is added as a new line carrying the
                ' order's section, year, type and number. Lines are only updated or added here;
                ' none in item.Linhas is removed.
                If Not encontrado Then

                    Dim linha As New encomenda.linha

                    linha.Seccao = item.Seccao
                    linha.Exercicio = item.Exercicio
                    linha.TipoDoc = item.TipoDoc
                    linha.Numero = item.Numero

                    linha.Linha = _linha
                    linha.Posicao = _posicao
                    linha.TipoLinha = _tipoLinha

                    linha.Artigo_Codigo = _artigo_codigo
                    linha.Artigo_Descricao = _artigo_descricao

                    linha.IVA_Codigo = _iva_codigo
                    linha.IVA_Taxa = _iva_taxa

                    linha.Unidade = _unidade
                    linha.Quantidade = _quantidade
                    linha.Preco = _preco
                    linha.Desconto = _desconto

                    linha.Total_Desconto = _total_desconto
                    linha.Total_Linha = _total_linha

                    linha.UserRegisto = Class_RstGlobais.GlobalUtilizador
                    linha.UserAlteracao = Class_RstGlobais.GlobalUtilizador

                    item.Linhas.Add(linha)

                End If

            Next

            ' item.gravar(True) reports success as a Boolean. On success the order is reloaded by
            ' type and number, which refreshes every control and resets the tabs. The header then
            ' switches to the ERP page so the ERP reference fields are shown.
            If item.gravar(True) Then

                btnGuardar.Enabled = False
                txtNumero.EditValue = item.Numero
                carregar(item.TipoDoc, item.Numero)
                tpnlCabecalho.SelectedPage = tnpERP

            Else
                ' A failed save becomes an exception carrying item.message, so it reaches the same
                ' message box as any other error in this method.
                Throw New Exception(item.message)
            End If

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


End Class

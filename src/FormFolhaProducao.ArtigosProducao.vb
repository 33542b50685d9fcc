' Moves order lines from the order grid into the production sheet grid and keeps each order line's
' allocated quantity in step. It then saves the production order header, its lines and its checked
' sections in one SQL transaction. Rows are matched by article code plus player code. Removing a
' line flags it with bitEliminado instead of deleting it, so it is still saved with that flag.
' Adding and removing both end with carregarSeccoes, which rebuilds the sections tile view from
' the models that are still active. Entering an order number loads that order's articles and
' either its existing production order or a newly numbered one.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports BeTrace.Eticadata.Generics
Partial Public Class FormFolhaProducao
    Inherits System.Windows.Forms.Form

#Region "General Variables"

#Region "Component Designer Declarations I.e. Controls"

#End Region

#End Region

#Region "Events"

    ''' <summary>
    ''' For each selected order row, the code scans the production grid for the same article and
    ''' player pair. A flagged match is restored, an active match is reported as already present,
    ''' and no match copies the whole order row into the production table. Every matching production
    ''' row then gets zero produced quantity and a cleared flag. Example: an order row with qty 6
    ''' and allocated 0 and no match is imported, and its allocated quantity becomes 6.
    ''' </summary>
    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click

        Dim bolJaInserido As Boolean = False
        Dim bolJaExisteEliminado As Boolean = False
        Dim linha As New Class_RstFolhaProducao.Linha
        Dim numOF As String = ""
        Dim posicaoLaco As Integer = gc_gvArtigosProducao.RowCount - 1 ' variável que irá conter o conta linhas

        ' obter linhas selecionadas
        Dim SelectedRows = gc_gvArtigosEncomenda.GetSelectedRows

        ' Rows are added through this DataTable, not through the view. ImportRow matches columns
        ' by name, so the order rows must use the same column names for the values to carry over.
        Dim dtArtigosProducao As DataTable = gcArtigosProducao.DataSource

        For Each _row As Int32 In SelectedRows

            ' Declared outside the loop, so it is reset for each selected row. Otherwise one match
            ' would suppress the import for every later row.
            bolJaExisteEliminado = False
            Dim bolLinhaInserida As Boolean = False
            Dim CodArtigo As String = gc_gvArtigosEncomenda.GetRowCellValue(_row, "col_cod_artigo")
            Dim CodJogador As String = gc_gvArtigosEncomenda.GetRowCellValue(_row, "col_cod_jogador")

            ' caso ainda não esteja inserida, inserir no gc_gvArtigosProducao
            If Not gc_gvArtigosProducao.RowCount = 0 Then

                ' verificar se essa linha já existe na gridview da produção, comparando códigos
                For m As Integer = 0 To gc_gvArtigosProducao.RowCount - 1
                    ' Any exception while reading or comparing one production row is swallowed,
                    ' and the scan moves on to the next row.
                    Try
                        Dim arti As String = gc_gvArtigosProducao.GetRowCellValue(m, "col_cod_artigo")
                        Dim cpJogador As String = gc_gvArtigosProducao.GetRowCellValue(m, "col_cod_jogador")

                        If arti = CodArtigo And CodJogador = cpJogador Then

                            'O artigo já existe na folha de produção, caso o artigo esteja eliminado, repô-lo
                            If CBool(gc_gvArtigosProducao.GetRowCellValue(m, "bitEliminado")) Then

                                ' remover eliminado
                                gc_gvArtigosProducao.SetRowCellValue(m, "bitEliminado", False)
                                ' The restored row is unselected so that it no longer counts as a
                                ' pending selection.
                                gc_gvArtigosEncomenda.UnselectRow(_row)
                                bolJaExisteEliminado = True

                            Else
                                ' Sets three flags. bolJaInserido drives the final warning,
                                ' bolLinhaInserida blocks the allocation update below, and
                                ' bolJaExisteEliminado blocks the import.
                                bolJaInserido = True
                                bolLinhaInserida = True
                                bolJaExisteEliminado = True
                                Exit For
                            End If

                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If

            ' verificar se quantidade já foi totalmente inserida
            Dim qtd As Int32 = gc_gvArtigosEncomenda.GetRowCellValue(_row, "col_qtd")
            ' Only an exact match skips the row. Qty 10 with allocated 4 still goes on, but qty 5
            ' with allocated 5 is skipped, even after a restore above.
            Dim qtdInserida As Int32 = gc_gvArtigosEncomenda.GetRowCellValue(_row, "col_qtd_alocada")

            ' caso já tenha sido totalmente inserida, passar para a proxima
            If qtdInserida = qtd Then
                Continue For
            End If

            ' caso não exista, inserir novo
            Dim dr As DataRow
            ' The allocation is set to the full order quantity, not a partial one. The imported
            ' production line therefore carries the whole order quantity.
            If bolJaExisteEliminado = False Then
                ' definir qtd_alocada como a qtd
                qtd = gc_gvArtigosEncomenda.GetRowCellValue(_row, "col_qtd")
                gc_gvArtigosEncomenda.SetRowCellValue(_row, "col_qtd_alocada", qtd)

                ' obter datarow
                dr = gc_gvArtigosEncomenda.GetDataRow(_row)
                ' colocar a linha de acordo com os dados da view de acordo com o tipo
                dtArtigosProducao.ImportRow(dr)

                ' Refreshes the view so that RowCount in the loop below includes the newly
                ' imported row.
                gc_gvArtigosProducao.RefreshData()

                ' desmarcar linha
                gc_gvArtigosEncomenda.UnselectRow(_row)
            End If

            ' A restored line claims the full order quantity again, which undoes the subtraction
            ' made when it was removed.
            If bolJaExisteEliminado And Not bolLinhaInserida Then
                ' definir qtd_alocada como a qtd
                qtd = gc_gvArtigosEncomenda.GetRowCellValue(_row, "col_qtd")
                gc_gvArtigosEncomenda.SetRowCellValue(_row, "col_qtd_alocada", qtd)
            End If

            ' verificar se a linha adicionada já foi planeada
            For n As Int32 = 0 To gc_gvArtigosProducao.RowCount - 1
                Dim arti As String = gc_gvArtigosProducao.GetRowCellValue(n, "col_cod_artigo")
                Dim cpJogador As String = gc_gvArtigosProducao.GetRowCellValue(n, "col_cod_jogador")

                If arti = CodArtigo And cpJogador = CodJogador Then
                    gc_gvArtigosProducao.SetRowCellValue(n, "col_qtd_produzida", 0)
                    gc_gvArtigosProducao.SetRowCellValue(n, "bitEliminado", False)
                End If
            Next


        Next

        ' Rebuilds the sections list, because the set of active models may have changed.
        carregarSeccoes()

        ' One warning covers every row that was skipped because it was already active. Those rows
        ' stay selected in the order grid.
        If bolJaInserido Then
            MsgBox("Os artigos ainda selecionados não foram adicionados por já estarem presentes na folha de produção.", MsgBoxStyle.Exclamation)
        End If

        btnGravar.Enabled = True

        gc_gvArtigosProducao.LayoutChanged()
        tnpStock.Enabled = False
    End Sub

    ''' <summary>
    ''' For each selected production row, the code subtracts that row's quantity from the allocated
    ''' quantity of each matching order row. It then flags the production row as eliminated.
    ''' Example: order qty 10, allocated 10, production line qty 10 gives allocated 0, which makes
    ''' RowStyle drop the highlight.
    ''' </summary>
    Private Sub btnRemoverLinhas_Click(sender As Object, e As EventArgs) Handles btnRemoverLinhas.Click

        Dim linha As New Class_RstFolhaProducao.Linha

        ' The count is checked before anything is removed, so the save button is disabled only
        ' when the grid was already empty.
        If gc_gvArtigosProducao.RowCount = 0 Then
            btnGravar.Enabled = False
        End If

        ' The selected handles are captured up front. Unselecting rows inside the loop therefore
        ' does not change what the loop visits.
        Dim SelectedRows = gc_gvArtigosProducao.GetSelectedRows

        For Each i As Int32 In SelectedRows

            Dim codArtigo As String = gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_artigo")
            Dim codJogador As String = gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_jogador")

            ' mudar qtd_alocada à qual a linha a eliminar deu para outra linha
            For i2 As Int32 = 0 To gc_gvArtigosEncomenda.RowCount - 1

                Dim arti As String = gc_gvArtigosEncomenda.GetRowCellValue(i2, "col_cod_artigo")
                Dim cpJogador As String = gc_gvArtigosEncomenda.GetRowCellValue(i2, "col_cod_jogador")

                If codArtigo = arti And codJogador = cpJogador Then
                    Dim qtdLinha As Int32 = gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd")
                    Dim qtdAlocada As Int32 = gc_gvArtigosEncomenda.GetRowCellValue(i2, "col_qtd_alocada")

                    gc_gvArtigosEncomenda.SetRowCellValue(i2, "col_qtd_alocada", (qtdAlocada - qtdLinha))
                End If

            Next

            ' The row stays in the table with the flag set, so gravar still writes it as
            ' eliminated, and carregarSeccoes ignores it.
            gc_gvArtigosProducao.SetRowCellValue(i, "bitEliminado", True)

            gc_gvArtigosProducao.UnselectRow(i)

        Next


        carregarSeccoes()

    End Sub

    ''' <summary>
    ''' The remove button is enabled only while at least one production row is selected.
    ''' </summary>
    Private Sub gc_gvArtigosProducao_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gc_gvArtigosProducao.SelectionChanged
        Dim rowCount As Int32 = gc_gvArtigosProducao.SelectedRowsCount

        If rowCount > 0 Then
            btnRemoverLinhas.Enabled = True
        Else
            btnRemoverLinhas.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a comma-separated, quoted list of model codes from the active production rows, for
    ''' example 'M1', 'M2', and loads the sections for those models. The article code is used when a
    ''' row has no model. Values go through StringToQuery before quoting. Duplicate models are not
    ''' removed.
    ''' </summary>
    Private Sub carregarSeccoes()

        Dim listaModelos As String = ""
        Dim modelo As String = ""

        ' GUARDAR NUMA VARIAVEL AS STRING DE SELECT COM TODOS OS MODELOS ATRAVES DE UM LAÇO
        For i As Int32 = 0 To gc_gvArtigosProducao.RowCount - 1

            ' Treats both Nothing and DBNull as a missing model.
            If gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_modelo") Is Nothing OrElse IsDBNull(gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_modelo")) Then
                modelo = gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_artigo")
            Else
                modelo = gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_modelo")
            End If


            If Not String.IsNullOrWhiteSpace(modelo) And Not gc_gvArtigosProducao.GetRowCellValue(i, "bitEliminado") Then
                If String.IsNullOrWhiteSpace(listaModelos) Then
                    listaModelos &= "'" & Class_RstGlobais.StringToQuery(modelo) & "'"
                Else : listaModelos &= ", '" & Class_RstGlobais.StringToQuery(modelo) & "'"
                End If
            End If

        Next

        ' With no active rows, the section grid is cleared and the tile binding below is skipped.
        If String.IsNullOrWhiteSpace(listaModelos) Then
            gcSeccoes.DataSource = Nothing
            Exit Sub
        End If

        ' view que irá ter as sections associadas a esses modelos
        gcSeccoes.DataSource = Class_RstSeccao.getSeccaoPorModelo(listaModelos)
        ' Binds tile template elements 0, 2 and 3 to columns after each rebind. Element 1 is left
        ' as it is.
        TryCast(gc_tvSeccoes.TileTemplate(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSeccoes.Columns("col_descricao")
        TryCast(gc_tvSeccoes.TileTemplate(2), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSeccoes.Columns("col_chk")
        TryCast(gc_tvSeccoes.TileTemplate(3), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvSeccoes.Columns("col_cod_seccao")
        gc_tvSeccoes.ColumnSet.CheckedColumn = gc_tvSeccoes.Columns("col_chk")
        ' Sets the focus to Integer.MinValue so that no tile is focused after a reload.
        gc_tvSeccoes.FocusedRowHandle = Integer.MinValue
    End Sub

    ''' <summary>
    ''' Saves the header, then every production row including flagged ones, then replaces the stored
    ''' sections with the checked ones. All of this happens on one connection and one transaction.
    ''' Any step that returns False throws, which rolls the whole save back.
    ''' </summary>
    Private Sub gravar(ByVal numOf2 As String)
        ' verificar se artigo já está completamente produzido
        Dim gravou As Boolean = False

        Dim linha As New Class_RstFolhaProducao.Linha

        Dim numOf As String = numOf2
        Dim codEncomenda = txtNumEnc.EditValue

        Dim bolProduzido As Boolean = False ' variável que irá conter a informação se não é possivel eliminar a ordem de produção

        'Terminar caso já haja uma produção neste artigo da encomenda
        For i = 0 To gc_gvArtigosProducao.RowCount - 1
            ' Any line with produced quantity above zero blocks the save before the connection is
            ' opened.
            If gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd_produzida") > 0 Then
                bolProduzido = True
            End If
        Next

        If bolProduzido = True Then

            MsgBox("Não é possivel modificar a ordem de fabrico " & numOf & "." & vbNewLine & "Esta Ordem de Fabrico já se encontra em produção.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub

        End If

        ' Each save opens its own connection, and the Finally block closes it whatever the
        ' outcome.
        Dim conn As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim cmdGravar As SqlCommand = New SqlCommand()

        conn.Open()
        cmdGravar.Connection = conn

        Dim ts As SqlTransaction = conn.BeginTransaction

        Try

            ' gravar cabeçalho
            OrdemProducao.NumOF = numOf
            OrdemProducao.CodEncomenda = CStr(codEncomenda)
            OrdemProducao.HashEncomenda = txtHash.EditValue
            ' A blank client code or name is saved as STOCK-TELTELIN.
            OrdemProducao.CodCliente = If(String.IsNullOrWhiteSpace(txtCliente.EditValue), "STOCK-TELTELIN", txtCliente.EditValue)
            OrdemProducao.NomeCliente = If(String.IsNullOrWhiteSpace(txtNomeCliente.EditValue), "STOCK-TELTELIN", txtNomeCliente.EditValue)
            ' A False result is turned into an exception so that the Catch block rolls back and
            ' shows the error.
            If OrdemProducao.gravar(conn, ts) = False Then
                Throw New Exception
            End If

            ' gravar linhas da ordem de produçao
            For i As Integer = 0 To gc_gvArtigosProducao.RowCount - 1
                ' A new Linha is created for each row, so the object added to LstArtigos is not
                ' shared with the next row.
                linha = New Class_RstFolhaProducao.Linha
                ' set ao linha aser gravada
                linha.CodArtigo = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_artigo"))
                linha.DescArtigo = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_desc_artigo"))
                linha.CodEquipamento = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_equipamento"))
                linha.DescEquipamento = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_descricao_equipamento"))
                linha.CodJogador = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_jogador"))
                ' A DBNull or blank player name becomes an empty string before conversion.
                Dim nomeJogador = If(IsDBNull(gc_gvArtigosProducao.GetRowCellValue(i, "col_nome_jogador")) OrElse String.IsNullOrWhiteSpace(gc_gvArtigosProducao.GetRowCellValue(i, "col_nome_jogador")), "", gc_gvArtigosProducao.GetRowCellValue(i, "col_nome_jogador"))
                linha.NomeJogador = CStr(nomeJogador)
                linha.NumJogador = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_num_jogador"))
                linha.Qtd = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd"))
                linha.QtdProduzida = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd_produzida"))
                linha.CodModelo = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_modelo"))
                linha.NumCab = numOf
                ' HashCab is read only after the header's gravar call has run.
                linha.HashCab = OrdemProducao.Hash
                linha.Eliminado = CBool(gc_gvArtigosProducao.GetRowCellValue(i, "bitEliminado"))
                linha.CodCor = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "col_cod_cor"))
                linha.DescCor = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "strDescCor"))
                linha.CodTamanho = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "strCodtamanho"))
                linha.DescTamanho = CStr(gc_gvArtigosProducao.GetRowCellValue(i, "strDescTamanho"))

                ' adicionar linha à ordem de produção ( Classe )
                OrdemProducao.LstArtigos.Add(linha)

                ' gravar linha na base de dados
                If linha.gravar(conn, ts) = False Then
                    Throw New Exception
                End If
            Next

            ' One Seccao object is reused, and its fields are overwritten before each gravar call.
            Dim seccao As New Class_RstFolhaProducao.Seccao

            ' eliminar seccoes associadas à folha de produção
            seccao.eliminarSeccoes(conn, ts)

            ' gravar secções associadas

            For Each _row In gc_tvSeccoes.GetCheckedRows()
                Dim codSeccao As String = gc_tvSeccoes.GetRowCellValue(_row, "col_cod_seccao")

                'Obter todos os modelos adicionados
                For i2 As Int32 = 0 To gc_gvArtigosProducao.RowCount - 1

                    Dim codModel As String = gc_gvArtigosProducao.GetRowCellValue(i2, "col_cod_modelo")

                    ' Writes one row for each combination of checked section and production row
                    ' whose model lists that section. Example: 2 checked sections and 3 rows means
                    ' 6 model lookups.
                    If validarSeccaoModelo(codModel, codSeccao) Then
                        seccao.NumOf = numOf
                        seccao.CodArtigo = CStr(gc_gvArtigosProducao.GetRowCellValue(i2, "col_cod_artigo"))
                        seccao.CodSeccao = codSeccao
                        seccao.CodJogador = CStr(gc_gvArtigosProducao.GetRowCellValue(i2, "col_cod_jogador"))

                        If seccao.gravar(conn, ts) = False Then
                            Throw New Exception
                        End If
                    End If

                Next

            Next

            ' commit transaction
            ts.Commit()
            gravou = True

        Catch ex As Exception
            MsgBox("Erro ao gravar folha de produção", MsgBoxStyle.Critical)
            ' The rollback also undoes the header, the lines and the section deletion already done
            ' in this transaction.
            ts.Rollback()
        Finally
            conn.Close()
            cmdGravar = Nothing
            ts = Nothing
            conn = Nothing
        End Try

        ' The save button stays enabled after a failure, so the user can retry.
        If gravou Then
            btnGravar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Loads the model for the given code and returns True at the first entry in LstSeccoes equal
    ''' to the section code. It returns False when there is no match or the list is empty.
    ''' </summary>
    Private Function validarSeccaoModelo(codModelo As String, codSeccao As String) As Boolean

        Dim modelo As New Class_RstModelo(codModelo)

        For Each s As String In modelo.LstSeccoes
            If s = codSeccao Then
                Return True

            End If
        Next

        Return False
    End Function

    Private Sub linhasAdicionadas()
        For i As Int32 = 0 To gc_gvArtigosEncomenda.RowCount - 1
            For i2 As Int32 = 0 To gc_gvArtigosProducao.RowCount - 1

                Dim encomenda As String = gc_gvArtigosEncomenda.GetRowCellValue(i, "col_codigo_artigo")
                Dim producao As String = gc_gvArtigosProducao.GetRowCellValue(i2, "col_codigo_artigo")

                If encomenda = producao Then

                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' An order row is shaded light blue once its allocated quantity equals its ordered quantity.
    ''' </summary>
    Private Sub gc_gvArtigosEncomenda_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gc_gvArtigosEncomenda.RowStyle
        ' A failed read or conversion, for example on a row with no numeric values, leaves the row
        ' unstyled.
        Try
            Dim qtd As Int32 = gc_gvArtigosEncomenda.GetRowCellValue(e.RowHandle, "col_qtd")
            Dim qtdAlocada As Int32 = gc_gvArtigosEncomenda.GetRowCellValue(e.RowHandle, "col_qtd_alocada")

            If qtd = qtdAlocada Then

                e.Appearance.BackColor = Color.LightBlue

            End If

            ' Runs after the blue check, so qty 0 with allocated 0 ends up with the default look.
            If qtdAlocada = 0 Then
                e.Appearance.Reset()
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Loads the production lines of the production order in glueOF, sets captions and hides
    ''' internal columns. It then loads the header and recalculates the status.
    ''' </summary>
    Private Sub carregarArtigosProd()

        ' carregar view de acordo com a OF
        Dim numOF As Object = glueOF.EditValue

        ' If any named column is missing, the rest of the caption setup is skipped.
        ' BestFitColumns, carregarCab and verificarEstado still run afterwards.
        Try

            gcArtigosProducao.DataSource = Class_RstFolhaProducao.Linha.getView(numOF)

            ' definir captions
            gc_gvArtigosProducao.Columns("col_cod_artigo").Caption = "Código Artigo"
            gc_gvArtigosProducao.Columns("col_desc_artigo").Caption = "Descrição Artigo"
            gc_gvArtigosProducao.Columns("col_cod_equipamento").Caption = "Código Equipamento"
            gc_gvArtigosProducao.Columns("col_descricao_equipamento").Caption = "Descrição Equipamento"
            gc_gvArtigosProducao.Columns("col_cod_jogador").Caption = "Cod. Jogador"
            gc_gvArtigosProducao.Columns("col_nome_jogador").Caption = "Jogador"
            gc_gvArtigosProducao.Columns("col_num_jogador").Caption = "Número Jogador"
            gc_gvArtigosProducao.Columns("col_qtd").Caption = "Qtd."
            gc_gvArtigosProducao.Columns("col_qtd_produzida").Caption = "Qtd. Produzida"
            gc_gvArtigosProducao.Columns("col_cod_modelo").Caption = "Modelo"
            gc_gvArtigosProducao.Columns("strDescTamanho").Caption = "Tamanho"
            gc_gvArtigosProducao.Columns("strDescCor").Caption = "Cor"
            gc_gvArtigosProducao.Columns("col_cod_cor").Visible = False
            gc_gvArtigosProducao.Columns("strCodtamanho").Visible = False
            gc_gvArtigosProducao.Columns("col_num_cab_encomenda").Visible = False
            gc_gvArtigosProducao.Columns("col_hash_cab_encomenda").Visible = False
            gc_gvArtigosProducao.Columns("col_num").Visible = False
            gc_gvArtigosProducao.Columns("col_hash").Visible = False
            gc_gvArtigosProducao.Columns("HashLin").Visible = False
            gc_gvArtigosProducao.Columns("col_completo").Visible = False
            gc_gvArtigosProducao.Columns("bitEliminado").Visible = False
            gc_gvArtigosProducao.Columns("strSeccao").Visible = False
            gc_gvArtigosProducao.Columns("strExercicio").Visible = False
            gc_gvArtigosProducao.Columns("strTipoDoc").Visible = False


        Catch ex As Exception
        End Try

        gc_gvArtigosProducao.BestFitColumns()
        carregarCab()

        ' verificar o estado da gdv
        verificarEstado()

    End Sub

    ''' <summary>
    ''' Derives the status text from produced against ordered quantities, in row order. A row with
    ''' qty 0 and produced 0 counts as complete. An empty grid leaves the text empty.
    ''' </summary>
    Private Sub verificarEstado()
        Dim bolCompleto As Boolean = True
        Dim bolEmProducao As Boolean = False
        Dim strEstado As String = String.Empty
        Dim contCompletas As Int32 = 0

        For i As Int32 = 0 To gc_gvArtigosProducao.RowCount - 1
            Dim qtdProd As Decimal = gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd_produzida")
            Dim qtd As Decimal = gc_gvArtigosProducao.GetRowCellValue(i, "col_qtd")

            ' A partially produced row ends the scan with "Em Produção".
            If qtdProd >= qtd Then
                contCompletas = contCompletas + 1
            ElseIf qtdProd < qtd AndAlso qtdProd > 0 Then
                ' caso não esteja completo, verificar se já começou a produzir
                bolCompleto = True
                strEstado = "Em Produção"
                Exit For
            ElseIf contCompletas = 0 AndAlso qtdProd = 0 Then
                'Não Iniciada
                bolCompleto = False
                strEstado = "Em fila de espera"
            ElseIf qtdProd = 0 Then
                ' A complete line already seen means production has started.
                strEstado = "Em Produção"
            End If

        Next

        ' Overrides any earlier text only when every row is complete and there is at least one
        ' row.
        If contCompletas = gc_gvArtigosProducao.RowCount And contCompletas <> 0 Then
            strEstado = "Produção Completa"
        End If

        txtEstado.EditValue = strEstado

    End Sub

    ''' <summary>
    ''' Runs only on Enter with a non-blank order number. It loads the order's articles, then looks
    ''' up production orders by order number and hash.
    ''' </summary>
    Private Sub txtNumEnc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumEnc.KeyDown
        If Not e.KeyCode = Keys.Enter Or String.IsNullOrWhiteSpace(txtNumEnc.EditValue) Then
            Exit Sub
        End If

        Dim numEnc As String = txtNumEnc.EditValue

        carregarArtigos()

        Dim rst As String = txtHash.EditValue

        ' The hash was filled by carregarArtigos, so that call must come first.
        glueOF.Properties.DataSource = Class_RstFolhaProducao.getOrdemProducao(numEnc, rst)

        ' With no existing production order, a new number is generated and a one-row source is
        ' built around it so that the lookup can display it. No production lines are loaded in
        ' this case.
        If gluevOF.RowCount = 0 Then

            Dim Cliente = CStr(txtNomeCliente.EditValue)

            Dim strNumber As String = criarNumeroProducao()

            glueOF.Properties.DataSource = Class_RstFolhaProducao.getFicitonalData(numEnc, strNumber, Cliente)

            glueOF.Properties.ValueMember = "col_numero"
            glueOF.Properties.DisplayMember = "col_numero"

            glueOF.Properties.PopulateViewColumns()

            glueOF.EditValue = strNumber

        Else

            ' When orders exist, only the first row's number is used.
            Dim NumOf As String = gluevOF.GetRowCellValue(0, "col_numero")

            glueOF.EditValue = NumOf
            carregarArtigosProd()
            carregarSeccoes()

        End If

        ' Editing is enabled in both cases.
        allowEdit = True
        controlEdit()

    End Sub

    ''' <summary>
    ''' Sets the active section and exercise, then fills the lookups. carregarArtigosProd runs with
    ''' whatever glueOF holds at load time, before limparDados clears the form.
    ''' </summary>
    Private Sub FormFolhaProducao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        glueSeccao.EditValue = myEtiApp.ActiveSeccao.Codigo
        glueExercicio.EditValue = myEtiApp.ActiveExercicio.Codigo
        carregarFamilias()
        CarregarOFs()
        CarregarTiposDoc()
        carregarSeccoesEncomenda()
        carregarExercicioEncomenda()
        carregarArtigosProd()
        limparDados()
    End Sub


#End Region

End Class

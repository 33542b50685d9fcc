' Runs the order-entry form. It fills four grid lookup editors (document type, client, payment
' condition and currency) from Class_ERP lists, renaming the columns by position so that fixed
' column layouts can bind to them. It also builds an editable order-lines grid on an in-memory
' DataTable. New lines get default values. Picking an article code copies the article's
' description, price, IVA and unit into the line and switches col_tipo from 5 to 0. Line totals
' are only computed once col_tipo is 0, and they are recomputed whenever quantity, price or
' discount changes, also applying the document-level discount from txtDesconto.
Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Load Tipo Documento -> glueTipoDoc"
    ''' <summary>
    ''' Defines the popup columns for the document-type lookup. The field names must match the names
    ''' CarregarGlueTipoDoc gives to the data columns, or these columns stay empty.
    ''' </summary>
    Private Sub CarregarGluevTipoDoc()
        gluevTipoDoc.Columns.Clear()
        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gluevTipoDoc.Columns.AddField("col_codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        ' Contains makes the auto-filter row match the typed text anywhere in the value, not only
        ' at its start.
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevTipoDoc.Columns.AddField("col_descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains

    End Sub

    ''' <summary>
    ''' Rebuilds the popup columns and then binds the order document types. Display and value are
    ''' both the code, so EditValue both holds and shows the code.
    ''' </summary>
    Private Sub CarregarGlueTipoDoc()
        CarregarGluevTipoDoc()
        Dim dt As New DataTable
        dt = Class_ERP.TipoDocumento.getListaEncomendas(True, False)
        ' The renaming is by position, so getListaEncomendas must return the code first and the
        ' description second.
        dt.Columns(0).ColumnName = "col_codigo"
        dt.Columns(1).ColumnName = "col_descricao"
        glueTipoDoc.Properties.DataSource = New BindingSource(dt, Nothing)
        glueTipoDoc.Properties.DisplayMember = "col_codigo"
        glueTipoDoc.Properties.ValueMember = "col_codigo"
        ' The column fit runs after binding so that widths are measured against the loaded rows.
        gluevTipoDoc.BestFitColumns()
        glueTipoDoc.Refresh()
    End Sub

#End Region

#Region "Load Cliente -> glueCliente"
    ''' <summary>
    ''' The client popup has four columns. col_inativo is drawn as a check box and is also the
    ''' column filtered on in CarregarGlueCliente.
    ''' </summary>
    Private Sub CarregarGluevCliente()
        gluevCliente.Columns.Clear()
        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gluevCliente.Columns.AddField("col_codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevCliente.Columns.AddField("col_descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevCliente.Columns.AddField("col_contribuinte")
        col.Caption = "Contribuinte"
        col.VisibleIndex = 2
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevCliente.Columns.AddField("col_inativo")
        col.Caption = "Inativo"
        col.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        col.VisibleIndex = 3
    End Sub

    ''' <summary>
    ''' Binds the client list. Columns 0 to 3 are renamed by position, so Cliente.getLista must
    ''' return at least four columns in the order code, name, tax number, inactive flag. With fewer
    ''' columns, dt.Columns(3) throws.
    ''' </summary>
    Private Sub CarregarGlueCliente()
        CarregarGluevCliente()
        Dim dt As New DataTable
        dt = Class_ERP.Cliente.getLista()
        dt.Columns(0).ColumnName = "col_codigo"
        dt.Columns(1).ColumnName = "col_descricao"
        dt.Columns(2).ColumnName = "col_contribuinte"
        dt.Columns(3).ColumnName = "col_inativo"
        glueCliente.Properties.DataSource = New BindingSource(dt, Nothing)
        glueCliente.Properties.DisplayMember = "col_codigo"
        glueCliente.Properties.ValueMember = "col_codigo"
        ' Set after binding, so the popup opens showing only rows whose col_inativo compares equal
        ' to False.
        gluevCliente.ActiveFilterString = "[col_inativo] = False"
        gluevCliente.BestFitColumns()
        glueCliente.Refresh()
    End Sub

#End Region

#Region "Load Condição de Pagamento -> glueCondPag"
    ''' <summary>
    ''' Same two-column layout as the other lookups. Here the description is what the closed editor
    ''' shows.
    ''' </summary>
    Private Sub CarregarGluevCondPag()
        gluevCondPag.Columns.Clear()
        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gluevCondPag.Columns.AddField("col_codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevCondPag.Columns.AddField("col_descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Binds payment conditions. The editor displays the description but stores the code as its
    ''' value, so code that reads EditValue gets the code.
    ''' </summary>
    Private Sub CarregarGlueCondPag()
        CarregarGluevCondPag()
        Dim dt As New DataTable
        dt = Class_ERP.CondicaoPagamento.getLista()
        dt.Columns(0).ColumnName = "col_codigo"
        dt.Columns(1).ColumnName = "col_descricao"
        glueCondPag.Properties.DataSource = New BindingSource(dt, Nothing)
        glueCondPag.Properties.DisplayMember = "col_descricao"
        glueCondPag.Properties.ValueMember = "col_codigo"
        ' CalcBestSize sizes the editor itself to its content. BestFitColumns on the next line
        ' sizes the popup columns.
        glueCondPag.CalcBestSize()
        gluevCondPag.BestFitColumns()
        glueCondPag.Refresh()
    End Sub

#End Region

#Region "Load Moeda -> glueMoeda"
    ''' <summary>
    ''' Popup columns for the currency lookup, matching the names set in CarregarGlueMoeda.
    ''' </summary>
    Private Sub CarregarGluevMoeda()
        gluevMoeda.Columns.Clear()
        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        col = gluevMoeda.Columns.AddField("col_codigo")
        col.Caption = "Código"
        col.VisibleIndex = 0
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
        col = gluevMoeda.Columns.AddField("col_descricao")
        col.Caption = "Descrição"
        col.VisibleIndex = 1
        col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Binds currencies. As with payment conditions, the description is shown and the code is the
    ''' value.
    ''' </summary>
    Private Sub CarregarGlueMoeda()
        CarregarGluevMoeda()
        Dim dt As New DataTable
        dt = Class_ERP.Moeda.getLista()
        dt.Columns(0).ColumnName = "col_codigo"
        dt.Columns(1).ColumnName = "col_descricao"
        glueMoeda.Properties.DataSource = New BindingSource(dt, Nothing)
        glueMoeda.Properties.DisplayMember = "col_descricao"
        glueMoeda.Properties.ValueMember = "col_codigo"
        glueMoeda.CalcBestSize()
        gluevMoeda.BestFitColumns()
        glueMoeda.Refresh()
    End Sub

#End Region

#Region "Load Artigos -> NOT USED"
    Private Sub glueEquipa_Properties_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If e.Button.Index = 0 Then
            sender.EditValue = Nothing
        End If
    End Sub
#End Region

#Region "Load Artigos"


    ''' <summary>
    ''' Creates a new article lookup editor on each call and queries Class_ERP.Artigo.getLista each
    ''' time. type chooses whether the cell stores and shows the code (CODIGO) or the description
    ''' (DESCRICAO). Any other value leaves DisplayMember and ValueMember unset.
    ''' </summary>
    Private Function repositoryArtigo(type As Integer) As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Dim rp As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        ' An empty NullText makes a cell with no article appear blank.
        rp.NullText = String.Empty
        With rp.View
            ' The auto-filter row, combined with the Contains conditions below, lets the user
            ' search articles by part of the code or description.
            .OptionsView.ShowAutoFilterRow = True
            .OptionsView.EnableAppearanceEvenRow = True
            .OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Default
            .Columns.Clear()
            Dim col As DevExpress.XtraGrid.Columns.GridColumn
            col = .Columns.AddField("col_codigo")
            col.Caption = "Código"
            col.VisibleIndex = 0
            col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
            col = .Columns.AddField("col_descricao")
            col.Caption = "Descrição"
            col.VisibleIndex = 1
            col.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
            Dim dtLista As New DataTable
            Try
                dtLista = Class_ERP.Artigo.getLista()
                dtLista.Columns(0).ColumnName = "col_codigo"
                dtLista.Columns(1).ColumnName = "col_descricao"
                ' If loading or renaming the article list throws, the error is shown to the user and
                ' the editor is returned with its columns but no data.
                rp.DataSource = New BindingSource(dtLista, Nothing)
                ' The lines grid uses CODIGO. This matters because gc_gvLinhas_CellValueChanged
                ' builds Class_ERP.Artigo from the stored cell value, so the cell must hold a
                ' code.
                Select Case type
                    Case repositoryTipe.CODIGO
                        rp.DisplayMember = "col_codigo"
                        rp.ValueMember = "col_codigo"
                    Case repositoryTipe.DESCRICAO
                        rp.DisplayMember = "col_descricao"
                        rp.ValueMember = "col_descricao"
                End Select
                .BestFitColumns()
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
            End Try
        End With
        Return rp
    End Function

#End Region

#Region "Linhas DOCOMENTO"
    ''' <summary>
    ''' Builds the lines grid from scratch. An empty DataTable with thirteen typed columns is bound,
    ''' and each column is then configured by field name. The lookups by name rely on the view
    ''' creating its columns from the DataTable when the data source is set, after the columns were
    ''' cleared.
    ''' </summary>
    Private Sub CarregarViewLinhas()
        ' SCHEMA
        ' [0] -> col_tipo = 5.
        ' [1] -> col_lin = PREPARAR;  :: style="display:none;"
        ' [2] -> col_posicao = PREPARAR;
        ' [3] -> col_artigo_codigo = Me._artigoCodigo
        ' [4] -> col_artigo_descricao = Me._descricao
        ' [7] -> col_artigo_iva_codigo = artigo.IvaVenda_Codigo
        ' [8] -> col_artigo_iva_taxa = artigo.IvaVenda_Taxa
        ' QUANTIDADE -> col_quantidade = INDICAR; (tem que ser maior que 0 MAYOR QUE ZERO)
        ' [10] -> col_preco = artigo.PrecoVenda; (tem q ser sempre maior que zero)
        ' [11] -> col_artigo_unidade = artigo.UnidadeVenda;
        ' [12] -> col_desconto = INDICAR;
        ' PREVIEW -> col_total_desconto = VALIDAR;
        ' PREVIEW -> col_total_linha = VALIDAR;

        gc_gvLinhas.Columns.Clear()
        ' Column types matter. The Decimal columns are read back as Decimal in calculaTotaisLinha
        ' and gc_gvLinhas_ValidateRow, and col_lin is compared as Integer in getLastLin.
        Dim dt As New DataTable
        dt.Columns.Add("col_tipo", GetType(Integer))
        dt.Columns.Add("col_lin", GetType(Integer))
        dt.Columns.Add("col_posicao", GetType(Integer))
        dt.Columns.Add("col_artigo_codigo", GetType(String))
        dt.Columns.Add("col_artigo_descricao", GetType(String))
        dt.Columns.Add("col_artigo_iva_codigo", GetType(String))
        dt.Columns.Add("col_artigo_iva_taxa", GetType(Decimal))
        dt.Columns.Add("col_quantidade", GetType(Decimal))
        dt.Columns.Add("col_preco", GetType(Decimal))
        dt.Columns.Add("col_artigo_unidade", GetType(String))
        dt.Columns.Add("col_desconto", GetType(Decimal))
        dt.Columns.Add("col_total_desconto", GetType(Decimal))
        dt.Columns.Add("col_total_linha", GetType(Decimal))
        ' Binding a new empty table discards any lines already entered, so calling this again
        ' clears the order.
        gcLinhas.DataSource = dt
        ' Quantity, price and discount share this one numeric editor with an n2 mask, so changing
        ' its mask affects all three columns.
        Dim repositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        repositoryItemTextEdit2.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        repositoryItemTextEdit2.Mask.EditMask = "n2"

        'col_tipo - HIDE
        Dim colTipo As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_tipo")
        ' col_tipo stays hidden but drives the logic. InitNewRow sets it to 5, choosing an article
        ' sets it to 0, and calculaTotaisLinha only computes when it is 0.
        colTipo.Visible = False

        'col_lin - SHOW max width 25
        Dim colLin As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_lin")
        ' The blank-caption column shows the line number assigned by InitNewRow. It is read-only
        ' so that number is not overwritten.
        colLin.Caption = " "
        colLin.VisibleIndex = 0
        colLin.OptionsColumn.AllowEdit = False
        colLin.MaxWidth = 25
        colLin.Visible = True

        'col_posicao - HIDE
        Dim colPos As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_posicao")
        colPos.Visible = False

        'col_artigo_codigo - SHOW min width 100
        Dim colArtigoCodigo As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_artigo_codigo")
        colArtigoCodigo.Caption = "Cód. Artigo"
        colArtigoCodigo.VisibleIndex = 1
        ' The code cell edits through the article lookup in CODIGO mode. Picking a row therefore
        ' stores the article code, which triggers the fill-in in CellValueChanged.
        colArtigoCodigo.ColumnEdit = repositoryArtigo(repositoryTipe.CODIGO)
        colArtigoCodigo.MinWidth = 100
        'col_artigo_descricao - SHOW min width 300
        Dim colArtigoDesc As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_artigo_descricao")
        colArtigoDesc.Caption = "Desc. Artigo"
        colArtigoDesc.VisibleIndex = 2
        ' The description is filled in from the article when a code is chosen. This column has no
        ' AllowEdit restriction.
        colArtigoDesc.MinWidth = 300

        'col_artigo_iva_codigo - HIDE
        Dim colArtigoIvaCodigo As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_artigo_iva_codigo")
        colArtigoIvaCodigo.Visible = False

        'col_artigo_iva_taxa - SHOW max width 100
        Dim colArtigoIvaTaxa As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_artigo_iva_taxa")
        colArtigoIvaTaxa.Caption = "IVA (%)"
        ' Together the VisibleIndex values order the visible columns as line, code, description,
        ' quantity, unit, price, discount, IVA, total discount, total line (0 to 9).
        colArtigoIvaTaxa.VisibleIndex = 7
        colArtigoIvaTaxa.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colArtigoIvaTaxa.DisplayFormat.FormatString = "n0"
        ' The IVA rate comes only from the article record, so it cannot be edited or focused.
        colArtigoIvaTaxa.OptionsColumn.AllowEdit = False
        colArtigoIvaTaxa.OptionsColumn.AllowFocus = False
        colArtigoIvaTaxa.MaxWidth = 100

        'col_quantidade - SHOW max width 200 ALLOW EDIT
        Dim colQuantidade As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_quantidade")
        colQuantidade.Caption = "Qtd."
        colQuantidade.VisibleIndex = 3
        colQuantidade.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colQuantidade.DisplayFormat.FormatString = "n2"
        ' Quantity is editable through the shared n2 editor. Its changes trigger the line total
        ' recalculation.
        colQuantidade.ColumnEdit = repositoryItemTextEdit2
        colQuantidade.MaxWidth = 200
        'col_artigo_unidade - SHOW max width 50
        Dim colUnidade As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_artigo_unidade")
        colUnidade.Caption = "Un."
        colUnidade.VisibleIndex = 4
        colUnidade.OptionsColumn.AllowEdit = False
        colUnidade.OptionsColumn.AllowFocus = False
        ' The unit is copied from the article and is not editable.
        colUnidade.MaxWidth = 50

        'col_preco - SHOW max width 200 allow edit 
        Dim colPreco As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_preco")
        colPreco.Caption = "Preço Un."
        colPreco.VisibleIndex = 5
        colPreco.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        ' c3 shows the price as currency with three decimals, while editing uses the shared n2
        ' mask.
        colPreco.DisplayFormat.FormatString = "c3"
        colPreco.ColumnEdit = repositoryItemTextEdit2
        colPreco.MaxWidth = 200

        'col_desconto - SHOW max width 200 allow edit 
        Dim colDesconto As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_desconto")
        colDesconto.Caption = "Desconto (%)"
        colDesconto.VisibleIndex = 6
        colDesconto.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colDesconto.DisplayFormat.FormatString = "n2"
        colDesconto.ColumnEdit = repositoryItemTextEdit2
        colDesconto.MaxWidth = 200

        'col_total_desconto - SHOW max width 200 Read only
        Dim colTotalDesc As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_total_desconto")
        colTotalDesc.Caption = "Total Desconto"
        colTotalDesc.VisibleIndex = 8
        colTotalDesc.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        ' Written only by calculaTotaisLinha, so it is read-only and cannot be focused.
        colTotalDesc.DisplayFormat.FormatString = "c2"
        colTotalDesc.OptionsColumn.AllowEdit = False
        colTotalDesc.OptionsColumn.AllowFocus = False
        colTotalDesc.MaxWidth = 200

        'col_total_linha - SHOW max width 200 Read only
        Dim colTotal As DevExpress.XtraGrid.Columns.GridColumn = gc_gvLinhas.Columns("col_total_linha")
        colTotal.Caption = "Total Linha"
        colTotal.VisibleIndex = 9
        colTotal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        ' The net line amount after both line and document discounts, also written only by
        ' calculaTotaisLinha.
        colTotal.DisplayFormat.FormatString = "c2"
        colTotal.OptionsColumn.AllowEdit = False
        colTotal.OptionsColumn.AllowFocus = False
        colTotal.MaxWidth = 200

    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate wrap the rebuild so the grid redraws once. BestFitColumns runs
    ''' after the columns exist and stays within the MinWidth and MaxWidth set in
    ''' CarregarViewLinhas.
    ''' </summary>
    Private Sub CarregarLinhas()
        'CARREGAR LINHAS PARA grid gc_gvLinhas
        gcLinhas.BeginUpdate()
        CarregarViewLinhas()
        gc_gvLinhas.BestFitColumns()
        gcLinhas.EndUpdate()
    End Sub


    Private Sub gc_gvLinhas_CustomRowCellEditForEditing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gc_gvLinhas.CustomRowCellEditForEditing
        'CUSTOMIZAÇÂO DA COLUNA ARTIGO
        If e.Column Is gc_gvLinhas.Columns("col_artigo_codigo") Then
            Dim edit As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = CType(e.Column.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
            edit = repositoryArtigo(repositoryTipe.CODIGO)
        End If
    End Sub

    Private Function getLastLin() As Integer
        'retornar o maior col_lin das linhas, exemplo 12.
        Dim lastID As Integer = 0
        Dim rowcount As Integer = gc_gvLinhas.DataRowCount - 1
        For i As Integer = 0 To rowcount
            Dim id As Integer = gc_gvLinhas.GetRowCellValue(i, "col_lin")
            If lastID < id Then
                lastID = id
            End If
        Next
        Return lastID
    End Function

    ''' <summary>
    ''' Gives a new line its defaults. col_tipo 5 marks a line with no article yet, so no totals are
    ''' computed until an article is picked.
    ''' </summary>
    Private Sub gc_gvLinhas_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gc_gvLinhas.InitNewRow
        ' SCHEMA
        ' [0] -> col_tipo = 5.
        ' [1] -> col_lin = PREPARAR;  :: style="display:none;"
        ' [2] -> col_posicao = PREPARAR;
        ' [3] -> col_artigo_codigo = Me._artigoCodigo
        ' [4] -> col_artigo_descricao = Me._descricao
        ' [7] -> col_artigo_iva_codigo = artigo.IvaVenda_Codigo
        ' [8] -> col_artigo_iva_taxa = artigo.IvaVenda_Taxa
        ' QUANTIDADE -> col_quantidade = INDICAR; (tem que ser maior que 0 MAYOR QUE ZERO)
        ' [10] -> col_preco = artigo.PrecoVenda; (tem q ser sempre maior que zero)
        ' [11] -> col_artigo_unidade = artigo.UnidadeVenda;
        ' [12] -> col_desconto = INDICAR;
        ' PREVIEW -> col_total_desconto = VALIDAR;
        ' PREVIEW -> col_total_linha = VALIDAR;

        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_tipo", 5)
        ' The number is one above the highest existing col_lin, never reusing lower numbers.
        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_lin", getLastLin() + 1)
        ' Taken from the view's row count at the moment the row is initialised, independently of
        ' col_lin.
        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_posicao", gc_gvLinhas.RowCount - 1)
        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_artigo_descricao", String.Empty)
        ' Quantity starts at 1 so it passes gc_gvLinhas_ValidateRow's minimum. Price starts at 0
        ' and must be replaced, either by the article's price or by the user, before a line with a
        ' code is accepted.
        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_quantidade", 1)
        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_preco", 0)
        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_desconto", 0)
        gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_artigo_unidade", String.Empty)

    End Sub

    ''' <summary>
    ''' Handles two kinds of edits. Choosing an article copies its data into the line, and editing
    ''' quantity, price or discount recomputes that line's totals.
    ''' </summary>
    Private Sub gc_gvLinhas_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gc_gvLinhas.CellValueChanged
        ' SCHEMA
        ' [0] -> col_tipo = 5.
        ' [1] -> col_lin = PREPARAR;  :: style="display:none;"
        ' [2] -> col_posicao = PREPARAR;
        ' [3] -> col_artigo_codigo = Me._artigoCodigo
        ' [4] -> col_artigo_descricao = Me._descricao
        ' [7] -> col_artigo_iva_codigo = artigo.IvaVenda_Codigo
        ' [8] -> col_artigo_iva_taxa = artigo.IvaVenda_Taxa
        ' QUANTIDADE -> col_quantidade = INDICAR; (tem que ser maior que 0 MAYOR QUE ZERO)
        ' [10] -> col_preco = artigo.PrecoVenda; (tem q ser sempre maior que zero)
        ' [11] -> col_artigo_unidade = artigo.UnidadeVenda;
        ' [12] -> col_desconto = INDICAR;
        ' PREVIEW -> col_total_desconto = VALIDAR;
        ' PREVIEW -> col_total_linha = VALIDAR;

        If e.Column Is gc_gvLinhas.Columns("col_artigo_codigo") Then
            'NOVA LINHA atualizar Descricao, Preco, IVA e Unidade
            Dim value As String = e.Value
            ' A blank or cleared code leaves the other columns, including col_tipo, unchanged.
            If Not String.IsNullOrWhiteSpace(value) Then
                ' Loads the article by the code stored in the cell. Its properties fill the rest
                ' of the line.
                Dim artigo As New Class_ERP.Artigo(value)
                Dim desc As String = artigo.Descricao
                Dim ivaCodigo As String = artigo.IvaVenda_Codigo
                Dim ivaTaxa As Decimal = artigo.IvaVenda_Taxa
                Dim preco As Decimal = artigo.PrecoVenda
                Dim unidade As String = artigo.UnidadeVenda

                'atualiza as colunas da linha
                gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_artigo_descricao", desc)
                ' col_tipo is set to 0 before col_preco. Setting the price raises CellValueChanged
                ' for col_preco, and calculaTotaisLinha in that nested call then sees an article
                ' line and computes totals with the new price.
                gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_tipo", 0)
                gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_preco", preco)
                gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_artigo_iva_codigo", ivaCodigo)
                gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_artigo_iva_taxa", ivaTaxa)
                gc_gvLinhas.SetRowCellValue(e.RowHandle, "col_artigo_unidade", unidade)
            End If
        End If


        ' Only these three columns trigger recalculation. Changing txtDesconto does not update
        ' existing lines from here.
        If e.Column Is gc_gvLinhas.Columns("col_quantidade") Or e.Column Is gc_gvLinhas.Columns("col_preco") Or e.Column Is gc_gvLinhas.Columns("col_desconto") Then
            calculaTotaisLinha(e.RowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Computes one line's discount and net totals, but only for article lines (col_tipo 0). The
    ''' document discount from txtDesconto is applied on top of the line discount. If txtDesconto is
    ''' empty or not numeric, the conversion error is swallowed and the document discount stays 0.
    ''' </summary>
    Private Sub calculaTotaisLinha(linha As Integer)
        Dim tipo As Integer = gc_gvLinhas.GetRowCellValue(linha, "col_tipo")
        If tipo = 0 Then
            Dim descontoDocumento As Decimal = 0
            Try
                descontoDocumento = CDec(txtDesconto.EditValue)
            Catch ex As Exception
            End Try
            Dim descontoTotalAntes As Decimal = 0
            Dim descontoTotalDepois As Decimal = 0
            Dim totalLinhaAntes As Decimal = 0
            Dim preco As Decimal = gc_gvLinhas.GetRowCellValue(linha, "col_preco")
            Dim quantidade As Decimal = gc_gvLinhas.GetRowCellValue(linha, "col_quantidade")

            'Preco Total 
            totalLinhaAntes = preco * quantidade

            'Desconto Linha
            Dim descontoLinha As Decimal = gc_gvLinhas.GetRowCellValue(linha, "col_desconto")
            ' Example: price 10 and quantity 3 give 30. A 10% line discount gives 3, leaving 27.
            descontoTotalAntes = (totalLinhaAntes * descontoLinha) / 100

            'Total depois do desconto
            descontoTotalDepois = (totalLinhaAntes - descontoTotalAntes)

            'DescontoDoDocumento
            Dim aux As Decimal = 0
            ' The document discount applies to the already discounted amount, so discounts
            ' compound. Continuing the example, a 5% document discount takes 1.35 from 27, leaving
            ' 25.65 with a total discount of 4.35 (14.5%, not 15%). Zero or negative values skip
            ' this step.
            If (descontoDocumento > 0) Then
                aux = (descontoTotalDepois * descontoDocumento) / 100
                descontoTotalDepois = descontoTotalDepois - aux
                descontoTotalAntes = descontoTotalAntes + aux
            End If

            ' col_total_desconto holds the combined discount and col_total_linha the net amount.
            ' The IVA rate is not used in either.
            gc_gvLinhas.SetRowCellValue(linha, "col_total_desconto", descontoTotalAntes)
            gc_gvLinhas.SetRowCellValue(linha, "col_total_linha", descontoTotalDepois)
        End If

    End Sub
    ''' <summary>
    ''' Mostra as %
    ''' </summary>
    Private Sub gc_gvLinhas_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gc_gvLinhas.CustomColumnDisplayText
        ' The cast gives access to values by list source row, which is how the article code is
        ' read below.
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = TryCast(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' The Integer.MinValue check excludes cells that have no list source row behind them.
        If (e.Column.FieldName = "col_quantidade" Or e.Column.FieldName = "col_preco" Or e.Column.FieldName = "col_desconto" Or e.Column.FieldName = "col_artigo_iva_taxa") AndAlso e.ListSourceRowIndex <> Integer.MinValue Then
            Dim codigo As Object = view.GetListSourceRowCellValue(e.ListSourceRowIndex, "col_artigo_codigo")

            ' OrElse matters here. The DBNull test must short-circuit, because passing DBNull to
            ' IsNullOrWhiteSpace would need a String conversion. Lines without an article show
            ' blank numbers instead of the defaults 1 and 0.
            If IsDBNull(codigo) OrElse String.IsNullOrWhiteSpace(codigo) Then
                'Em branco, nada
                e.DisplayText = ""
            Else
                ' Only the discount and IVA columns get a percent sign, which replaces their
                ' DisplayFormat text. Quantity and price keep their formats. If FormatNumber
                ' throws, the existing text is left unchanged.
                If e.Column.FieldName = "col_desconto" Or e.Column.FieldName = "col_artigo_iva_taxa" Then
                    Try
                        e.DisplayText = FormatNumber(e.Value) + "%"
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rows with no article code always pass, so empty lines are accepted. Once a code is set, the
    ''' quantity must be at least 1 and the price must be greater than 0.
    ''' </summary>
    Private Sub gc_gvLinhas_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gc_gvLinhas.ValidateRow
        ' SCHEMA
        ' [0] -> col_tipo = 5.
        ' [1] -> col_lin = PREPARAR;  :: style="display:none;"
        ' [2] -> col_posicao = PREPARAR;
        ' [3] -> col_artigo_codigo = Me._artigoCodigo
        ' [4] -> col_artigo_descricao = Me._descricao
        ' [7] -> col_artigo_iva_codigo = artigo.IvaVenda_Codigo
        ' [8] -> col_artigo_iva_taxa = artigo.IvaVenda_Taxa
        ' QUANTIDADE -> col_quantidade = INDICAR; (tem que ser maior que 0 MAYOR QUE ZERO)
        ' [10] -> col_preco = artigo.PrecoVenda; (tem q ser sempre maior que zero)
        ' [11] -> col_artigo_unidade = artigo.UnidadeVenda;
        ' [12] -> col_desconto = INDICAR;
        ' PREVIEW -> col_total_desconto = VALIDAR;
        ' PREVIEW -> col_total_linha = VALIDAR;

        e.Valid = True
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim columnArtigoCodigo As DevExpress.XtraGrid.Columns.GridColumn = gridView.Columns("col_artigo_codigo")
        Dim columnArtigoDescricao As DevExpress.XtraGrid.Columns.GridColumn = gridView.Columns("col_artigo_descricao")
        Dim columnQuantidade As DevExpress.XtraGrid.Columns.GridColumn = gridView.Columns("col_quantidade")
        Dim columnPreco As DevExpress.XtraGrid.Columns.GridColumn = gridView.Columns("col_preco")
        Dim artigoCodigoValor As Object = gridView.GetRowCellValue(e.RowHandle, "col_artigo_codigo")
        ' InitNewRow never sets a code, so a new line holds DBNull here until an article is
        ' chosen, and such lines pass.
        If Not IsDBNull(artigoCodigoValor) Then
            Dim artigoCodigo As String = artigoCodigoValor
            'artigo codigo preenchido optional
            If Not String.IsNullOrWhiteSpace(artigoCodigo) Then
                Dim artigoDescricao As String = gridView.GetRowCellValue(e.RowHandle, columnArtigoCodigo)
                Dim quantidade As Decimal = gridView.GetRowCellValue(e.RowHandle, columnQuantidade)
                Dim preco As Decimal = gridView.GetRowCellValue(e.RowHandle, columnPreco)
                ' The quantity check is against 1, so a fractional quantity such as 0.5 is
                ' rejected.
                If quantidade < 1 Then
                    e.Valid = False
                    ' SetColumnError marks the cell with the message. Both checks always run, so
                    ' quantity and price can be flagged together. Setting Valid to False keeps the
                    ' user on the row.
                    gridView.SetColumnError(columnQuantidade, "Quantidade inválida." & vbCrLf & "Quantidade não pode ser inferior a 1.")
                End If
                ' This rejects the price 0 that InitNewRow sets when the chosen article's price
                ' was also 0 or was never changed.
                If preco <= 0 Then
                    e.Valid = False
                    gridView.SetColumnError(columnPreco, "Preço inválido." & vbCrLf & "Preço tem de ser superior a 0")
                End If

            End If
        End If
    End Sub
#End Region

End Class

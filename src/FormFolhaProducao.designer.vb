Partial Class FormFolhaProducao
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFolhaProducao))
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.lblNumEnc = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumProd = New DevExpress.XtraEditors.LabelControl()
        Me.gcArtigosEncomenda = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigosEncomenda = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcArtigosProducao = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigosProducao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnRemoverLinhas = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdicionar = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlFolhaProducao = New System.Windows.Forms.TableLayoutPanel()
        Me.gcSeccoes = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvSeccoes = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tabPane = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tnpOfEnc = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtHash = New DevExpress.XtraEditors.TextEdit()
        Me.lblSeccao = New DevExpress.XtraEditors.LabelControl()
        Me.txtNumEnc = New DevExpress.XtraEditors.TextEdit()
        Me.lblTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.glueTipoDoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnNovo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGravar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEliminar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSair = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrimeiro = New DevExpress.XtraBars.BarButtonItem()
        Me.btnUltimo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnterior = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeguinte = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRefreshCombos = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImprimir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInserirVerDesenho = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExportarEtiqueta = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgNavegacao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgEdicao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgFechar = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.gluevTipoDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueOF = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevOF = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.glueSeccao = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevSeccao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueExercicio = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevExercicio = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblNumOf = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNomeCliente = New DevExpress.XtraEditors.TextEdit()
        Me.lblInfoEncomenda = New DevExpress.XtraEditors.LabelControl()
        Me.lblCliente = New DevExpress.XtraEditors.LabelControl()
        Me.txtData = New DevExpress.XtraEditors.TextEdit()
        Me.lblEstado = New DevExpress.XtraEditors.LabelControl()
        Me.txtCliente = New DevExpress.XtraEditors.TextEdit()
        Me.txtInfoEncomenda = New DevExpress.XtraEditors.TextEdit()
        Me.txtEstado = New DevExpress.XtraEditors.TextEdit()
        Me.lblNomeCliente = New DevExpress.XtraEditors.LabelControl()
        Me.lblData = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblObservacoes = New DevExpress.XtraEditors.LabelControl()
        Me.txtObservacoes = New DevExpress.XtraEditors.MemoEdit()
        Me.tnpStock = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOfStock = New DevExpress.XtraEditors.LabelControl()
        Me.glueLinModelo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLinModelo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueFamilia = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevFamilia = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblModelo = New DevExpress.XtraEditors.LabelControl()
        Me.lblFamilia = New DevExpress.XtraEditors.LabelControl()
        Me.gcArtigosStock = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigosStock = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblNumOfStock = New DevExpress.XtraEditors.LabelControl()
        Me.btnAdicionarLinha = New DevExpress.XtraEditors.SimpleButton()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.gcArtigosEncomenda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigosEncomenda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArtigosProducao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigosProducao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFolhaProducao.SuspendLayout()
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPane.SuspendLayout()
        Me.tnpOfEnc.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.txtHash.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumEnc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueOF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevOF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueSeccao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevSeccao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueExercicio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevExercicio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.txtNomeCliente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCliente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfoEncomenda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.txtObservacoes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpStock.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.glueLinModelo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevLinModelo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueFamilia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArtigosStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigosStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNumEnc
        '
        Me.lblNumEnc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNumEnc.Location = New System.Drawing.Point(284, 3)
        Me.lblNumEnc.Name = "lblNumEnc"
        Me.lblNumEnc.Size = New System.Drawing.Size(88, 20)
        Me.lblNumEnc.TabIndex = 0
        Me.lblNumEnc.Text = "Núm. Encomenda"
        '
        'lblNumProd
        '
        Me.lblNumProd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNumProd.Location = New System.Drawing.Point(378, 3)
        Me.lblNumProd.Name = "lblNumProd"
        Me.lblNumProd.Size = New System.Drawing.Size(92, 20)
        Me.lblNumProd.TabIndex = 24
        Me.lblNumProd.Text = "Núm.OF."
        '
        'gcArtigosEncomenda
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gcArtigosEncomenda, 2)
        Me.gcArtigosEncomenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigosEncomenda.Location = New System.Drawing.Point(3, 96)
        Me.gcArtigosEncomenda.MainView = Me.gc_gvArtigosEncomenda
        Me.gcArtigosEncomenda.Name = "gcArtigosEncomenda"
        Me.gcArtigosEncomenda.Size = New System.Drawing.Size(952, 115)
        Me.gcArtigosEncomenda.TabIndex = 2
        Me.gcArtigosEncomenda.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigosEncomenda, Me.GridView1})
        '
        'gc_gvArtigosEncomenda
        '
        Me.gc_gvArtigosEncomenda.GridControl = Me.gcArtigosEncomenda
        Me.gc_gvArtigosEncomenda.Name = "gc_gvArtigosEncomenda"
        Me.gc_gvArtigosEncomenda.OptionsBehavior.Editable = False
        Me.gc_gvArtigosEncomenda.OptionsSelection.MultiSelect = True
        Me.gc_gvArtigosEncomenda.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gc_gvArtigosEncomenda.OptionsView.ColumnAutoWidth = False
        Me.gc_gvArtigosEncomenda.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigosEncomenda.OptionsView.ShowIndicator = False
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.gcArtigosEncomenda
        Me.GridView1.Name = "GridView1"
        '
        'gcArtigosProducao
        '
        Me.gcArtigosProducao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigosProducao.Location = New System.Drawing.Point(3, 292)
        Me.gcArtigosProducao.MainView = Me.gc_gvArtigosProducao
        Me.gcArtigosProducao.Name = "gcArtigosProducao"
        Me.gcArtigosProducao.Size = New System.Drawing.Size(958, 96)
        Me.gcArtigosProducao.TabIndex = 3
        Me.gcArtigosProducao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigosProducao, Me.GridView2})
        '
        'gc_gvArtigosProducao
        '
        Me.gc_gvArtigosProducao.GridControl = Me.gcArtigosProducao
        Me.gc_gvArtigosProducao.Name = "gc_gvArtigosProducao"
        Me.gc_gvArtigosProducao.OptionsBehavior.Editable = False
        Me.gc_gvArtigosProducao.OptionsSelection.MultiSelect = True
        Me.gc_gvArtigosProducao.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gc_gvArtigosProducao.OptionsView.ColumnAutoWidth = False
        Me.gc_gvArtigosProducao.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigosProducao.OptionsView.ShowIndicator = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.gcArtigosProducao
        Me.GridView2.Name = "GridView2"
        '
        'btnRemoverLinhas
        '
        Me.btnRemoverLinhas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRemoverLinhas.Enabled = False
        Me.btnRemoverLinhas.ImageOptions.Image = CType(resources.GetObject("btnRemoverLinhas.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRemoverLinhas.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnRemoverLinhas.Location = New System.Drawing.Point(479, 3)
        Me.btnRemoverLinhas.MaximumSize = New System.Drawing.Size(0, 50)
        Me.btnRemoverLinhas.Name = "btnRemoverLinhas"
        Me.btnRemoverLinhas.Size = New System.Drawing.Size(470, 28)
        Me.btnRemoverLinhas.TabIndex = 5
        Me.btnRemoverLinhas.ToolTip = "Eliminar da Ficha de Produção"
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionar.Enabled = False
        Me.btnAdicionar.ImageOptions.Image = CType(resources.GetObject("btnAdicionar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdicionar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.btnAdicionar.Location = New System.Drawing.Point(3, 3)
        Me.btnAdicionar.MaximumSize = New System.Drawing.Size(0, 50)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(470, 28)
        Me.btnAdicionar.TabIndex = 4
        Me.btnAdicionar.ToolTip = "Adicionar a Ficha de Produção"
        '
        'pnlFolhaProducao
        '
        Me.pnlFolhaProducao.ColumnCount = 1
        Me.pnlFolhaProducao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlFolhaProducao.Controls.Add(Me.gcSeccoes, 0, 5)
        Me.pnlFolhaProducao.Controls.Add(Me.gcArtigosProducao, 0, 4)
        Me.pnlFolhaProducao.Controls.Add(Me.tabPane, 0, 0)
        Me.pnlFolhaProducao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFolhaProducao.Location = New System.Drawing.Point(0, 128)
        Me.pnlFolhaProducao.Name = "pnlFolhaProducao"
        Me.pnlFolhaProducao.RowCount = 6
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlFolhaProducao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlFolhaProducao.Size = New System.Drawing.Size(964, 456)
        Me.pnlFolhaProducao.TabIndex = 26
        '
        'gcSeccoes
        '
        Me.gcSeccoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSeccoes.Location = New System.Drawing.Point(3, 394)
        Me.gcSeccoes.MainView = Me.gc_tvSeccoes
        Me.gcSeccoes.Name = "gcSeccoes"
        Me.gcSeccoes.Size = New System.Drawing.Size(958, 59)
        Me.gcSeccoes.TabIndex = 30
        Me.gcSeccoes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvSeccoes})
        '
        'gc_tvSeccoes
        '
        Me.gc_tvSeccoes.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gc_tvSeccoes.GridControl = Me.gcSeccoes
        Me.gc_tvSeccoes.Name = "gc_tvSeccoes"
        Me.gc_tvSeccoes.OptionsBehavior.ReadOnly = True
        Me.gc_tvSeccoes.OptionsTiles.AllowPressAnimation = False
        Me.gc_tvSeccoes.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvSeccoes.OptionsTiles.ItemBorderVisibility = DevExpress.XtraEditors.TileItemBorderVisibility.Never
        Me.gc_tvSeccoes.OptionsTiles.ItemSize = New System.Drawing.Size(110, 60)
        Me.gc_tvSeccoes.TileColumns.Add(TableColumnDefinition1)
        TableRowDefinition1.Length.Value = 36.0R
        TableRowDefinition2.Length.Value = 28.0R
        Me.gc_tvSeccoes.TileRows.Add(TableRowDefinition1)
        Me.gc_tvSeccoes.TileRows.Add(TableRowDefinition2)
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.RowIndex = 1
        TileViewItemElement1.Text = "seccao"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.Text = ""
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement3.RowIndex = 1
        TileViewItemElement3.Text = "chkEstado"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.TextVisible = False
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement4.Text = "codSeccao"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.TextVisible = False
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement1)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement2)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement3)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement4)
        '
        'tabPane
        '
        Me.tabPane.AllowCollapse = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tabPane.Controls.Add(Me.tnpOfEnc)
        Me.tabPane.Controls.Add(Me.tnpStock)
        Me.tabPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPane.Location = New System.Drawing.Point(3, 3)
        Me.tabPane.Name = "tabPane"
        Me.tabPane.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpOfEnc, Me.tnpStock})
        Me.tabPane.RegularSize = New System.Drawing.Size(958, 283)
        Me.pnlFolhaProducao.SetRowSpan(Me.tabPane, 4)
        Me.tabPane.SelectedPage = Me.tnpOfEnc
        Me.tabPane.Size = New System.Drawing.Size(958, 283)
        Me.tabPane.TabIndex = 26
        Me.tabPane.Text = "TabPane1"
        '
        'tnpOfEnc
        '
        Me.tnpOfEnc.Caption = "O.F. Por Enc."
        Me.tnpOfEnc.Controls.Add(Me.TableLayoutPanel1)
        Me.tnpOfEnc.Name = "tnpOfEnc"
        Me.tnpOfEnc.Size = New System.Drawing.Size(958, 254)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gcArtigosEncomenda, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(958, 254)
        Me.TableLayoutPanel1.TabIndex = 31
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnRemoverLinhas, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAdicionar, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 217)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(952, 34)
        Me.TableLayoutPanel2.TabIndex = 30
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.89552!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.97655!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.04264!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.04264!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.04264!))
        Me.TableLayoutPanel5.Controls.Add(Me.txtHash, 3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblSeccao, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtNumEnc, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblNumEnc, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTipoDoc, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.glueTipoDoc, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblNumProd, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.glueOF, 4, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.LabelControl1, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.glueSeccao, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.glueExercicio, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblNumOf, 4, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(473, 79)
        Me.TableLayoutPanel5.TabIndex = 26
        '
        'txtHash
        '
        Me.txtHash.Enabled = False
        Me.txtHash.Location = New System.Drawing.Point(284, 55)
        Me.txtHash.Name = "txtHash"
        Me.txtHash.Size = New System.Drawing.Size(77, 20)
        Me.txtHash.TabIndex = 31
        Me.txtHash.Visible = False
        '
        'lblSeccao
        '
        Me.lblSeccao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSeccao.Location = New System.Drawing.Point(3, 3)
        Me.lblSeccao.Name = "lblSeccao"
        Me.lblSeccao.Size = New System.Drawing.Size(92, 20)
        Me.lblSeccao.TabIndex = 35
        Me.lblSeccao.Text = "Secção Encomenda"
        '
        'txtNumEnc
        '
        Me.txtNumEnc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNumEnc.Enabled = False
        Me.txtNumEnc.Location = New System.Drawing.Point(284, 29)
        Me.txtNumEnc.Name = "txtNumEnc"
        Me.txtNumEnc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.txtNumEnc.Properties.Appearance.Options.UseFont = True
        Me.txtNumEnc.Size = New System.Drawing.Size(88, 20)
        Me.txtNumEnc.TabIndex = 1
        '
        'lblTipoDoc
        '
        Me.lblTipoDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipoDoc.Location = New System.Drawing.Point(190, 3)
        Me.lblTipoDoc.Name = "lblTipoDoc"
        Me.lblTipoDoc.Size = New System.Drawing.Size(88, 20)
        Me.lblTipoDoc.TabIndex = 32
        Me.lblTipoDoc.Text = "Tipo Encomenda"
        '
        'glueTipoDoc
        '
        Me.glueTipoDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueTipoDoc.Location = New System.Drawing.Point(190, 29)
        Me.glueTipoDoc.MenuManager = Me.RibbonControl1
        Me.glueTipoDoc.Name = "glueTipoDoc"
        Me.glueTipoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueTipoDoc.Properties.NullText = ""
        Me.glueTipoDoc.Properties.PopupView = Me.gluevTipoDoc
        Me.glueTipoDoc.Size = New System.Drawing.Size(88, 20)
        Me.glueTipoDoc.TabIndex = 33
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnNovo, Me.btnGravar, Me.btnEliminar, Me.btnSair, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte, Me.BarButtonItem1, Me.btnRefreshCombos, Me.btnImprimir, Me.btnInserirVerDesenho, Me.btnExportarEtiqueta})
        Me.RibbonControl1.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 20
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(964, 128)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'btnNovo
        '
        Me.btnNovo.Caption = "Novo"
        Me.btnNovo.CausesValidation = True
        Me.btnNovo.Id = 1
        Me.btnNovo.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnNovo.ImageOptions.Image = CType(resources.GetObject("btnNovo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNovo.ImageOptions.LargeImage = CType(resources.GetObject("btnNovo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnNovo.Name = "btnNovo"
        '
        'btnGravar
        '
        Me.btnGravar.Caption = "Guardar"
        Me.btnGravar.CausesValidation = True
        Me.btnGravar.Enabled = False
        Me.btnGravar.Id = 2
        Me.btnGravar.ImageOptions.Image = CType(resources.GetObject("btnGravar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGravar.ImageOptions.LargeImage = CType(resources.GetObject("btnGravar.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnGravar.Name = "btnGravar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Caption = "Anular doc."
        Me.btnEliminar.CausesValidation = True
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Id = 3
        Me.btnEliminar.ImageOptions.Image = CType(resources.GetObject("btnEliminar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageOptions.LargeImage = CType(resources.GetObject("btnEliminar.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.btnEliminar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnSair
        '
        Me.btnSair.Caption = "Fechar"
        Me.btnSair.CausesValidation = True
        Me.btnSair.Id = 4
        Me.btnSair.ImageOptions.Image = My.Resources.Resources.logout45
        Me.btnSair.ImageOptions.LargeImage = My.Resources.Resources.logout150
        Me.btnSair.Name = "btnSair"
        '
        'btnPrimeiro
        '
        Me.btnPrimeiro.Caption = "Primeiro"
        Me.btnPrimeiro.CausesValidation = True
        Me.btnPrimeiro.Id = 5
        Me.btnPrimeiro.ImageOptions.Image = CType(resources.GetObject("btnPrimeiro.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrimeiro.ImageOptions.LargeImage = CType(resources.GetObject("btnPrimeiro.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnPrimeiro.Name = "btnPrimeiro"
        Me.btnPrimeiro.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'btnUltimo
        '
        Me.btnUltimo.Caption = "Ultimo"
        Me.btnUltimo.CausesValidation = True
        Me.btnUltimo.Id = 6
        Me.btnUltimo.ImageOptions.Image = CType(resources.GetObject("btnUltimo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUltimo.ImageOptions.LargeImage = CType(resources.GetObject("btnUltimo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'btnAnterior
        '
        Me.btnAnterior.Caption = "Anterior"
        Me.btnAnterior.CausesValidation = True
        Me.btnAnterior.Id = 7
        Me.btnAnterior.ImageOptions.Image = CType(resources.GetObject("btnAnterior.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAnterior.ImageOptions.LargeImage = CType(resources.GetObject("btnAnterior.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnAnterior.Name = "btnAnterior"
        '
        'btnSeguinte
        '
        Me.btnSeguinte.Caption = "Seguinte"
        Me.btnSeguinte.CausesValidation = True
        Me.btnSeguinte.Id = 8
        Me.btnSeguinte.ImageOptions.Image = CType(resources.GetObject("btnSeguinte.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSeguinte.ImageOptions.LargeImage = CType(resources.GetObject("btnSeguinte.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSeguinte.Name = "btnSeguinte"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Equipamento"
        Me.BarButtonItem1.CausesValidation = True
        Me.BarButtonItem1.Enabled = False
        Me.BarButtonItem1.Id = 14
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.BarButtonItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnRefreshCombos
        '
        Me.btnRefreshCombos.Caption = "Atualizar Combos"
        Me.btnRefreshCombos.Id = 15
        Me.btnRefreshCombos.ImageOptions.Image = CType(resources.GetObject("btnRefreshCombos.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRefreshCombos.ImageOptions.LargeImage = CType(resources.GetObject("btnRefreshCombos.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnRefreshCombos.Name = "btnRefreshCombos"
        '
        'btnImprimir
        '
        Me.btnImprimir.Caption = "Imprimir"
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.Id = 17
        Me.btnImprimir.ImageOptions.Image = CType(resources.GetObject("btnImprimir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnInserirVerDesenho
        '
        Me.btnInserirVerDesenho.Caption = "Inserir/Ver Desenho"
        Me.btnInserirVerDesenho.Id = 18
        Me.btnInserirVerDesenho.Name = "btnInserirVerDesenho"
        '
        'btnExportarEtiqueta
        '
        Me.btnExportarEtiqueta.Caption = "Exportar Etiqueta"
        Me.btnExportarEtiqueta.Id = 19
        Me.btnExportarEtiqueta.Name = "btnExportarEtiqueta"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgNavegacao, Me.rpgEdicao, Me.rpgFechar})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Base"
        '
        'rpgNavegacao
        '
        Me.rpgNavegacao.ItemLinks.Add(Me.btnAnterior)
        Me.rpgNavegacao.ItemLinks.Add(Me.btnSeguinte)
        Me.rpgNavegacao.ItemLinks.Add(Me.btnPrimeiro)
        Me.rpgNavegacao.ItemLinks.Add(Me.btnUltimo)
        Me.rpgNavegacao.Name = "rpgNavegacao"
        Me.rpgNavegacao.Text = "Navegação"
        '
        'rpgEdicao
        '
        Me.rpgEdicao.ItemLinks.Add(Me.btnGravar)
        Me.rpgEdicao.ItemLinks.Add(Me.btnNovo)
        Me.rpgEdicao.ItemLinks.Add(Me.btnEliminar)
        Me.rpgEdicao.ItemLinks.Add(Me.BarButtonItem1)
        Me.rpgEdicao.ItemLinks.Add(Me.btnImprimir)
        Me.rpgEdicao.ItemLinks.Add(Me.btnInserirVerDesenho)
        Me.rpgEdicao.ItemLinks.Add(Me.btnExportarEtiqueta)
        Me.rpgEdicao.Name = "rpgEdicao"
        Me.rpgEdicao.Text = "Edição"
        '
        'rpgFechar
        '
        Me.rpgFechar.ItemLinks.Add(Me.btnSair)
        Me.rpgFechar.Name = "rpgFechar"
        '
        'gluevTipoDoc
        '
        Me.gluevTipoDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevTipoDoc.Name = "gluevTipoDoc"
        Me.gluevTipoDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevTipoDoc.OptionsView.ShowGroupPanel = False
        '
        'glueOF
        '
        Me.glueOF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueOF.Enabled = False
        Me.glueOF.Location = New System.Drawing.Point(378, 29)
        Me.glueOF.Name = "glueOF"
        Me.glueOF.Properties.ActionButtonIndex = 1
        Me.glueOF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.glueOF.Properties.Appearance.Options.UseFont = True
        Me.glueOF.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueOF.Properties.NullText = ""
        Me.glueOF.Properties.PopupView = Me.gluevOF
        Me.glueOF.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.glueOF.Size = New System.Drawing.Size(92, 20)
        Me.glueOF.TabIndex = 28
        '
        'gluevOF
        '
        Me.gluevOF.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevOF.Name = "gluevOF"
        Me.gluevOF.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevOF.OptionsView.ShowGroupPanel = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl1.Location = New System.Drawing.Point(101, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(83, 20)
        Me.LabelControl1.TabIndex = 34
        Me.LabelControl1.Text = "Exer. Encomenda"
        '
        'glueSeccao
        '
        Me.glueSeccao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueSeccao.Location = New System.Drawing.Point(3, 29)
        Me.glueSeccao.MenuManager = Me.RibbonControl1
        Me.glueSeccao.Name = "glueSeccao"
        Me.glueSeccao.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueSeccao.Properties.NullText = ""
        Me.glueSeccao.Properties.PopupView = Me.gluevSeccao
        Me.glueSeccao.Size = New System.Drawing.Size(92, 20)
        Me.glueSeccao.TabIndex = 42
        '
        'gluevSeccao
        '
        Me.gluevSeccao.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevSeccao.Name = "gluevSeccao"
        Me.gluevSeccao.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevSeccao.OptionsView.ShowGroupPanel = False
        '
        'glueExercicio
        '
        Me.glueExercicio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueExercicio.Location = New System.Drawing.Point(101, 29)
        Me.glueExercicio.MenuManager = Me.RibbonControl1
        Me.glueExercicio.Name = "glueExercicio"
        Me.glueExercicio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueExercicio.Properties.NullText = ""
        Me.glueExercicio.Properties.PopupView = Me.gluevExercicio
        Me.glueExercicio.Size = New System.Drawing.Size(83, 20)
        Me.glueExercicio.TabIndex = 43
        '
        'gluevExercicio
        '
        Me.gluevExercicio.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevExercicio.Name = "gluevExercicio"
        Me.gluevExercicio.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevExercicio.OptionsView.ShowGroupPanel = False
        '
        'lblNumOf
        '
        Me.lblNumOf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNumOf.Location = New System.Drawing.Point(378, 55)
        Me.lblNumOf.Name = "lblNumOf"
        Me.lblNumOf.Size = New System.Drawing.Size(92, 21)
        Me.lblNumOf.TabIndex = 44
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.05263!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.94736!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtNomeCliente, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblInfoEncomenda, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblCliente, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtData, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblEstado, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCliente, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtInfoEncomenda, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtEstado, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lblNomeCliente, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblData, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(482, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(473, 79)
        Me.TableLayoutPanel4.TabIndex = 25
        '
        'txtNomeCliente
        '
        Me.txtNomeCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNomeCliente.Enabled = False
        Me.txtNomeCliente.Location = New System.Drawing.Point(83, 18)
        Me.txtNomeCliente.Name = "txtNomeCliente"
        Me.txtNomeCliente.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeCliente.Properties.Appearance.Options.UseFont = True
        Me.txtNomeCliente.Size = New System.Drawing.Size(387, 20)
        Me.txtNomeCliente.TabIndex = 9
        '
        'lblInfoEncomenda
        '
        Me.lblInfoEncomenda.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoEncomenda.Appearance.Options.UseFont = True
        Me.lblInfoEncomenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfoEncomenda.Location = New System.Drawing.Point(3, 48)
        Me.lblInfoEncomenda.Name = "lblInfoEncomenda"
        Me.lblInfoEncomenda.Size = New System.Drawing.Size(74, 9)
        Me.lblInfoEncomenda.TabIndex = 6
        Me.lblInfoEncomenda.Text = "Info. Adicional"
        '
        'lblCliente
        '
        Me.lblCliente.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.Appearance.Options.UseFont = True
        Me.lblCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCliente.Location = New System.Drawing.Point(3, 3)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(74, 9)
        Me.lblCliente.TabIndex = 2
        Me.lblCliente.Text = "Cliente"
        '
        'txtData
        '
        Me.txtData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtData.Enabled = False
        Me.txtData.Location = New System.Drawing.Point(83, 33)
        Me.txtData.Name = "txtData"
        Me.txtData.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.txtData.Properties.Appearance.Options.UseFont = True
        Me.txtData.Size = New System.Drawing.Size(387, 20)
        Me.txtData.TabIndex = 5
        '
        'lblEstado
        '
        Me.lblEstado.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.Appearance.Options.UseFont = True
        Me.lblEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEstado.Location = New System.Drawing.Point(3, 63)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(74, 13)
        Me.lblEstado.TabIndex = 26
        Me.lblEstado.Text = "Estado"
        '
        'txtCliente
        '
        Me.txtCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCliente.Enabled = False
        Me.txtCliente.Location = New System.Drawing.Point(83, 3)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Properties.Appearance.Options.UseFont = True
        Me.txtCliente.Size = New System.Drawing.Size(387, 20)
        Me.txtCliente.TabIndex = 3
        '
        'txtInfoEncomenda
        '
        Me.txtInfoEncomenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInfoEncomenda.Enabled = False
        Me.txtInfoEncomenda.Location = New System.Drawing.Point(83, 48)
        Me.txtInfoEncomenda.Name = "txtInfoEncomenda"
        Me.txtInfoEncomenda.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfoEncomenda.Properties.Appearance.Options.UseFont = True
        Me.txtInfoEncomenda.Size = New System.Drawing.Size(387, 20)
        Me.txtInfoEncomenda.TabIndex = 7
        '
        'txtEstado
        '
        Me.txtEstado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEstado.Enabled = False
        Me.txtEstado.Location = New System.Drawing.Point(83, 63)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.txtEstado.Properties.Appearance.Options.UseFont = True
        Me.txtEstado.Size = New System.Drawing.Size(387, 20)
        Me.txtEstado.TabIndex = 27
        '
        'lblNomeCliente
        '
        Me.lblNomeCliente.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCliente.Appearance.Options.UseFont = True
        Me.lblNomeCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNomeCliente.Location = New System.Drawing.Point(3, 18)
        Me.lblNomeCliente.Name = "lblNomeCliente"
        Me.lblNomeCliente.Size = New System.Drawing.Size(74, 9)
        Me.lblNomeCliente.TabIndex = 8
        Me.lblNomeCliente.Text = "Nome Cliente"
        '
        'lblData
        '
        Me.lblData.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.Appearance.Options.UseFont = True
        Me.lblData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblData.Location = New System.Drawing.Point(3, 33)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(74, 9)
        Me.lblData.TabIndex = 4
        Me.lblData.Text = "Data"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel3, 2)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.96033!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.93528!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.05203!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblObservacoes, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtObservacoes, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 88)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(952, 2)
        Me.TableLayoutPanel3.TabIndex = 29
        '
        'lblObservacoes
        '
        Me.lblObservacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblObservacoes.Location = New System.Drawing.Point(3, 3)
        Me.lblObservacoes.Name = "lblObservacoes"
        Me.lblObservacoes.Size = New System.Drawing.Size(98, 1)
        Me.lblObservacoes.TabIndex = 6
        Me.lblObservacoes.Text = "Observações"
        Me.lblObservacoes.Visible = False
        '
        'txtObservacoes
        '
        Me.txtObservacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObservacoes.Enabled = False
        Me.txtObservacoes.Location = New System.Drawing.Point(107, 3)
        Me.txtObservacoes.Name = "txtObservacoes"
        Me.txtObservacoes.Size = New System.Drawing.Size(364, 1)
        Me.txtObservacoes.TabIndex = 7
        Me.txtObservacoes.Visible = False
        '
        'tnpStock
        '
        Me.tnpStock.Caption = "O.F. Para Stock"
        Me.tnpStock.Controls.Add(Me.TableLayoutPanel6)
        Me.tnpStock.Name = "tnpStock"
        Me.tnpStock.Size = New System.Drawing.Size(958, 254)
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 209.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 260.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.lblOfStock, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.glueLinModelo, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.glueFamilia, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblModelo, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblFamilia, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.gcArtigosStock, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNumOfStock, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnAdicionarLinha, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(958, 254)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'lblOfStock
        '
        Me.lblOfStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOfStock.Location = New System.Drawing.Point(618, 23)
        Me.lblOfStock.Name = "lblOfStock"
        Me.lblOfStock.Size = New System.Drawing.Size(88, 20)
        Me.lblOfStock.TabIndex = 3
        Me.lblOfStock.Visible = False
        '
        'glueLinModelo
        '
        Me.glueLinModelo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueLinModelo.EditValue = ""
        Me.glueLinModelo.Location = New System.Drawing.Point(149, 23)
        Me.glueLinModelo.MenuManager = Me.RibbonControl1
        Me.glueLinModelo.Name = "glueLinModelo"
        Me.glueLinModelo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueLinModelo.Properties.NullText = ""
        Me.glueLinModelo.Properties.PopupView = Me.gluevLinModelo
        Me.glueLinModelo.Size = New System.Drawing.Size(203, 20)
        Me.glueLinModelo.TabIndex = 17
        '
        'gluevLinModelo
        '
        Me.gluevLinModelo.Appearance.EvenRow.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gluevLinModelo.Appearance.EvenRow.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.gluevLinModelo.Appearance.EvenRow.Options.UseBackColor = True
        Me.gluevLinModelo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevLinModelo.Name = "gluevLinModelo"
        Me.gluevLinModelo.OptionsCustomization.AllowColumnMoving = False
        Me.gluevLinModelo.OptionsCustomization.AllowFilter = False
        Me.gluevLinModelo.OptionsCustomization.AllowGroup = False
        Me.gluevLinModelo.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevLinModelo.OptionsFind.ShowCloseButton = False
        Me.gluevLinModelo.OptionsFind.ShowFindButton = False
        Me.gluevLinModelo.OptionsMenu.EnableColumnMenu = False
        Me.gluevLinModelo.OptionsMenu.EnableFooterMenu = False
        Me.gluevLinModelo.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevLinModelo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevLinModelo.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevLinModelo.OptionsView.ColumnAutoWidth = False
        Me.gluevLinModelo.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevLinModelo.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevLinModelo.OptionsView.ShowAutoFilterRow = True
        Me.gluevLinModelo.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevLinModelo.OptionsView.ShowGroupPanel = False
        Me.gluevLinModelo.OptionsView.ShowIndicator = False
        '
        'glueFamilia
        '
        Me.glueFamilia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueFamilia.Location = New System.Drawing.Point(3, 23)
        Me.glueFamilia.MenuManager = Me.RibbonControl1
        Me.glueFamilia.Name = "glueFamilia"
        Me.glueFamilia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueFamilia.Properties.NullText = ""
        Me.glueFamilia.Properties.PopupView = Me.gluevFamilia
        Me.glueFamilia.Size = New System.Drawing.Size(140, 20)
        Me.glueFamilia.TabIndex = 6
        '
        'gluevFamilia
        '
        Me.gluevFamilia.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevFamilia.Name = "gluevFamilia"
        Me.gluevFamilia.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevFamilia.OptionsView.ShowAutoFilterRow = True
        Me.gluevFamilia.OptionsView.ShowGroupPanel = False
        '
        'lblModelo
        '
        Me.lblModelo.Location = New System.Drawing.Point(149, 3)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(38, 13)
        Me.lblModelo.TabIndex = 0
        Me.lblModelo.Text = "Modelo:"
        '
        'lblFamilia
        '
        Me.lblFamilia.Location = New System.Drawing.Point(3, 3)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(36, 13)
        Me.lblFamilia.TabIndex = 3
        Me.lblFamilia.Text = "Família:"
        '
        'gcArtigosStock
        '
        Me.TableLayoutPanel6.SetColumnSpan(Me.gcArtigosStock, 5)
        Me.gcArtigosStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigosStock.Location = New System.Drawing.Point(3, 49)
        Me.gcArtigosStock.MainView = Me.gc_gvArtigosStock
        Me.gcArtigosStock.MenuManager = Me.RibbonControl1
        Me.gcArtigosStock.Name = "gcArtigosStock"
        Me.gcArtigosStock.Size = New System.Drawing.Size(952, 202)
        Me.gcArtigosStock.TabIndex = 29
        Me.gcArtigosStock.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigosStock})
        '
        'gc_gvArtigosStock
        '
        Me.gc_gvArtigosStock.GridControl = Me.gcArtigosStock
        Me.gc_gvArtigosStock.Name = "gc_gvArtigosStock"
        Me.gc_gvArtigosStock.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
        Me.gc_gvArtigosStock.OptionsView.BestFitMode = DevExpress.XtraGrid.Views.Grid.GridBestFitMode.Fast
        Me.gc_gvArtigosStock.OptionsView.ColumnAutoWidth = False
        Me.gc_gvArtigosStock.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigosStock.OptionsView.ShowIndicator = False
        '
        'lblNumOfStock
        '
        Me.lblNumOfStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNumOfStock.Location = New System.Drawing.Point(618, 3)
        Me.lblNumOfStock.Name = "lblNumOfStock"
        Me.lblNumOfStock.Size = New System.Drawing.Size(88, 14)
        Me.lblNumOfStock.TabIndex = 30
        Me.lblNumOfStock.Text = "Num O.F. Stock:"
        '
        'btnAdicionarLinha
        '
        Me.btnAdicionarLinha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionarLinha.Location = New System.Drawing.Point(358, 3)
        Me.btnAdicionarLinha.Name = "btnAdicionarLinha"
        Me.TableLayoutPanel6.SetRowSpan(Me.btnAdicionarLinha, 2)
        Me.btnAdicionarLinha.Size = New System.Drawing.Size(254, 40)
        Me.btnAdicionarLinha.TabIndex = 5
        Me.btnAdicionarLinha.Text = "Adicionar"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Equipamento"
        Me.BarButtonItem2.CausesValidation = True
        Me.BarButtonItem2.Enabled = False
        Me.BarButtonItem2.Id = 14
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'FormFolhaProducao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 584)
        Me.Controls.Add(Me.pnlFolhaProducao)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormFolhaProducao"
        Me.Text = "Folha de Produção"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.gcArtigosEncomenda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigosEncomenda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArtigosProducao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigosProducao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFolhaProducao.ResumeLayout(False)
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabPane, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPane.ResumeLayout(False)
        Me.tnpOfEnc.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.txtHash.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumEnc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueOF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevOF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueSeccao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevSeccao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueExercicio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevExercicio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.txtNomeCliente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCliente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfoEncomenda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.txtObservacoes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpStock.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.glueLinModelo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevLinModelo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueFamilia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArtigosStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigosStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class

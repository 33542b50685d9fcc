Partial Class FormMapas

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gcMapa = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvMapa = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pnlButtons = New DevExpress.XtraEditors.PanelControl()
        Me.btnAtualizar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.dpCriarMapa = New DevExpress.XtraBars.Docking.DockPanel()
        Me.dp_cpCriarMapa = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.txtNomeMapa = New DevExpress.XtraEditors.TextEdit()
        Me.lblNomeMapa = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnCriar = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glueViews = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevViews = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueFamilia = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevFamilia = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblFamilia = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblView = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnExportar = New DevExpress.XtraEditors.SimpleButton()
        Me.tlMapas = New DevExpress.XtraTreeList.TreeList()
        Me.gbCaminhoMapa = New DevExpress.XtraEditors.GroupControl()
        Me.btnGravar = New DevExpress.XtraEditors.SimpleButton()
        Me.chkMostrarTodos = New DevExpress.XtraEditors.CheckEdit()
        Me.gcFiltros = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvFiltros = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.lcFiltros = New DevExpress.XtraLayout.LayoutControl()
        Me.lcgFiltros1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.gcFiltros1 = New DevExpress.XtraEditors.GroupControl()
        Me.btnAplicarFiltros = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glueColunaData = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevColunaData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dtpDataFim = New DevExpress.XtraEditors.DateEdit()
        Me.dtpDataInicio = New DevExpress.XtraEditors.DateEdit()
        Me.lblDataInicio = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblDataFim = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblColunaData = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcColunasIdentificadoras = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvColunasIdentificadoras = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcPerfis = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvPerfis = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtIdMapa = New DevExpress.XtraEditors.TextEdit()
        Me.lblIdMapa = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GridLookUpEdit1 = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblView1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.bwGridMapa = New System.ComponentModel.BackgroundWorker()
        Me.bwTreeMapas = New System.ComponentModel.BackgroundWorker()
        Me.bwGridColunasIdent = New System.ComponentModel.BackgroundWorker()
        Me.bwGridFiltros = New System.ComponentModel.BackgroundWorker()
        Me.bwGridPermissoes = New System.ComponentModel.BackgroundWorker()
        Me.bwFiltros = New System.ComponentModel.BackgroundWorker()
        Me.ppGridMapas = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.ppTreeMapas = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.ppFiltros = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.tabPermissoes = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpPermissoesLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tnpPermissoes = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ProgressPanel3 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.tabGridFiltros = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpGridFiltrosLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tnpGridFiltros = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ProgressPanel2 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.tabColunasIdentificadoras = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpColunasIdentLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tnpColunasIdent = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.bwFiltros2 = New System.ComponentModel.BackgroundWorker()
        Me.tabFiltros = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.tnpFiltros = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.gbFiltros = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.hideContainerLeft = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.tnpFiltrosLoading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcFiltros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1258, 750)
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel1
        Me.SplitContainerControl1.SplitterPosition = 300
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.tlMapas)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ppTreeMapas)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.chkMostrarTodos)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        '
        'gcMapa
        '
        Me.gcMapa.Name = "gcMapa"
        Me.gcMapa.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'gc_gvMapa
        '
        Me.gc_gvMapa.Name = "gc_gvMapa"
        Me.gc_gvMapa.GridControl = Me.gcMapa
        Me.gcMapa.MainView = Me.gc_gvMapa
        '
        'pnlButtons
        '
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Height = 50
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Controls.Add(Me.btnAtualizar)
        Me.pnlButtons.Controls.Add(Me.btnExportar)
        Me.pnlButtons.Controls.Add(Me.btnGravar)
        Me.pnlButtons.Controls.Add(Me.btnSair)
        '
        'btnAtualizar
        '
        Me.btnAtualizar.Name = "btnAtualizar"
        Me.btnAtualizar.Text = "Atualizar"
        Me.btnAtualizar.Width = 120
        Me.btnAtualizar.Dock = System.Windows.Forms.DockStyle.Right
        '
        'btnSair
        '
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        Me.btnSair.Width = 120
        Me.btnSair.Dock = System.Windows.Forms.DockStyle.Right
        '
        'DockManager1
        '
        Me.DockManager1.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.hideContainerLeft})
        Me.DockManager1.Form = Me
        '
        'dpCriarMapa
        '
        Me.dpCriarMapa.Name = "dpCriarMapa"
        Me.dpCriarMapa.Text = "Criar Mapa"
        Me.dpCriarMapa.OriginalSize = New System.Drawing.Size(430, 600)
        Me.dpCriarMapa.Size = New System.Drawing.Size(430, 600)
        Me.dpCriarMapa.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dpCriarMapa.Controls.Add(Me.dp_cpCriarMapa)
        Me.dpCriarMapa.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'dp_cpCriarMapa
        '
        Me.dp_cpCriarMapa.Name = "dp_cpCriarMapa"
        Me.dp_cpCriarMapa.Controls.Add(Me.LayoutControl1)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Controls.Add(Me.glueFamilia)
        Me.LayoutControl1.Controls.Add(Me.txtNomeMapa)
        Me.LayoutControl1.Controls.Add(Me.glueViews)
        Me.LayoutControl1.Controls.Add(Me.txtIdMapa)
        Me.LayoutControl1.Controls.Add(Me.btnCriar)
        Me.LayoutControl1.Controls.Add(Me.gcColunasIdentificadoras)
        Me.LayoutControl1.Controls.Add(Me.ProgressPanel1)
        Me.LayoutControl1.Controls.Add(Me.gcFiltros)
        Me.LayoutControl1.Controls.Add(Me.ProgressPanel2)
        Me.LayoutControl1.Controls.Add(Me.gcPerfis)
        Me.LayoutControl1.Controls.Add(Me.ProgressPanel3)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblFamilia, Me.lblNomeMapa, Me.lblView, Me.lblIdMapa, Me.LayoutControlItem1, Me.tabColunasIdentificadoras, Me.tabGridFiltros, Me.tabPermissoes})
        '
        'txtNomeMapa
        '
        Me.txtNomeMapa.Name = "txtNomeMapa"
        Me.txtNomeMapa.Properties.NullText = "Nome do Mapa"
        Me.txtNomeMapa.Location = New System.Drawing.Point(210, 10)
        Me.txtNomeMapa.Size = New System.Drawing.Size(200, 22)
        '
        'lblNomeMapa
        '
        Me.lblNomeMapa.Name = "lblNomeMapa"
        Me.lblNomeMapa.Text = "Nome"
        Me.lblNomeMapa.Control = Me.txtNomeMapa
        '
        'btnCriar
        '
        Me.btnCriar.Name = "btnCriar"
        Me.btnCriar.Text = "Criar"
        Me.btnCriar.Location = New System.Drawing.Point(290, 36)
        Me.btnCriar.Size = New System.Drawing.Size(120, 30)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Control = Me.btnCriar
        '
        'glueViews
        '
        Me.glueViews.Name = "glueViews"
        Me.glueViews.Properties.NullText = "View"
        Me.glueViews.Location = New System.Drawing.Point(10, 40)
        Me.glueViews.Size = New System.Drawing.Size(190, 22)
        '
        'gluevViews
        '
        Me.gluevViews.Name = "gluevViews"
        Me.glueViews.Properties.View = Me.gluevViews
        '
        'glueFamilia
        '
        Me.glueFamilia.Name = "glueFamilia"
        Me.glueFamilia.Properties.NullText = "Família"
        Me.glueFamilia.Location = New System.Drawing.Point(10, 10)
        Me.glueFamilia.Size = New System.Drawing.Size(190, 22)
        '
        'gluevFamilia
        '
        Me.gluevFamilia.Name = "gluevFamilia"
        Me.glueFamilia.Properties.View = Me.gluevFamilia
        '
        'lblFamilia
        '
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Text = "Família"
        Me.lblFamilia.Control = Me.glueFamilia
        '
        'lblView
        '
        Me.lblView.Name = "lblView"
        Me.lblView.Text = "View"
        Me.lblView.Control = Me.glueViews
        '
        'btnExportar
        '
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.Width = 120
        Me.btnExportar.Dock = System.Windows.Forms.DockStyle.Right
        '
        'tlMapas
        '
        Me.tlMapas.Name = "tlMapas"
        Me.tlMapas.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'gbCaminhoMapa
        '
        Me.gbCaminhoMapa.Name = "gbCaminhoMapa"
        Me.gbCaminhoMapa.Text = ""
        Me.gbCaminhoMapa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbCaminhoMapa.Controls.Add(Me.gcMapa)
        Me.gbCaminhoMapa.Controls.Add(Me.ppGridMapas)
        '
        'btnGravar
        '
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Text = "Gravar Vista"
        Me.btnGravar.Width = 120
        Me.btnGravar.Dock = System.Windows.Forms.DockStyle.Right
        '
        'chkMostrarTodos
        '
        Me.chkMostrarTodos.Name = "chkMostrarTodos"
        Me.chkMostrarTodos.Text = "Mostrar Todos"
        Me.chkMostrarTodos.Height = 24
        Me.chkMostrarTodos.Dock = System.Windows.Forms.DockStyle.Top
        '
        'gcFiltros
        '
        Me.gcFiltros.Name = "gcFiltros"
        Me.gcFiltros.Location = New System.Drawing.Point(10, 305)
        Me.gcFiltros.Size = New System.Drawing.Size(400, 220)
        Me.gcFiltros.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        '
        'gc_gvFiltros
        '
        Me.gc_gvFiltros.Name = "gc_gvFiltros"
        Me.gc_gvFiltros.GridControl = Me.gcFiltros
        Me.gcFiltros.MainView = Me.gc_gvFiltros
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(954, 750)
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.SplitterPosition = 480
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.gbCaminhoMapa)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.lcFiltros)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.gcFiltros1)
        '
        'lcFiltros
        '
        Me.lcFiltros.Name = "lcFiltros"
        Me.lcFiltros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcFiltros.Root = Me.lcgFiltros1
        Me.lcFiltros.Controls.Add(Me.ppFiltros)
        '
        'lcgFiltros1
        '
        Me.lcgFiltros1.Name = "lcgFiltros1"
        Me.lcgFiltros1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.gbFiltros, Me.tabFiltros})
        '
        'gcFiltros1
        '
        Me.gcFiltros1.Name = "gcFiltros1"
        Me.gcFiltros1.Text = "Filtros"
        Me.gcFiltros1.Height = 60
        Me.gcFiltros1.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcFiltros1.Controls.Add(Me.glueColunaData)
        Me.gcFiltros1.Controls.Add(Me.dtpDataInicio)
        Me.gcFiltros1.Controls.Add(Me.dtpDataFim)
        Me.gcFiltros1.Controls.Add(Me.btnAplicarFiltros)
        '
        'btnAplicarFiltros
        '
        Me.btnAplicarFiltros.Name = "btnAplicarFiltros"
        Me.btnAplicarFiltros.Text = "Aplicar Filtros"
        Me.btnAplicarFiltros.Location = New System.Drawing.Point(560, 20)
        Me.btnAplicarFiltros.Size = New System.Drawing.Size(130, 30)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Control = Me.btnAplicarFiltros
        '
        'glueColunaData
        '
        Me.glueColunaData.Name = "glueColunaData"
        Me.glueColunaData.Properties.NullText = "Coluna de Data"
        Me.glueColunaData.Location = New System.Drawing.Point(10, 24)
        Me.glueColunaData.Size = New System.Drawing.Size(200, 22)
        '
        'gluevColunaData
        '
        Me.gluevColunaData.Name = "gluevColunaData"
        Me.glueColunaData.Properties.View = Me.gluevColunaData
        '
        'dtpDataFim
        '
        Me.dtpDataFim.Name = "dtpDataFim"
        Me.dtpDataFim.Properties.NullText = "Data Fim"
        Me.dtpDataFim.Location = New System.Drawing.Point(390, 24)
        Me.dtpDataFim.Size = New System.Drawing.Size(160, 22)
        '
        'dtpDataInicio
        '
        Me.dtpDataInicio.Name = "dtpDataInicio"
        Me.dtpDataInicio.Properties.NullText = "Data Início"
        Me.dtpDataInicio.Location = New System.Drawing.Point(220, 24)
        Me.dtpDataInicio.Size = New System.Drawing.Size(160, 22)
        '
        'lblDataInicio
        '
        Me.lblDataInicio.Name = "lblDataInicio"
        Me.lblDataInicio.Text = "Data Início"
        Me.lblDataInicio.Control = Me.dtpDataInicio
        '
        'lblDataFim
        '
        Me.lblDataFim.Name = "lblDataFim"
        Me.lblDataFim.Text = "Data Fim"
        Me.lblDataFim.Control = Me.dtpDataFim
        '
        'lblColunaData
        '
        Me.lblColunaData.Name = "lblColunaData"
        Me.lblColunaData.Text = "Coluna de Data"
        Me.lblColunaData.Control = Me.glueColunaData
        '
        'gcColunasIdentificadoras
        '
        Me.gcColunasIdentificadoras.Name = "gcColunasIdentificadoras"
        Me.gcColunasIdentificadoras.Location = New System.Drawing.Point(10, 75)
        Me.gcColunasIdentificadoras.Size = New System.Drawing.Size(400, 220)
        Me.gcColunasIdentificadoras.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        '
        'gc_gvColunasIdentificadoras
        '
        Me.gc_gvColunasIdentificadoras.Name = "gc_gvColunasIdentificadoras"
        Me.gc_gvColunasIdentificadoras.GridControl = Me.gcColunasIdentificadoras
        Me.gcColunasIdentificadoras.MainView = Me.gc_gvColunasIdentificadoras
        '
        'gcPerfis
        '
        Me.gcPerfis.Name = "gcPerfis"
        Me.gcPerfis.Location = New System.Drawing.Point(10, 535)
        Me.gcPerfis.Size = New System.Drawing.Size(400, 220)
        Me.gcPerfis.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        '
        'gc_gvPerfis
        '
        Me.gc_gvPerfis.Name = "gc_gvPerfis"
        Me.gc_gvPerfis.GridControl = Me.gcPerfis
        Me.gcPerfis.MainView = Me.gc_gvPerfis
        '
        'txtIdMapa
        '
        Me.txtIdMapa.Name = "txtIdMapa"
        Me.txtIdMapa.Location = New System.Drawing.Point(210, 40)
        Me.txtIdMapa.Size = New System.Drawing.Size(70, 22)
        '
        'lblIdMapa
        '
        Me.lblIdMapa.Name = "lblIdMapa"
        Me.lblIdMapa.Text = "Id"
        Me.lblIdMapa.Control = Me.txtIdMapa
        '
        'GridLookUpEdit1
        '
        Me.GridLookUpEdit1.Name = "GridLookUpEdit1"
        Me.GridLookUpEdit1.Size = New System.Drawing.Size(200, 22)
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        Me.GridLookUpEdit1.Properties.View = Me.GridView1
        '
        'lblView1
        '
        Me.lblView1.Name = "lblView1"
        Me.lblView1.Control = Me.GridLookUpEdit1
        '
        'bwGridMapa
        '
        '
        'bwTreeMapas
        '
        '
        'bwGridColunasIdent
        '
        '
        'bwGridFiltros
        '
        '
        'bwGridPermissoes
        '
        '
        'bwFiltros
        '
        '
        'ppGridMapas
        '
        Me.ppGridMapas.Name = "ppGridMapas"
        Me.ppGridMapas.Dock = System.Windows.Forms.DockStyle.Top
        Me.ppGridMapas.Visible = False
        '
        'ppTreeMapas
        '
        Me.ppTreeMapas.Name = "ppTreeMapas"
        Me.ppTreeMapas.Dock = System.Windows.Forms.DockStyle.Top
        Me.ppTreeMapas.Visible = False
        '
        'ppFiltros
        '
        Me.ppFiltros.Name = "ppFiltros"
        Me.ppFiltros.Location = New System.Drawing.Point(5, 5)
        '
        'ProgressPanel1
        '
        Me.ProgressPanel1.Name = "ProgressPanel1"
        Me.ProgressPanel1.Location = New System.Drawing.Point(10, 75)
        '
        'tabPermissoes
        '
        Me.tabPermissoes.Name = "tabPermissoes"
        Me.tabPermissoes.Text = "Permissões"
        Me.tabPermissoes.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tnpPermissoes, Me.tnpPermissoesLoading})
        Me.tabPermissoes.SelectedTabPage = Me.tnpPermissoes
        '
        'tnpPermissoesLoading
        '
        Me.tnpPermissoesLoading.Name = "tnpPermissoesLoading"
        Me.tnpPermissoesLoading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Control = Me.ProgressPanel3
        '
        'tnpPermissoes
        '
        Me.tnpPermissoes.Name = "tnpPermissoes"
        Me.tnpPermissoes.Text = "Permissões"
        Me.tnpPermissoes.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Control = Me.gcPerfis
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        '
        'ProgressPanel3
        '
        Me.ProgressPanel3.Name = "ProgressPanel3"
        Me.ProgressPanel3.Location = New System.Drawing.Point(10, 535)
        '
        'tabGridFiltros
        '
        Me.tabGridFiltros.Name = "tabGridFiltros"
        Me.tabGridFiltros.Text = "Filtros"
        Me.tabGridFiltros.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tnpGridFiltros, Me.tnpGridFiltrosLoading})
        Me.tabGridFiltros.SelectedTabPage = Me.tnpGridFiltros
        '
        'tnpGridFiltrosLoading
        '
        Me.tnpGridFiltrosLoading.Name = "tnpGridFiltrosLoading"
        Me.tnpGridFiltrosLoading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12})
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Control = Me.ProgressPanel2
        '
        'tnpGridFiltros
        '
        Me.tnpGridFiltros.Name = "tnpGridFiltros"
        Me.tnpGridFiltros.Text = "Filtros"
        Me.tnpGridFiltros.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Control = Me.gcFiltros
        '
        'ProgressPanel2
        '
        Me.ProgressPanel2.Name = "ProgressPanel2"
        Me.ProgressPanel2.Location = New System.Drawing.Point(10, 305)
        '
        'tabColunasIdentificadoras
        '
        Me.tabColunasIdentificadoras.Name = "tabColunasIdentificadoras"
        Me.tabColunasIdentificadoras.Text = "Colunas Identificadoras"
        Me.tabColunasIdentificadoras.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tnpColunasIdent, Me.tnpColunasIdentLoading})
        Me.tabColunasIdentificadoras.SelectedTabPage = Me.tnpColunasIdent
        '
        'tnpColunasIdentLoading
        '
        Me.tnpColunasIdentLoading.Name = "tnpColunasIdentLoading"
        Me.tnpColunasIdentLoading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9})
        '
        'tnpColunasIdent
        '
        Me.tnpColunasIdent.Name = "tnpColunasIdent"
        Me.tnpColunasIdent.Text = "Colunas Identificadoras"
        Me.tnpColunasIdent.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        '
        'bwFiltros2
        '
        '
        'tabFiltros
        '
        Me.tabFiltros.Name = "tabFiltros"
        Me.tabFiltros.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tnpFiltros, Me.tnpFiltrosLoading})
        Me.tabFiltros.SelectedTabPage = Me.tnpFiltros
        '
        'tnpFiltros
        '
        Me.tnpFiltros.Name = "tnpFiltros"
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        '
        'gbFiltros
        '
        Me.gbFiltros.Name = "gbFiltros"
        Me.gbFiltros.Text = "Filtros"
        Me.gbFiltros.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblColunaData, Me.lblDataInicio, Me.lblDataFim, Me.LayoutControlItem5})
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Control = Me.ProgressPanel1
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Control = Me.gcColunasIdentificadoras
        '
        'hideContainerLeft
        '
        Me.hideContainerLeft.Name = "hideContainerLeft"
        Me.hideContainerLeft.Width = 90
        Me.hideContainerLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.hideContainerLeft.Controls.Add(Me.dpCriarMapa)
        '
        'tnpFiltrosLoading
        '
        Me.tnpFiltrosLoading.Name = "tnpFiltrosLoading"
        Me.tnpFiltrosLoading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7})
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Control = Me.ppFiltros
        '
        'FormMapas
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.hideContainerLeft)
        Me.Name = "FormMapas"
        Me.Text = "Mapas"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcFiltros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEncomendas))
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnNovo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGuardar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEliminar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFechar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrimeiro = New DevExpress.XtraBars.BarButtonItem()
        Me.btnUltimo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnterior = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeguinte = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRefreshCombos = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgNavegacao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgEdicao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgFechar = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.dpnlGrelha = New DevExpress.XtraBars.Docking.DockPanel()
        Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.gcLista = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvLista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dpnlLista = New DevExpress.XtraBars.Docking.DockPanel()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.tpnlLinhas = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tnpLinhas = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcLinhas = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvLinhas = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tnpResumoJogador = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcResumoJogador = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvResumoJogador = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.lblValorLiquido = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalValorLiquido = New DevExpress.XtraEditors.TextEdit()
        Me.lblValorMercadoria = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalMercadoria = New DevExpress.XtraEditors.TextEdit()
        Me.lblValorIVA = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalIVA = New DevExpress.XtraEditors.TextEdit()
        Me.lblValorDescontos = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalDesconto = New DevExpress.XtraEditors.TextEdit()
        Me.lblTotal = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotal = New DevExpress.XtraEditors.TextEdit()
        Me.gbCabecalho = New DevExpress.XtraEditors.GroupControl()
        Me.chkConcluida = New DevExpress.XtraEditors.CheckEdit()
        Me.lblSeccao = New DevExpress.XtraEditors.LabelControl()
        Me.glueSeccao = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevSeccao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblDesconto = New DevExpress.XtraEditors.LabelControl()
        Me.txtDesconto = New DevExpress.XtraEditors.TextEdit()
        Me.lblExercicio = New DevExpress.XtraEditors.LabelControl()
        Me.glueExercicio = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevExercicio = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.tpnlCabecalho = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tnpGeral = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.lblMoeda = New DevExpress.XtraEditors.LabelControl()
        Me.glueMoeda = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevMoeda = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblCondPag = New DevExpress.XtraEditors.LabelControl()
        Me.glueCondPag = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevCondPag = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tnpObservacoes = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.txtCabObs = New DevExpress.XtraEditors.MemoEdit()
        Me.tnpEstado = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.glueEstados = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevEstados = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtEstado_Obs = New DevExpress.XtraEditors.MemoEdit()
        Me.dtpEstado_Data = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblEstado = New DevExpress.XtraEditors.LabelControl()
        Me.tnpERP = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.lblNumeroIdentificativo = New DevExpress.XtraEditors.LabelControl()
        Me.txtStrNumero = New DevExpress.XtraEditors.TextEdit()
        Me.lblERP_Numero = New DevExpress.XtraEditors.LabelControl()
        Me.txtERP_Numero = New DevExpress.XtraEditors.TextEdit()
        Me.lblERP_TipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.txtERP_TipoDoc = New DevExpress.XtraEditors.TextEdit()
        Me.lblERP_Exercicio = New DevExpress.XtraEditors.LabelControl()
        Me.txtERP_Exercicio = New DevExpress.XtraEditors.TextEdit()
        Me.lblERP_Seccao = New DevExpress.XtraEditors.LabelControl()
        Me.txtERP_Seccao = New DevExpress.XtraEditors.TextEdit()
        Me.lblNumExterno = New DevExpress.XtraEditors.LabelControl()
        Me.txtNumExterno = New DevExpress.XtraEditors.TextEdit()
        Me.dtpData = New DevExpress.XtraEditors.DateEdit()
        Me.lblData = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumero = New DevExpress.XtraEditors.LabelControl()
        Me.txtNumero = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.lblTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.glueTipoDoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevTipoDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtCliente = New DevExpress.XtraEditors.LabelControl()
        Me.lblCliente = New DevExpress.XtraEditors.LabelControl()
        Me.glueCliente = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevCliente = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkAnulado = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hideContainerRight.SuspendLayout()
        Me.dpnlGrelha.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.tpnlLinhas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpnlLinhas.SuspendLayout()
        Me.tnpLinhas.SuspendLayout()
        CType(Me.gcLinhas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvLinhas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpResumoJogador.SuspendLayout()
        CType(Me.gcResumoJogador, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvResumoJogador, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.txtTotalValorLiquido.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalMercadoria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalIVA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDesconto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbCabecalho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCabecalho.SuspendLayout()
        CType(Me.chkConcluida.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueSeccao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevSeccao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDesconto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueExercicio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevExercicio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.tpnlCabecalho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpnlCabecalho.SuspendLayout()
        Me.tnpGeral.SuspendLayout()
        CType(Me.glueMoeda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevMoeda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueCondPag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevCondPag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpObservacoes.SuspendLayout()
        CType(Me.txtCabObs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpEstado.SuspendLayout()
        CType(Me.glueEstados.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevEstados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstado_Obs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEstado_Data.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEstado_Data.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpERP.SuspendLayout()
        CType(Me.txtStrNumero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtERP_Numero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtERP_TipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtERP_Exercicio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtERP_Seccao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumExterno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueCliente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAnulado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnNovo, Me.btnGuardar, Me.btnEliminar, Me.btnFechar, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte, Me.BarButtonItem1, Me.btnRefreshCombos, Me.btnPreview})
        Me.RibbonControl1.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 17
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1190, 128)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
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
        'btnGuardar
        '
        Me.btnGuardar.Caption = "Guardar"
        Me.btnGuardar.CausesValidation = True
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Id = 2
        Me.btnGuardar.ImageOptions.Image = CType(resources.GetObject("btnGuardar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageOptions.LargeImage = CType(resources.GetObject("btnGuardar.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnGuardar.Name = "btnGuardar"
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
        'btnFechar
        '
        Me.btnFechar.Caption = "Fechar"
        Me.btnFechar.CausesValidation = True
        Me.btnFechar.Id = 4
        Me.btnFechar.ImageOptions.Image = My.Resources.Resources.logout45
        Me.btnFechar.ImageOptions.LargeImage = My.Resources.Resources.logout150
        Me.btnFechar.Name = "btnFechar"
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
        Me.btnUltimo.Caption = "Último"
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
        '
        'btnRefreshCombos
        '
        Me.btnRefreshCombos.Caption = "Atualizar Combos"
        Me.btnRefreshCombos.Id = 15
        Me.btnRefreshCombos.ImageOptions.Image = CType(resources.GetObject("btnRefreshCombos.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRefreshCombos.ImageOptions.LargeImage = CType(resources.GetObject("btnRefreshCombos.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnRefreshCombos.Name = "btnRefreshCombos"
        '
        'btnPreview
        '
        Me.btnPreview.Caption = "Pré-visualizar"
        Me.btnPreview.Id = 16
        Me.btnPreview.Name = "btnPreview"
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
        Me.rpgNavegacao.ShowCaptionButton = False
        Me.rpgNavegacao.Text = "Navegação"
        '
        'rpgEdicao
        '
        Me.rpgEdicao.ItemLinks.Add(Me.btnGuardar)
        Me.rpgEdicao.ItemLinks.Add(Me.btnNovo)
        Me.rpgEdicao.ItemLinks.Add(Me.btnEliminar)
        Me.rpgEdicao.ItemLinks.Add(Me.BarButtonItem1)
        Me.rpgEdicao.ItemLinks.Add(Me.btnPreview)
        Me.rpgEdicao.Name = "rpgEdicao"
        Me.rpgEdicao.ShowCaptionButton = False
        Me.rpgEdicao.Text = "Edição"
        '
        'rpgFechar
        '
        Me.rpgFechar.ItemLinks.Add(Me.btnFechar)
        Me.rpgFechar.Name = "rpgFechar"
        Me.rpgFechar.ShowCaptionButton = False
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.btnRefreshCombos)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 623)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1190, 26)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'DockManager1
        '
        Me.DockManager1.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.hideContainerRight})
        Me.DockManager1.Form = Me
        Me.DockManager1.HiddenPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dpnlLista})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
        '
        'hideContainerRight
        '
        Me.hideContainerRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.hideContainerRight.Controls.Add(Me.dpnlGrelha)
        Me.hideContainerRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.hideContainerRight.Location = New System.Drawing.Point(1165, 128)
        Me.hideContainerRight.Name = "hideContainerRight"
        Me.hideContainerRight.Size = New System.Drawing.Size(25, 495)
        Me.hideContainerRight.Visible = False
        '
        'dpnlGrelha
        '
        Me.dpnlGrelha.Controls.Add(Me.ControlContainer1)
        Me.dpnlGrelha.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dpnlGrelha.ID = New System.Guid("3f614ae4-1867-4b81-92b7-f101323cca9f")
        Me.dpnlGrelha.Location = New System.Drawing.Point(637, 125)
        Me.dpnlGrelha.Name = "dpnlGrelha"
        Me.dpnlGrelha.OriginalSize = New System.Drawing.Size(530, 200)
        Me.dpnlGrelha.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dpnlGrelha.SavedIndex = 0
        Me.dpnlGrelha.SavedSizeFactor = 1.0R
        Me.dpnlGrelha.Size = New System.Drawing.Size(530, 503)
        Me.dpnlGrelha.Text = "Lista"
        Me.dpnlGrelha.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.gcLista)
        Me.ControlContainer1.Location = New System.Drawing.Point(5, 38)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(521, 461)
        Me.ControlContainer1.TabIndex = 0
        '
        'gcLista
        '
        Me.gcLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLista.Location = New System.Drawing.Point(0, 0)
        Me.gcLista.MainView = Me.gc_gvLista
        Me.gcLista.MenuManager = Me.RibbonControl1
        Me.gcLista.Name = "gcLista"
        Me.gcLista.Size = New System.Drawing.Size(521, 461)
        Me.gcLista.TabIndex = 0
        Me.gcLista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvLista})
        '
        'gc_gvLista
        '
        Me.gc_gvLista.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_gvLista.Appearance.FocusedRow.Options.UseFont = True
        Me.gc_gvLista.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_gvLista.Appearance.HideSelectionRow.Options.UseFont = True
        Me.gc_gvLista.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gc_gvLista.GridControl = Me.gcLista
        Me.gc_gvLista.Name = "gc_gvLista"
        Me.gc_gvLista.OptionsBehavior.Editable = False
        Me.gc_gvLista.OptionsCustomization.AllowColumnMoving = False
        Me.gc_gvLista.OptionsCustomization.AllowGroup = False
        Me.gc_gvLista.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvLista.OptionsFind.ShowCloseButton = False
        Me.gc_gvLista.OptionsFind.ShowFindButton = False
        Me.gc_gvLista.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvLista.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvLista.OptionsMenu.EnableGroupPanelMenu = False
        Me.gc_gvLista.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvLista.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvLista.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvLista.OptionsView.ShowAutoFilterRow = True
        Me.gc_gvLista.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gc_gvLista.OptionsView.ShowGroupPanel = False
        Me.gc_gvLista.OptionsView.ShowIndicator = False
        '
        'dpnlLista
        '
        Me.dpnlLista.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dpnlLista.ID = New System.Guid("f0e3a81b-44bd-4933-a54c-dfce7162e4a8")
        Me.dpnlLista.Location = New System.Drawing.Point(0, 0)
        Me.dpnlLista.Name = "dpnlLista"
        Me.dpnlLista.OriginalSize = New System.Drawing.Size(296, 200)
        Me.dpnlLista.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dpnlLista.SavedIndex = 0
        Me.dpnlLista.SavedSizeFactor = 1.0R
        Me.dpnlLista.Size = New System.Drawing.Size(296, 378)
        Me.dpnlLista.Text = "Lista"
        Me.dpnlLista.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.tpnlLinhas)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.gbCabecalho)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 128)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1165, 495)
        Me.PanelControl1.TabIndex = 4
        '
        'tpnlLinhas
        '
        Me.tpnlLinhas.AllowCollapse = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tpnlLinhas.Controls.Add(Me.tnpLinhas)
        Me.tpnlLinhas.Controls.Add(Me.tnpResumoJogador)
        Me.tpnlLinhas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpnlLinhas.Location = New System.Drawing.Point(2, 181)
        Me.tpnlLinhas.Name = "tpnlLinhas"
        Me.tpnlLinhas.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpLinhas, Me.tnpResumoJogador})
        Me.tpnlLinhas.RegularSize = New System.Drawing.Size(1161, 262)
        Me.tpnlLinhas.SelectedPage = Me.tnpLinhas
        Me.tpnlLinhas.Size = New System.Drawing.Size(1161, 262)
        Me.tpnlLinhas.TabIndex = 10
        Me.tpnlLinhas.Text = "TabPane1"
        '
        'tnpLinhas
        '
        Me.tnpLinhas.Caption = "Linhas"
        Me.tnpLinhas.Controls.Add(Me.gcLinhas)
        Me.tnpLinhas.Name = "tnpLinhas"
        Me.tnpLinhas.Size = New System.Drawing.Size(1161, 233)
        '
        'gcLinhas
        '
        Me.gcLinhas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLinhas.EmbeddedNavigator.Buttons.CancelEdit.ImageIndex = 7
        Me.gcLinhas.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcLinhas.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcLinhas.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcLinhas.EmbeddedNavigator.Buttons.NextPage.Visible = False
        Me.gcLinhas.EmbeddedNavigator.Buttons.PrevPage.Visible = False
        Me.gcLinhas.EmbeddedNavigator.Buttons.Remove.ImageIndex = 10
        Me.gcLinhas.Location = New System.Drawing.Point(0, 0)
        Me.gcLinhas.MainView = Me.gc_gvLinhas
        Me.gcLinhas.MenuManager = Me.RibbonControl1
        Me.gcLinhas.Name = "gcLinhas"
        Me.gcLinhas.Size = New System.Drawing.Size(1161, 233)
        Me.gcLinhas.TabIndex = 0
        Me.gcLinhas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvLinhas})
        '
        'gc_gvLinhas
        '
        Me.gc_gvLinhas.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gc_gvLinhas.GridControl = Me.gcLinhas
        Me.gc_gvLinhas.IndicatorWidth = 30
        Me.gc_gvLinhas.Name = "gc_gvLinhas"
        Me.gc_gvLinhas.NewItemRowText = "Adicionar nova linha"
        Me.gc_gvLinhas.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvLinhas.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvLinhas.OptionsCustomization.AllowColumnMoving = False
        Me.gc_gvLinhas.OptionsCustomization.AllowFilter = False
        Me.gc_gvLinhas.OptionsCustomization.AllowGroup = False
        Me.gc_gvLinhas.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvLinhas.OptionsCustomization.AllowSort = False
        Me.gc_gvLinhas.OptionsFind.ShowCloseButton = False
        Me.gc_gvLinhas.OptionsFind.ShowFindButton = False
        Me.gc_gvLinhas.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvLinhas.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvLinhas.OptionsMenu.EnableGroupPanelMenu = False
        Me.gc_gvLinhas.OptionsMenu.ShowAddNewSummaryItem = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvLinhas.OptionsNavigation.AutoFocusNewRow = True
        Me.gc_gvLinhas.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvLinhas.OptionsSelection.UseIndicatorForSelection = False
        Me.gc_gvLinhas.OptionsView.ColumnAutoWidth = False
        Me.gc_gvLinhas.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvLinhas.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvLinhas.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.gc_gvLinhas.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gc_gvLinhas.OptionsView.ShowGroupPanel = False
        '
        'tnpResumoJogador
        '
        Me.tnpResumoJogador.Caption = "Resumo por Jogador"
        Me.tnpResumoJogador.Controls.Add(Me.gcResumoJogador)
        Me.tnpResumoJogador.Name = "tnpResumoJogador"
        Me.tnpResumoJogador.Size = New System.Drawing.Size(1145, 226)
        '
        'gcResumoJogador
        '
        Me.gcResumoJogador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcResumoJogador.Location = New System.Drawing.Point(0, 0)
        Me.gcResumoJogador.MainView = Me.gc_gvResumoJogador
        Me.gcResumoJogador.MenuManager = Me.RibbonControl1
        Me.gcResumoJogador.Name = "gcResumoJogador"
        Me.gcResumoJogador.Size = New System.Drawing.Size(1145, 226)
        Me.gcResumoJogador.TabIndex = 0
        Me.gcResumoJogador.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvResumoJogador})
        '
        'gc_gvResumoJogador
        '
        Me.gc_gvResumoJogador.Appearance.EvenRow.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gc_gvResumoJogador.Appearance.EvenRow.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.gc_gvResumoJogador.Appearance.EvenRow.Options.UseBackColor = True
        Me.gc_gvResumoJogador.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gc_gvResumoJogador.GridControl = Me.gcResumoJogador
        Me.gc_gvResumoJogador.Name = "gc_gvResumoJogador"
        Me.gc_gvResumoJogador.OptionsCustomization.AllowFilter = False
        Me.gc_gvResumoJogador.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvResumoJogador.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvResumoJogador.OptionsFind.ShowCloseButton = False
        Me.gc_gvResumoJogador.OptionsFind.ShowFindButton = False
        Me.gc_gvResumoJogador.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvResumoJogador.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvResumoJogador.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvResumoJogador.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gc_gvResumoJogador.OptionsView.AllowCellMerge = True
        Me.gc_gvResumoJogador.OptionsView.ColumnAutoWidth = False
        Me.gc_gvResumoJogador.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvResumoJogador.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvResumoJogador.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.gc_gvResumoJogador.OptionsView.ShowChildrenInGroupPanel = True
        Me.gc_gvResumoJogador.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gc_gvResumoJogador.OptionsView.ShowGroupPanelColumnsAsSingleRow = True
        Me.gc_gvResumoJogador.OptionsView.ShowIndicator = False
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.lblValorLiquido)
        Me.PanelControl3.Controls.Add(Me.txtTotalValorLiquido)
        Me.PanelControl3.Controls.Add(Me.lblValorMercadoria)
        Me.PanelControl3.Controls.Add(Me.txtTotalMercadoria)
        Me.PanelControl3.Controls.Add(Me.lblValorIVA)
        Me.PanelControl3.Controls.Add(Me.txtTotalIVA)
        Me.PanelControl3.Controls.Add(Me.lblValorDescontos)
        Me.PanelControl3.Controls.Add(Me.txtTotalDesconto)
        Me.PanelControl3.Controls.Add(Me.lblTotal)
        Me.PanelControl3.Controls.Add(Me.txtTotal)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 443)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1161, 50)
        Me.PanelControl3.TabIndex = 35
        '
        'lblValorLiquido
        '
        Me.lblValorLiquido.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblValorLiquido.Location = New System.Drawing.Point(215, 5)
        Me.lblValorLiquido.Name = "lblValorLiquido"
        Me.lblValorLiquido.Size = New System.Drawing.Size(99, 13)
        Me.lblValorLiquido.TabIndex = 48
        Me.lblValorLiquido.Text = "Valor Líquido:"
        '
        'txtTotalValorLiquido
        '
        Me.txtTotalValorLiquido.EditValue = "0"
        Me.txtTotalValorLiquido.Enabled = False
        Me.txtTotalValorLiquido.Location = New System.Drawing.Point(215, 24)
        Me.txtTotalValorLiquido.MenuManager = Me.RibbonControl1
        Me.txtTotalValorLiquido.Name = "txtTotalValorLiquido"
        Me.txtTotalValorLiquido.Properties.Mask.EditMask = "c2"
        Me.txtTotalValorLiquido.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotalValorLiquido.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotalValorLiquido.Properties.MaxLength = 100
        Me.txtTotalValorLiquido.Properties.ReadOnly = True
        Me.txtTotalValorLiquido.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotalValorLiquido.Size = New System.Drawing.Size(99, 20)
        Me.txtTotalValorLiquido.TabIndex = 47
        '
        'lblValorMercadoria
        '
        Me.lblValorMercadoria.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblValorMercadoria.Location = New System.Drawing.Point(5, 5)
        Me.lblValorMercadoria.Name = "lblValorMercadoria"
        Me.lblValorMercadoria.Size = New System.Drawing.Size(99, 13)
        Me.lblValorMercadoria.TabIndex = 46
        Me.lblValorMercadoria.Text = "Mercadoria:"
        '
        'txtTotalMercadoria
        '
        Me.txtTotalMercadoria.EditValue = "0"
        Me.txtTotalMercadoria.Enabled = False
        Me.txtTotalMercadoria.Location = New System.Drawing.Point(5, 24)
        Me.txtTotalMercadoria.MenuManager = Me.RibbonControl1
        Me.txtTotalMercadoria.Name = "txtTotalMercadoria"
        Me.txtTotalMercadoria.Properties.Mask.EditMask = "c2"
        Me.txtTotalMercadoria.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotalMercadoria.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotalMercadoria.Properties.MaxLength = 100
        Me.txtTotalMercadoria.Properties.ReadOnly = True
        Me.txtTotalMercadoria.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotalMercadoria.Size = New System.Drawing.Size(99, 20)
        Me.txtTotalMercadoria.TabIndex = 45
        '
        'lblValorIVA
        '
        Me.lblValorIVA.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblValorIVA.Location = New System.Drawing.Point(320, 5)
        Me.lblValorIVA.Name = "lblValorIVA"
        Me.lblValorIVA.Size = New System.Drawing.Size(99, 13)
        Me.lblValorIVA.TabIndex = 44
        Me.lblValorIVA.Text = "IVA:"
        '
        'txtTotalIVA
        '
        Me.txtTotalIVA.EditValue = "0"
        Me.txtTotalIVA.Enabled = False
        Me.txtTotalIVA.Location = New System.Drawing.Point(320, 24)
        Me.txtTotalIVA.MenuManager = Me.RibbonControl1
        Me.txtTotalIVA.Name = "txtTotalIVA"
        Me.txtTotalIVA.Properties.Mask.EditMask = "c2"
        Me.txtTotalIVA.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotalIVA.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotalIVA.Properties.MaxLength = 100
        Me.txtTotalIVA.Properties.ReadOnly = True
        Me.txtTotalIVA.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotalIVA.Size = New System.Drawing.Size(99, 20)
        Me.txtTotalIVA.TabIndex = 43
        '
        'lblValorDescontos
        '
        Me.lblValorDescontos.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblValorDescontos.Location = New System.Drawing.Point(110, 5)
        Me.lblValorDescontos.Name = "lblValorDescontos"
        Me.lblValorDescontos.Size = New System.Drawing.Size(99, 13)
        Me.lblValorDescontos.TabIndex = 42
        Me.lblValorDescontos.Text = "Desconto:"
        '
        'txtTotalDesconto
        '
        Me.txtTotalDesconto.EditValue = "0"
        Me.txtTotalDesconto.Enabled = False
        Me.txtTotalDesconto.Location = New System.Drawing.Point(110, 24)
        Me.txtTotalDesconto.MenuManager = Me.RibbonControl1
        Me.txtTotalDesconto.Name = "txtTotalDesconto"
        Me.txtTotalDesconto.Properties.Mask.EditMask = "c2"
        Me.txtTotalDesconto.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotalDesconto.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotalDesconto.Properties.MaxLength = 100
        Me.txtTotalDesconto.Properties.ReadOnly = True
        Me.txtTotalDesconto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotalDesconto.Size = New System.Drawing.Size(99, 20)
        Me.txtTotalDesconto.TabIndex = 41
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTotal.Location = New System.Drawing.Point(1059, 5)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(99, 13)
        Me.lblTotal.TabIndex = 40
        Me.lblTotal.Text = "Total:"
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.EditValue = "0"
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(1059, 24)
        Me.txtTotal.MenuManager = Me.RibbonControl1
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Properties.Mask.EditMask = "c2"
        Me.txtTotal.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtTotal.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtTotal.Properties.MaxLength = 100
        Me.txtTotal.Properties.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(99, 20)
        Me.txtTotal.TabIndex = 39
        '
        'gbCabecalho
        '
        Me.gbCabecalho.Controls.Add(Me.chkConcluida)
        Me.gbCabecalho.Controls.Add(Me.lblSeccao)
        Me.gbCabecalho.Controls.Add(Me.glueSeccao)
        Me.gbCabecalho.Controls.Add(Me.lblDesconto)
        Me.gbCabecalho.Controls.Add(Me.txtDesconto)
        Me.gbCabecalho.Controls.Add(Me.lblExercicio)
        Me.gbCabecalho.Controls.Add(Me.glueExercicio)
        Me.gbCabecalho.Controls.Add(Me.PanelControl2)
        Me.gbCabecalho.Controls.Add(Me.lblNumExterno)
        Me.gbCabecalho.Controls.Add(Me.txtNumExterno)
        Me.gbCabecalho.Controls.Add(Me.dtpData)
        Me.gbCabecalho.Controls.Add(Me.lblData)
        Me.gbCabecalho.Controls.Add(Me.lblNumero)
        Me.gbCabecalho.Controls.Add(Me.txtNumero)
        Me.gbCabecalho.Controls.Add(Me.txtTipoDoc)
        Me.gbCabecalho.Controls.Add(Me.lblTipoDoc)
        Me.gbCabecalho.Controls.Add(Me.glueTipoDoc)
        Me.gbCabecalho.Controls.Add(Me.txtCliente)
        Me.gbCabecalho.Controls.Add(Me.lblCliente)
        Me.gbCabecalho.Controls.Add(Me.glueCliente)
        Me.gbCabecalho.Controls.Add(Me.chkAnulado)
        Me.gbCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbCabecalho.Location = New System.Drawing.Point(2, 2)
        Me.gbCabecalho.Name = "gbCabecalho"
        Me.gbCabecalho.Size = New System.Drawing.Size(1161, 179)
        Me.gbCabecalho.TabIndex = 11
        '
        'chkConcluida
        '
        Me.chkConcluida.Location = New System.Drawing.Point(316, 68)
        Me.chkConcluida.MenuManager = Me.RibbonControl1
        Me.chkConcluida.Name = "chkConcluida"
        Me.chkConcluida.Properties.Caption = "Concluída"
        Me.chkConcluida.Size = New System.Drawing.Size(85, 20)
        Me.chkConcluida.TabIndex = 41
        '
        'lblSeccao
        '
        Me.lblSeccao.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblSeccao.Location = New System.Drawing.Point(22, 23)
        Me.lblSeccao.Name = "lblSeccao"
        Me.lblSeccao.Size = New System.Drawing.Size(96, 13)
        Me.lblSeccao.TabIndex = 40
        Me.lblSeccao.Text = "Secção:"
        '
        'glueSeccao
        '
        Me.glueSeccao.Location = New System.Drawing.Point(22, 42)
        Me.glueSeccao.MenuManager = Me.RibbonControl1
        Me.glueSeccao.Name = "glueSeccao"
        Me.glueSeccao.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueSeccao.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueSeccao.Properties.NullText = ""
        Me.glueSeccao.Properties.PopupView = Me.gluevSeccao
        Me.glueSeccao.Properties.ShowFooter = False
        Me.glueSeccao.Size = New System.Drawing.Size(96, 20)
        Me.glueSeccao.TabIndex = 39
        '
        'gluevSeccao
        '
        Me.gluevSeccao.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevSeccao.Name = "gluevSeccao"
        Me.gluevSeccao.OptionsCustomization.AllowColumnMoving = False
        Me.gluevSeccao.OptionsCustomization.AllowFilter = False
        Me.gluevSeccao.OptionsCustomization.AllowGroup = False
        Me.gluevSeccao.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevSeccao.OptionsFind.ShowCloseButton = False
        Me.gluevSeccao.OptionsFind.ShowFindButton = False
        Me.gluevSeccao.OptionsMenu.EnableColumnMenu = False
        Me.gluevSeccao.OptionsMenu.EnableFooterMenu = False
        Me.gluevSeccao.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevSeccao.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevSeccao.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevSeccao.OptionsView.ColumnAutoWidth = False
        Me.gluevSeccao.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevSeccao.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevSeccao.OptionsView.ShowAutoFilterRow = True
        Me.gluevSeccao.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevSeccao.OptionsView.ShowGroupPanel = False
        Me.gluevSeccao.OptionsView.ShowIndicator = False
        '
        'lblDesconto
        '
        Me.lblDesconto.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDesconto.Location = New System.Drawing.Point(213, 107)
        Me.lblDesconto.Name = "lblDesconto"
        Me.lblDesconto.Size = New System.Drawing.Size(69, 13)
        Me.lblDesconto.TabIndex = 38
        Me.lblDesconto.Text = "Desconto:"
        '
        'txtDesconto
        '
        Me.txtDesconto.Location = New System.Drawing.Point(213, 126)
        Me.txtDesconto.MenuManager = Me.RibbonControl1
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Properties.Mask.EditMask = "n2"
        Me.txtDesconto.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDesconto.Properties.MaxLength = 100
        Me.txtDesconto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDesconto.Size = New System.Drawing.Size(69, 20)
        Me.txtDesconto.TabIndex = 37
        '
        'lblExercicio
        '
        Me.lblExercicio.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblExercicio.Location = New System.Drawing.Point(124, 23)
        Me.lblExercicio.Name = "lblExercicio"
        Me.lblExercicio.Size = New System.Drawing.Size(96, 13)
        Me.lblExercicio.TabIndex = 36
        Me.lblExercicio.Text = "Exercicio:"
        '
        'glueExercicio
        '
        Me.glueExercicio.Location = New System.Drawing.Point(124, 42)
        Me.glueExercicio.MenuManager = Me.RibbonControl1
        Me.glueExercicio.Name = "glueExercicio"
        Me.glueExercicio.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueExercicio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueExercicio.Properties.NullText = ""
        Me.glueExercicio.Properties.PopupView = Me.gluevExercicio
        Me.glueExercicio.Properties.ShowFooter = False
        Me.glueExercicio.Size = New System.Drawing.Size(96, 20)
        Me.glueExercicio.TabIndex = 35
        '
        'gluevExercicio
        '
        Me.gluevExercicio.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevExercicio.Name = "gluevExercicio"
        Me.gluevExercicio.OptionsCustomization.AllowColumnMoving = False
        Me.gluevExercicio.OptionsCustomization.AllowFilter = False
        Me.gluevExercicio.OptionsCustomization.AllowGroup = False
        Me.gluevExercicio.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevExercicio.OptionsFind.ShowCloseButton = False
        Me.gluevExercicio.OptionsFind.ShowFindButton = False
        Me.gluevExercicio.OptionsMenu.EnableColumnMenu = False
        Me.gluevExercicio.OptionsMenu.EnableFooterMenu = False
        Me.gluevExercicio.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevExercicio.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevExercicio.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevExercicio.OptionsView.ColumnAutoWidth = False
        Me.gluevExercicio.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevExercicio.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevExercicio.OptionsView.ShowAutoFilterRow = True
        Me.gluevExercicio.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevExercicio.OptionsView.ShowGroupPanel = False
        Me.gluevExercicio.OptionsView.ShowIndicator = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl2.Controls.Add(Me.tpnlCabecalho)
        Me.PanelControl2.Location = New System.Drawing.Point(407, 19)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(749, 154)
        Me.PanelControl2.TabIndex = 34
        '
        'tpnlCabecalho
        '
        Me.tpnlCabecalho.AllowCollapse = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tpnlCabecalho.Controls.Add(Me.tnpGeral)
        Me.tpnlCabecalho.Controls.Add(Me.tnpObservacoes)
        Me.tpnlCabecalho.Controls.Add(Me.tnpEstado)
        Me.tpnlCabecalho.Controls.Add(Me.tnpERP)
        Me.tpnlCabecalho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpnlCabecalho.Location = New System.Drawing.Point(2, 2)
        Me.tpnlCabecalho.Name = "tpnlCabecalho"
        Me.tpnlCabecalho.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpGeral, Me.tnpObservacoes, Me.tnpEstado, Me.tnpERP})
        Me.tpnlCabecalho.RegularSize = New System.Drawing.Size(745, 150)
        Me.tpnlCabecalho.SelectedPage = Me.tnpGeral
        Me.tpnlCabecalho.Size = New System.Drawing.Size(745, 150)
        Me.tpnlCabecalho.TabIndex = 33
        Me.tpnlCabecalho.Text = "TabPane1"
        '
        'tnpGeral
        '
        Me.tnpGeral.Caption = "Geral"
        Me.tnpGeral.Controls.Add(Me.lblMoeda)
        Me.tnpGeral.Controls.Add(Me.glueMoeda)
        Me.tnpGeral.Controls.Add(Me.lblCondPag)
        Me.tnpGeral.Controls.Add(Me.glueCondPag)
        Me.tnpGeral.Name = "tnpGeral"
        Me.tnpGeral.Size = New System.Drawing.Size(745, 121)
        '
        'lblMoeda
        '
        Me.lblMoeda.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblMoeda.Location = New System.Drawing.Point(3, 59)
        Me.lblMoeda.Name = "lblMoeda"
        Me.lblMoeda.Size = New System.Drawing.Size(140, 13)
        Me.lblMoeda.TabIndex = 44
        Me.lblMoeda.Text = "Moeda:"
        '
        'glueMoeda
        '
        Me.glueMoeda.Location = New System.Drawing.Point(3, 78)
        Me.glueMoeda.MenuManager = Me.RibbonControl1
        Me.glueMoeda.Name = "glueMoeda"
        Me.glueMoeda.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueMoeda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueMoeda.Properties.NullText = ""
        Me.glueMoeda.Properties.PopupView = Me.gluevMoeda
        Me.glueMoeda.Properties.ShowFooter = False
        Me.glueMoeda.Size = New System.Drawing.Size(140, 20)
        Me.glueMoeda.TabIndex = 43
        '
        'gluevMoeda
        '
        Me.gluevMoeda.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevMoeda.Name = "gluevMoeda"
        Me.gluevMoeda.OptionsCustomization.AllowColumnMoving = False
        Me.gluevMoeda.OptionsCustomization.AllowFilter = False
        Me.gluevMoeda.OptionsCustomization.AllowGroup = False
        Me.gluevMoeda.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevMoeda.OptionsFind.ShowCloseButton = False
        Me.gluevMoeda.OptionsFind.ShowFindButton = False
        Me.gluevMoeda.OptionsMenu.EnableColumnMenu = False
        Me.gluevMoeda.OptionsMenu.EnableFooterMenu = False
        Me.gluevMoeda.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevMoeda.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevMoeda.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevMoeda.OptionsView.ColumnAutoWidth = False
        Me.gluevMoeda.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevMoeda.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevMoeda.OptionsView.ShowAutoFilterRow = True
        Me.gluevMoeda.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevMoeda.OptionsView.ShowGroupPanel = False
        Me.gluevMoeda.OptionsView.ShowIndicator = False
        '
        'lblCondPag
        '
        Me.lblCondPag.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCondPag.Location = New System.Drawing.Point(3, 9)
        Me.lblCondPag.Name = "lblCondPag"
        Me.lblCondPag.Size = New System.Drawing.Size(140, 13)
        Me.lblCondPag.TabIndex = 42
        Me.lblCondPag.Text = "Condição de Pagamento"
        '
        'glueCondPag
        '
        Me.glueCondPag.Location = New System.Drawing.Point(3, 28)
        Me.glueCondPag.MenuManager = Me.RibbonControl1
        Me.glueCondPag.Name = "glueCondPag"
        Me.glueCondPag.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueCondPag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueCondPag.Properties.NullText = ""
        Me.glueCondPag.Properties.PopupView = Me.gluevCondPag
        Me.glueCondPag.Properties.ShowFooter = False
        Me.glueCondPag.Size = New System.Drawing.Size(140, 20)
        Me.glueCondPag.TabIndex = 41
        '
        'gluevCondPag
        '
        Me.gluevCondPag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevCondPag.Name = "gluevCondPag"
        Me.gluevCondPag.OptionsCustomization.AllowColumnMoving = False
        Me.gluevCondPag.OptionsCustomization.AllowFilter = False
        Me.gluevCondPag.OptionsCustomization.AllowGroup = False
        Me.gluevCondPag.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevCondPag.OptionsFind.ShowCloseButton = False
        Me.gluevCondPag.OptionsFind.ShowFindButton = False
        Me.gluevCondPag.OptionsMenu.EnableColumnMenu = False
        Me.gluevCondPag.OptionsMenu.EnableFooterMenu = False
        Me.gluevCondPag.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevCondPag.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevCondPag.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevCondPag.OptionsView.ColumnAutoWidth = False
        Me.gluevCondPag.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevCondPag.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevCondPag.OptionsView.ShowAutoFilterRow = True
        Me.gluevCondPag.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevCondPag.OptionsView.ShowGroupPanel = False
        Me.gluevCondPag.OptionsView.ShowIndicator = False
        '
        'tnpObservacoes
        '
        Me.tnpObservacoes.Caption = "Observações"
        Me.tnpObservacoes.Controls.Add(Me.txtCabObs)
        Me.tnpObservacoes.Name = "tnpObservacoes"
        Me.tnpObservacoes.Size = New System.Drawing.Size(745, 121)
        '
        'txtCabObs
        '
        Me.txtCabObs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCabObs.Location = New System.Drawing.Point(0, 0)
        Me.txtCabObs.MenuManager = Me.RibbonControl1
        Me.txtCabObs.Name = "txtCabObs"
        Me.txtCabObs.Size = New System.Drawing.Size(745, 121)
        Me.txtCabObs.TabIndex = 0
        '
        'tnpEstado
        '
        Me.tnpEstado.Caption = "Estado"
        Me.tnpEstado.Controls.Add(Me.glueEstados)
        Me.tnpEstado.Controls.Add(Me.txtEstado_Obs)
        Me.tnpEstado.Controls.Add(Me.dtpEstado_Data)
        Me.tnpEstado.Controls.Add(Me.LabelControl2)
        Me.tnpEstado.Controls.Add(Me.lblEstado)
        Me.tnpEstado.Name = "tnpEstado"
        Me.tnpEstado.Size = New System.Drawing.Size(745, 121)
        '
        'glueEstados
        '
        Me.glueEstados.Location = New System.Drawing.Point(3, 28)
        Me.glueEstados.MenuManager = Me.RibbonControl1
        Me.glueEstados.Name = "glueEstados"
        Me.glueEstados.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueEstados.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueEstados.Properties.NullText = "Selecione um estado..."
        Me.glueEstados.Properties.PopupView = Me.gluevEstados
        Me.glueEstados.Properties.ShowFooter = False
        Me.glueEstados.Size = New System.Drawing.Size(324, 20)
        Me.glueEstados.TabIndex = 41
        '
        'gluevEstados
        '
        Me.gluevEstados.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevEstados.Name = "gluevEstados"
        Me.gluevEstados.OptionsCustomization.AllowColumnMoving = False
        Me.gluevEstados.OptionsCustomization.AllowFilter = False
        Me.gluevEstados.OptionsCustomization.AllowGroup = False
        Me.gluevEstados.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevEstados.OptionsFind.ShowCloseButton = False
        Me.gluevEstados.OptionsFind.ShowFindButton = False
        Me.gluevEstados.OptionsMenu.EnableColumnMenu = False
        Me.gluevEstados.OptionsMenu.EnableFooterMenu = False
        Me.gluevEstados.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevEstados.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevEstados.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevEstados.OptionsView.ColumnAutoWidth = False
        Me.gluevEstados.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevEstados.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevEstados.OptionsView.ShowAutoFilterRow = True
        Me.gluevEstados.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevEstados.OptionsView.ShowGroupPanel = False
        Me.gluevEstados.OptionsView.ShowIndicator = False
        '
        'txtEstado_Obs
        '
        Me.txtEstado_Obs.Location = New System.Drawing.Point(3, 54)
        Me.txtEstado_Obs.MenuManager = Me.RibbonControl1
        Me.txtEstado_Obs.Name = "txtEstado_Obs"
        Me.txtEstado_Obs.Size = New System.Drawing.Size(575, 47)
        Me.txtEstado_Obs.TabIndex = 37
        '
        'dtpEstado_Data
        '
        Me.dtpEstado_Data.EditValue = New Date(2017, 8, 7, 12, 42, 10, 0)
        Me.dtpEstado_Data.Location = New System.Drawing.Point(333, 28)
        Me.dtpEstado_Data.MenuManager = Me.RibbonControl1
        Me.dtpEstado_Data.Name = "dtpEstado_Data"
        Me.dtpEstado_Data.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpEstado_Data.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpEstado_Data.Size = New System.Drawing.Size(83, 20)
        Me.dtpEstado_Data.TabIndex = 36
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(333, 9)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl2.TabIndex = 35
        Me.LabelControl2.Text = "Data:"
        '
        'lblEstado
        '
        Me.lblEstado.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblEstado.Location = New System.Drawing.Point(3, 9)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(324, 13)
        Me.lblEstado.TabIndex = 34
        Me.lblEstado.Text = "Estado:"
        '
        'tnpERP
        '
        Me.tnpERP.Caption = "Info Eticadata"
        Me.tnpERP.Controls.Add(Me.lblNumeroIdentificativo)
        Me.tnpERP.Controls.Add(Me.txtStrNumero)
        Me.tnpERP.Controls.Add(Me.lblERP_Numero)
        Me.tnpERP.Controls.Add(Me.txtERP_Numero)
        Me.tnpERP.Controls.Add(Me.lblERP_TipoDoc)
        Me.tnpERP.Controls.Add(Me.txtERP_TipoDoc)
        Me.tnpERP.Controls.Add(Me.lblERP_Exercicio)
        Me.tnpERP.Controls.Add(Me.txtERP_Exercicio)
        Me.tnpERP.Controls.Add(Me.lblERP_Seccao)
        Me.tnpERP.Controls.Add(Me.txtERP_Seccao)
        Me.tnpERP.Name = "tnpERP"
        Me.tnpERP.Size = New System.Drawing.Size(745, 121)
        '
        'lblNumeroIdentificativo
        '
        Me.lblNumeroIdentificativo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumeroIdentificativo.Location = New System.Drawing.Point(371, 9)
        Me.lblNumeroIdentificativo.Name = "lblNumeroIdentificativo"
        Me.lblNumeroIdentificativo.Size = New System.Drawing.Size(110, 13)
        Me.lblNumeroIdentificativo.TabIndex = 38
        Me.lblNumeroIdentificativo.Text = "Número Identificativo:"
        '
        'txtStrNumero
        '
        Me.txtStrNumero.Location = New System.Drawing.Point(371, 28)
        Me.txtStrNumero.MenuManager = Me.RibbonControl1
        Me.txtStrNumero.Name = "txtStrNumero"
        Me.txtStrNumero.Properties.Mask.EditMask = "n0"
        Me.txtStrNumero.Properties.MaxLength = 100
        Me.txtStrNumero.Properties.ReadOnly = True
        Me.txtStrNumero.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStrNumero.Size = New System.Drawing.Size(110, 20)
        Me.txtStrNumero.TabIndex = 37
        '
        'lblERP_Numero
        '
        Me.lblERP_Numero.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblERP_Numero.Location = New System.Drawing.Point(279, 9)
        Me.lblERP_Numero.Name = "lblERP_Numero"
        Me.lblERP_Numero.Size = New System.Drawing.Size(86, 13)
        Me.lblERP_Numero.TabIndex = 36
        Me.lblERP_Numero.Text = "Número:"
        '
        'txtERP_Numero
        '
        Me.txtERP_Numero.Location = New System.Drawing.Point(279, 28)
        Me.txtERP_Numero.MenuManager = Me.RibbonControl1
        Me.txtERP_Numero.Name = "txtERP_Numero"
        Me.txtERP_Numero.Properties.Mask.EditMask = "n0"
        Me.txtERP_Numero.Properties.MaxLength = 100
        Me.txtERP_Numero.Properties.ReadOnly = True
        Me.txtERP_Numero.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtERP_Numero.Size = New System.Drawing.Size(86, 20)
        Me.txtERP_Numero.TabIndex = 35
        '
        'lblERP_TipoDoc
        '
        Me.lblERP_TipoDoc.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblERP_TipoDoc.Location = New System.Drawing.Point(187, 9)
        Me.lblERP_TipoDoc.Name = "lblERP_TipoDoc"
        Me.lblERP_TipoDoc.Size = New System.Drawing.Size(86, 13)
        Me.lblERP_TipoDoc.TabIndex = 34
        Me.lblERP_TipoDoc.Text = "Tipo:"
        '
        'txtERP_TipoDoc
        '
        Me.txtERP_TipoDoc.Location = New System.Drawing.Point(187, 28)
        Me.txtERP_TipoDoc.MenuManager = Me.RibbonControl1
        Me.txtERP_TipoDoc.Name = "txtERP_TipoDoc"
        Me.txtERP_TipoDoc.Properties.Mask.EditMask = "n0"
        Me.txtERP_TipoDoc.Properties.MaxLength = 100
        Me.txtERP_TipoDoc.Properties.ReadOnly = True
        Me.txtERP_TipoDoc.Size = New System.Drawing.Size(86, 20)
        Me.txtERP_TipoDoc.TabIndex = 33
        '
        'lblERP_Exercicio
        '
        Me.lblERP_Exercicio.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblERP_Exercicio.Location = New System.Drawing.Point(95, 9)
        Me.lblERP_Exercicio.Name = "lblERP_Exercicio"
        Me.lblERP_Exercicio.Size = New System.Drawing.Size(86, 13)
        Me.lblERP_Exercicio.TabIndex = 32
        Me.lblERP_Exercicio.Text = "Exercício:"
        '
        'txtERP_Exercicio
        '
        Me.txtERP_Exercicio.Location = New System.Drawing.Point(95, 28)
        Me.txtERP_Exercicio.MenuManager = Me.RibbonControl1
        Me.txtERP_Exercicio.Name = "txtERP_Exercicio"
        Me.txtERP_Exercicio.Properties.Mask.EditMask = "n0"
        Me.txtERP_Exercicio.Properties.MaxLength = 100
        Me.txtERP_Exercicio.Properties.ReadOnly = True
        Me.txtERP_Exercicio.Size = New System.Drawing.Size(86, 20)
        Me.txtERP_Exercicio.TabIndex = 31
        '
        'lblERP_Seccao
        '
        Me.lblERP_Seccao.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblERP_Seccao.Location = New System.Drawing.Point(3, 9)
        Me.lblERP_Seccao.Name = "lblERP_Seccao"
        Me.lblERP_Seccao.Size = New System.Drawing.Size(86, 13)
        Me.lblERP_Seccao.TabIndex = 30
        Me.lblERP_Seccao.Text = "Secção:"
        '
        'txtERP_Seccao
        '
        Me.txtERP_Seccao.Location = New System.Drawing.Point(3, 28)
        Me.txtERP_Seccao.MenuManager = Me.RibbonControl1
        Me.txtERP_Seccao.Name = "txtERP_Seccao"
        Me.txtERP_Seccao.Properties.Mask.EditMask = "n0"
        Me.txtERP_Seccao.Properties.MaxLength = 100
        Me.txtERP_Seccao.Properties.ReadOnly = True
        Me.txtERP_Seccao.Size = New System.Drawing.Size(86, 20)
        Me.txtERP_Seccao.TabIndex = 29
        '
        'lblNumExterno
        '
        Me.lblNumExterno.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumExterno.Location = New System.Drawing.Point(288, 107)
        Me.lblNumExterno.Name = "lblNumExterno"
        Me.lblNumExterno.Size = New System.Drawing.Size(113, 13)
        Me.lblNumExterno.TabIndex = 32
        Me.lblNumExterno.Text = "Nº Externo:"
        '
        'txtNumExterno
        '
        Me.txtNumExterno.Location = New System.Drawing.Point(288, 126)
        Me.txtNumExterno.MenuManager = Me.RibbonControl1
        Me.txtNumExterno.Name = "txtNumExterno"
        Me.txtNumExterno.Properties.MaxLength = 100
        Me.txtNumExterno.Size = New System.Drawing.Size(113, 20)
        Me.txtNumExterno.TabIndex = 31
        '
        'dtpData
        '
        Me.dtpData.EditValue = New Date(2017, 8, 7, 12, 42, 10, 0)
        Me.dtpData.Location = New System.Drawing.Point(124, 126)
        Me.dtpData.MenuManager = Me.RibbonControl1
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpData.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpData.Size = New System.Drawing.Size(83, 20)
        Me.dtpData.TabIndex = 30
        '
        'lblData
        '
        Me.lblData.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblData.Location = New System.Drawing.Point(124, 107)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(83, 13)
        Me.lblData.TabIndex = 29
        Me.lblData.Text = "Data:"
        '
        'lblNumero
        '
        Me.lblNumero.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumero.Location = New System.Drawing.Point(315, 23)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(86, 13)
        Me.lblNumero.TabIndex = 28
        Me.lblNumero.Text = "Número:"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(315, 42)
        Me.txtNumero.MenuManager = Me.RibbonControl1
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Properties.Mask.EditMask = "n0"
        Me.txtNumero.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtNumero.Properties.MaxLength = 100
        Me.txtNumero.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNumero.Size = New System.Drawing.Size(86, 20)
        Me.txtNumero.TabIndex = 27
        '
        'txtTipoDoc
        '
        Me.txtTipoDoc.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTipoDoc.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.txtTipoDoc.Appearance.Options.UseBackColor = True
        Me.txtTipoDoc.Appearance.Options.UseForeColor = True
        Me.txtTipoDoc.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.txtTipoDoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtTipoDoc.Location = New System.Drawing.Point(22, 68)
        Me.txtTipoDoc.Name = "txtTipoDoc"
        Me.txtTipoDoc.Size = New System.Drawing.Size(198, 17)
        Me.txtTipoDoc.TabIndex = 25
        Me.txtTipoDoc.Text = "[Cod] Tipo Documento"
        '
        'lblTipoDoc
        '
        Me.lblTipoDoc.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTipoDoc.Location = New System.Drawing.Point(226, 23)
        Me.lblTipoDoc.Name = "lblTipoDoc"
        Me.lblTipoDoc.Size = New System.Drawing.Size(83, 13)
        Me.lblTipoDoc.TabIndex = 24
        Me.lblTipoDoc.Text = "Tipo:"
        '
        'glueTipoDoc
        '
        Me.glueTipoDoc.Location = New System.Drawing.Point(226, 42)
        Me.glueTipoDoc.MenuManager = Me.RibbonControl1
        Me.glueTipoDoc.Name = "glueTipoDoc"
        Me.glueTipoDoc.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueTipoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueTipoDoc.Properties.NullText = ""
        Me.glueTipoDoc.Properties.PopupView = Me.gluevTipoDoc
        Me.glueTipoDoc.Properties.ShowFooter = False
        Me.glueTipoDoc.Size = New System.Drawing.Size(83, 20)
        Me.glueTipoDoc.TabIndex = 23
        '
        'gluevTipoDoc
        '
        Me.gluevTipoDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevTipoDoc.Name = "gluevTipoDoc"
        Me.gluevTipoDoc.OptionsCustomization.AllowColumnMoving = False
        Me.gluevTipoDoc.OptionsCustomization.AllowFilter = False
        Me.gluevTipoDoc.OptionsCustomization.AllowGroup = False
        Me.gluevTipoDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevTipoDoc.OptionsFind.ShowCloseButton = False
        Me.gluevTipoDoc.OptionsFind.ShowFindButton = False
        Me.gluevTipoDoc.OptionsMenu.EnableColumnMenu = False
        Me.gluevTipoDoc.OptionsMenu.EnableFooterMenu = False
        Me.gluevTipoDoc.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevTipoDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevTipoDoc.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevTipoDoc.OptionsView.ColumnAutoWidth = False
        Me.gluevTipoDoc.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevTipoDoc.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevTipoDoc.OptionsView.ShowAutoFilterRow = True
        Me.gluevTipoDoc.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevTipoDoc.OptionsView.ShowGroupPanel = False
        Me.gluevTipoDoc.OptionsView.ShowIndicator = False
        '
        'txtCliente
        '
        Me.txtCliente.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtCliente.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.txtCliente.Appearance.Options.UseBackColor = True
        Me.txtCliente.Appearance.Options.UseForeColor = True
        Me.txtCliente.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.txtCliente.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtCliente.Location = New System.Drawing.Point(22, 152)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(379, 17)
        Me.txtCliente.TabIndex = 22
        Me.txtCliente.Text = "[Cod] Nome Cliente"
        '
        'lblCliente
        '
        Me.lblCliente.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCliente.Location = New System.Drawing.Point(22, 107)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(96, 13)
        Me.lblCliente.TabIndex = 21
        Me.lblCliente.Text = "Cliente:"
        '
        'glueCliente
        '
        Me.glueCliente.Location = New System.Drawing.Point(22, 126)
        Me.glueCliente.MenuManager = Me.RibbonControl1
        Me.glueCliente.Name = "glueCliente"
        Me.glueCliente.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueCliente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueCliente.Properties.NullText = ""
        Me.glueCliente.Properties.PopupFormMinSize = New System.Drawing.Size(700, 0)
        Me.glueCliente.Properties.PopupView = Me.gluevCliente
        Me.glueCliente.Properties.ShowFooter = False
        Me.glueCliente.Size = New System.Drawing.Size(96, 20)
        Me.glueCliente.TabIndex = 20
        '
        'gluevCliente
        '
        Me.gluevCliente.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevCliente.Name = "gluevCliente"
        Me.gluevCliente.OptionsCustomization.AllowColumnMoving = False
        Me.gluevCliente.OptionsCustomization.AllowFilter = False
        Me.gluevCliente.OptionsCustomization.AllowGroup = False
        Me.gluevCliente.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevCliente.OptionsFind.ShowCloseButton = False
        Me.gluevCliente.OptionsFind.ShowFindButton = False
        Me.gluevCliente.OptionsMenu.EnableColumnMenu = False
        Me.gluevCliente.OptionsMenu.EnableFooterMenu = False
        Me.gluevCliente.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevCliente.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevCliente.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevCliente.OptionsView.ColumnAutoWidth = False
        Me.gluevCliente.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevCliente.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevCliente.OptionsView.ShowAutoFilterRow = True
        Me.gluevCliente.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevCliente.OptionsView.ShowGroupPanel = False
        Me.gluevCliente.OptionsView.ShowIndicator = False
        '
        'chkAnulado
        '
        Me.chkAnulado.Enabled = False
        Me.chkAnulado.Location = New System.Drawing.Point(226, 68)
        Me.chkAnulado.MenuManager = Me.RibbonControl1
        Me.chkAnulado.Name = "chkAnulado"
        Me.chkAnulado.Properties.Caption = "Anulado"
        Me.chkAnulado.Properties.ReadOnly = True
        Me.chkAnulado.Size = New System.Drawing.Size(83, 20)
        Me.chkAnulado.TabIndex = 9
        '
        'FormEncomendas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1190, 649)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.hideContainerRight)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 500)
        Me.Name = "FormEncomendas"
        Me.Text = "Encomenda"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hideContainerRight.ResumeLayout(False)
        Me.dpnlGrelha.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.tpnlLinhas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpnlLinhas.ResumeLayout(False)
        Me.tnpLinhas.ResumeLayout(False)
        CType(Me.gcLinhas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvLinhas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpResumoJogador.ResumeLayout(False)
        CType(Me.gcResumoJogador, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvResumoJogador, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.txtTotalValorLiquido.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalMercadoria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalIVA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDesconto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbCabecalho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCabecalho.ResumeLayout(False)
        CType(Me.chkConcluida.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueSeccao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevSeccao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDesconto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueExercicio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevExercicio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.tpnlCabecalho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpnlCabecalho.ResumeLayout(False)
        Me.tnpGeral.ResumeLayout(False)
        CType(Me.glueMoeda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevMoeda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueCondPag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevCondPag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpObservacoes.ResumeLayout(False)
        CType(Me.txtCabObs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpEstado.ResumeLayout(False)
        CType(Me.glueEstados.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevEstados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstado_Obs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEstado_Data.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEstado_Data.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpERP.ResumeLayout(False)
        CType(Me.txtStrNumero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtERP_Numero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtERP_TipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtERP_Exercicio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtERP_Seccao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumExterno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueCliente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAnulado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

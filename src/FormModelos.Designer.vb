<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormModelos
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormModelos))
        Dim ContextButton1 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Dim ContextButton2 As DevExpress.Utils.ContextButton = New DevExpress.Utils.ContextButton()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnNovo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGuardar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFechar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrimeiro = New DevExpress.XtraBars.BarButtonItem()
        Me.btnUltimo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnterior = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeguinte = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgNavegacao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgEdicao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgFechar = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.dpnlGrelha = New DevExpress.XtraBars.Docking.DockPanel()
        Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.gcLista = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvLista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dpnlLista = New DevExpress.XtraBars.Docking.DockPanel()
        Me.lblCodigo = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblDescricao = New DevExpress.XtraEditors.LabelControl()
        Me.txtDescricao = New DevExpress.XtraEditors.TextEdit()
        Me.txtCodigo = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.glueTiposArtigo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevTiposArtigo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueFamilias = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevFamilias = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueUnidades = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevUnidades = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueGrelhasCor = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevGrelhasCor = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueTaxasIva = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevTaxasIva = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblFamilia = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblGrelhaCor = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblIva = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblUnidade = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblTipoArtigo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtObservacoes = New DevExpress.XtraEditors.MemoEdit()
        Me.gbSeccoes = New DevExpress.XtraEditors.GroupControl()
        Me.gcSeccoes = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvSeccoes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnAtualizarSecceos = New DevExpress.XtraEditors.SimpleButton()
        Me.picModelo = New DevExpress.XtraEditors.PictureEdit()
        Me.lblImage = New DevExpress.XtraEditors.LabelControl()
        Me.chkInativo = New DevExpress.XtraEditors.CheckEdit()
        Me.lblObservacoes = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hideContainerRight.SuspendLayout()
        Me.dpnlGrelha.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.glueTiposArtigo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTiposArtigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueFamilias.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevFamilias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueUnidades.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevUnidades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueGrelhasCor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevGrelhasCor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTaxasIva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTaxasIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGrelhaCor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUnidade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTipoArtigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObservacoes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSeccoes.SuspendLayout()
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picModelo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnNovo, Me.btnGuardar, Me.btnFechar, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte})
        Me.RibbonControl1.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 15
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1034, 118)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'btnNovo
        '
        Me.btnNovo.Caption = "Novo"
        Me.btnNovo.Id = 1
        Me.btnNovo.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnNovo.ImageOptions.Image = CType(resources.GetObject("btnNovo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNovo.ImageOptions.LargeImage = CType(resources.GetObject("btnNovo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnNovo.Name = "btnNovo"
        '
        'btnGuardar
        '
        Me.btnGuardar.Caption = "Guardar"
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Id = 2
        Me.btnGuardar.ImageOptions.Image = CType(resources.GetObject("btnGuardar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageOptions.LargeImage = CType(resources.GetObject("btnGuardar.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnGuardar.Name = "btnGuardar"
        '
        'btnFechar
        '
        Me.btnFechar.Caption = "Fechar"
        Me.btnFechar.Id = 4
        Me.btnFechar.ImageOptions.Image = My.Resources.Resources.logout45
        Me.btnFechar.ImageOptions.LargeImage = My.Resources.Resources.logout150
        Me.btnFechar.Name = "btnFechar"
        '
        'btnPrimeiro
        '
        Me.btnPrimeiro.Caption = "Primeiro"
        Me.btnPrimeiro.Id = 5
        Me.btnPrimeiro.ImageOptions.Image = CType(resources.GetObject("btnPrimeiro.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrimeiro.ImageOptions.LargeImage = CType(resources.GetObject("btnPrimeiro.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnPrimeiro.Name = "btnPrimeiro"
        Me.btnPrimeiro.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'btnUltimo
        '
        Me.btnUltimo.Caption = "Último"
        Me.btnUltimo.Id = 6
        Me.btnUltimo.ImageOptions.Image = CType(resources.GetObject("btnUltimo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUltimo.ImageOptions.LargeImage = CType(resources.GetObject("btnUltimo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'btnAnterior
        '
        Me.btnAnterior.Caption = "Anterior"
        Me.btnAnterior.Id = 7
        Me.btnAnterior.ImageOptions.Image = CType(resources.GetObject("btnAnterior.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAnterior.ImageOptions.LargeImage = CType(resources.GetObject("btnAnterior.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnAnterior.Name = "btnAnterior"
        '
        'btnSeguinte
        '
        Me.btnSeguinte.Caption = "Seguinte"
        Me.btnSeguinte.Id = 8
        Me.btnSeguinte.ImageOptions.Image = CType(resources.GetObject("btnSeguinte.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSeguinte.ImageOptions.LargeImage = CType(resources.GetObject("btnSeguinte.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSeguinte.Name = "btnSeguinte"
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
        Me.hideContainerRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.hideContainerRight.Controls.Add(Me.dpnlGrelha)
        Me.hideContainerRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.hideContainerRight.Location = New System.Drawing.Point(1011, 118)
        Me.hideContainerRight.Name = "hideContainerRight"
        Me.hideContainerRight.Size = New System.Drawing.Size(23, 531)
        '
        'dpnlGrelha
        '
        Me.dpnlGrelha.Controls.Add(Me.ControlContainer1)
        Me.dpnlGrelha.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dpnlGrelha.ID = New System.Guid("3f614ae4-1867-4b81-92b7-f101323cca9f")
        Me.dpnlGrelha.Location = New System.Drawing.Point(0, 0)
        Me.dpnlGrelha.Name = "dpnlGrelha"
        Me.dpnlGrelha.Options.ShowCloseButton = False
        Me.dpnlGrelha.OriginalSize = New System.Drawing.Size(530, 200)
        Me.dpnlGrelha.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dpnlGrelha.SavedIndex = 0
        Me.dpnlGrelha.Size = New System.Drawing.Size(530, 531)
        Me.dpnlGrelha.Text = "Lista"
        Me.dpnlGrelha.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.gcLista)
        Me.ControlContainer1.Location = New System.Drawing.Point(5, 38)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(521, 489)
        Me.ControlContainer1.TabIndex = 0
        '
        'gcLista
        '
        Me.gcLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLista.Location = New System.Drawing.Point(0, 0)
        Me.gcLista.MainView = Me.gc_gvLista
        Me.gcLista.MenuManager = Me.RibbonControl1
        Me.gcLista.Name = "gcLista"
        Me.gcLista.Size = New System.Drawing.Size(521, 489)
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
        Me.gc_gvLista.OptionsView.ColumnAutoWidth = False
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
        Me.dpnlLista.Size = New System.Drawing.Size(296, 378)
        Me.dpnlLista.Text = "Lista"
        Me.dpnlLista.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        '
        'lblCodigo
        '
        Me.lblCodigo.Appearance.Options.UseTextOptions = True
        Me.lblCodigo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCodigo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCodigo.Location = New System.Drawing.Point(12, 24)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(89, 13)
        Me.lblCodigo.TabIndex = 0
        Me.lblCodigo.Text = "Código:"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayoutControl1.Location = New System.Drawing.Point(573, 73)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(197, 204)
        Me.LayoutControl1.TabIndex = 31
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(197, 204)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lblDescricao
        '
        Me.lblDescricao.Appearance.Options.UseTextOptions = True
        Me.lblDescricao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblDescricao.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDescricao.Location = New System.Drawing.Point(12, 50)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(89, 13)
        Me.lblDescricao.TabIndex = 1
        Me.lblDescricao.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescricao.Location = New System.Drawing.Point(107, 47)
        Me.txtDescricao.MenuManager = Me.RibbonControl1
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Properties.MaxLength = 50
        Me.txtDescricao.Size = New System.Drawing.Size(892, 20)
        Me.txtDescricao.TabIndex = 4
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(107, 21)
        Me.txtCodigo.MenuManager = Me.RibbonControl1
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Properties.MaxLength = 10
        Me.txtCodigo.Size = New System.Drawing.Size(122, 20)
        Me.txtCodigo.TabIndex = 3
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LayoutControl2)
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Controls.Add(Me.txtObservacoes)
        Me.PanelControl1.Controls.Add(Me.gbSeccoes)
        Me.PanelControl1.Controls.Add(Me.picModelo)
        Me.PanelControl1.Controls.Add(Me.lblImage)
        Me.PanelControl1.Controls.Add(Me.chkInativo)
        Me.PanelControl1.Controls.Add(Me.lblObservacoes)
        Me.PanelControl1.Controls.Add(Me.lblCodigo)
        Me.PanelControl1.Controls.Add(Me.lblDescricao)
        Me.PanelControl1.Controls.Add(Me.txtCodigo)
        Me.PanelControl1.Controls.Add(Me.txtDescricao)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 118)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1011, 531)
        Me.PanelControl1.TabIndex = 4
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayoutControl2.Controls.Add(Me.glueTiposArtigo)
        Me.LayoutControl2.Controls.Add(Me.glueFamilias)
        Me.LayoutControl2.Controls.Add(Me.glueUnidades)
        Me.LayoutControl2.Controls.Add(Me.glueGrelhasCor)
        Me.LayoutControl2.Controls.Add(Me.glueTaxasIva)
        Me.LayoutControl2.Controls.Add(Me.lblFamilia)
        Me.LayoutControl2.Location = New System.Drawing.Point(573, 73)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(608, 123, 650, 400))
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(197, 204)
        Me.LayoutControl2.TabIndex = 31
        Me.LayoutControl2.Text = "LayoutControl1"
        '
        'glueTiposArtigo
        '
        Me.glueTiposArtigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueTiposArtigo.Location = New System.Drawing.Point(2, 179)
        Me.glueTiposArtigo.Name = "glueTiposArtigo"
        Me.glueTiposArtigo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueTiposArtigo.Properties.NullText = "Selecione um Tipo de Artigo..."
        Me.glueTiposArtigo.Properties.PopupView = Me.gluevTiposArtigo
        Me.glueTiposArtigo.Properties.ShowFooter = False
        Me.glueTiposArtigo.Size = New System.Drawing.Size(193, 20)
        Me.glueTiposArtigo.StyleController = Me.LayoutControl2
        Me.glueTiposArtigo.TabIndex = 29
        '
        'gluevTiposArtigo
        '
        Me.gluevTiposArtigo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevTiposArtigo.Name = "gluevTiposArtigo"
        Me.gluevTiposArtigo.OptionsCustomization.AllowColumnMoving = False
        Me.gluevTiposArtigo.OptionsCustomization.AllowFilter = False
        Me.gluevTiposArtigo.OptionsCustomization.AllowGroup = False
        Me.gluevTiposArtigo.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevTiposArtigo.OptionsFind.ShowCloseButton = False
        Me.gluevTiposArtigo.OptionsFind.ShowFindButton = False
        Me.gluevTiposArtigo.OptionsMenu.EnableColumnMenu = False
        Me.gluevTiposArtigo.OptionsMenu.EnableFooterMenu = False
        Me.gluevTiposArtigo.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevTiposArtigo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevTiposArtigo.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevTiposArtigo.OptionsView.ColumnAutoWidth = False
        Me.gluevTiposArtigo.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevTiposArtigo.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevTiposArtigo.OptionsView.ShowAutoFilterRow = True
        Me.gluevTiposArtigo.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevTiposArtigo.OptionsView.ShowGroupPanel = False
        Me.gluevTiposArtigo.OptionsView.ShowIndicator = False
        '
        'glueFamilias
        '
        Me.glueFamilias.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueFamilias.Location = New System.Drawing.Point(2, 19)
        Me.glueFamilias.Name = "glueFamilias"
        Me.glueFamilias.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueFamilias.Properties.NullText = "Selecione uma Família..."
        Me.glueFamilias.Properties.PopupView = Me.gluevFamilias
        Me.glueFamilias.Properties.ShowFooter = False
        Me.glueFamilias.Size = New System.Drawing.Size(193, 20)
        Me.glueFamilias.StyleController = Me.LayoutControl2
        Me.glueFamilias.TabIndex = 5
        '
        'gluevFamilias
        '
        Me.gluevFamilias.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevFamilias.Name = "gluevFamilias"
        Me.gluevFamilias.OptionsCustomization.AllowColumnMoving = False
        Me.gluevFamilias.OptionsCustomization.AllowFilter = False
        Me.gluevFamilias.OptionsCustomization.AllowGroup = False
        Me.gluevFamilias.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevFamilias.OptionsFind.ShowCloseButton = False
        Me.gluevFamilias.OptionsFind.ShowFindButton = False
        Me.gluevFamilias.OptionsMenu.EnableColumnMenu = False
        Me.gluevFamilias.OptionsMenu.EnableFooterMenu = False
        Me.gluevFamilias.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevFamilias.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevFamilias.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevFamilias.OptionsView.ColumnAutoWidth = False
        Me.gluevFamilias.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevFamilias.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevFamilias.OptionsView.ShowAutoFilterRow = True
        Me.gluevFamilias.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevFamilias.OptionsView.ShowGroupPanel = False
        Me.gluevFamilias.OptionsView.ShowIndicator = False
        '
        'glueUnidades
        '
        Me.glueUnidades.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueUnidades.Location = New System.Drawing.Point(2, 139)
        Me.glueUnidades.Name = "glueUnidades"
        Me.glueUnidades.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueUnidades.Properties.NullText = "Selecione uma Unidade..."
        Me.glueUnidades.Properties.PopupView = Me.gluevUnidades
        Me.glueUnidades.Properties.ShowFooter = False
        Me.glueUnidades.Size = New System.Drawing.Size(193, 20)
        Me.glueUnidades.StyleController = Me.LayoutControl2
        Me.glueUnidades.TabIndex = 27
        '
        'gluevUnidades
        '
        Me.gluevUnidades.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevUnidades.Name = "gluevUnidades"
        Me.gluevUnidades.OptionsCustomization.AllowColumnMoving = False
        Me.gluevUnidades.OptionsCustomization.AllowFilter = False
        Me.gluevUnidades.OptionsCustomization.AllowGroup = False
        Me.gluevUnidades.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevUnidades.OptionsFind.ShowCloseButton = False
        Me.gluevUnidades.OptionsFind.ShowFindButton = False
        Me.gluevUnidades.OptionsMenu.EnableColumnMenu = False
        Me.gluevUnidades.OptionsMenu.EnableFooterMenu = False
        Me.gluevUnidades.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevUnidades.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevUnidades.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevUnidades.OptionsView.ColumnAutoWidth = False
        Me.gluevUnidades.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevUnidades.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevUnidades.OptionsView.ShowAutoFilterRow = True
        Me.gluevUnidades.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevUnidades.OptionsView.ShowGroupPanel = False
        Me.gluevUnidades.OptionsView.ShowIndicator = False
        '
        'glueGrelhasCor
        '
        Me.glueGrelhasCor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueGrelhasCor.Location = New System.Drawing.Point(2, 59)
        Me.glueGrelhasCor.Name = "glueGrelhasCor"
        Me.glueGrelhasCor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueGrelhasCor.Properties.NullText = "Selecione uma Grelha de Cores..."
        Me.glueGrelhasCor.Properties.PopupView = Me.gluevGrelhasCor
        Me.glueGrelhasCor.Properties.ShowFooter = False
        Me.glueGrelhasCor.Size = New System.Drawing.Size(193, 20)
        Me.glueGrelhasCor.StyleController = Me.LayoutControl2
        Me.glueGrelhasCor.TabIndex = 15
        '
        'gluevGrelhasCor
        '
        Me.gluevGrelhasCor.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevGrelhasCor.Name = "gluevGrelhasCor"
        Me.gluevGrelhasCor.OptionsCustomization.AllowColumnMoving = False
        Me.gluevGrelhasCor.OptionsCustomization.AllowFilter = False
        Me.gluevGrelhasCor.OptionsCustomization.AllowGroup = False
        Me.gluevGrelhasCor.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevGrelhasCor.OptionsFind.ShowCloseButton = False
        Me.gluevGrelhasCor.OptionsFind.ShowFindButton = False
        Me.gluevGrelhasCor.OptionsMenu.EnableColumnMenu = False
        Me.gluevGrelhasCor.OptionsMenu.EnableFooterMenu = False
        Me.gluevGrelhasCor.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevGrelhasCor.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevGrelhasCor.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevGrelhasCor.OptionsView.ColumnAutoWidth = False
        Me.gluevGrelhasCor.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevGrelhasCor.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevGrelhasCor.OptionsView.ShowAutoFilterRow = True
        Me.gluevGrelhasCor.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevGrelhasCor.OptionsView.ShowGroupPanel = False
        Me.gluevGrelhasCor.OptionsView.ShowIndicator = False
        '
        'glueTaxasIva
        '
        Me.glueTaxasIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueTaxasIva.Location = New System.Drawing.Point(2, 99)
        Me.glueTaxasIva.Name = "glueTaxasIva"
        Me.glueTaxasIva.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueTaxasIva.Properties.NullText = "Selecione uma Taxa de IVA..."
        Me.glueTaxasIva.Properties.PopupView = Me.gluevTaxasIva
        Me.glueTaxasIva.Properties.ShowFooter = False
        Me.glueTaxasIva.Size = New System.Drawing.Size(193, 20)
        Me.glueTaxasIva.StyleController = Me.LayoutControl2
        Me.glueTaxasIva.TabIndex = 25
        '
        'gluevTaxasIva
        '
        Me.gluevTaxasIva.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevTaxasIva.Name = "gluevTaxasIva"
        Me.gluevTaxasIva.OptionsCustomization.AllowColumnMoving = False
        Me.gluevTaxasIva.OptionsCustomization.AllowFilter = False
        Me.gluevTaxasIva.OptionsCustomization.AllowGroup = False
        Me.gluevTaxasIva.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevTaxasIva.OptionsFind.ShowCloseButton = False
        Me.gluevTaxasIva.OptionsFind.ShowFindButton = False
        Me.gluevTaxasIva.OptionsMenu.EnableColumnMenu = False
        Me.gluevTaxasIva.OptionsMenu.EnableFooterMenu = False
        Me.gluevTaxasIva.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevTaxasIva.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevTaxasIva.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevTaxasIva.OptionsView.ColumnAutoWidth = False
        Me.gluevTaxasIva.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevTaxasIva.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevTaxasIva.OptionsView.ShowAutoFilterRow = True
        Me.gluevTaxasIva.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevTaxasIva.OptionsView.ShowGroupPanel = False
        Me.gluevTaxasIva.OptionsView.ShowIndicator = False
        '
        'lblFamilia
        '
        Me.lblFamilia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFamilia.Appearance.Options.UseTextOptions = True
        Me.lblFamilia.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Near]
        Me.lblFamilia.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblFamilia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFamilia.Location = New System.Drawing.Point(2, 2)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(193, 13)
        Me.lblFamilia.StyleController = Me.LayoutControl2
        Me.lblFamilia.TabIndex = 14
        Me.lblFamilia.Text = "Familia:"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.lblGrelhaCor, Me.lblIva, Me.lblUnidade, Me.lblTipoArtigo, Me.LayoutControlItem11})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(197, 204)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.glueFamilias
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 17)
        Me.LayoutControlItem6.Name = "LayoutControlItem1"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(197, 24)
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'lblGrelhaCor
        '
        Me.lblGrelhaCor.Control = Me.glueGrelhasCor
        Me.lblGrelhaCor.Location = New System.Drawing.Point(0, 41)
        Me.lblGrelhaCor.Name = "lblGrelhaCor"
        Me.lblGrelhaCor.Size = New System.Drawing.Size(197, 40)
        Me.lblGrelhaCor.Text = "Grelha de Cores:"
        Me.lblGrelhaCor.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblGrelhaCor.TextSize = New System.Drawing.Size(81, 13)
        '
        'lblIva
        '
        Me.lblIva.Control = Me.glueTaxasIva
        Me.lblIva.Location = New System.Drawing.Point(0, 81)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(197, 40)
        Me.lblIva.Text = "IVA:"
        Me.lblIva.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblIva.TextSize = New System.Drawing.Size(81, 13)
        '
        'lblUnidade
        '
        Me.lblUnidade.Control = Me.glueUnidades
        Me.lblUnidade.Location = New System.Drawing.Point(0, 121)
        Me.lblUnidade.Name = "lblUnidade"
        Me.lblUnidade.Size = New System.Drawing.Size(197, 40)
        Me.lblUnidade.Text = "Unidade:"
        Me.lblUnidade.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblUnidade.TextSize = New System.Drawing.Size(81, 13)
        '
        'lblTipoArtigo
        '
        Me.lblTipoArtigo.Control = Me.glueTiposArtigo
        Me.lblTipoArtigo.Location = New System.Drawing.Point(0, 161)
        Me.lblTipoArtigo.Name = "lblTipoArtigo"
        Me.lblTipoArtigo.Size = New System.Drawing.Size(197, 43)
        Me.lblTipoArtigo.Text = "Tipo de Artigo:"
        Me.lblTipoArtigo.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblTipoArtigo.TextSize = New System.Drawing.Size(81, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.lblFamilia
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(197, 17)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'txtObservacoes
        '
        Me.txtObservacoes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacoes.Location = New System.Drawing.Point(107, 311)
        Me.txtObservacoes.MenuManager = Me.RibbonControl1
        Me.txtObservacoes.Name = "txtObservacoes"
        Me.txtObservacoes.Properties.MaxLength = 500
        Me.txtObservacoes.Size = New System.Drawing.Size(898, 215)
        Me.txtObservacoes.TabIndex = 7
        '
        'gbSeccoes
        '
        Me.gbSeccoes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSeccoes.Controls.Add(Me.gcSeccoes)
        Me.gbSeccoes.Controls.Add(Me.btnAtualizarSecceos)
        Me.gbSeccoes.Location = New System.Drawing.Point(779, 73)
        Me.gbSeccoes.Name = "gbSeccoes"
        Me.gbSeccoes.Size = New System.Drawing.Size(226, 232)
        Me.gbSeccoes.TabIndex = 30
        Me.gbSeccoes.Text = "Secções"
        '
        'gcSeccoes
        '
        Me.gcSeccoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSeccoes.Location = New System.Drawing.Point(2, 21)
        Me.gcSeccoes.MainView = Me.gc_gvSeccoes
        Me.gcSeccoes.MenuManager = Me.RibbonControl1
        Me.gcSeccoes.Name = "gcSeccoes"
        Me.gcSeccoes.Size = New System.Drawing.Size(222, 209)
        Me.gcSeccoes.TabIndex = 0
        Me.gcSeccoes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvSeccoes})
        '
        'gc_gvSeccoes
        '
        Me.gc_gvSeccoes.GridControl = Me.gcSeccoes
        Me.gc_gvSeccoes.Name = "gc_gvSeccoes"
        Me.gc_gvSeccoes.OptionsBehavior.Editable = False
        Me.gc_gvSeccoes.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvSeccoes.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gc_gvSeccoes.OptionsSelection.MultiSelect = True
        Me.gc_gvSeccoes.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gc_gvSeccoes.OptionsView.ColumnAutoWidth = False
        Me.gc_gvSeccoes.OptionsView.ShowGroupPanel = False
        Me.gc_gvSeccoes.OptionsView.ShowIndicator = False
        '
        'btnAtualizarSecceos
        '
        Me.btnAtualizarSecceos.ImageOptions.Image = CType(resources.GetObject("btnAtualizarSecceos.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAtualizarSecceos.Location = New System.Drawing.Point(197, 0)
        Me.btnAtualizarSecceos.Name = "btnAtualizarSecceos"
        Me.btnAtualizarSecceos.Size = New System.Drawing.Size(24, 20)
        Me.btnAtualizarSecceos.TabIndex = 1
        '
        'picModelo
        '
        Me.picModelo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picModelo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picModelo.Location = New System.Drawing.Point(107, 73)
        Me.picModelo.MenuManager = Me.RibbonControl1
        Me.picModelo.Name = "picModelo"
        Me.picModelo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picModelo.Properties.Appearance.Options.UseBackColor = True
        Me.picModelo.Properties.ContextButtonOptions.BottomPanelColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.picModelo.Properties.ContextButtonOptions.BottomPanelPadding = New System.Windows.Forms.Padding(0)
        Me.picModelo.Properties.ContextButtonOptions.DisabledStateOpacity = 0.1!
        Me.picModelo.Properties.ContextButtonOptions.NormalStateOpacity = 0.5!
        ContextButton1.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Top
        ContextButton1.Id = New System.Guid("88dcdee2-f62c-4b56-b7d4-0ba42c5005f2")
        ContextButton1.ImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ContextButton1.Name = "btnLoad"
        ContextButton1.ToolTip = "Carregar imagem"
        ContextButton1.Visibility = DevExpress.Utils.ContextItemVisibility.Visible
        ContextButton2.AlignmentOptions.Panel = DevExpress.Utils.ContextItemPanel.Top
        ContextButton2.AlignmentOptions.Position = DevExpress.Utils.ContextItemPosition.Far
        ContextButton2.Id = New System.Guid("976d5fac-127a-4db4-9f60-2b24036bdb8b")
        ContextButton2.ImageOptions.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ContextButton2.Name = "btnClear"
        ContextButton2.ToolTip = "Apagar imagem"
        ContextButton2.Visibility = DevExpress.Utils.ContextItemVisibility.Visible
        Me.picModelo.Properties.ContextButtons.Add(ContextButton1)
        Me.picModelo.Properties.ContextButtons.Add(ContextButton2)
        Me.picModelo.Properties.NullText = "Sem imagem"
        Me.picModelo.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picModelo.Properties.ShowMenu = False
        Me.picModelo.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.picModelo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picModelo.Size = New System.Drawing.Size(460, 229)
        Me.picModelo.TabIndex = 10
        '
        'lblImage
        '
        Me.lblImage.Appearance.Options.UseTextOptions = True
        Me.lblImage.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblImage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblImage.Location = New System.Drawing.Point(12, 69)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(89, 13)
        Me.lblImage.TabIndex = 9
        Me.lblImage.Text = "Imagem:"
        '
        'chkInativo
        '
        Me.chkInativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInativo.Location = New System.Drawing.Point(889, 21)
        Me.chkInativo.MenuManager = Me.RibbonControl1
        Me.chkInativo.Name = "chkInativo"
        Me.chkInativo.Properties.Caption = "Inativo"
        Me.chkInativo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkInativo.Size = New System.Drawing.Size(110, 19)
        Me.chkInativo.TabIndex = 8
        '
        'lblObservacoes
        '
        Me.lblObservacoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblObservacoes.Appearance.Options.UseTextOptions = True
        Me.lblObservacoes.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblObservacoes.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblObservacoes.Location = New System.Drawing.Point(12, 312)
        Me.lblObservacoes.Name = "lblObservacoes"
        Me.lblObservacoes.Size = New System.Drawing.Size(89, 13)
        Me.lblObservacoes.TabIndex = 6
        Me.lblObservacoes.Text = "Observações:"
        '
        'FormModelos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 649)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.hideContainerRight)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1016, 500)
        Me.Name = "FormModelos"
        Me.Text = "Modelo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hideContainerRight.ResumeLayout(False)
        Me.dpnlGrelha.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.glueTiposArtigo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTiposArtigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueFamilias.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevFamilias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueUnidades.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevUnidades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueGrelhasCor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevGrelhasCor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTaxasIva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTaxasIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGrelhaCor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUnidade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTipoArtigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObservacoes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSeccoes.ResumeLayout(False)
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picModelo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgEdicao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents btnNovo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGuardar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFechar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgFechar As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnPrimeiro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgNavegacao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnUltimo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnterior As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeguinte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dpnlLista As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblCodigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDescricao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescricao As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCodigo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dpnlGrelha As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents gcLista As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvLista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblObservacoes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtObservacoes As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents picModelo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblImage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkInativo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblFamilia As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents gbSeccoes As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSeccoes As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvSeccoes As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAtualizarSecceos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents glueFamilias As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevFamilias As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueUnidades As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevUnidades As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueGrelhasCor As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevGrelhasCor As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueTaxasIva As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevTaxasIva As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblGrelhaCor As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblIva As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblUnidade As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents glueTiposArtigo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevTiposArtigo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblTipoArtigo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents hideContainerRight As DevExpress.XtraBars.Docking.AutoHideContainer
End Class

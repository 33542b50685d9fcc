Partial Class FormEquipamentos
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEquipamentos))
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnNovo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGuardar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEliminar = New DevExpress.XtraBars.BarButtonItem()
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
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.dpnlGrelha = New DevExpress.XtraBars.Docking.DockPanel()
        Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.gcLista = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvLista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dpnlLista = New DevExpress.XtraBars.Docking.DockPanel()
        Me.lblCodigo = New DevExpress.XtraEditors.LabelControl()
        Me.glueEquipa = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevEquipa = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblDescricao = New DevExpress.XtraEditors.LabelControl()
        Me.txtDescricao = New DevExpress.XtraEditors.TextEdit()
        Me.txtCodigo = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnPDF = New DevExpress.XtraEditors.SimpleButton()
        Me.chkAlternativo = New DevExpress.XtraEditors.CheckEdit()
        Me.lblAlternativo = New DevExpress.XtraEditors.LabelControl()
        Me.LblEquipa = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.tlpModelos = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnConfirmar = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkLinInativo = New DevExpress.XtraEditors.CheckEdit()
        Me.chkLinGuardaRedes = New DevExpress.XtraEditors.CheckEdit()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.glueLinGrelha = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLinGrelha = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblGrelha = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.glueLinCor = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLinCor = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblCor = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.glueLinModelo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLinModelo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblLinModelo = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.glueLinFamilia = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLinFamilia = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblLinFamilia = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNovoModelo = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcModelo = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvModelo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkInativo = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hideContainerRight.SuspendLayout()
        Me.dpnlGrelha.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueEquipa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevEquipa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkAlternativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.tlpModelos.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.chkLinInativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLinGuardaRedes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.glueLinGrelha.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevLinGrelha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.glueLinCor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevLinCor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.glueLinModelo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevLinModelo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.glueLinFamilia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevLinFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.gcModelo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvModelo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnNovo, Me.btnGuardar, Me.btnEliminar, Me.btnFechar, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte})
        Me.RibbonControl1.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 14
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1014, 125)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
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
        'btnEliminar
        '
        Me.btnEliminar.Caption = "Eliminar"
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
        Me.rpgEdicao.ItemLinks.Add(Me.btnEliminar)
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
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 521)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1014, 21)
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
        Me.hideContainerRight.Location = New System.Drawing.Point(991, 125)
        Me.hideContainerRight.Name = "hideContainerRight"
        Me.hideContainerRight.Size = New System.Drawing.Size(23, 396)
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
        Me.dpnlGrelha.SavedSizeFactor = 1.0R
        Me.dpnlGrelha.Size = New System.Drawing.Size(530, 396)
        Me.dpnlGrelha.Text = "Lista"
        Me.dpnlGrelha.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.gcLista)
        Me.ControlContainer1.Location = New System.Drawing.Point(5, 38)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(521, 354)
        Me.ControlContainer1.TabIndex = 0
        '
        'gcLista
        '
        Me.gcLista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLista.Location = New System.Drawing.Point(3, 3)
        Me.gcLista.MainView = Me.gc_gvLista
        Me.gcLista.MenuManager = Me.RibbonControl1
        Me.gcLista.Name = "gcLista"
        Me.gcLista.Size = New System.Drawing.Size(510, 344)
        Me.gcLista.TabIndex = 15
        Me.gcLista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvLista})
        '
        'gc_gvLista
        '
        Me.gc_gvLista.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gc_gvLista.GridControl = Me.gcLista
        Me.gc_gvLista.Name = "gc_gvLista"
        Me.gc_gvLista.OptionsBehavior.Editable = False
        Me.gc_gvLista.OptionsCustomization.AllowColumnMoving = False
        Me.gc_gvLista.OptionsCustomization.AllowFilter = False
        Me.gc_gvLista.OptionsCustomization.AllowGroup = False
        Me.gc_gvLista.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvLista.OptionsFind.ShowCloseButton = False
        Me.gc_gvLista.OptionsFind.ShowFindButton = False
        Me.gc_gvLista.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvLista.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvLista.OptionsMenu.EnableGroupPanelMenu = False
        Me.gc_gvLista.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvLista.OptionsSelection.EnableAppearanceFocusedRow = False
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
        Me.dpnlLista.SavedSizeFactor = 1.0R
        Me.dpnlLista.Size = New System.Drawing.Size(296, 378)
        Me.dpnlLista.Text = "Lista"
        Me.dpnlLista.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        '
        'lblCodigo
        '
        Me.lblCodigo.Appearance.Options.UseTextOptions = True
        Me.lblCodigo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCodigo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCodigo.Location = New System.Drawing.Point(45, 24)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(89, 13)
        Me.lblCodigo.TabIndex = 0
        Me.lblCodigo.Text = "Código:"
        '
        'glueEquipa
        '
        Me.glueEquipa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueEquipa.Location = New System.Drawing.Point(144, 47)
        Me.glueEquipa.MenuManager = Me.RibbonControl1
        Me.glueEquipa.Name = "glueEquipa"
        Me.glueEquipa.Properties.ActionButtonIndex = 1
        Me.glueEquipa.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueEquipa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueEquipa.Properties.NullText = "Selecione a equipa..."
        Me.glueEquipa.Properties.PopupView = Me.gluevEquipa
        Me.glueEquipa.Properties.ShowFooter = False
        Me.glueEquipa.Properties.ShowNullValuePromptWhenFocused = True
        Me.glueEquipa.Properties.UseCtrlScroll = True
        Me.glueEquipa.Size = New System.Drawing.Size(842, 20)
        Me.glueEquipa.TabIndex = 5
        '
        'gluevEquipa
        '
        Me.gluevEquipa.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gluevEquipa.Name = "gluevEquipa"
        Me.gluevEquipa.OptionsCustomization.AllowColumnMoving = False
        Me.gluevEquipa.OptionsCustomization.AllowFilter = False
        Me.gluevEquipa.OptionsCustomization.AllowGroup = False
        Me.gluevEquipa.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevEquipa.OptionsFind.ShowCloseButton = False
        Me.gluevEquipa.OptionsFind.ShowFindButton = False
        Me.gluevEquipa.OptionsMenu.EnableColumnMenu = False
        Me.gluevEquipa.OptionsMenu.EnableFooterMenu = False
        Me.gluevEquipa.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevEquipa.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevEquipa.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevEquipa.OptionsView.ColumnAutoWidth = False
        Me.gluevEquipa.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevEquipa.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevEquipa.OptionsView.ShowAutoFilterRow = True
        Me.gluevEquipa.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevEquipa.OptionsView.ShowGroupPanel = False
        Me.gluevEquipa.OptionsView.ShowIndicator = False
        '
        'lblDescricao
        '
        Me.lblDescricao.Appearance.Options.UseTextOptions = True
        Me.lblDescricao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblDescricao.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDescricao.Location = New System.Drawing.Point(45, 76)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(89, 13)
        Me.lblDescricao.TabIndex = 1
        Me.lblDescricao.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescricao.Location = New System.Drawing.Point(144, 73)
        Me.txtDescricao.MenuManager = Me.RibbonControl1
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Properties.MaxLength = 100
        Me.txtDescricao.Size = New System.Drawing.Size(841, 20)
        Me.txtDescricao.TabIndex = 4
        '
        'txtCodigo
        '
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(144, 21)
        Me.txtCodigo.MenuManager = Me.RibbonControl1
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Properties.MaxLength = 5
        Me.txtCodigo.Size = New System.Drawing.Size(122, 20)
        Me.txtCodigo.TabIndex = 3
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnPDF)
        Me.PanelControl1.Controls.Add(Me.chkAlternativo)
        Me.PanelControl1.Controls.Add(Me.lblAlternativo)
        Me.PanelControl1.Controls.Add(Me.LblEquipa)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.chkInativo)
        Me.PanelControl1.Controls.Add(Me.lblCodigo)
        Me.PanelControl1.Controls.Add(Me.glueEquipa)
        Me.PanelControl1.Controls.Add(Me.lblDescricao)
        Me.PanelControl1.Controls.Add(Me.txtCodigo)
        Me.PanelControl1.Controls.Add(Me.txtDescricao)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 125)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(991, 396)
        Me.PanelControl1.TabIndex = 4
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPDF.Enabled = False
        Me.btnPDF.ImageOptions.Image = CType(resources.GetObject("btnPDF.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPDF.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnPDF.Location = New System.Drawing.Point(787, 97)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(198, 29)
        Me.btnPDF.TabIndex = 19
        Me.btnPDF.Text = "Imagem Equipamento"
        '
        'chkAlternativo
        '
        Me.chkAlternativo.Location = New System.Drawing.Point(144, 99)
        Me.chkAlternativo.MenuManager = Me.RibbonControl1
        Me.chkAlternativo.Name = "chkAlternativo"
        Me.chkAlternativo.Properties.Caption = ""
        Me.chkAlternativo.Size = New System.Drawing.Size(75, 19)
        Me.chkAlternativo.TabIndex = 16
        '
        'lblAlternativo
        '
        Me.lblAlternativo.Location = New System.Drawing.Point(12, 99)
        Me.lblAlternativo.Name = "lblAlternativo"
        Me.lblAlternativo.Size = New System.Drawing.Size(122, 13)
        Me.lblAlternativo.TabIndex = 15
        Me.lblAlternativo.Text = "Equipamento Alternativo:"
        '
        'LblEquipa
        '
        Me.LblEquipa.Appearance.Options.UseTextOptions = True
        Me.LblEquipa.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LblEquipa.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblEquipa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblEquipa.Location = New System.Drawing.Point(45, 48)
        Me.LblEquipa.Name = "LblEquipa"
        Me.LblEquipa.Size = New System.Drawing.Size(89, 13)
        Me.LblEquipa.TabIndex = 14
        Me.LblEquipa.Text = "Equipa:"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.tlpModelos)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 132)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(974, 258)
        Me.GroupControl1.TabIndex = 13
        Me.GroupControl1.Text = "Modelos"
        '
        'tlpModelos
        '
        Me.tlpModelos.ColumnCount = 1
        Me.tlpModelos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpModelos.Controls.Add(Me.TableLayoutPanel8, 0, 0)
        Me.tlpModelos.Controls.Add(Me.TableLayoutPanel10, 0, 1)
        Me.tlpModelos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpModelos.Location = New System.Drawing.Point(2, 21)
        Me.tlpModelos.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpModelos.Name = "tlpModelos"
        Me.tlpModelos.RowCount = 2
        Me.tlpModelos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpModelos.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpModelos.Size = New System.Drawing.Size(970, 235)
        Me.tlpModelos.TabIndex = 28
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 86.94943!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.05057!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.btnConfirmar, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 1, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(704, 60)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConfirmar.ImageOptions.Image = CType(resources.GetObject("btnConfirmar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfirmar.Location = New System.Drawing.Point(608, 3)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(93, 54)
        Me.btnConfirmar.TabIndex = 19
        Me.btnConfirmar.Text = "Confirmar"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.49129!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.59583!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.07401!))
        Me.TableLayoutPanel1.Controls.Add(Me.chkLinInativo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkLinGuardaRedes, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(520, 54)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'chkLinInativo
        '
        Me.chkLinInativo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkLinInativo.Location = New System.Drawing.Point(202, 30)
        Me.chkLinInativo.MenuManager = Me.RibbonControl1
        Me.chkLinInativo.Name = "chkLinInativo"
        Me.chkLinInativo.Properties.Caption = "Inativo"
        Me.chkLinInativo.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkLinInativo.Size = New System.Drawing.Size(90, 21)
        Me.chkLinInativo.TabIndex = 21
        '
        'chkLinGuardaRedes
        '
        Me.chkLinGuardaRedes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkLinGuardaRedes.Location = New System.Drawing.Point(202, 3)
        Me.chkLinGuardaRedes.MenuManager = Me.RibbonControl1
        Me.chkLinGuardaRedes.Name = "chkLinGuardaRedes"
        Me.chkLinGuardaRedes.Properties.Caption = "Guarda-Redes"
        Me.chkLinGuardaRedes.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkLinGuardaRedes.Size = New System.Drawing.Size(90, 21)
        Me.chkLinGuardaRedes.TabIndex = 18
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.18518!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.81481!))
        Me.TableLayoutPanel7.Controls.Add(Me.glueLinGrelha, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblGrelha, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(298, 30)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(219, 21)
        Me.TableLayoutPanel7.TabIndex = 5
        '
        'glueLinGrelha
        '
        Me.glueLinGrelha.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueLinGrelha.Location = New System.Drawing.Point(80, 3)
        Me.glueLinGrelha.MenuManager = Me.RibbonControl1
        Me.glueLinGrelha.Name = "glueLinGrelha"
        Me.glueLinGrelha.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueLinGrelha.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueLinGrelha.Properties.NullText = "Selecione uma Grelha..."
        Me.glueLinGrelha.Properties.PopupView = Me.gluevLinGrelha
        Me.glueLinGrelha.Properties.ShowFooter = False
        Me.glueLinGrelha.Properties.UseCtrlScroll = True
        Me.glueLinGrelha.Size = New System.Drawing.Size(136, 20)
        Me.glueLinGrelha.TabIndex = 23
        Me.glueLinGrelha.Visible = False
        '
        'gluevLinGrelha
        '
        Me.gluevLinGrelha.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gluevLinGrelha.Name = "gluevLinGrelha"
        Me.gluevLinGrelha.OptionsCustomization.AllowColumnMoving = False
        Me.gluevLinGrelha.OptionsCustomization.AllowFilter = False
        Me.gluevLinGrelha.OptionsCustomization.AllowGroup = False
        Me.gluevLinGrelha.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevLinGrelha.OptionsFind.ShowCloseButton = False
        Me.gluevLinGrelha.OptionsFind.ShowFindButton = False
        Me.gluevLinGrelha.OptionsMenu.EnableColumnMenu = False
        Me.gluevLinGrelha.OptionsMenu.EnableFooterMenu = False
        Me.gluevLinGrelha.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevLinGrelha.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevLinGrelha.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevLinGrelha.OptionsView.ColumnAutoWidth = False
        Me.gluevLinGrelha.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevLinGrelha.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevLinGrelha.OptionsView.ShowAutoFilterRow = True
        Me.gluevLinGrelha.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevLinGrelha.OptionsView.ShowGroupPanel = False
        Me.gluevLinGrelha.OptionsView.ShowIndicator = False
        '
        'lblGrelha
        '
        Me.lblGrelha.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblGrelha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGrelha.Location = New System.Drawing.Point(3, 3)
        Me.lblGrelha.Name = "lblGrelha"
        Me.lblGrelha.Size = New System.Drawing.Size(71, 15)
        Me.lblGrelha.TabIndex = 22
        Me.lblGrelha.Text = "Tipo de Grelha:"
        Me.lblGrelha.Visible = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.76238!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.23763!))
        Me.TableLayoutPanel5.Controls.Add(Me.glueLinCor, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblCor, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 30)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(193, 21)
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'glueLinCor
        '
        Me.glueLinCor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueLinCor.Location = New System.Drawing.Point(48, 3)
        Me.glueLinCor.MenuManager = Me.RibbonControl1
        Me.glueLinCor.Name = "glueLinCor"
        Me.glueLinCor.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueLinCor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueLinCor.Properties.NullText = "Selecione uma Cor..."
        Me.glueLinCor.Properties.PopupView = Me.gluevLinCor
        Me.glueLinCor.Properties.ShowFooter = False
        Me.glueLinCor.Properties.UseCtrlScroll = True
        Me.glueLinCor.Size = New System.Drawing.Size(142, 20)
        Me.glueLinCor.TabIndex = 25
        '
        'gluevLinCor
        '
        Me.gluevLinCor.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gluevLinCor.Name = "gluevLinCor"
        Me.gluevLinCor.OptionsCustomization.AllowColumnMoving = False
        Me.gluevLinCor.OptionsCustomization.AllowFilter = False
        Me.gluevLinCor.OptionsCustomization.AllowGroup = False
        Me.gluevLinCor.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevLinCor.OptionsFind.ShowCloseButton = False
        Me.gluevLinCor.OptionsFind.ShowFindButton = False
        Me.gluevLinCor.OptionsMenu.EnableColumnMenu = False
        Me.gluevLinCor.OptionsMenu.EnableFooterMenu = False
        Me.gluevLinCor.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevLinCor.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevLinCor.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevLinCor.OptionsView.ColumnAutoWidth = False
        Me.gluevLinCor.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevLinCor.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevLinCor.OptionsView.ShowAutoFilterRow = True
        Me.gluevLinCor.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevLinCor.OptionsView.ShowGroupPanel = False
        Me.gluevLinCor.OptionsView.ShowIndicator = False
        '
        'lblCor
        '
        Me.lblCor.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCor.Location = New System.Drawing.Point(3, 3)
        Me.lblCor.Name = "lblCor"
        Me.lblCor.Size = New System.Drawing.Size(39, 15)
        Me.lblCor.TabIndex = 24
        Me.lblCor.Text = "Cor:"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.72222!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.27778!))
        Me.TableLayoutPanel4.Controls.Add(Me.glueLinModelo, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblLinModelo, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(298, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(219, 21)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'glueLinModelo
        '
        Me.glueLinModelo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueLinModelo.Location = New System.Drawing.Point(79, 3)
        Me.glueLinModelo.MenuManager = Me.RibbonControl1
        Me.glueLinModelo.Name = "glueLinModelo"
        Me.glueLinModelo.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueLinModelo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueLinModelo.Properties.NullText = "Selecione um Modelo..."
        Me.glueLinModelo.Properties.PopupView = Me.gluevLinModelo
        Me.glueLinModelo.Properties.ShowFooter = False
        Me.glueLinModelo.Properties.UseCtrlScroll = True
        Me.glueLinModelo.Size = New System.Drawing.Size(137, 20)
        Me.glueLinModelo.TabIndex = 16
        '
        'gluevLinModelo
        '
        Me.gluevLinModelo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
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
        'lblLinModelo
        '
        Me.lblLinModelo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLinModelo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinModelo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLinModelo.Location = New System.Drawing.Point(3, 3)
        Me.lblLinModelo.Name = "lblLinModelo"
        Me.lblLinModelo.Size = New System.Drawing.Size(70, 15)
        Me.lblLinModelo.TabIndex = 15
        Me.lblLinModelo.Text = "Modelo:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.46939!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.53061!))
        Me.TableLayoutPanel2.Controls.Add(Me.glueLinFamilia, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLinFamilia, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(193, 21)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'glueLinFamilia
        '
        Me.glueLinFamilia.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueLinFamilia.Location = New System.Drawing.Point(48, 3)
        Me.glueLinFamilia.MenuManager = Me.RibbonControl1
        Me.glueLinFamilia.Name = "glueLinFamilia"
        Me.glueLinFamilia.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueLinFamilia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueLinFamilia.Properties.NullText = "Selecione uma Família..."
        Me.glueLinFamilia.Properties.PopupView = Me.gluevLinFamilia
        Me.glueLinFamilia.Properties.ShowFooter = False
        Me.glueLinFamilia.Properties.UseCtrlScroll = True
        Me.glueLinFamilia.Size = New System.Drawing.Size(142, 20)
        Me.glueLinFamilia.TabIndex = 14
        '
        'gluevLinFamilia
        '
        Me.gluevLinFamilia.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gluevLinFamilia.Name = "gluevLinFamilia"
        Me.gluevLinFamilia.OptionsCustomization.AllowColumnMoving = False
        Me.gluevLinFamilia.OptionsCustomization.AllowFilter = False
        Me.gluevLinFamilia.OptionsCustomization.AllowGroup = False
        Me.gluevLinFamilia.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevLinFamilia.OptionsFind.ShowCloseButton = False
        Me.gluevLinFamilia.OptionsFind.ShowFindButton = False
        Me.gluevLinFamilia.OptionsMenu.EnableColumnMenu = False
        Me.gluevLinFamilia.OptionsMenu.EnableFooterMenu = False
        Me.gluevLinFamilia.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevLinFamilia.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevLinFamilia.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevLinFamilia.OptionsView.ColumnAutoWidth = False
        Me.gluevLinFamilia.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevLinFamilia.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevLinFamilia.OptionsView.ShowAutoFilterRow = True
        Me.gluevLinFamilia.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevLinFamilia.OptionsView.ShowGroupPanel = False
        Me.gluevLinFamilia.OptionsView.ShowIndicator = False
        '
        'lblLinFamilia
        '
        Me.lblLinFamilia.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLinFamilia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLinFamilia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLinFamilia.Location = New System.Drawing.Point(3, 3)
        Me.lblLinFamilia.Name = "lblLinFamilia"
        Me.lblLinFamilia.Size = New System.Drawing.Size(39, 15)
        Me.lblLinFamilia.TabIndex = 13
        Me.lblLinFamilia.Text = "Familia:"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.SimpleButton1, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btnNovoModelo, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(529, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(73, 54)
        Me.TableLayoutPanel9.TabIndex = 27
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(3, 30)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(67, 21)
        Me.SimpleButton1.TabIndex = 28
        Me.SimpleButton1.Text = "Eliminar"
        '
        'btnNovoModelo
        '
        Me.btnNovoModelo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNovoModelo.ImageOptions.Image = CType(resources.GetObject("btnNovoModelo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNovoModelo.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnNovoModelo.Location = New System.Drawing.Point(3, 3)
        Me.btnNovoModelo.Name = "btnNovoModelo"
        Me.btnNovoModelo.Size = New System.Drawing.Size(67, 21)
        Me.btnNovoModelo.TabIndex = 27
        Me.btnNovoModelo.Text = "Novo"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.gcModelo, 0, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 60)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(970, 175)
        Me.TableLayoutPanel10.TabIndex = 1
        '
        'gcModelo
        '
        Me.gcModelo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcModelo.Location = New System.Drawing.Point(3, 3)
        Me.gcModelo.MainView = Me.gc_gvModelo
        Me.gcModelo.MenuManager = Me.RibbonControl1
        Me.gcModelo.Name = "gcModelo"
        Me.gcModelo.Size = New System.Drawing.Size(964, 169)
        Me.gcModelo.TabIndex = 12
        Me.gcModelo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvModelo})
        '
        'gc_gvModelo
        '
        Me.gc_gvModelo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gc_gvModelo.GridControl = Me.gcModelo
        Me.gc_gvModelo.Name = "gc_gvModelo"
        Me.gc_gvModelo.OptionsBehavior.Editable = False
        Me.gc_gvModelo.OptionsCustomization.AllowColumnMoving = False
        Me.gc_gvModelo.OptionsCustomization.AllowFilter = False
        Me.gc_gvModelo.OptionsCustomization.AllowGroup = False
        Me.gc_gvModelo.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvModelo.OptionsFind.ShowCloseButton = False
        Me.gc_gvModelo.OptionsFind.ShowFindButton = False
        Me.gc_gvModelo.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvModelo.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvModelo.OptionsMenu.EnableGroupPanelMenu = False
        Me.gc_gvModelo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvModelo.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gc_gvModelo.OptionsView.ColumnAutoWidth = False
        Me.gc_gvModelo.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvModelo.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvModelo.OptionsView.ShowAutoFilterRow = True
        Me.gc_gvModelo.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gc_gvModelo.OptionsView.ShowGroupPanel = False
        Me.gc_gvModelo.OptionsView.ShowIndicator = False
        '
        'chkInativo
        '
        Me.chkInativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInativo.Location = New System.Drawing.Point(876, 21)
        Me.chkInativo.MenuManager = Me.RibbonControl1
        Me.chkInativo.Name = "chkInativo"
        Me.chkInativo.Properties.Caption = "Inativo"
        Me.chkInativo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkInativo.Size = New System.Drawing.Size(110, 19)
        Me.chkInativo.TabIndex = 10
        '
        'FormEquipamentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 542)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.hideContainerRight)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1016, 500)
        Me.Name = "FormEquipamentos"
        Me.Ribbon = Me.RibbonControl1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "Equipamento"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hideContainerRight.ResumeLayout(False)
        Me.dpnlGrelha.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueEquipa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevEquipa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkAlternativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.tlpModelos.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.chkLinInativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLinGuardaRedes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.glueLinGrelha.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevLinGrelha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.glueLinCor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevLinCor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.glueLinModelo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevLinModelo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.glueLinFamilia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevLinFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        CType(Me.gcModelo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvModelo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

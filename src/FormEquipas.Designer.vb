<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEquipas
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  'Descartar substituições de formulário para limpar a lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Exigido pelo Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
  'Pode ser modificado usando o Windows Form Designer.  
  'Não o modifique usando o editor de códigos.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEquipas))
    Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
    Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
    Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
    Me.btnNovo = New DevExpress.XtraBars.BarButtonItem()
    Me.btnGuardar = New DevExpress.XtraBars.BarButtonItem()
    Me.btnEliminar = New DevExpress.XtraBars.BarButtonItem()
    Me.btnFechar = New DevExpress.XtraBars.BarButtonItem()
    Me.btnPrimeiro = New DevExpress.XtraBars.BarButtonItem()
    Me.btnUltimo = New DevExpress.XtraBars.BarButtonItem()
    Me.btnAnterior = New DevExpress.XtraBars.BarButtonItem()
    Me.btnSeguinte = New DevExpress.XtraBars.BarButtonItem()
    Me.btnAtualizar = New DevExpress.XtraBars.BarButtonItem()
    Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.rpgNavegacao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.rpgEdicao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.rpgFechar = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
    Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
    Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
    Me.dpnlLista = New DevExpress.XtraBars.Docking.DockPanel()
    Me.dpnlGrelha = New DevExpress.XtraBars.Docking.DockPanel()
    Me.ControlContainer1 = New DevExpress.XtraBars.Docking.ControlContainer()
    Me.gcLista = New DevExpress.XtraGrid.GridControl()
    Me.gc_gvLista = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.gcJogadores = New DevExpress.XtraGrid.GridControl()
    Me.gc_gvJogadores = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.gcEquipamentos = New DevExpress.XtraGrid.GridControl()
    Me.gc_gvEquipamentos = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.lblCodigo = New DevExpress.XtraEditors.LabelControl()
    Me.lblNome = New DevExpress.XtraEditors.LabelControl()
    Me.txtNome = New DevExpress.XtraEditors.TextEdit()
    Me.lblAbreviatura = New DevExpress.XtraEditors.LabelControl()
    Me.txtCodigo = New DevExpress.XtraEditors.TextEdit()
    Me.pnlGrids = New DevExpress.XtraEditors.PanelControl()
    Me.txtEpoca = New DevExpress.XtraEditors.TextEdit()
    Me.lblEpoca = New DevExpress.XtraEditors.LabelControl()
    Me.glueEscalao = New DevExpress.XtraEditors.GridLookUpEdit()
    Me.gluevEscalao = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.lblGenero = New DevExpress.XtraEditors.LabelControl()
    Me.lblEscalao = New System.Windows.Forms.Label()
    Me.glueGenero = New DevExpress.XtraEditors.GridLookUpEdit()
    Me.gluevGenero = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
    Me.gbEquipamentos = New DevExpress.XtraEditors.GroupControl()
    Me.gbJogadores = New DevExpress.XtraEditors.GroupControl()
    Me.chkInativo = New DevExpress.XtraEditors.CheckEdit()
    Me.txtAbreviatura = New DevExpress.XtraEditors.TextEdit()
    Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer()
    CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.dpnlGrelha.SuspendLayout()
    Me.ControlContainer1.SuspendLayout()
    CType(Me.gcLista, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gcJogadores, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gc_gvJogadores, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gcEquipamentos, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gc_gvEquipamentos, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pnlGrids, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlGrids.SuspendLayout()
    CType(Me.txtEpoca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.glueEscalao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gluevEscalao, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.glueGenero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gluevGenero, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SplitContainerControl1.SuspendLayout()
    CType(Me.gbEquipamentos, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbEquipamentos.SuspendLayout()
    CType(Me.gbJogadores, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbJogadores.SuspendLayout()
    CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtAbreviatura.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.hideContainerRight.SuspendLayout()
    Me.SuspendLayout()
    '
    'RibbonControl1
    '
    Me.RibbonControl1.AllowMdiChildButtons = False
    Me.RibbonControl1.AllowMinimizeRibbon = False
    Me.RibbonControl1.ExpandCollapseItem.Id = 0
    Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnNovo, Me.btnGuardar, Me.btnEliminar, Me.btnFechar, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte, Me.btnAtualizar})
    Me.RibbonControl1.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
    Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
    Me.RibbonControl1.MaxItemId = 2
    Me.RibbonControl1.Name = "RibbonControl1"
    Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
    Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
    Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
    Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
    Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
    Me.RibbonControl1.ShowQatLocationSelector = False
    Me.RibbonControl1.ShowToolbarCustomizeItem = False
    Me.RibbonControl1.Size = New System.Drawing.Size(1061, 125)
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
    'btnAtualizar
    '
    Me.btnAtualizar.Caption = "Atualizar"
    Me.btnAtualizar.Id = 1
    Me.btnAtualizar.ImageOptions.Image = CType(resources.GetObject("btnAtualizar.ImageOptions.Image"), System.Drawing.Image)
    Me.btnAtualizar.Name = "btnAtualizar"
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
    Me.rpgEdicao.ItemLinks.Add(Me.btnAtualizar)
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
    Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 531)
    Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
    Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
    Me.RibbonStatusBar1.Size = New System.Drawing.Size(1061, 21)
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
    'dpnlGrelha
    '
    Me.dpnlGrelha.Controls.Add(Me.ControlContainer1)
    Me.dpnlGrelha.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
    Me.dpnlGrelha.ID = New System.Guid("3f614ae4-1867-4b81-92b7-f101323cca9f")
    Me.dpnlGrelha.Location = New System.Drawing.Point(0, 0)
    Me.dpnlGrelha.Name = "dpnlGrelha"
    Me.dpnlGrelha.Options.AllowDockBottom = False
    Me.dpnlGrelha.Options.AllowDockTop = False
    Me.dpnlGrelha.Options.ShowCloseButton = False
    Me.dpnlGrelha.OriginalSize = New System.Drawing.Size(530, 200)
    Me.dpnlGrelha.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
    Me.dpnlGrelha.SavedIndex = 0
    Me.dpnlGrelha.Size = New System.Drawing.Size(530, 406)
    Me.dpnlGrelha.Text = "Lista"
    Me.dpnlGrelha.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    '
    'ControlContainer1
    '
    Me.ControlContainer1.Controls.Add(Me.gcLista)
    Me.ControlContainer1.Location = New System.Drawing.Point(5, 38)
    Me.ControlContainer1.Name = "ControlContainer1"
    Me.ControlContainer1.Size = New System.Drawing.Size(521, 364)
    Me.ControlContainer1.TabIndex = 0
    '
    'gcLista
    '
    Me.gcLista.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcLista.Location = New System.Drawing.Point(0, 0)
    Me.gcLista.MainView = Me.gc_gvLista
    Me.gcLista.MenuManager = Me.RibbonControl1
    Me.gcLista.Name = "gcLista"
    Me.gcLista.Size = New System.Drawing.Size(521, 364)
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
    Me.gc_gvLista.OptionsCustomization.AllowFilter = False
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
    'gcJogadores
    '
    Me.gcJogadores.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcJogadores.Location = New System.Drawing.Point(2, 21)
    Me.gcJogadores.MainView = Me.gc_gvJogadores
    Me.gcJogadores.MenuManager = Me.RibbonControl1
    Me.gcJogadores.Name = "gcJogadores"
    Me.gcJogadores.Size = New System.Drawing.Size(505, 248)
    Me.gcJogadores.TabIndex = 13
    Me.gcJogadores.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvJogadores})
    '
    'gc_gvJogadores
    '
    Me.gc_gvJogadores.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gc_gvJogadores.GridControl = Me.gcJogadores
    Me.gc_gvJogadores.Name = "gc_gvJogadores"
    Me.gc_gvJogadores.OptionsBehavior.Editable = False
    Me.gc_gvJogadores.OptionsCustomization.AllowFilter = False
    Me.gc_gvJogadores.OptionsCustomization.AllowQuickHideColumns = False
    Me.gc_gvJogadores.OptionsFind.ShowCloseButton = False
    Me.gc_gvJogadores.OptionsFind.ShowFindButton = False
    Me.gc_gvJogadores.OptionsMenu.EnableColumnMenu = False
    Me.gc_gvJogadores.OptionsMenu.EnableFooterMenu = False
    Me.gc_gvJogadores.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gc_gvJogadores.OptionsSelection.EnableAppearanceFocusedRow = False
    Me.gc_gvJogadores.OptionsView.ColumnAutoWidth = False
    Me.gc_gvJogadores.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
    Me.gc_gvJogadores.OptionsView.EnableAppearanceEvenRow = True
    Me.gc_gvJogadores.OptionsView.ShowAutoFilterRow = True
    Me.gc_gvJogadores.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    Me.gc_gvJogadores.OptionsView.ShowIndicator = False
    '
    'gcEquipamentos
    '
    Me.gcEquipamentos.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcEquipamentos.Location = New System.Drawing.Point(2, 21)
    Me.gcEquipamentos.MainView = Me.gc_gvEquipamentos
    Me.gcEquipamentos.MenuManager = Me.RibbonControl1
    Me.gcEquipamentos.Name = "gcEquipamentos"
    Me.gcEquipamentos.Size = New System.Drawing.Size(489, 248)
    Me.gcEquipamentos.TabIndex = 14
    Me.gcEquipamentos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvEquipamentos})
    '
    'gc_gvEquipamentos
    '
    Me.gc_gvEquipamentos.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gc_gvEquipamentos.GridControl = Me.gcEquipamentos
    Me.gc_gvEquipamentos.Name = "gc_gvEquipamentos"
    Me.gc_gvEquipamentos.OptionsBehavior.Editable = False
    Me.gc_gvEquipamentos.OptionsCustomization.AllowFilter = False
    Me.gc_gvEquipamentos.OptionsCustomization.AllowQuickHideColumns = False
    Me.gc_gvEquipamentos.OptionsFind.ShowCloseButton = False
    Me.gc_gvEquipamentos.OptionsFind.ShowFindButton = False
    Me.gc_gvEquipamentos.OptionsMenu.EnableColumnMenu = False
    Me.gc_gvEquipamentos.OptionsMenu.EnableFooterMenu = False
    Me.gc_gvEquipamentos.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gc_gvEquipamentos.OptionsSelection.EnableAppearanceFocusedRow = False
    Me.gc_gvEquipamentos.OptionsView.ColumnAutoWidth = False
    Me.gc_gvEquipamentos.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
    Me.gc_gvEquipamentos.OptionsView.EnableAppearanceEvenRow = True
    Me.gc_gvEquipamentos.OptionsView.ShowAutoFilterRow = True
    Me.gc_gvEquipamentos.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    Me.gc_gvEquipamentos.OptionsView.ShowIndicator = False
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
    'lblNome
    '
    Me.lblNome.Appearance.Options.UseTextOptions = True
    Me.lblNome.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.lblNome.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
    Me.lblNome.Location = New System.Drawing.Point(12, 50)
    Me.lblNome.Name = "lblNome"
    Me.lblNome.Size = New System.Drawing.Size(89, 13)
    Me.lblNome.TabIndex = 1
    Me.lblNome.Text = "Nome:"
    '
    'txtNome
    '
    Me.txtNome.Location = New System.Drawing.Point(107, 47)
    Me.txtNome.MenuManager = Me.RibbonControl1
    Me.txtNome.Name = "txtNome"
    Me.txtNome.Properties.MaxLength = 100
    Me.txtNome.Size = New System.Drawing.Size(354, 20)
    Me.txtNome.TabIndex = 4
    '
    'lblAbreviatura
    '
    Me.lblAbreviatura.Appearance.Options.UseTextOptions = True
    Me.lblAbreviatura.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.lblAbreviatura.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
    Me.lblAbreviatura.Location = New System.Drawing.Point(12, 76)
    Me.lblAbreviatura.Name = "lblAbreviatura"
    Me.lblAbreviatura.Size = New System.Drawing.Size(89, 13)
    Me.lblAbreviatura.TabIndex = 2
    Me.lblAbreviatura.Text = "Abreviatura:"
    '
    'txtCodigo
    '
    Me.txtCodigo.Enabled = False
    Me.txtCodigo.Location = New System.Drawing.Point(107, 21)
    Me.txtCodigo.MenuManager = Me.RibbonControl1
    Me.txtCodigo.Name = "txtCodigo"
    Me.txtCodigo.Properties.MaxLength = 15
    Me.txtCodigo.Size = New System.Drawing.Size(131, 20)
    Me.txtCodigo.TabIndex = 3
    '
    'pnlGrids
    '
    Me.pnlGrids.Controls.Add(Me.txtEpoca)
    Me.pnlGrids.Controls.Add(Me.lblEpoca)
    Me.pnlGrids.Controls.Add(Me.glueEscalao)
    Me.pnlGrids.Controls.Add(Me.lblGenero)
    Me.pnlGrids.Controls.Add(Me.lblEscalao)
    Me.pnlGrids.Controls.Add(Me.glueGenero)
    Me.pnlGrids.Controls.Add(Me.SplitContainerControl1)
    Me.pnlGrids.Controls.Add(Me.chkInativo)
    Me.pnlGrids.Controls.Add(Me.txtAbreviatura)
    Me.pnlGrids.Controls.Add(Me.lblCodigo)
    Me.pnlGrids.Controls.Add(Me.lblNome)
    Me.pnlGrids.Controls.Add(Me.txtCodigo)
    Me.pnlGrids.Controls.Add(Me.txtNome)
    Me.pnlGrids.Controls.Add(Me.lblAbreviatura)
    Me.pnlGrids.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlGrids.Location = New System.Drawing.Point(0, 125)
    Me.pnlGrids.Name = "pnlGrids"
    Me.pnlGrids.Size = New System.Drawing.Size(1038, 406)
    Me.pnlGrids.TabIndex = 4
    '
    'txtEpoca
    '
    Me.txtEpoca.Location = New System.Drawing.Point(321, 101)
    Me.txtEpoca.MenuManager = Me.RibbonControl1
    Me.txtEpoca.Name = "txtEpoca"
    Me.txtEpoca.Size = New System.Drawing.Size(140, 20)
    Me.txtEpoca.TabIndex = 22
    '
    'lblEpoca
    '
    Me.lblEpoca.Location = New System.Drawing.Point(282, 104)
    Me.lblEpoca.Name = "lblEpoca"
    Me.lblEpoca.Size = New System.Drawing.Size(33, 13)
    Me.lblEpoca.TabIndex = 21
    Me.lblEpoca.Text = "Época:"
    '
    'glueEscalao
    '
    Me.glueEscalao.Location = New System.Drawing.Point(107, 100)
    Me.glueEscalao.MenuManager = Me.RibbonControl1
    Me.glueEscalao.Name = "glueEscalao"
    Me.glueEscalao.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
    Me.glueEscalao.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.glueEscalao.Properties.NullText = "Selecione um Escalão..."
    Me.glueEscalao.Properties.PopupView = Me.gluevEscalao
    Me.glueEscalao.Properties.ShowFooter = False
    Me.glueEscalao.Properties.UseCtrlScroll = True
    Me.glueEscalao.Size = New System.Drawing.Size(163, 20)
    Me.glueEscalao.TabIndex = 20
    '
    'gluevEscalao
    '
    Me.gluevEscalao.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gluevEscalao.Name = "gluevEscalao"
    Me.gluevEscalao.OptionsCustomization.AllowColumnMoving = False
    Me.gluevEscalao.OptionsCustomization.AllowFilter = False
    Me.gluevEscalao.OptionsCustomization.AllowGroup = False
    Me.gluevEscalao.OptionsCustomization.AllowQuickHideColumns = False
    Me.gluevEscalao.OptionsFind.ShowCloseButton = False
    Me.gluevEscalao.OptionsFind.ShowFindButton = False
    Me.gluevEscalao.OptionsMenu.EnableColumnMenu = False
    Me.gluevEscalao.OptionsMenu.EnableFooterMenu = False
    Me.gluevEscalao.OptionsMenu.EnableGroupPanelMenu = False
    Me.gluevEscalao.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gluevEscalao.OptionsSelection.EnableAppearanceFocusedRow = False
    Me.gluevEscalao.OptionsView.ColumnAutoWidth = False
    Me.gluevEscalao.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
    Me.gluevEscalao.OptionsView.EnableAppearanceEvenRow = True
    Me.gluevEscalao.OptionsView.ShowAutoFilterRow = True
    Me.gluevEscalao.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    Me.gluevEscalao.OptionsView.ShowGroupPanel = False
    Me.gluevEscalao.OptionsView.ShowIndicator = False
    '
    'lblGenero
    '
    Me.lblGenero.Location = New System.Drawing.Point(276, 76)
    Me.lblGenero.Name = "lblGenero"
    Me.lblGenero.Size = New System.Drawing.Size(39, 13)
    Me.lblGenero.TabIndex = 19
    Me.lblGenero.Text = "Género:"
    '
    'lblEscalao
    '
    Me.lblEscalao.AutoSize = True
    Me.lblEscalao.Location = New System.Drawing.Point(58, 103)
    Me.lblEscalao.Name = "lblEscalao"
    Me.lblEscalao.Size = New System.Drawing.Size(47, 13)
    Me.lblEscalao.TabIndex = 18
    Me.lblEscalao.Text = "Escalão:"
    '
    'glueGenero
    '
    Me.glueGenero.Location = New System.Drawing.Point(321, 73)
    Me.glueGenero.MenuManager = Me.RibbonControl1
    Me.glueGenero.Name = "glueGenero"
    Me.glueGenero.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
    Me.glueGenero.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.glueGenero.Properties.NullText = "Selecione um Género..."
    Me.glueGenero.Properties.PopupView = Me.gluevGenero
    Me.glueGenero.Properties.ShowFooter = False
    Me.glueGenero.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
    Me.glueGenero.Properties.UseCtrlScroll = True
    Me.glueGenero.Size = New System.Drawing.Size(140, 20)
    Me.glueGenero.TabIndex = 17
    '
    'gluevGenero
    '
    Me.gluevGenero.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.gluevGenero.Name = "gluevGenero"
    Me.gluevGenero.OptionsCustomization.AllowColumnMoving = False
    Me.gluevGenero.OptionsCustomization.AllowFilter = False
    Me.gluevGenero.OptionsCustomization.AllowGroup = False
    Me.gluevGenero.OptionsCustomization.AllowQuickHideColumns = False
    Me.gluevGenero.OptionsFind.ShowCloseButton = False
    Me.gluevGenero.OptionsFind.ShowFindButton = False
    Me.gluevGenero.OptionsMenu.EnableColumnMenu = False
    Me.gluevGenero.OptionsMenu.EnableFooterMenu = False
    Me.gluevGenero.OptionsMenu.EnableGroupPanelMenu = False
    Me.gluevGenero.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gluevGenero.OptionsSelection.EnableAppearanceFocusedRow = False
    Me.gluevGenero.OptionsView.ColumnAutoWidth = False
    Me.gluevGenero.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
    Me.gluevGenero.OptionsView.EnableAppearanceEvenRow = True
    Me.gluevGenero.OptionsView.ShowAutoFilterRow = True
    Me.gluevGenero.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    Me.gluevGenero.OptionsView.ShowGroupPanel = False
    Me.gluevGenero.OptionsView.ShowIndicator = False
    '
    'SplitContainerControl1
    '
    Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
    Me.SplitContainerControl1.Location = New System.Drawing.Point(12, 129)
    Me.SplitContainerControl1.Name = "SplitContainerControl1"
    Me.SplitContainerControl1.Panel1.Controls.Add(Me.gbEquipamentos)
    Me.SplitContainerControl1.Panel1.Text = "Panel1"
    Me.SplitContainerControl1.Panel2.Controls.Add(Me.gbJogadores)
    Me.SplitContainerControl1.Panel2.Text = "Panel2"
    Me.SplitContainerControl1.Size = New System.Drawing.Size(1014, 271)
    Me.SplitContainerControl1.SplitterPosition = 493
    Me.SplitContainerControl1.TabIndex = 15
    Me.SplitContainerControl1.Text = "SplitContainerControl1"
    '
    'gbEquipamentos
    '
    Me.gbEquipamentos.Controls.Add(Me.gcEquipamentos)
    Me.gbEquipamentos.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Equipamentos", True, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
    Me.gbEquipamentos.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gbEquipamentos.Location = New System.Drawing.Point(0, 0)
    Me.gbEquipamentos.Name = "gbEquipamentos"
    Me.gbEquipamentos.Size = New System.Drawing.Size(493, 271)
    Me.gbEquipamentos.TabIndex = 15
    '
    'gbJogadores
    '
    Me.gbJogadores.Controls.Add(Me.gcJogadores)
    Me.gbJogadores.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Jogadores", True, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
    Me.gbJogadores.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gbJogadores.Location = New System.Drawing.Point(0, 0)
    Me.gbJogadores.Name = "gbJogadores"
    Me.gbJogadores.Size = New System.Drawing.Size(509, 271)
    Me.gbJogadores.TabIndex = 14
    '
    'chkInativo
    '
    Me.chkInativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkInativo.Location = New System.Drawing.Point(916, 21)
    Me.chkInativo.MenuManager = Me.RibbonControl1
    Me.chkInativo.Name = "chkInativo"
    Me.chkInativo.Properties.Caption = "Inativo"
    Me.chkInativo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.chkInativo.Size = New System.Drawing.Size(110, 19)
    Me.chkInativo.TabIndex = 9
    '
    'txtAbreviatura
    '
    Me.txtAbreviatura.Location = New System.Drawing.Point(107, 73)
    Me.txtAbreviatura.MenuManager = Me.RibbonControl1
    Me.txtAbreviatura.Name = "txtAbreviatura"
    Me.txtAbreviatura.Properties.MaxLength = 5
    Me.txtAbreviatura.Size = New System.Drawing.Size(163, 20)
    Me.txtAbreviatura.TabIndex = 5
    '
    'hideContainerRight
    '
    Me.hideContainerRight.BackColor = System.Drawing.SystemColors.Control
    Me.hideContainerRight.Controls.Add(Me.dpnlGrelha)
    Me.hideContainerRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.hideContainerRight.Location = New System.Drawing.Point(1038, 125)
    Me.hideContainerRight.Name = "hideContainerRight"
    Me.hideContainerRight.Size = New System.Drawing.Size(23, 406)
    '
    'FormEquipas
    '
    Me.Appearance.BackColor = System.Drawing.SystemColors.Control
    Me.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
    Me.Appearance.Options.UseBackColor = True
    Me.Appearance.Options.UseForeColor = True
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1061, 552)
    Me.Controls.Add(Me.pnlGrids)
    Me.Controls.Add(Me.hideContainerRight)
    Me.Controls.Add(Me.RibbonStatusBar1)
    Me.Controls.Add(Me.RibbonControl1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MinimumSize = New System.Drawing.Size(1024, 500)
    Me.Name = "FormEquipas"
    Me.Ribbon = Me.RibbonControl1
    Me.StatusBar = Me.RibbonStatusBar1
    Me.Text = "Equipa"
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.dpnlGrelha.ResumeLayout(False)
    Me.ControlContainer1.ResumeLayout(False)
    CType(Me.gcLista, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gcJogadores, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gc_gvJogadores, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gcEquipamentos, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gc_gvEquipamentos, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnlGrids, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlGrids.ResumeLayout(False)
    Me.pnlGrids.PerformLayout()
    CType(Me.txtEpoca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.glueEscalao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gluevEscalao, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.glueGenero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gluevGenero, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainerControl1.ResumeLayout(False)
    CType(Me.gbEquipamentos, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbEquipamentos.ResumeLayout(False)
    CType(Me.gbJogadores, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbJogadores.ResumeLayout(False)
    CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtAbreviatura.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.hideContainerRight.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
  Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents rpgEdicao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
  Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents btnNovo As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnGuardar As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnEliminar As DevExpress.XtraBars.BarButtonItem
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
  Friend WithEvents pnlGrids As DevExpress.XtraEditors.PanelControl
  Friend WithEvents lblCodigo As DevExpress.XtraEditors.LabelControl
  Friend WithEvents lblNome As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtNome As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblAbreviatura As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtCodigo As DevExpress.XtraEditors.TextEdit
  Friend WithEvents dpnlGrelha As DevExpress.XtraBars.Docking.DockPanel
  Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
  Friend WithEvents gcLista As DevExpress.XtraGrid.GridControl
  Friend WithEvents gc_gvLista As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents txtAbreviatura As DevExpress.XtraEditors.TextEdit
  Friend WithEvents chkInativo As DevExpress.XtraEditors.CheckEdit
  Friend WithEvents gcJogadores As DevExpress.XtraGrid.GridControl
  Friend WithEvents gc_gvJogadores As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents gcEquipamentos As DevExpress.XtraGrid.GridControl
  Friend WithEvents gc_gvEquipamentos As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
  Friend WithEvents txtEpoca As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblEpoca As DevExpress.XtraEditors.LabelControl
  Friend WithEvents glueEscalao As DevExpress.XtraEditors.GridLookUpEdit
  Friend WithEvents gluevEscalao As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents lblGenero As DevExpress.XtraEditors.LabelControl
  Friend WithEvents lblEscalao As Label
  Friend WithEvents glueGenero As DevExpress.XtraEditors.GridLookUpEdit
  Friend WithEvents gluevGenero As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents gbJogadores As DevExpress.XtraEditors.GroupControl
  Friend WithEvents gbEquipamentos As DevExpress.XtraEditors.GroupControl
  Friend WithEvents btnAtualizar As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents hideContainerRight As DevExpress.XtraBars.Docking.AutoHideContainer
End Class

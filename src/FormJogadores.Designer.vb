<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormJogadores
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormJogadores))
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
        Me.btnJogadoresSerie = New DevExpress.XtraBars.BarButtonItem()
        Me.btnImportJogadores = New DevExpress.XtraBars.BarButtonItem()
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
        Me.lblCodigo = New DevExpress.XtraEditors.LabelControl()
        Me.glueEquipa = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevEquipa = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblNome = New DevExpress.XtraEditors.LabelControl()
        Me.txtNome = New DevExpress.XtraEditors.TextEdit()
        Me.txtCodigo = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.txtNumeroCamisola = New DevExpress.XtraEditors.TextEdit()
        Me.gbTamanho = New DevExpress.XtraEditors.GroupControl()
        Me.tlpTamanho = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTamanhos = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFamilia = New DevExpress.XtraEditors.LabelControl()
        Me.lblTamanho = New DevExpress.XtraEditors.LabelControl()
        Me.glueTamanho = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnAlterarTamanho = New DevExpress.XtraEditors.SimpleButton()
        Me.glueFamilia = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevFamilia = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkInativo = New DevExpress.XtraEditors.CheckEdit()
        Me.chkGuardaRedes = New DevExpress.XtraEditors.CheckEdit()
        Me.LblEquipa = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.gcTamanhos = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvTamanhos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblNomeCamisola = New DevExpress.XtraEditors.LabelControl()
        Me.txtNomeCamisola = New DevExpress.XtraEditors.TextEdit()
        Me.hideContainerRight = New DevExpress.XtraBars.Docking.AutoHideContainer()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dpnlGrelha.SuspendLayout()
        Me.ControlContainer1.SuspendLayout()
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueEquipa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevEquipa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtNumeroCamisola.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbTamanho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTamanho.SuspendLayout()
        Me.tlpTamanho.SuspendLayout()
        Me.tlpTamanhos.SuspendLayout()
        CType(Me.glueTamanho.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueFamilia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkGuardaRedes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomeCamisola.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hideContainerRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        '
        '
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnNovo, Me.btnGuardar, Me.btnEliminar, Me.btnFechar, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte, Me.btnAtualizar, Me.btnJogadoresSerie, Me.btnImportJogadores})
        Me.RibbonControl1.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 19
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.ShowOnMultiplePages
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
        Me.btnEliminar.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInRuntime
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
        Me.btnAtualizar.Id = 15
        Me.btnAtualizar.ImageOptions.Image = CType(resources.GetObject("btnAtualizar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAtualizar.Name = "btnAtualizar"
        '
        'btnJogadoresSerie
        '
        Me.btnJogadoresSerie.Caption = "Jogadores em Série"
        Me.btnJogadoresSerie.Id = 16
        Me.btnJogadoresSerie.ImageOptions.Image = CType(resources.GetObject("btnJogadoresSerie.ImageOptions.Image"), System.Drawing.Image)
        Me.btnJogadoresSerie.ImageOptions.LargeImage = CType(resources.GetObject("btnJogadoresSerie.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnJogadoresSerie.Name = "btnJogadoresSerie"
        '
        'btnImportJogadores
        '
        Me.btnImportJogadores.Caption = "Importar Jogadores de Excel"
        Me.btnImportJogadores.Id = 18
        Me.btnImportJogadores.Name = "btnImportJogadores"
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
        Me.rpgEdicao.ItemLinks.Add(Me.btnJogadoresSerie)
        Me.rpgEdicao.ItemLinks.Add(Me.btnImportJogadores)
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
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 478)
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
        Me.dpnlGrelha.Options.ShowCloseButton = False
        Me.dpnlGrelha.OriginalSize = New System.Drawing.Size(530, 200)
        Me.dpnlGrelha.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.dpnlGrelha.SavedIndex = 0
        Me.dpnlGrelha.Size = New System.Drawing.Size(530, 353)
        Me.dpnlGrelha.Text = "Lista"
        Me.dpnlGrelha.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        '
        'ControlContainer1
        '
        Me.ControlContainer1.Controls.Add(Me.gcLista)
        Me.ControlContainer1.Location = New System.Drawing.Point(5, 38)
        Me.ControlContainer1.Name = "ControlContainer1"
        Me.ControlContainer1.Size = New System.Drawing.Size(521, 311)
        Me.ControlContainer1.TabIndex = 0
        '
        'gcLista
        '
        Me.gcLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLista.Location = New System.Drawing.Point(0, 0)
        Me.gcLista.MainView = Me.gc_gvLista
        Me.gcLista.MenuManager = Me.RibbonControl1
        Me.gcLista.Name = "gcLista"
        Me.gcLista.Size = New System.Drawing.Size(521, 311)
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
        'lblCodigo
        '
        Me.lblCodigo.Appearance.Options.UseTextOptions = True
        Me.lblCodigo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCodigo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCodigo.Location = New System.Drawing.Point(12, 50)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(89, 13)
        Me.lblCodigo.TabIndex = 0
        Me.lblCodigo.Text = "Código:"
        '
        'glueEquipa
        '
        Me.glueEquipa.Location = New System.Drawing.Point(107, 22)
        Me.glueEquipa.MenuManager = Me.RibbonControl1
        Me.glueEquipa.Name = "glueEquipa"
        Me.glueEquipa.Properties.ActionButtonIndex = 1
        Me.glueEquipa.Properties.AllowMouseWheel = False
        Me.glueEquipa.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueEquipa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueEquipa.Properties.NullText = "Selecione uma Equipa..."
        Me.glueEquipa.Properties.PopupView = Me.gluevEquipa
        Me.glueEquipa.Properties.ShowFooter = False
        Me.glueEquipa.Size = New System.Drawing.Size(170, 20)
        Me.glueEquipa.TabIndex = 5
        '
        'gluevEquipa
        '
        Me.gluevEquipa.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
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
        'lblNome
        '
        Me.lblNome.Appearance.Options.UseTextOptions = True
        Me.lblNome.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblNome.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNome.Location = New System.Drawing.Point(12, 76)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(89, 13)
        Me.lblNome.TabIndex = 1
        Me.lblNome.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNome.Enabled = False
        Me.txtNome.Location = New System.Drawing.Point(107, 73)
        Me.txtNome.MenuManager = Me.RibbonControl1
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Properties.MaxLength = 100
        Me.txtNome.Size = New System.Drawing.Size(872, 20)
        Me.txtNome.TabIndex = 4
        '
        'txtCodigo
        '
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(107, 47)
        Me.txtCodigo.MenuManager = Me.RibbonControl1
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Properties.MaxLength = 5
        Me.txtCodigo.Size = New System.Drawing.Size(170, 20)
        Me.txtCodigo.TabIndex = 3
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.txtNumeroCamisola)
        Me.PanelControl1.Controls.Add(Me.gbTamanho)
        Me.PanelControl1.Controls.Add(Me.chkInativo)
        Me.PanelControl1.Controls.Add(Me.chkGuardaRedes)
        Me.PanelControl1.Controls.Add(Me.LblEquipa)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.lblNomeCamisola)
        Me.PanelControl1.Controls.Add(Me.txtNomeCamisola)
        Me.PanelControl1.Controls.Add(Me.lblCodigo)
        Me.PanelControl1.Controls.Add(Me.glueEquipa)
        Me.PanelControl1.Controls.Add(Me.lblNome)
        Me.PanelControl1.Controls.Add(Me.txtCodigo)
        Me.PanelControl1.Controls.Add(Me.txtNome)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 125)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(991, 353)
        Me.PanelControl1.TabIndex = 4
        '
        'txtNumeroCamisola
        '
        Me.txtNumeroCamisola.Enabled = False
        Me.txtNumeroCamisola.Location = New System.Drawing.Point(107, 126)
        Me.txtNumeroCamisola.MenuManager = Me.RibbonControl1
        Me.txtNumeroCamisola.Name = "txtNumeroCamisola"
        Me.txtNumeroCamisola.Properties.MaxLength = 50
        Me.txtNumeroCamisola.Size = New System.Drawing.Size(122, 20)
        Me.txtNumeroCamisola.TabIndex = 20
        '
        'gbTamanho
        '
        Me.gbTamanho.Controls.Add(Me.tlpTamanho)
        Me.gbTamanho.Enabled = False
        Me.gbTamanho.Location = New System.Drawing.Point(235, 99)
        Me.gbTamanho.Name = "gbTamanho"
        Me.gbTamanho.Size = New System.Drawing.Size(423, 68)
        Me.gbTamanho.TabIndex = 19
        Me.gbTamanho.Text = "Selecionar Tamanhos"
        '
        'tlpTamanho
        '
        Me.tlpTamanho.AccessibleName = ""
        Me.tlpTamanho.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpTamanho.ColumnCount = 1
        Me.tlpTamanho.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTamanho.Controls.Add(Me.tlpTamanhos, 0, 0)
        Me.tlpTamanho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTamanho.Location = New System.Drawing.Point(2, 21)
        Me.tlpTamanho.Name = "tlpTamanho"
        Me.tlpTamanho.RowCount = 1
        Me.tlpTamanho.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTamanho.Size = New System.Drawing.Size(419, 45)
        Me.tlpTamanho.TabIndex = 18
        Me.tlpTamanho.Tag = ""
        '
        'tlpTamanhos
        '
        Me.tlpTamanhos.ColumnCount = 5
        Me.tlpTamanhos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.58231!))
        Me.tlpTamanhos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.22113!))
        Me.tlpTamanhos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.53071!))
        Me.tlpTamanhos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.83292!))
        Me.tlpTamanhos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.57002!))
        Me.tlpTamanhos.Controls.Add(Me.lblFamilia, 0, 0)
        Me.tlpTamanhos.Controls.Add(Me.lblTamanho, 2, 0)
        Me.tlpTamanhos.Controls.Add(Me.glueTamanho, 3, 0)
        Me.tlpTamanhos.Controls.Add(Me.btnAlterarTamanho, 4, 0)
        Me.tlpTamanhos.Controls.Add(Me.glueFamilia, 1, 0)
        Me.tlpTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTamanhos.Location = New System.Drawing.Point(4, 4)
        Me.tlpTamanhos.Name = "tlpTamanhos"
        Me.tlpTamanhos.RowCount = 1
        Me.tlpTamanhos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTamanhos.Size = New System.Drawing.Size(411, 37)
        Me.tlpTamanhos.TabIndex = 0
        '
        'lblFamilia
        '
        Me.lblFamilia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFamilia.Location = New System.Drawing.Point(3, 3)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(33, 31)
        Me.lblFamilia.TabIndex = 0
        Me.lblFamilia.Text = "Família"
        '
        'lblTamanho
        '
        Me.lblTamanho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTamanho.Location = New System.Drawing.Point(165, 3)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(45, 31)
        Me.lblTamanho.TabIndex = 1
        Me.lblTamanho.Text = "Tamanho"
        '
        'glueTamanho
        '
        Me.glueTamanho.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueTamanho.EditValue = "Selecione o tamanho..."
        Me.glueTamanho.Location = New System.Drawing.Point(216, 8)
        Me.glueTamanho.MenuManager = Me.RibbonControl1
        Me.glueTamanho.Name = "glueTamanho"
        Me.glueTamanho.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueTamanho.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueTamanho.Properties.NullText = ""
        Me.glueTamanho.Properties.PopupView = Me.GridLookUpEdit1View
        Me.glueTamanho.Properties.ShowFooter = False
        Me.glueTamanho.Size = New System.Drawing.Size(91, 20)
        Me.glueTamanho.TabIndex = 2
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.EnableAppearanceEvenRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.OptionsView.ShowIndicator = False
        '
        'btnAlterarTamanho
        '
        Me.btnAlterarTamanho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlterarTamanho.Location = New System.Drawing.Point(313, 3)
        Me.btnAlterarTamanho.Name = "btnAlterarTamanho"
        Me.btnAlterarTamanho.Size = New System.Drawing.Size(95, 31)
        Me.btnAlterarTamanho.TabIndex = 4
        Me.btnAlterarTamanho.Text = "Adicionar/Alterar"
        '
        'glueFamilia
        '
        Me.glueFamilia.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueFamilia.Location = New System.Drawing.Point(42, 8)
        Me.glueFamilia.MenuManager = Me.RibbonControl1
        Me.glueFamilia.Name = "glueFamilia"
        Me.glueFamilia.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueFamilia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueFamilia.Properties.NullText = ""
        Me.glueFamilia.Properties.PopupView = Me.gluevFamilia
        Me.glueFamilia.Properties.ShowFooter = False
        Me.glueFamilia.Size = New System.Drawing.Size(117, 20)
        Me.glueFamilia.TabIndex = 5
        '
        'gluevFamilia
        '
        Me.gluevFamilia.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevFamilia.Name = "gluevFamilia"
        Me.gluevFamilia.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevFamilia.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevFamilia.OptionsView.ShowAutoFilterRow = True
        Me.gluevFamilia.OptionsView.ShowGroupPanel = False
        Me.gluevFamilia.OptionsView.ShowIndicator = False
        '
        'chkInativo
        '
        Me.chkInativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInativo.Enabled = False
        Me.chkInativo.Location = New System.Drawing.Point(898, 22)
        Me.chkInativo.MenuManager = Me.RibbonControl1
        Me.chkInativo.Name = "chkInativo"
        Me.chkInativo.Properties.Caption = "Inativo:"
        Me.chkInativo.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkInativo.Size = New System.Drawing.Size(75, 19)
        Me.chkInativo.TabIndex = 17
        '
        'chkGuardaRedes
        '
        Me.chkGuardaRedes.Location = New System.Drawing.Point(25, 150)
        Me.chkGuardaRedes.MenuManager = Me.RibbonControl1
        Me.chkGuardaRedes.Name = "chkGuardaRedes"
        Me.chkGuardaRedes.Properties.Caption = "Guarda-Redes:"
        Me.chkGuardaRedes.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkGuardaRedes.Size = New System.Drawing.Size(98, 19)
        Me.chkGuardaRedes.TabIndex = 16
        '
        'LblEquipa
        '
        Me.LblEquipa.Appearance.Options.UseTextOptions = True
        Me.LblEquipa.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LblEquipa.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblEquipa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblEquipa.Location = New System.Drawing.Point(12, 23)
        Me.LblEquipa.Name = "LblEquipa"
        Me.LblEquipa.Size = New System.Drawing.Size(89, 13)
        Me.LblEquipa.TabIndex = 13
        Me.LblEquipa.Text = "Equipa:"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.gcTamanhos)
        Me.GroupControl1.Enabled = False
        Me.GroupControl1.Location = New System.Drawing.Point(12, 176)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(967, 172)
        Me.GroupControl1.TabIndex = 14
        Me.GroupControl1.Text = "Tamanhos"
        '
        'gcTamanhos
        '
        Me.gcTamanhos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcTamanhos.Location = New System.Drawing.Point(5, 26)
        Me.gcTamanhos.MainView = Me.gc_gvTamanhos
        Me.gcTamanhos.MenuManager = Me.RibbonControl1
        Me.gcTamanhos.Name = "gcTamanhos"
        Me.gcTamanhos.Size = New System.Drawing.Size(957, 141)
        Me.gcTamanhos.TabIndex = 12
        Me.gcTamanhos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvTamanhos})
        '
        'gc_gvTamanhos
        '
        Me.gc_gvTamanhos.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gc_gvTamanhos.GridControl = Me.gcTamanhos
        Me.gc_gvTamanhos.Name = "gc_gvTamanhos"
        Me.gc_gvTamanhos.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvTamanhos.OptionsBehavior.Editable = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowColumnMoving = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowFilter = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowGroup = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvTamanhos.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvTamanhos.OptionsFind.ShowCloseButton = False
        Me.gc_gvTamanhos.OptionsFind.ShowFindButton = False
        Me.gc_gvTamanhos.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvTamanhos.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvTamanhos.OptionsMenu.EnableGroupPanelMenu = False
        Me.gc_gvTamanhos.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvTamanhos.OptionsView.ColumnAutoWidth = False
        Me.gc_gvTamanhos.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvTamanhos.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvTamanhos.OptionsView.ShowAutoFilterRow = True
        Me.gc_gvTamanhos.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gc_gvTamanhos.OptionsView.ShowGroupPanel = False
        Me.gc_gvTamanhos.OptionsView.ShowIndicator = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(12, 128)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Nr Camisola:"
        '
        'lblNomeCamisola
        '
        Me.lblNomeCamisola.Appearance.Options.UseTextOptions = True
        Me.lblNomeCamisola.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblNomeCamisola.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNomeCamisola.Location = New System.Drawing.Point(12, 102)
        Me.lblNomeCamisola.Name = "lblNomeCamisola"
        Me.lblNomeCamisola.Size = New System.Drawing.Size(89, 13)
        Me.lblNomeCamisola.TabIndex = 6
        Me.lblNomeCamisola.Text = "Nome Camisola:"
        '
        'txtNomeCamisola
        '
        Me.txtNomeCamisola.Enabled = False
        Me.txtNomeCamisola.Location = New System.Drawing.Point(107, 99)
        Me.txtNomeCamisola.MenuManager = Me.RibbonControl1
        Me.txtNomeCamisola.Name = "txtNomeCamisola"
        Me.txtNomeCamisola.Properties.MaxLength = 50
        Me.txtNomeCamisola.Size = New System.Drawing.Size(122, 20)
        Me.txtNomeCamisola.TabIndex = 7
        '
        'hideContainerRight
        '
        Me.hideContainerRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.hideContainerRight.Controls.Add(Me.dpnlGrelha)
        Me.hideContainerRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.hideContainerRight.Location = New System.Drawing.Point(991, 125)
        Me.hideContainerRight.Name = "hideContainerRight"
        Me.hideContainerRight.Size = New System.Drawing.Size(23, 353)
        '
        'FormJogadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 499)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.hideContainerRight)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1016, 500)
        Me.Name = "FormJogadores"
        Me.Ribbon = Me.RibbonControl1
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "Jogador"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dpnlGrelha.ResumeLayout(False)
        Me.ControlContainer1.ResumeLayout(False)
        CType(Me.gcLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueEquipa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevEquipa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.txtNumeroCamisola.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbTamanho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTamanho.ResumeLayout(False)
        Me.tlpTamanho.ResumeLayout(False)
        Me.tlpTamanhos.ResumeLayout(False)
        Me.tlpTamanhos.PerformLayout()
        CType(Me.glueTamanho.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueFamilia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInativo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkGuardaRedes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomeCamisola.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblCodigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueEquipa As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevEquipa As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblNome As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNome As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCodigo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dpnlGrelha As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents gcLista As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvLista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNomeCamisola As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNomeCamisola As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcTamanhos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvTamanhos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LblEquipa As DevExpress.XtraEditors.HyperlinkLabelControl
    Friend WithEvents chkGuardaRedes As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInativo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tlpTamanho As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gbTamanho As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpTamanhos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblFamilia As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTamanho As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueTamanho As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAlterarTamanho As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glueFamilia As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevFamilia As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAtualizar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnJogadoresSerie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnImportJogadores As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtNumeroCamisola As DevExpress.XtraEditors.TextEdit
    Friend WithEvents hideContainerRight As DevExpress.XtraBars.Docking.AutoHideContainer
End Class

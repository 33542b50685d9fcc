Partial Class FormArtigos
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormArtigos))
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
        Me.rpgFechar = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.dpnlLista = New DevExpress.XtraBars.Docking.DockPanel()
        Me.lblDescricao = New DevExpress.XtraEditors.LabelControl()
        Me.txtDescricao = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.gbAdicionarEquipamento = New DevExpress.XtraEditors.GroupControl()
        Me.btnNovoIdEquipamento = New DevExpress.XtraEditors.SimpleButton()
        Me.lblIdEquipamento = New DevExpress.XtraEditors.LabelControl()
        Me.lblIdEquipamentos = New DevExpress.XtraEditors.LabelControl()
        Me.btnAdicionarLinha = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQtd = New DevExpress.XtraEditors.TextEdit()
        Me.txtCor = New DevExpress.XtraEditors.TextEdit()
        Me.txtDescCor = New DevExpress.XtraEditors.TextEdit()
        Me.txtDescModelo = New DevExpress.XtraEditors.TextEdit()
        Me.txtModelo = New DevExpress.XtraEditors.TextEdit()
        Me.txtNrJogador = New DevExpress.XtraEditors.TextEdit()
        Me.txtNomeJogador = New DevExpress.XtraEditors.TextEdit()
        Me.glueTamanho = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevTamanho = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueFamilia = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevFamilia = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueCodJogador = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevCodJogador = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblDescCor = New DevExpress.XtraEditors.LabelControl()
        Me.lblDescModelo = New DevExpress.XtraEditors.LabelControl()
        Me.lblQtd = New DevExpress.XtraEditors.LabelControl()
        Me.lblTamanho = New DevExpress.XtraEditors.LabelControl()
        Me.lblCor = New DevExpress.XtraEditors.LabelControl()
        Me.lblModelo = New DevExpress.XtraEditors.LabelControl()
        Me.chkGr = New DevExpress.XtraEditors.CheckEdit()
        Me.lblFamilia = New DevExpress.XtraEditors.LabelControl()
        Me.lblNrJogador = New DevExpress.XtraEditors.LabelControl()
        Me.lblNomeJogador = New DevExpress.XtraEditors.LabelControl()
        Me.lblCodjogador = New DevExpress.XtraEditors.LabelControl()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tnpJogadores = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.lblQtdStandart = New DevExpress.XtraEditors.LabelControl()
        Me.txtQtdStandart = New DevExpress.XtraEditors.TextEdit()
        Me.btnAdicionar = New DevExpress.XtraEditors.SimpleButton()
        Me.gcTamanhos = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvTamanhos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.tnpEncomendas = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcLinhas = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvLinhas = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtEquipamento = New DevExpress.XtraEditors.LabelControl()
        Me.txtEquipa = New DevExpress.XtraEditors.LabelControl()
        Me.lblEquipamento = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.glueEquipamento = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevEquipamento = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LblEquipa = New DevExpress.XtraEditors.HyperlinkLabelControl()
        Me.glueEquipa = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevEquipa = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.gbAdicionarEquipamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAdicionarEquipamento.SuspendLayout()
        CType(Me.txtQtd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescCor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescModelo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtModelo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNrJogador.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomeJogador.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTamanho.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTamanho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueFamilia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevFamilia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueCodJogador.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevCodJogador, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkGr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.tnpJogadores.SuspendLayout()
        CType(Me.txtQtdStandart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpEncomendas.SuspendLayout()
        CType(Me.gcLinhas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvLinhas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueEquipamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevEquipamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueEquipa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevEquipa, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RibbonControl1.MaxItemId = 15
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1038, 128)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'btnNovo
        '
        Me.btnNovo.Caption = "Novo"
        Me.btnNovo.Enabled = False
        Me.btnNovo.Id = 1
        Me.btnNovo.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnNovo.ImageOptions.Image = CType(resources.GetObject("btnNovo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNovo.ImageOptions.LargeImage = CType(resources.GetObject("btnNovo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnGuardar
        '
        Me.btnGuardar.Caption = "Confirmar"
        Me.btnGuardar.CausesValidation = True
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
        '
        'btnFechar
        '
        Me.btnFechar.Caption = "Cancelar"
        Me.btnFechar.CausesValidation = True
        Me.btnFechar.Id = 4
        Me.btnFechar.ImageOptions.Image = CType(resources.GetObject("btnFechar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFechar.ImageOptions.LargeImage = CType(resources.GetObject("btnFechar.ImageOptions.LargeImage"), System.Drawing.Image)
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
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgNavegacao, Me.rpgFechar})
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
        Me.rpgNavegacao.Visible = False
        '
        'rpgFechar
        '
        Me.rpgFechar.ItemLinks.Add(Me.btnGuardar)
        Me.rpgFechar.ItemLinks.Add(Me.btnFechar)
        Me.rpgFechar.ItemLinks.Add(Me.btnNovo)
        Me.rpgFechar.Name = "rpgFechar"
        Me.rpgFechar.ShowCaptionButton = False
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 505)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1038, 26)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'DockManager1
        '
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
        Me.dpnlLista.SavedSizeFactor = 1R
        Me.dpnlLista.Size = New System.Drawing.Size(296, 378)
        Me.dpnlLista.Text = "Lista"
        Me.dpnlLista.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden
        '
        'lblDescricao
        '
        Me.lblDescricao.Appearance.Options.UseTextOptions = True
        Me.lblDescricao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblDescricao.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDescricao.Location = New System.Drawing.Point(12, 89)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(89, 13)
        Me.lblDescricao.TabIndex = 1
        Me.lblDescricao.Text = "Descrição:"
        Me.lblDescricao.Visible = False
        '
        'txtDescricao
        '
        Me.txtDescricao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescricao.Location = New System.Drawing.Point(107, 86)
        Me.txtDescricao.MenuManager = Me.RibbonControl1
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Properties.MaxLength = 100
        Me.txtDescricao.Size = New System.Drawing.Size(186, 20)
        Me.txtDescricao.TabIndex = 4
        Me.txtDescricao.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.gbAdicionarEquipamento)
        Me.PanelControl1.Controls.Add(Me.TabPane1)
        Me.PanelControl1.Controls.Add(Me.txtEquipamento)
        Me.PanelControl1.Controls.Add(Me.txtEquipa)
        Me.PanelControl1.Controls.Add(Me.lblEquipamento)
        Me.PanelControl1.Controls.Add(Me.glueEquipamento)
        Me.PanelControl1.Controls.Add(Me.LblEquipa)
        Me.PanelControl1.Controls.Add(Me.glueEquipa)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.lblDescricao)
        Me.PanelControl1.Controls.Add(Me.txtDescricao)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 128)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1038, 377)
        Me.PanelControl1.TabIndex = 4
        '
        'gbAdicionarEquipamento
        '
        Me.gbAdicionarEquipamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAdicionarEquipamento.Controls.Add(Me.btnNovoIdEquipamento)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblIdEquipamento)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblIdEquipamentos)
        Me.gbAdicionarEquipamento.Controls.Add(Me.btnAdicionarLinha)
        Me.gbAdicionarEquipamento.Controls.Add(Me.txtQtd)
        Me.gbAdicionarEquipamento.Controls.Add(Me.txtCor)
        Me.gbAdicionarEquipamento.Controls.Add(Me.txtDescCor)
        Me.gbAdicionarEquipamento.Controls.Add(Me.txtDescModelo)
        Me.gbAdicionarEquipamento.Controls.Add(Me.txtModelo)
        Me.gbAdicionarEquipamento.Controls.Add(Me.txtNrJogador)
        Me.gbAdicionarEquipamento.Controls.Add(Me.txtNomeJogador)
        Me.gbAdicionarEquipamento.Controls.Add(Me.glueTamanho)
        Me.gbAdicionarEquipamento.Controls.Add(Me.glueFamilia)
        Me.gbAdicionarEquipamento.Controls.Add(Me.glueCodJogador)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblDescCor)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblDescModelo)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblQtd)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblTamanho)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblCor)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblModelo)
        Me.gbAdicionarEquipamento.Controls.Add(Me.chkGr)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblFamilia)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblNrJogador)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblNomeJogador)
        Me.gbAdicionarEquipamento.Controls.Add(Me.lblCodjogador)
        Me.gbAdicionarEquipamento.Enabled = False
        Me.gbAdicionarEquipamento.Location = New System.Drawing.Point(446, 6)
        Me.gbAdicionarEquipamento.Name = "gbAdicionarEquipamento"
        Me.gbAdicionarEquipamento.Size = New System.Drawing.Size(571, 111)
        Me.gbAdicionarEquipamento.TabIndex = 25
        Me.gbAdicionarEquipamento.Text = "Adicionar Equipamento"
        Me.gbAdicionarEquipamento.Visible = False
        '
        'btnNovoIdEquipamento
        '
        Me.btnNovoIdEquipamento.ImageOptions.Image = CType(resources.GetObject("btnNovoIdEquipamento.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNovoIdEquipamento.Location = New System.Drawing.Point(246, 0)
        Me.btnNovoIdEquipamento.Name = "btnNovoIdEquipamento"
        Me.btnNovoIdEquipamento.Size = New System.Drawing.Size(75, 18)
        Me.btnNovoIdEquipamento.TabIndex = 24
        Me.btnNovoIdEquipamento.Text = "Novo Id"
        Me.btnNovoIdEquipamento.Visible = False
        '
        'lblIdEquipamento
        '
        Me.lblIdEquipamento.Location = New System.Drawing.Point(220, 2)
        Me.lblIdEquipamento.Name = "lblIdEquipamento"
        Me.lblIdEquipamento.Size = New System.Drawing.Size(18, 13)
        Me.lblIdEquipamento.TabIndex = 23
        Me.lblIdEquipamento.Text = "999"
        '
        'lblIdEquipamentos
        '
        Me.lblIdEquipamentos.Location = New System.Drawing.Point(135, 1)
        Me.lblIdEquipamentos.Name = "lblIdEquipamentos"
        Me.lblIdEquipamentos.Size = New System.Drawing.Size(79, 13)
        Me.lblIdEquipamentos.TabIndex = 22
        Me.lblIdEquipamentos.Text = "Id Equipamento:"
        Me.lblIdEquipamentos.Visible = False
        '
        'btnAdicionarLinha
        '
        Me.btnAdicionarLinha.Location = New System.Drawing.Point(373, 88)
        Me.btnAdicionarLinha.Name = "btnAdicionarLinha"
        Me.btnAdicionarLinha.Size = New System.Drawing.Size(157, 18)
        Me.btnAdicionarLinha.TabIndex = 21
        Me.btnAdicionarLinha.Text = "Adicionar/Alterar"
        '
        'txtQtd
        '
        Me.txtQtd.Location = New System.Drawing.Point(430, 65)
        Me.txtQtd.MenuManager = Me.RibbonControl1
        Me.txtQtd.Name = "txtQtd"
        Me.txtQtd.Size = New System.Drawing.Size(100, 20)
        Me.txtQtd.TabIndex = 20
        '
        'txtCor
        '
        Me.txtCor.Enabled = False
        Me.txtCor.Location = New System.Drawing.Point(79, 65)
        Me.txtCor.MenuManager = Me.RibbonControl1
        Me.txtCor.Name = "txtCor"
        Me.txtCor.Size = New System.Drawing.Size(90, 20)
        Me.txtCor.TabIndex = 19
        '
        'txtDescCor
        '
        Me.txtDescCor.Enabled = False
        Me.txtDescCor.Location = New System.Drawing.Point(258, 86)
        Me.txtDescCor.MenuManager = Me.RibbonControl1
        Me.txtDescCor.Name = "txtDescCor"
        Me.txtDescCor.Size = New System.Drawing.Size(100, 20)
        Me.txtDescCor.TabIndex = 18
        '
        'txtDescModelo
        '
        Me.txtDescModelo.Enabled = False
        Me.txtDescModelo.Location = New System.Drawing.Point(79, 86)
        Me.txtDescModelo.MenuManager = Me.RibbonControl1
        Me.txtDescModelo.Name = "txtDescModelo"
        Me.txtDescModelo.Size = New System.Drawing.Size(90, 20)
        Me.txtDescModelo.TabIndex = 17
        '
        'txtModelo
        '
        Me.txtModelo.Enabled = False
        Me.txtModelo.Location = New System.Drawing.Point(430, 43)
        Me.txtModelo.MenuManager = Me.RibbonControl1
        Me.txtModelo.Name = "txtModelo"
        Me.txtModelo.Size = New System.Drawing.Size(100, 20)
        Me.txtModelo.TabIndex = 16
        '
        'txtNrJogador
        '
        Me.txtNrJogador.Enabled = False
        Me.txtNrJogador.Location = New System.Drawing.Point(430, 21)
        Me.txtNrJogador.MenuManager = Me.RibbonControl1
        Me.txtNrJogador.Name = "txtNrJogador"
        Me.txtNrJogador.Size = New System.Drawing.Size(100, 20)
        Me.txtNrJogador.TabIndex = 15
        '
        'txtNomeJogador
        '
        Me.txtNomeJogador.Enabled = False
        Me.txtNomeJogador.Location = New System.Drawing.Point(258, 21)
        Me.txtNomeJogador.MenuManager = Me.RibbonControl1
        Me.txtNomeJogador.Name = "txtNomeJogador"
        Me.txtNomeJogador.Size = New System.Drawing.Size(100, 20)
        Me.txtNomeJogador.TabIndex = 14
        '
        'glueTamanho
        '
        Me.glueTamanho.Location = New System.Drawing.Point(258, 65)
        Me.glueTamanho.MenuManager = Me.RibbonControl1
        Me.glueTamanho.Name = "glueTamanho"
        Me.glueTamanho.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueTamanho.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueTamanho.Properties.NullText = ""
        Me.glueTamanho.Properties.PopupView = Me.gluevTamanho
        Me.glueTamanho.Properties.ShowFooter = False
        Me.glueTamanho.Size = New System.Drawing.Size(100, 20)
        Me.glueTamanho.TabIndex = 13
        '
        'gluevTamanho
        '
        Me.gluevTamanho.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevTamanho.Name = "gluevTamanho"
        Me.gluevTamanho.OptionsCustomization.AllowColumnMoving = False
        Me.gluevTamanho.OptionsCustomization.AllowFilter = False
        Me.gluevTamanho.OptionsCustomization.AllowGroup = False
        Me.gluevTamanho.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevTamanho.OptionsFind.ShowCloseButton = False
        Me.gluevTamanho.OptionsFind.ShowFindButton = False
        Me.gluevTamanho.OptionsMenu.EnableColumnMenu = False
        Me.gluevTamanho.OptionsMenu.EnableFooterMenu = False
        Me.gluevTamanho.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevTamanho.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevTamanho.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevTamanho.OptionsView.ColumnAutoWidth = False
        Me.gluevTamanho.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevTamanho.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevTamanho.OptionsView.ShowAutoFilterRow = True
        Me.gluevTamanho.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevTamanho.OptionsView.ShowGroupPanel = False
        Me.gluevTamanho.OptionsView.ShowIndicator = False
        '
        'glueFamilia
        '
        Me.glueFamilia.Location = New System.Drawing.Point(258, 43)
        Me.glueFamilia.MenuManager = Me.RibbonControl1
        Me.glueFamilia.Name = "glueFamilia"
        Me.glueFamilia.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueFamilia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueFamilia.Properties.NullText = ""
        Me.glueFamilia.Properties.PopupView = Me.gluevFamilia
        Me.glueFamilia.Properties.ShowFooter = False
        Me.glueFamilia.Size = New System.Drawing.Size(100, 20)
        Me.glueFamilia.TabIndex = 12
        '
        'gluevFamilia
        '
        Me.gluevFamilia.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevFamilia.Name = "gluevFamilia"
        Me.gluevFamilia.OptionsCustomization.AllowColumnMoving = False
        Me.gluevFamilia.OptionsCustomization.AllowFilter = False
        Me.gluevFamilia.OptionsCustomization.AllowGroup = False
        Me.gluevFamilia.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevFamilia.OptionsFind.ShowCloseButton = False
        Me.gluevFamilia.OptionsFind.ShowFindButton = False
        Me.gluevFamilia.OptionsMenu.EnableColumnMenu = False
        Me.gluevFamilia.OptionsMenu.EnableFooterMenu = False
        Me.gluevFamilia.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevFamilia.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevFamilia.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevFamilia.OptionsView.ColumnAutoWidth = False
        Me.gluevFamilia.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevFamilia.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevFamilia.OptionsView.ShowAutoFilterRow = True
        Me.gluevFamilia.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevFamilia.OptionsView.ShowGroupPanel = False
        Me.gluevFamilia.OptionsView.ShowIndicator = False
        '
        'glueCodJogador
        '
        Me.glueCodJogador.Location = New System.Drawing.Point(79, 21)
        Me.glueCodJogador.MenuManager = Me.RibbonControl1
        Me.glueCodJogador.Name = "glueCodJogador"
        Me.glueCodJogador.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueCodJogador.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueCodJogador.Properties.NullText = ""
        Me.glueCodJogador.Properties.PopupView = Me.gluevCodJogador
        Me.glueCodJogador.Properties.ShowFooter = False
        Me.glueCodJogador.Size = New System.Drawing.Size(90, 20)
        Me.glueCodJogador.TabIndex = 11
        '
        'gluevCodJogador
        '
        Me.gluevCodJogador.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevCodJogador.Name = "gluevCodJogador"
        Me.gluevCodJogador.OptionsCustomization.AllowColumnMoving = False
        Me.gluevCodJogador.OptionsCustomization.AllowFilter = False
        Me.gluevCodJogador.OptionsCustomization.AllowGroup = False
        Me.gluevCodJogador.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevCodJogador.OptionsFind.ShowCloseButton = False
        Me.gluevCodJogador.OptionsFind.ShowFindButton = False
        Me.gluevCodJogador.OptionsMenu.EnableColumnMenu = False
        Me.gluevCodJogador.OptionsMenu.EnableFooterMenu = False
        Me.gluevCodJogador.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevCodJogador.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevCodJogador.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevCodJogador.OptionsView.ColumnAutoWidth = False
        Me.gluevCodJogador.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevCodJogador.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevCodJogador.OptionsView.ShowAutoFilterRow = True
        Me.gluevCodJogador.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevCodJogador.OptionsView.ShowGroupPanel = False
        Me.gluevCodJogador.OptionsView.ShowIndicator = False
        '
        'lblDescCor
        '
        Me.lblDescCor.Location = New System.Drawing.Point(180, 89)
        Me.lblDescCor.Name = "lblDescCor"
        Me.lblDescCor.Size = New System.Drawing.Size(44, 13)
        Me.lblDescCor.TabIndex = 10
        Me.lblDescCor.Text = "Desc.Cor"
        '
        'lblDescModelo
        '
        Me.lblDescModelo.Location = New System.Drawing.Point(4, 89)
        Me.lblDescModelo.Name = "lblDescModelo"
        Me.lblDescModelo.Size = New System.Drawing.Size(61, 13)
        Me.lblDescModelo.TabIndex = 9
        Me.lblDescModelo.Text = "Desc.Modelo"
        '
        'lblQtd
        '
        Me.lblQtd.Location = New System.Drawing.Point(371, 68)
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Size = New System.Drawing.Size(56, 13)
        Me.lblQtd.TabIndex = 8
        Me.lblQtd.Text = "Quantidade"
        '
        'lblTamanho
        '
        Me.lblTamanho.Location = New System.Drawing.Point(180, 68)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(44, 13)
        Me.lblTamanho.TabIndex = 7
        Me.lblTamanho.Text = "Tamanho"
        '
        'lblCor
        '
        Me.lblCor.Location = New System.Drawing.Point(6, 68)
        Me.lblCor.Name = "lblCor"
        Me.lblCor.Size = New System.Drawing.Size(17, 13)
        Me.lblCor.TabIndex = 6
        Me.lblCor.Text = "Cor"
        '
        'lblModelo
        '
        Me.lblModelo.Location = New System.Drawing.Point(373, 46)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(34, 13)
        Me.lblModelo.TabIndex = 5
        Me.lblModelo.Text = "Modelo"
        '
        'chkGr
        '
        Me.chkGr.Enabled = False
        Me.chkGr.Location = New System.Drawing.Point(4, 43)
        Me.chkGr.MenuManager = Me.RibbonControl1
        Me.chkGr.Name = "chkGr"
        Me.chkGr.Properties.Caption = "Guarda Redes"
        Me.chkGr.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkGr.Size = New System.Drawing.Size(92, 20)
        Me.chkGr.TabIndex = 4
        '
        'lblFamilia
        '
        Me.lblFamilia.Location = New System.Drawing.Point(180, 46)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(32, 13)
        Me.lblFamilia.TabIndex = 3
        Me.lblFamilia.Text = "Familia"
        '
        'lblNrJogador
        '
        Me.lblNrJogador.Location = New System.Drawing.Point(373, 24)
        Me.lblNrJogador.Name = "lblNrJogador"
        Me.lblNrJogador.Size = New System.Drawing.Size(54, 13)
        Me.lblNrJogador.TabIndex = 2
        Me.lblNrJogador.Text = "Nr.Jogador"
        '
        'lblNomeJogador
        '
        Me.lblNomeJogador.Location = New System.Drawing.Point(180, 24)
        Me.lblNomeJogador.Name = "lblNomeJogador"
        Me.lblNomeJogador.Size = New System.Drawing.Size(69, 13)
        Me.lblNomeJogador.TabIndex = 1
        Me.lblNomeJogador.Text = "Nome Jogador"
        '
        'lblCodjogador
        '
        Me.lblCodjogador.Location = New System.Drawing.Point(6, 24)
        Me.lblCodjogador.Name = "lblCodjogador"
        Me.lblCodjogador.Size = New System.Drawing.Size(62, 13)
        Me.lblCodjogador.TabIndex = 0
        Me.lblCodjogador.Text = "Cód.Jogador"
        '
        'TabPane1
        '
        Me.TabPane1.AllowCollapse = DevExpress.Utils.DefaultBoolean.[Default]
        Me.TabPane1.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabPane1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPane1.Controls.Add(Me.tnpJogadores)
        Me.TabPane1.Controls.Add(Me.tnpEncomendas)
        Me.TabPane1.Location = New System.Drawing.Point(12, 123)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpJogadores, Me.tnpEncomendas})
        Me.TabPane1.RegularSize = New System.Drawing.Size(1014, 248)
        Me.TabPane1.SelectedPage = Me.tnpEncomendas
        Me.TabPane1.Size = New System.Drawing.Size(1014, 248)
        Me.TabPane1.TabIndex = 24
        Me.TabPane1.Text = "TabPane1"
        Me.TabPane1.TransitionAnimationProperties.FrameCount = 100
        Me.TabPane1.TransitionAnimationProperties.FrameInterval = 3000
        Me.TabPane1.TransitionType = DevExpress.Utils.Animation.Transitions.Slide
        '
        'tnpJogadores
        '
        Me.tnpJogadores.Caption = "Jogadores"
        Me.tnpJogadores.Controls.Add(Me.lblQtdStandart)
        Me.tnpJogadores.Controls.Add(Me.txtQtdStandart)
        Me.tnpJogadores.Controls.Add(Me.btnAdicionar)
        Me.tnpJogadores.Controls.Add(Me.gcTamanhos)
        Me.tnpJogadores.Controls.Add(Me.LabelControl2)
        Me.tnpJogadores.ImageOptions.Image = CType(resources.GetObject("tnpJogadores.ImageOptions.Image"), System.Drawing.Image)
        Me.tnpJogadores.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tnpJogadores.Name = "tnpJogadores"
        Me.tnpJogadores.Properties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.tnpJogadores.Size = New System.Drawing.Size(996, 199)
        '
        'lblQtdStandart
        '
        Me.lblQtdStandart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQtdStandart.Location = New System.Drawing.Point(628, 9)
        Me.lblQtdStandart.Name = "lblQtdStandart"
        Me.lblQtdStandart.Size = New System.Drawing.Size(73, 13)
        Me.lblQtdStandart.TabIndex = 17
        Me.lblQtdStandart.Text = "Qtd. Standard:"
        '
        'txtQtdStandart
        '
        Me.txtQtdStandart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQtdStandart.Location = New System.Drawing.Point(709, 6)
        Me.txtQtdStandart.MenuManager = Me.RibbonControl1
        Me.txtQtdStandart.Name = "txtQtdStandart"
        Me.txtQtdStandart.Properties.ValidateOnEnterKey = True
        Me.txtQtdStandart.Size = New System.Drawing.Size(100, 20)
        Me.txtQtdStandart.TabIndex = 16
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdicionar.Appearance.BackColor = System.Drawing.Color.Green
        Me.btnAdicionar.Appearance.BackColor2 = System.Drawing.Color.Lime
        Me.btnAdicionar.Appearance.BorderColor = System.Drawing.Color.Transparent
        Me.btnAdicionar.Appearance.ForeColor = System.Drawing.Color.Black
        Me.btnAdicionar.Appearance.Options.UseBackColor = True
        Me.btnAdicionar.Appearance.Options.UseBorderColor = True
        Me.btnAdicionar.Appearance.Options.UseForeColor = True
        Me.btnAdicionar.Enabled = False
        Me.btnAdicionar.Location = New System.Drawing.Point(902, 4)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(75, 23)
        Me.btnAdicionar.TabIndex = 15
        Me.btnAdicionar.Text = "Adicionar"
        '
        'gcTamanhos
        '
        Me.gcTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcTamanhos.Location = New System.Drawing.Point(0, 27)
        Me.gcTamanhos.MainView = Me.gc_gvTamanhos
        Me.gcTamanhos.MenuManager = Me.RibbonControl1
        Me.gcTamanhos.Name = "gcTamanhos"
        Me.gcTamanhos.Size = New System.Drawing.Size(996, 172)
        Me.gcTamanhos.TabIndex = 13
        Me.gcTamanhos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvTamanhos})
        '
        'gc_gvTamanhos
        '
        Me.gc_gvTamanhos.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gc_gvTamanhos.GridControl = Me.gcTamanhos
        Me.gc_gvTamanhos.GroupFormat = "Número Camisola:[#image]{1} {2}"
        Me.gc_gvTamanhos.Name = "gc_gvTamanhos"
        Me.gc_gvTamanhos.OptionsBehavior.Editable = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowColumnMoving = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowFilter = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowGroup = False
        Me.gc_gvTamanhos.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvTamanhos.OptionsFind.ShowCloseButton = False
        Me.gc_gvTamanhos.OptionsFind.ShowFindButton = False
        Me.gc_gvTamanhos.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvTamanhos.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvTamanhos.OptionsMenu.EnableGroupPanelMenu = False
        Me.gc_gvTamanhos.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvTamanhos.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gc_gvTamanhos.OptionsSelection.MultiSelect = True
        Me.gc_gvTamanhos.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gc_gvTamanhos.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvTamanhos.OptionsSelection.ShowCheckBoxSelectorInGroupRow = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvTamanhos.OptionsView.ColumnAutoWidth = False
        Me.gc_gvTamanhos.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvTamanhos.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvTamanhos.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gc_gvTamanhos.OptionsView.ShowGroupPanel = False
        Me.gc_gvTamanhos.OptionsView.ShowIndicator = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 16.25!, System.Drawing.FontStyle.Italic)
        Me.LabelControl2.Appearance.FontStyleDelta = System.Drawing.FontStyle.Italic
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl2.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(996, 27)
        Me.LabelControl2.TabIndex = 14
        Me.LabelControl2.Text = "Tamanhos por Jogador"
        '
        'tnpEncomendas
        '
        Me.tnpEncomendas.Caption = "Encomendas"
        Me.tnpEncomendas.Controls.Add(Me.gcLinhas)
        Me.tnpEncomendas.Name = "tnpEncomendas"
        Me.tnpEncomendas.Size = New System.Drawing.Size(1014, 200)
        '
        'gcLinhas
        '
        Me.gcLinhas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLinhas.Location = New System.Drawing.Point(0, 0)
        Me.gcLinhas.MainView = Me.gc_gvLinhas
        Me.gcLinhas.MenuManager = Me.RibbonControl1
        Me.gcLinhas.Name = "gcLinhas"
        Me.gcLinhas.Size = New System.Drawing.Size(1014, 200)
        Me.gcLinhas.TabIndex = 16
        Me.gcLinhas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvLinhas})
        '
        'gc_gvLinhas
        '
        Me.gc_gvLinhas.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gc_gvLinhas.GridControl = Me.gcLinhas
        Me.gc_gvLinhas.Name = "gc_gvLinhas"
        Me.gc_gvLinhas.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvLinhas.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.EditFormInplaceHideCurrentRow
        Me.gc_gvLinhas.OptionsCustomization.AllowColumnMoving = False
        Me.gc_gvLinhas.OptionsCustomization.AllowFilter = False
        Me.gc_gvLinhas.OptionsCustomization.AllowGroup = False
        Me.gc_gvLinhas.OptionsCustomization.AllowQuickHideColumns = False
        Me.gc_gvLinhas.OptionsFind.ShowCloseButton = False
        Me.gc_gvLinhas.OptionsFind.ShowFindButton = False
        Me.gc_gvLinhas.OptionsMenu.EnableColumnMenu = False
        Me.gc_gvLinhas.OptionsMenu.EnableFooterMenu = False
        Me.gc_gvLinhas.OptionsMenu.EnableGroupPanelMenu = False
        Me.gc_gvLinhas.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvLinhas.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gc_gvLinhas.OptionsView.ColumnAutoWidth = False
        Me.gc_gvLinhas.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[False]
        Me.gc_gvLinhas.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvLinhas.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gc_gvLinhas.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gc_gvLinhas.OptionsView.ShowGroupPanel = False
        Me.gc_gvLinhas.OptionsView.ShowIndicator = False
        '
        'txtEquipamento
        '
        Me.txtEquipamento.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.txtEquipamento.Appearance.Options.UseForeColor = True
        Me.txtEquipamento.Location = New System.Drawing.Point(299, 65)
        Me.txtEquipamento.Name = "txtEquipamento"
        Me.txtEquipamento.Size = New System.Drawing.Size(141, 13)
        Me.txtEquipamento.TabIndex = 22
        Me.txtEquipamento.Text = "[Cod] Descrição Equipamento"
        '
        'txtEquipa
        '
        Me.txtEquipa.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.txtEquipa.Appearance.Options.UseForeColor = True
        Me.txtEquipa.Location = New System.Drawing.Point(299, 39)
        Me.txtEquipa.Name = "txtEquipa"
        Me.txtEquipa.Size = New System.Drawing.Size(135, 13)
        Me.txtEquipa.TabIndex = 21
        Me.txtEquipa.Text = "[Cod] Abrev. - Nome Equipa"
        '
        'lblEquipamento
        '
        Me.lblEquipamento.Appearance.Options.UseTextOptions = True
        Me.lblEquipamento.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblEquipamento.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblEquipamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblEquipamento.Location = New System.Drawing.Point(12, 63)
        Me.lblEquipamento.Name = "lblEquipamento"
        Me.lblEquipamento.Size = New System.Drawing.Size(89, 13)
        Me.lblEquipamento.TabIndex = 17
        Me.lblEquipamento.Text = "Equipamento:"
        '
        'glueEquipamento
        '
        Me.glueEquipamento.Location = New System.Drawing.Point(107, 60)
        Me.glueEquipamento.MenuManager = Me.RibbonControl1
        Me.glueEquipamento.Name = "glueEquipamento"
        Me.glueEquipamento.Properties.ActionButtonIndex = 1
        Me.glueEquipamento.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueEquipamento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueEquipamento.Properties.NullText = "Selecione um Equipamento..."
        Me.glueEquipamento.Properties.PopupView = Me.gluevEquipamento
        Me.glueEquipamento.Properties.ShowFooter = False
        Me.glueEquipamento.Size = New System.Drawing.Size(186, 20)
        Me.glueEquipamento.TabIndex = 16
        '
        'gluevEquipamento
        '
        Me.gluevEquipamento.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevEquipamento.Name = "gluevEquipamento"
        Me.gluevEquipamento.OptionsCustomization.AllowColumnMoving = False
        Me.gluevEquipamento.OptionsCustomization.AllowFilter = False
        Me.gluevEquipamento.OptionsCustomization.AllowGroup = False
        Me.gluevEquipamento.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevEquipamento.OptionsFind.ShowCloseButton = False
        Me.gluevEquipamento.OptionsFind.ShowFindButton = False
        Me.gluevEquipamento.OptionsMenu.EnableColumnMenu = False
        Me.gluevEquipamento.OptionsMenu.EnableFooterMenu = False
        Me.gluevEquipamento.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevEquipamento.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevEquipamento.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevEquipamento.OptionsView.ColumnAutoWidth = False
        Me.gluevEquipamento.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevEquipamento.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevEquipamento.OptionsView.ShowAutoFilterRow = True
        Me.gluevEquipamento.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevEquipamento.OptionsView.ShowGroupPanel = False
        Me.gluevEquipamento.OptionsView.ShowIndicator = False
        '
        'LblEquipa
        '
        Me.LblEquipa.Appearance.Options.UseTextOptions = True
        Me.LblEquipa.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LblEquipa.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblEquipa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblEquipa.Location = New System.Drawing.Point(12, 37)
        Me.LblEquipa.Name = "LblEquipa"
        Me.LblEquipa.Size = New System.Drawing.Size(89, 13)
        Me.LblEquipa.TabIndex = 15
        Me.LblEquipa.Text = "Equipa:"
        '
        'glueEquipa
        '
        Me.glueEquipa.Location = New System.Drawing.Point(107, 34)
        Me.glueEquipa.MenuManager = Me.RibbonControl1
        Me.glueEquipa.Name = "glueEquipa"
        Me.glueEquipa.Properties.ActionButtonIndex = 1
        Me.glueEquipa.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueEquipa.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.glueEquipa.Properties.NullText = "Selecione uma Equipa..."
        Me.glueEquipa.Properties.PopupView = Me.gluevEquipa
        Me.glueEquipa.Properties.ShowFooter = False
        Me.glueEquipa.Size = New System.Drawing.Size(186, 20)
        Me.glueEquipa.TabIndex = 14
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
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.FontStyleDelta = System.Drawing.FontStyle.Italic
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl1.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(1034, 29)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Gestão de Equipamentos"
        '
        'FormArtigos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1038, 531)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 500)
        Me.Name = "FormArtigos"
        Me.Text = "Artigo"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.gbAdicionarEquipamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAdicionarEquipamento.ResumeLayout(False)
        Me.gbAdicionarEquipamento.PerformLayout()
        CType(Me.txtQtd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescCor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescModelo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtModelo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNrJogador.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomeJogador.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTamanho.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTamanho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueFamilia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevFamilia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueCodJogador.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevCodJogador, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkGr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.tnpJogadores.ResumeLayout(False)
        Me.tnpJogadores.PerformLayout()
        CType(Me.txtQtdStandart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpEncomendas.ResumeLayout(False)
        CType(Me.gcLinhas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvLinhas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueEquipamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevEquipamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueEquipa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevEquipa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

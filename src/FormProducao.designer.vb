<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormProducao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormProducao))
        Me.btnIniciarProd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFimProd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnIniciarInterrupcao = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFimInterrupcao = New DevExpress.XtraEditors.SimpleButton()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tnpInfo = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcInfo = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvInfo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tnpQuebras = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcQuebras = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvQuebras = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tnpPausas = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcPausas = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvPausas = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tnpArtigosOf = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcArtigosGeral = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigosGeral = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblNumOF = New DevExpress.XtraEditors.LabelControl()
        Me.TempoSeccao = New System.Windows.Forms.Timer(Me.components)
        Me.gbSeccoes = New DevExpress.XtraEditors.GroupControl()
        Me.gcSeccoes = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvSeccoes = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.TempoInterrupcao = New System.Windows.Forms.Timer(Me.components)
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnVerDesenho = New DevExpress.XtraEditors.SimpleButton()
        Me.btnQuebra = New DevExpress.XtraEditors.SimpleButton()
        Me.btnVerEquipamento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImprimirEtiqueta = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.glueOfStock = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevOfStock = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblCliente = New DevExpress.XtraEditors.LabelControl()
        Me.glueCliente = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevCliente = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueOF = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevOF = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblOfStock = New DevExpress.XtraEditors.LabelControl()
        Me.lblInterrupcao = New DevExpress.XtraEditors.LabelControl()
        Me.lblTempoInterrupcao = New DevExpress.XtraEditors.LabelControl()
        Me.lblTimer = New DevExpress.XtraEditors.LabelControl()
        Me.lblTempoSeccao = New DevExpress.XtraEditors.LabelControl()
        Me.lblPickingOf = New DevExpress.XtraEditors.LabelControl()
        Me.txtOrdemFabrico = New DevExpress.XtraEditors.TextEdit()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.tnpInfo.SuspendLayout()
        CType(Me.gcInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpQuebras.SuspendLayout()
        CType(Me.gcQuebras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvQuebras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpPausas.SuspendLayout()
        CType(Me.gcPausas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvPausas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpArtigosOf.SuspendLayout()
        CType(Me.gcArtigosGeral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigosGeral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSeccoes.SuspendLayout()
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpButtons.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.glueOfStock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevOfStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueCliente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueOF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevOF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrdemFabrico.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnIniciarProd
        '
        Me.btnIniciarProd.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnIniciarProd.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.btnIniciarProd.Appearance.Options.UseBackColor = True
        Me.btnIniciarProd.Appearance.Options.UseFont = True
        Me.btnIniciarProd.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnIniciarProd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnIniciarProd.Location = New System.Drawing.Point(3, 3)
        Me.btnIniciarProd.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnIniciarProd.Name = "btnIniciarProd"
        Me.btnIniciarProd.Size = New System.Drawing.Size(162, 51)
        Me.btnIniciarProd.TabIndex = 4
        Me.btnIniciarProd.Text = "Iniciar Produção"
        '
        'btnFimProd
        '
        Me.btnFimProd.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFimProd.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.btnFimProd.Appearance.Options.UseBackColor = True
        Me.btnFimProd.Appearance.Options.UseFont = True
        Me.btnFimProd.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnFimProd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFimProd.Location = New System.Drawing.Point(3, 60)
        Me.btnFimProd.Name = "btnFimProd"
        Me.btnFimProd.Size = New System.Drawing.Size(162, 51)
        Me.btnFimProd.TabIndex = 5
        Me.btnFimProd.Text = "Fim Produção"
        '
        'btnIniciarInterrupcao
        '
        Me.btnIniciarInterrupcao.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Underline)
        Me.btnIniciarInterrupcao.Appearance.Options.UseFont = True
        Me.btnIniciarInterrupcao.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnIniciarInterrupcao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnIniciarInterrupcao.Location = New System.Drawing.Point(3, 117)
        Me.btnIniciarInterrupcao.Name = "btnIniciarInterrupcao"
        Me.btnIniciarInterrupcao.Size = New System.Drawing.Size(162, 51)
        Me.btnIniciarInterrupcao.TabIndex = 6
        Me.btnIniciarInterrupcao.Text = "Iniciar Interrupção"
        '
        'btnFimInterrupcao
        '
        Me.btnFimInterrupcao.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Underline)
        Me.btnFimInterrupcao.Appearance.Options.UseFont = True
        Me.btnFimInterrupcao.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnFimInterrupcao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFimInterrupcao.Location = New System.Drawing.Point(3, 174)
        Me.btnFimInterrupcao.Name = "btnFimInterrupcao"
        Me.btnFimInterrupcao.Size = New System.Drawing.Size(162, 51)
        Me.btnFimInterrupcao.TabIndex = 7
        Me.btnFimInterrupcao.Text = "Fim Interrupção"
        '
        'TabPane1
        '
        Me.TabPane1.AllowCollapse = DevExpress.Utils.DefaultBoolean.[Default]
        Me.TabPane1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPane1.Controls.Add(Me.tnpInfo)
        Me.TabPane1.Controls.Add(Me.tnpQuebras)
        Me.TabPane1.Controls.Add(Me.tnpPausas)
        Me.TabPane1.Controls.Add(Me.tnpArtigosOf)
        Me.TabPane1.Location = New System.Drawing.Point(21, 205)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpInfo, Me.tnpQuebras, Me.tnpPausas, Me.tnpArtigosOf})
        Me.TabPane1.RegularSize = New System.Drawing.Size(699, 309)
        Me.TabPane1.SelectedPage = Me.tnpInfo
        Me.TabPane1.Size = New System.Drawing.Size(699, 309)
        Me.TabPane1.TabIndex = 1
        Me.TabPane1.Text = "TabPane1"
        '
        'tnpInfo
        '
        Me.tnpInfo.Caption = "Produção"
        Me.tnpInfo.Controls.Add(Me.gcInfo)
        Me.tnpInfo.Name = "tnpInfo"
        Me.tnpInfo.Size = New System.Drawing.Size(699, 280)
        '
        'gcInfo
        '
        Me.gcInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcInfo.Location = New System.Drawing.Point(0, 0)
        Me.gcInfo.MainView = Me.gc_gvInfo
        Me.gcInfo.Name = "gcInfo"
        Me.gcInfo.Size = New System.Drawing.Size(699, 280)
        Me.gcInfo.TabIndex = 0
        Me.gcInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvInfo})
        '
        'gc_gvInfo
        '
        Me.gc_gvInfo.GridControl = Me.gcInfo
        Me.gc_gvInfo.Name = "gc_gvInfo"
        Me.gc_gvInfo.OptionsBehavior.Editable = False
        Me.gc_gvInfo.OptionsView.ShowGroupPanel = False
        Me.gc_gvInfo.OptionsView.ShowIndicator = False
        '
        'tnpQuebras
        '
        Me.tnpQuebras.Caption = "Quebras"
        Me.tnpQuebras.Controls.Add(Me.gcQuebras)
        Me.tnpQuebras.Name = "tnpQuebras"
        Me.tnpQuebras.Size = New System.Drawing.Size(681, 264)
        '
        'gcQuebras
        '
        Me.gcQuebras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcQuebras.Location = New System.Drawing.Point(0, 0)
        Me.gcQuebras.MainView = Me.gc_gvQuebras
        Me.gcQuebras.Name = "gcQuebras"
        Me.gcQuebras.Size = New System.Drawing.Size(681, 264)
        Me.gcQuebras.TabIndex = 0
        Me.gcQuebras.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvQuebras})
        '
        'gc_gvQuebras
        '
        Me.gc_gvQuebras.GridControl = Me.gcQuebras
        Me.gc_gvQuebras.Name = "gc_gvQuebras"
        Me.gc_gvQuebras.OptionsBehavior.Editable = False
        Me.gc_gvQuebras.OptionsView.ShowGroupPanel = False
        Me.gc_gvQuebras.OptionsView.ShowIndicator = False
        '
        'tnpPausas
        '
        Me.tnpPausas.Caption = "Pausas"
        Me.tnpPausas.Controls.Add(Me.gcPausas)
        Me.tnpPausas.Name = "tnpPausas"
        Me.tnpPausas.Size = New System.Drawing.Size(677, 256)
        '
        'gcPausas
        '
        Me.gcPausas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcPausas.Location = New System.Drawing.Point(0, 0)
        Me.gcPausas.MainView = Me.gc_gvPausas
        Me.gcPausas.Name = "gcPausas"
        Me.gcPausas.Size = New System.Drawing.Size(677, 256)
        Me.gcPausas.TabIndex = 0
        Me.gcPausas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvPausas})
        '
        'gc_gvPausas
        '
        Me.gc_gvPausas.GridControl = Me.gcPausas
        Me.gc_gvPausas.Name = "gc_gvPausas"
        Me.gc_gvPausas.OptionsBehavior.Editable = False
        Me.gc_gvPausas.OptionsView.ShowGroupPanel = False
        Me.gc_gvPausas.OptionsView.ShowIndicator = False
        '
        'tnpArtigosOf
        '
        Me.tnpArtigosOf.Caption = "Artigos"
        Me.tnpArtigosOf.Controls.Add(Me.gcArtigosGeral)
        Me.tnpArtigosOf.Name = "tnpArtigosOf"
        Me.tnpArtigosOf.Size = New System.Drawing.Size(681, 264)
        '
        'gcArtigosGeral
        '
        Me.gcArtigosGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigosGeral.Location = New System.Drawing.Point(0, 0)
        Me.gcArtigosGeral.MainView = Me.gc_gvArtigosGeral
        Me.gcArtigosGeral.Name = "gcArtigosGeral"
        Me.gcArtigosGeral.Size = New System.Drawing.Size(681, 264)
        Me.gcArtigosGeral.TabIndex = 0
        Me.gcArtigosGeral.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigosGeral})
        '
        'gc_gvArtigosGeral
        '
        Me.gc_gvArtigosGeral.GridControl = Me.gcArtigosGeral
        Me.gc_gvArtigosGeral.Name = "gc_gvArtigosGeral"
        Me.gc_gvArtigosGeral.OptionsBehavior.Editable = False
        Me.gc_gvArtigosGeral.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvArtigosGeral.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigosGeral.OptionsView.ShowIndicator = False
        '
        'lblNumOF
        '
        Me.lblNumOF.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumOF.Appearance.Options.UseFont = True
        Me.lblNumOF.Location = New System.Drawing.Point(149, 3)
        Me.lblNumOF.Name = "lblNumOF"
        Me.lblNumOF.Size = New System.Drawing.Size(54, 13)
        Me.lblNumOF.TabIndex = 10
        Me.lblNumOF.Text = "Núm. O.F.:"
        '
        'TempoSeccao
        '
        Me.TempoSeccao.Interval = 1000
        '
        'gbSeccoes
        '
        Me.gbSeccoes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSeccoes.Controls.Add(Me.gcSeccoes)
        Me.gbSeccoes.Location = New System.Drawing.Point(21, 77)
        Me.gbSeccoes.Name = "gbSeccoes"
        Me.gbSeccoes.Size = New System.Drawing.Size(699, 122)
        Me.gbSeccoes.TabIndex = 20
        Me.gbSeccoes.Text = "Secções"
        '
        'gcSeccoes
        '
        Me.gcSeccoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSeccoes.Location = New System.Drawing.Point(2, 27)
        Me.gcSeccoes.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.gcSeccoes.MainView = Me.gc_tvSeccoes
        Me.gcSeccoes.Name = "gcSeccoes"
        Me.gcSeccoes.Size = New System.Drawing.Size(695, 93)
        Me.gcSeccoes.TabIndex = 0
        Me.gcSeccoes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvSeccoes})
        '
        'gc_tvSeccoes
        '
        Me.gc_tvSeccoes.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvSeccoes.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvSeccoes.GridControl = Me.gcSeccoes
        Me.gc_tvSeccoes.Name = "gc_tvSeccoes"
        Me.gc_tvSeccoes.OptionsTiles.ItemSize = New System.Drawing.Size(102, 70)
        Me.gc_tvSeccoes.TileColumns.Add(TableColumnDefinition1)
        Me.gc_tvSeccoes.TileRows.Add(TableRowDefinition1)
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.Name = "Codigo"
        TileViewItemElement1.Text = "Codigo"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.TextVisible = False
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.Name = "Descricao"
        TileViewItemElement2.Text = "Descrição"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement5.Name = "Producao"
        TileViewItemElement5.Text = "Producao"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.TextVisible = False
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement1)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement2)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement5)
        '
        'btnSair
        '
        Me.btnSair.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Underline)
        Me.btnSair.Appearance.Options.UseFont = True
        Me.btnSair.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnSair.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSair.ImageOptions.Image = My.Resources.Resources.sair50
        Me.btnSair.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(3, 459)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(162, 57)
        Me.btnSair.TabIndex = 21
        '
        'TempoInterrupcao
        '
        Me.TempoInterrupcao.Interval = 1000
        '
        'tlpButtons
        '
        Me.tlpButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpButtons.ColumnCount = 1
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButtons.Controls.Add(Me.btnVerDesenho, 0, 6)
        Me.tlpButtons.Controls.Add(Me.btnQuebra, 0, 5)
        Me.tlpButtons.Controls.Add(Me.btnVerEquipamento, 0, 4)
        Me.tlpButtons.Controls.Add(Me.btnIniciarProd, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnFimProd, 0, 1)
        Me.tlpButtons.Controls.Add(Me.btnIniciarInterrupcao, 0, 2)
        Me.tlpButtons.Controls.Add(Me.btnFimInterrupcao, 0, 3)
        Me.tlpButtons.Controls.Add(Me.btnSair, 0, 8)
        Me.tlpButtons.Controls.Add(Me.btnImprimirEtiqueta, 0, 7)
        Me.tlpButtons.Location = New System.Drawing.Point(726, 12)
        Me.tlpButtons.Name = "tlpButtons"
        Me.tlpButtons.RowCount = 9
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.tlpButtons.Size = New System.Drawing.Size(168, 519)
        Me.tlpButtons.TabIndex = 23
        '
        'btnVerDesenho
        '
        Me.btnVerDesenho.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Underline)
        Me.btnVerDesenho.Appearance.Options.UseFont = True
        Me.btnVerDesenho.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnVerDesenho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVerDesenho.Location = New System.Drawing.Point(3, 345)
        Me.btnVerDesenho.Name = "btnVerDesenho"
        Me.btnVerDesenho.Size = New System.Drawing.Size(162, 51)
        Me.btnVerDesenho.TabIndex = 25
        Me.btnVerDesenho.TabStop = False
        Me.btnVerDesenho.Text = "Ver Desenho OF"
        '
        'btnQuebra
        '
        Me.btnQuebra.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Underline)
        Me.btnQuebra.Appearance.Options.UseFont = True
        Me.btnQuebra.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnQuebra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnQuebra.Location = New System.Drawing.Point(3, 288)
        Me.btnQuebra.Name = "btnQuebra"
        Me.btnQuebra.Size = New System.Drawing.Size(162, 51)
        Me.btnQuebra.TabIndex = 24
        Me.btnQuebra.Text = "Inserir Quebra"
        '
        'btnVerEquipamento
        '
        Me.btnVerEquipamento.Appearance.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Underline)
        Me.btnVerEquipamento.Appearance.Options.UseFont = True
        Me.btnVerEquipamento.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnVerEquipamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVerEquipamento.Location = New System.Drawing.Point(3, 231)
        Me.btnVerEquipamento.Name = "btnVerEquipamento"
        Me.btnVerEquipamento.Size = New System.Drawing.Size(162, 51)
        Me.btnVerEquipamento.TabIndex = 23
        Me.btnVerEquipamento.Text = "Ver Equipamento"
        '
        'btnImprimirEtiqueta
        '
        Me.btnImprimirEtiqueta.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnImprimirEtiqueta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImprimirEtiqueta.ImageOptions.Image = My.Resources.Resources.imprimir_etiquetas26
        Me.btnImprimirEtiqueta.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnImprimirEtiqueta.Location = New System.Drawing.Point(3, 402)
        Me.btnImprimirEtiqueta.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.btnImprimirEtiqueta.Name = "btnImprimirEtiqueta"
        Me.btnImprimirEtiqueta.Size = New System.Drawing.Size(162, 51)
        Me.btnImprimirEtiqueta.TabIndex = 22
        Me.btnImprimirEtiqueta.Text = "Imprimir Etiqueta"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.glueOfStock, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNumOF, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCliente, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.glueCliente, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.glueOF, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOfStock, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(21, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.02564!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 58.97436!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(438, 59)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'glueOfStock
        '
        Me.glueOfStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueOfStock.Location = New System.Drawing.Point(295, 27)
        Me.glueOfStock.Name = "glueOfStock"
        Me.glueOfStock.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.glueOfStock.Properties.Appearance.Options.UseFont = True
        Me.glueOfStock.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueOfStock.Properties.NullText = ""
        Me.glueOfStock.Properties.PopupView = Me.gluevOfStock
        Me.glueOfStock.Size = New System.Drawing.Size(140, 26)
        Me.glueOfStock.TabIndex = 16
        '
        'gluevOfStock
        '
        Me.gluevOfStock.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevOfStock.Name = "gluevOfStock"
        Me.gluevOfStock.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevOfStock.OptionsView.ShowGroupPanel = False
        '
        'lblCliente
        '
        Me.lblCliente.Location = New System.Drawing.Point(3, 3)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(37, 13)
        Me.lblCliente.TabIndex = 12
        Me.lblCliente.Text = "Cliente:"
        '
        'glueCliente
        '
        Me.glueCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueCliente.Location = New System.Drawing.Point(3, 27)
        Me.glueCliente.Name = "glueCliente"
        Me.glueCliente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.glueCliente.Properties.Appearance.Options.UseFont = True
        Me.glueCliente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueCliente.Properties.NullText = ""
        Me.glueCliente.Properties.PopupView = Me.gluevCliente
        Me.glueCliente.Size = New System.Drawing.Size(140, 26)
        Me.glueCliente.TabIndex = 13
        '
        'gluevCliente
        '
        Me.gluevCliente.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevCliente.Name = "gluevCliente"
        Me.gluevCliente.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevCliente.OptionsView.ShowGroupPanel = False
        '
        'glueOF
        '
        Me.glueOF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueOF.Location = New System.Drawing.Point(149, 27)
        Me.glueOF.Name = "glueOF"
        Me.glueOF.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.glueOF.Properties.Appearance.Options.UseFont = True
        Me.glueOF.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueOF.Properties.NullText = ""
        Me.glueOF.Properties.PopupView = Me.gluevOF
        Me.glueOF.Size = New System.Drawing.Size(140, 26)
        Me.glueOF.TabIndex = 14
        '
        'gluevOF
        '
        Me.gluevOF.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevOF.Name = "gluevOF"
        Me.gluevOF.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevOF.OptionsView.ShowGroupPanel = False
        '
        'lblOfStock
        '
        Me.lblOfStock.Location = New System.Drawing.Point(295, 3)
        Me.lblOfStock.Name = "lblOfStock"
        Me.lblOfStock.Size = New System.Drawing.Size(93, 13)
        Me.lblOfStock.TabIndex = 15
        Me.lblOfStock.Text = "Produção de Stock:"
        '
        'lblInterrupcao
        '
        Me.lblInterrupcao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInterrupcao.Location = New System.Drawing.Point(19, 514)
        Me.lblInterrupcao.Name = "lblInterrupcao"
        Me.lblInterrupcao.Size = New System.Drawing.Size(64, 13)
        Me.lblInterrupcao.TabIndex = 22
        Me.lblInterrupcao.Text = "Interrupção -"
        Me.lblInterrupcao.Visible = False
        '
        'lblTempoInterrupcao
        '
        Me.lblTempoInterrupcao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTempoInterrupcao.Location = New System.Drawing.Point(86, 514)
        Me.lblTempoInterrupcao.Name = "lblTempoInterrupcao"
        Me.lblTempoInterrupcao.Size = New System.Drawing.Size(44, 13)
        Me.lblTempoInterrupcao.TabIndex = 13
        Me.lblTempoInterrupcao.Text = "00:00:00"
        Me.lblTempoInterrupcao.Visible = False
        '
        'lblTimer
        '
        Me.lblTimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTimer.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimer.Appearance.Options.UseFont = True
        Me.lblTimer.Location = New System.Drawing.Point(272, 512)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(74, 23)
        Me.lblTimer.TabIndex = 11
        Me.lblTimer.Text = "00:00:00"
        Me.lblTimer.Visible = False
        '
        'lblTempoSeccao
        '
        Me.lblTempoSeccao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTempoSeccao.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempoSeccao.Appearance.Options.UseFont = True
        Me.lblTempoSeccao.Location = New System.Drawing.Point(136, 512)
        Me.lblTempoSeccao.Name = "lblTempoSeccao"
        Me.lblTempoSeccao.Size = New System.Drawing.Size(130, 23)
        Me.lblTempoSeccao.TabIndex = 12
        Me.lblTempoSeccao.Text = "Tempo Secção-"
        Me.lblTempoSeccao.Visible = False
        '
        'lblPickingOf
        '
        Me.lblPickingOf.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPickingOf.Location = New System.Drawing.Point(476, 15)
        Me.lblPickingOf.Name = "lblPickingOf"
        Me.lblPickingOf.Size = New System.Drawing.Size(105, 13)
        Me.lblPickingOf.TabIndex = 25
        Me.lblPickingOf.Text = "Picking Ordem Fabrico"
        '
        'txtOrdemFabrico
        '
        Me.txtOrdemFabrico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrdemFabrico.Enabled = False
        Me.txtOrdemFabrico.Location = New System.Drawing.Point(465, 39)
        Me.txtOrdemFabrico.Name = "txtOrdemFabrico"
        Me.txtOrdemFabrico.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrdemFabrico.Properties.Appearance.Options.UseFont = True
        Me.txtOrdemFabrico.Size = New System.Drawing.Size(246, 26)
        Me.txtOrdemFabrico.TabIndex = 26
        '
        'FormProducao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 543)
        Me.Controls.Add(Me.txtOrdemFabrico)
        Me.Controls.Add(Me.lblPickingOf)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.tlpButtons)
        Me.Controls.Add(Me.lblInterrupcao)
        Me.Controls.Add(Me.gbSeccoes)
        Me.Controls.Add(Me.lblTempoInterrupcao)
        Me.Controls.Add(Me.lblTempoSeccao)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.TabPane1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormProducao"
        Me.Text = "Produção"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.tnpInfo.ResumeLayout(False)
        CType(Me.gcInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpQuebras.ResumeLayout(False)
        CType(Me.gcQuebras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvQuebras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpPausas.ResumeLayout(False)
        CType(Me.gcPausas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvPausas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpArtigosOf.ResumeLayout(False)
        CType(Me.gcArtigosGeral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigosGeral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSeccoes.ResumeLayout(False)
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpButtons.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.glueOfStock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevOfStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueCliente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueOF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevOF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrdemFabrico.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnIniciarProd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFimProd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnIniciarInterrupcao As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFimInterrupcao As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tnpInfo As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tnpQuebras As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tnpPausas As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents lblNumOF As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcInfo As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvInfo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcQuebras As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvQuebras As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcPausas As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvPausas As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TempoSeccao As System.Windows.Forms.Timer
    Friend WithEvents gbSeccoes As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSeccoes As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvSeccoes As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents btnSair As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TempoInterrupcao As System.Windows.Forms.Timer
    Friend WithEvents tnpArtigosOf As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents gcArtigosGeral As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvArtigosGeral As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnImprimirEtiqueta As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnVerEquipamento As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnQuebra As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnVerDesenho As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCliente As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueCliente As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevCliente As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueOF As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevOF As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueOfStock As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevOfStock As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblOfStock As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblInterrupcao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTempoInterrupcao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTimer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTempoSeccao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPickingOf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOrdemFabrico As DevExpress.XtraEditors.TextEdit
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConsultaStock
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConsultaStock))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition6 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement6 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement7 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement8 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement9 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement10 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition7 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition8 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition9 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition10 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement11 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement12 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement13 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement14 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement15 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement16 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement17 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.tlpRightSidebar = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAcerto = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDividir = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLimpar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImprimir = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpTopo = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl()
        Me.tlpSSCC = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSSCC = New DevExpress.XtraEditors.LabelControl()
        Me.txtSSCC = New DevExpress.XtraEditors.TextEdit()
        Me.lblDescricao = New DevExpress.XtraEditors.LabelControl()
        Me.tlpLeftSidebar = New System.Windows.Forms.TableLayoutPanel()
        Me.glueArtigos = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevArtigos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tlpInfoExtra = New System.Windows.Forms.TableLayoutPanel()
        Me.lblLocalizacao_Val = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataValidade_Val = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataProducao = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataValidade = New DevExpress.XtraEditors.LabelControl()
        Me.lblLocalizacao = New DevExpress.XtraEditors.LabelControl()
        Me.lblDataProducao_Val = New DevExpress.XtraEditors.LabelControl()
        Me.lblStockAtual = New DevExpress.XtraEditors.LabelControl()
        Me.glueMaquinas = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevMaquinas = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.lblMaquina = New DevExpress.XtraEditors.LabelControl()
        Me.lblDocumento = New DevExpress.XtraEditors.LabelControl()
        Me.lblLote = New DevExpress.XtraEditors.LabelControl()
        Me.tlpStocks = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStockDisponivelSSCC = New System.Windows.Forms.Label()
        Me.lblStockDisponivelArtigo = New System.Windows.Forms.Label()
        Me.lblStockTotalSSCC = New System.Windows.Forms.Label()
        Me.lblStockTotalArtigo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDocumento = New DevExpress.XtraEditors.TextEdit()
        Me.scc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gbArmazem = New DevExpress.XtraEditors.GroupControl()
        Me.gcArmazens = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvArmazens = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gbLocalizacao = New DevExpress.XtraEditors.GroupControl()
        Me.gcLocalizacoes = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvLocalizacoes = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.gbSSCC = New DevExpress.XtraEditors.GroupControl()
        Me.gcSSCC = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvSSCC = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.bwDicionario = New System.ComponentModel.BackgroundWorker()
        Me.tlpRightSidebar.SuspendLayout()
        Me.tlpTopo.SuspendLayout()
        Me.tlpSSCC.SuspendLayout()
        CType(Me.txtSSCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpLeftSidebar.SuspendLayout()
        CType(Me.glueArtigos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpInfoExtra.SuspendLayout()
        CType(Me.glueMaquinas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevMaquinas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpStocks.SuspendLayout()
        CType(Me.txtDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scc.SuspendLayout()
        CType(Me.gbArmazem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbArmazem.SuspendLayout()
        CType(Me.gcArmazens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvArmazens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.gbLocalizacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLocalizacao.SuspendLayout()
        CType(Me.gcLocalizacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvLocalizacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbSSCC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSSCC.SuspendLayout()
        CType(Me.gcSSCC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvSSCC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Office 2016 Colorful"
        '
        'tlpRightSidebar
        '
        Me.tlpRightSidebar.ColumnCount = 1
        Me.tlpRightSidebar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRightSidebar.Controls.Add(Me.btnAcerto, 0, 3)
        Me.tlpRightSidebar.Controls.Add(Me.btnDividir, 0, 4)
        Me.tlpRightSidebar.Controls.Add(Me.btnSair, 0, 6)
        Me.tlpRightSidebar.Controls.Add(Me.btnLimpar, 0, 1)
        Me.tlpRightSidebar.Controls.Add(Me.btnImprimir, 0, 0)
        Me.tlpRightSidebar.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlpRightSidebar.Location = New System.Drawing.Point(593, 0)
        Me.tlpRightSidebar.Name = "tlpRightSidebar"
        Me.tlpRightSidebar.RowCount = 7
        Me.tlpRightSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpRightSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpRightSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRightSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpRightSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpRightSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRightSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlpRightSidebar.Size = New System.Drawing.Size(80, 523)
        Me.tlpRightSidebar.TabIndex = 0
        '
        'btnAcerto
        '
        Me.btnAcerto.Appearance.Options.UseTextOptions = True
        Me.btnAcerto.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.btnAcerto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAcerto.ImageOptions.Image = CType(resources.GetObject("btnAcerto.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAcerto.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnAcerto.Location = New System.Drawing.Point(3, 224)
        Me.btnAcerto.Name = "btnAcerto"
        Me.btnAcerto.Size = New System.Drawing.Size(74, 74)
        Me.btnAcerto.TabIndex = 5
        Me.btnAcerto.Text = "ACERTO DE STOCK"
        '
        'btnDividir
        '
        Me.btnDividir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDividir.ImageOptions.Image = CType(resources.GetObject("btnDividir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDividir.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnDividir.Location = New System.Drawing.Point(3, 304)
        Me.btnDividir.Name = "btnDividir"
        Me.btnDividir.Size = New System.Drawing.Size(74, 74)
        Me.btnDividir.TabIndex = 3
        Me.btnDividir.Text = "DIVIDIR"
        '
        'btnSair
        '
        Me.btnSair.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSair.ImageOptions.Image = My.Resources.Resources.leave2_32
        Me.btnSair.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnSair.Location = New System.Drawing.Point(3, 445)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(74, 75)
        Me.btnSair.TabIndex = 4
        Me.btnSair.Text = "SAIR"
        '
        'btnLimpar
        '
        Me.btnLimpar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLimpar.ImageOptions.Image = CType(resources.GetObject("btnLimpar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLimpar.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnLimpar.Location = New System.Drawing.Point(3, 83)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(74, 74)
        Me.btnLimpar.TabIndex = 2
        Me.btnLimpar.Text = "LIMPAR"
        '
        'btnImprimir
        '
        Me.btnImprimir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImprimir.ImageOptions.Image = CType(resources.GetObject("btnImprimir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImprimir.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnImprimir.Location = New System.Drawing.Point(3, 3)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(74, 74)
        Me.btnImprimir.TabIndex = 1
        Me.btnImprimir.Text = "IMPRIMIR"
        '
        'tlpTopo
        '
        Me.tlpTopo.ColumnCount = 2
        Me.tlpTopo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.tlpTopo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTopo.Controls.Add(Me.lblTitle, 0, 0)
        Me.tlpTopo.Controls.Add(Me.tlpSSCC, 0, 1)
        Me.tlpTopo.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpTopo.Location = New System.Drawing.Point(0, 0)
        Me.tlpTopo.Name = "tlpTopo"
        Me.tlpTopo.RowCount = 2
        Me.tlpTopo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTopo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTopo.Size = New System.Drawing.Size(593, 77)
        Me.tlpTopo.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!)
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseTextOptions = True
        Me.lblTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tlpTopo.SetColumnSpan(Me.lblTitle, 2)
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(587, 32)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "CONSULTA DE STOCK"
        '
        'tlpSSCC
        '
        Me.tlpSSCC.ColumnCount = 2
        Me.tlpSSCC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSSCC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSSCC.Controls.Add(Me.lblSSCC, 0, 0)
        Me.tlpSSCC.Controls.Add(Me.txtSSCC, 1, 0)
        Me.tlpSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSSCC.Location = New System.Drawing.Point(3, 41)
        Me.tlpSSCC.Name = "tlpSSCC"
        Me.tlpSSCC.RowCount = 1
        Me.tlpSSCC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSSCC.Size = New System.Drawing.Size(344, 33)
        Me.tlpSSCC.TabIndex = 1
        '
        'lblSSCC
        '
        Me.lblSSCC.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSCC.Appearance.Options.UseFont = True
        Me.lblSSCC.Location = New System.Drawing.Point(3, 3)
        Me.lblSSCC.Name = "lblSSCC"
        Me.lblSSCC.Size = New System.Drawing.Size(60, 24)
        Me.lblSSCC.TabIndex = 0
        Me.lblSSCC.Text = "SSCC:"
        '
        'txtSSCC
        '
        Me.txtSSCC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSSCC.Location = New System.Drawing.Point(69, 3)
        Me.txtSSCC.Name = "txtSSCC"
        Me.txtSSCC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.txtSSCC.Properties.Appearance.Options.UseFont = True
        Me.txtSSCC.Size = New System.Drawing.Size(272, 30)
        Me.txtSSCC.TabIndex = 1
        '
        'lblDescricao
        '
        Me.lblDescricao.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescricao.Appearance.Options.UseFont = True
        Me.lblDescricao.Appearance.Options.UseTextOptions = True
        Me.lblDescricao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblDescricao.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDescricao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDescricao.Location = New System.Drawing.Point(0, 473)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(593, 50)
        Me.lblDescricao.TabIndex = 2
        Me.lblDescricao.Text = "DESCRIÇÃO"
        '
        'tlpLeftSidebar
        '
        Me.tlpLeftSidebar.ColumnCount = 1
        Me.tlpLeftSidebar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeftSidebar.Controls.Add(Me.glueArtigos, 0, 5)
        Me.tlpLeftSidebar.Controls.Add(Me.tlpInfoExtra, 0, 12)
        Me.tlpLeftSidebar.Controls.Add(Me.lblStockAtual, 0, 0)
        Me.tlpLeftSidebar.Controls.Add(Me.glueMaquinas, 0, 7)
        Me.tlpLeftSidebar.Controls.Add(Me.lblArtigo, 0, 4)
        Me.tlpLeftSidebar.Controls.Add(Me.lblMaquina, 0, 6)
        Me.tlpLeftSidebar.Controls.Add(Me.lblDocumento, 0, 8)
        Me.tlpLeftSidebar.Controls.Add(Me.lblLote, 0, 3)
        Me.tlpLeftSidebar.Controls.Add(Me.tlpStocks, 0, 1)
        Me.tlpLeftSidebar.Controls.Add(Me.txtDocumento, 0, 9)
        Me.tlpLeftSidebar.Dock = System.Windows.Forms.DockStyle.Left
        Me.tlpLeftSidebar.Location = New System.Drawing.Point(0, 77)
        Me.tlpLeftSidebar.Name = "tlpLeftSidebar"
        Me.tlpLeftSidebar.RowCount = 13
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.tlpLeftSidebar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLeftSidebar.Size = New System.Drawing.Size(225, 396)
        Me.tlpLeftSidebar.TabIndex = 3
        '
        'glueArtigos
        '
        Me.glueArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueArtigos.Location = New System.Drawing.Point(3, 163)
        Me.glueArtigos.Name = "glueArtigos"
        Me.glueArtigos.Properties.ActionButtonIndex = 1
        Me.glueArtigos.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.glueArtigos.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.glueArtigos.Properties.Appearance.Options.UseFont = True
        Me.glueArtigos.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueArtigos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", 25, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 25, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.glueArtigos.Properties.NullText = ""
        Me.glueArtigos.Properties.PopupView = Me.gluevArtigos
        Me.glueArtigos.Properties.ShowFooter = False
        Me.glueArtigos.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.glueArtigos.Properties.UseCtrlScroll = True
        Me.glueArtigos.Size = New System.Drawing.Size(219, 26)
        Me.glueArtigos.TabIndex = 36
        '
        'gluevArtigos
        '
        Me.gluevArtigos.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevArtigos.Name = "gluevArtigos"
        Me.gluevArtigos.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevArtigos.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevArtigos.OptionsView.ShowAutoFilterRow = True
        Me.gluevArtigos.OptionsView.ShowGroupPanel = False
        Me.gluevArtigos.OptionsView.ShowIndicator = False
        '
        'tlpInfoExtra
        '
        Me.tlpInfoExtra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpInfoExtra.ColumnCount = 2
        Me.tlpInfoExtra.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpInfoExtra.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpInfoExtra.Controls.Add(Me.lblLocalizacao_Val, 1, 2)
        Me.tlpInfoExtra.Controls.Add(Me.lblDataValidade_Val, 1, 1)
        Me.tlpInfoExtra.Controls.Add(Me.lblDataProducao, 0, 0)
        Me.tlpInfoExtra.Controls.Add(Me.lblDataValidade, 0, 1)
        Me.tlpInfoExtra.Controls.Add(Me.lblLocalizacao, 0, 2)
        Me.tlpInfoExtra.Controls.Add(Me.lblDataProducao_Val, 1, 0)
        Me.tlpInfoExtra.Location = New System.Drawing.Point(3, 318)
        Me.tlpInfoExtra.Name = "tlpInfoExtra"
        Me.tlpInfoExtra.RowCount = 3
        Me.tlpInfoExtra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpInfoExtra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpInfoExtra.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpInfoExtra.Size = New System.Drawing.Size(219, 75)
        Me.tlpInfoExtra.TabIndex = 38
        '
        'lblLocalizacao_Val
        '
        Me.lblLocalizacao_Val.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLocalizacao_Val.Appearance.Options.UseTextOptions = True
        Me.lblLocalizacao_Val.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblLocalizacao_Val.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblLocalizacao_Val.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLocalizacao_Val.Location = New System.Drawing.Point(93, 53)
        Me.lblLocalizacao_Val.Name = "lblLocalizacao_Val"
        Me.lblLocalizacao_Val.Size = New System.Drawing.Size(123, 19)
        Me.lblLocalizacao_Val.TabIndex = 5
        '
        'lblDataValidade_Val
        '
        Me.lblDataValidade_Val.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataValidade_Val.Appearance.Options.UseTextOptions = True
        Me.lblDataValidade_Val.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblDataValidade_Val.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblDataValidade_Val.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDataValidade_Val.Location = New System.Drawing.Point(93, 28)
        Me.lblDataValidade_Val.Name = "lblDataValidade_Val"
        Me.lblDataValidade_Val.Size = New System.Drawing.Size(123, 19)
        Me.lblDataValidade_Val.TabIndex = 4
        '
        'lblDataProducao
        '
        Me.lblDataProducao.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblDataProducao.Appearance.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.lblDataProducao.Appearance.Options.UseFont = True
        Me.lblDataProducao.Appearance.Options.UseForeColor = True
        Me.lblDataProducao.Location = New System.Drawing.Point(3, 3)
        Me.lblDataProducao.Name = "lblDataProducao"
        Me.lblDataProducao.Size = New System.Drawing.Size(86, 13)
        Me.lblDataProducao.TabIndex = 0
        Me.lblDataProducao.Text = "Data Produção:"
        '
        'lblDataValidade
        '
        Me.lblDataValidade.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblDataValidade.Appearance.Options.UseFont = True
        Me.lblDataValidade.Location = New System.Drawing.Point(3, 28)
        Me.lblDataValidade.Name = "lblDataValidade"
        Me.lblDataValidade.Size = New System.Drawing.Size(81, 13)
        Me.lblDataValidade.TabIndex = 1
        Me.lblDataValidade.Text = "Data Validade:"
        '
        'lblLocalizacao
        '
        Me.lblLocalizacao.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLocalizacao.Appearance.Options.UseFont = True
        Me.lblLocalizacao.Location = New System.Drawing.Point(3, 53)
        Me.lblLocalizacao.Name = "lblLocalizacao"
        Me.lblLocalizacao.Size = New System.Drawing.Size(68, 13)
        Me.lblLocalizacao.TabIndex = 2
        Me.lblLocalizacao.Text = "Localização:"
        '
        'lblDataProducao_Val
        '
        Me.lblDataProducao_Val.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataProducao_Val.Appearance.Options.UseTextOptions = True
        Me.lblDataProducao_Val.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblDataProducao_Val.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblDataProducao_Val.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDataProducao_Val.Location = New System.Drawing.Point(93, 3)
        Me.lblDataProducao_Val.Name = "lblDataProducao_Val"
        Me.lblDataProducao_Val.Size = New System.Drawing.Size(123, 19)
        Me.lblDataProducao_Val.TabIndex = 3
        '
        'lblStockAtual
        '
        Me.lblStockAtual.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.lblStockAtual.Appearance.Options.UseFont = True
        Me.lblStockAtual.Appearance.Options.UseTextOptions = True
        Me.lblStockAtual.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblStockAtual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStockAtual.Location = New System.Drawing.Point(3, 3)
        Me.lblStockAtual.Name = "lblStockAtual"
        Me.lblStockAtual.Size = New System.Drawing.Size(219, 26)
        Me.lblStockAtual.TabIndex = 0
        Me.lblStockAtual.Text = "Stock"
        '
        'glueMaquinas
        '
        Me.glueMaquinas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueMaquinas.Location = New System.Drawing.Point(3, 222)
        Me.glueMaquinas.Name = "glueMaquinas"
        Me.glueMaquinas.Properties.ActionButtonIndex = 1
        Me.glueMaquinas.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.glueMaquinas.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.glueMaquinas.Properties.Appearance.Options.UseFont = True
        Me.glueMaquinas.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueMaquinas.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", 25, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 25, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", 25, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.glueMaquinas.Properties.NullText = ""
        Me.glueMaquinas.Properties.PopupView = Me.gluevMaquinas
        Me.glueMaquinas.Properties.ShowFooter = False
        Me.glueMaquinas.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.glueMaquinas.Properties.UseCtrlScroll = True
        Me.glueMaquinas.Size = New System.Drawing.Size(219, 26)
        Me.glueMaquinas.TabIndex = 35
        '
        'gluevMaquinas
        '
        Me.gluevMaquinas.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevMaquinas.Name = "gluevMaquinas"
        Me.gluevMaquinas.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevMaquinas.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevMaquinas.OptionsView.ShowAutoFilterRow = True
        Me.gluevMaquinas.OptionsView.ShowGroupPanel = False
        Me.gluevMaquinas.OptionsView.ShowIndicator = False
        Me.gluevMaquinas.RowHeight = 20
        '
        'lblArtigo
        '
        Me.lblArtigo.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lblArtigo.Appearance.Options.UseFont = True
        Me.lblArtigo.Appearance.Options.UseTextOptions = True
        Me.lblArtigo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblArtigo.Location = New System.Drawing.Point(3, 138)
        Me.lblArtigo.Name = "lblArtigo"
        Me.lblArtigo.Size = New System.Drawing.Size(219, 19)
        Me.lblArtigo.TabIndex = 31
        Me.lblArtigo.Text = "Código Artigo"
        '
        'lblMaquina
        '
        Me.lblMaquina.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lblMaquina.Appearance.Options.UseFont = True
        Me.lblMaquina.Appearance.Options.UseTextOptions = True
        Me.lblMaquina.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblMaquina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMaquina.Location = New System.Drawing.Point(3, 196)
        Me.lblMaquina.Name = "lblMaquina"
        Me.lblMaquina.Size = New System.Drawing.Size(219, 20)
        Me.lblMaquina.TabIndex = 33
        Me.lblMaquina.Text = "Máquina"
        '
        'lblDocumento
        '
        Me.lblDocumento.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lblDocumento.Appearance.Options.UseFont = True
        Me.lblDocumento.Appearance.Options.UseTextOptions = True
        Me.lblDocumento.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblDocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDocumento.Location = New System.Drawing.Point(3, 251)
        Me.lblDocumento.Name = "lblDocumento"
        Me.lblDocumento.Size = New System.Drawing.Size(219, 25)
        Me.lblDocumento.TabIndex = 34
        Me.lblDocumento.Text = "OF/OM"
        '
        'lblLote
        '
        Me.lblLote.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lblLote.Appearance.Options.UseFont = True
        Me.lblLote.Appearance.Options.UseTextOptions = True
        Me.lblLote.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblLote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLote.Location = New System.Drawing.Point(3, 117)
        Me.lblLote.Name = "lblLote"
        Me.lblLote.Size = New System.Drawing.Size(219, 15)
        Me.lblLote.TabIndex = 37
        Me.lblLote.Text = "LOTE"
        '
        'tlpStocks
        '
        Me.tlpStocks.ColumnCount = 3
        Me.tlpStocks.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpStocks.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpStocks.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.tlpStocks.Controls.Add(Me.lblStockDisponivelSSCC, 1, 2)
        Me.tlpStocks.Controls.Add(Me.lblStockDisponivelArtigo, 2, 2)
        Me.tlpStocks.Controls.Add(Me.lblStockTotalSSCC, 1, 1)
        Me.tlpStocks.Controls.Add(Me.lblStockTotalArtigo, 2, 1)
        Me.tlpStocks.Controls.Add(Me.Label1, 1, 0)
        Me.tlpStocks.Controls.Add(Me.Label2, 2, 0)
        Me.tlpStocks.Controls.Add(Me.Label3, 0, 1)
        Me.tlpStocks.Controls.Add(Me.Label4, 0, 2)
        Me.tlpStocks.Location = New System.Drawing.Point(3, 35)
        Me.tlpStocks.Name = "tlpStocks"
        Me.tlpStocks.RowCount = 3
        Me.tlpStocks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpStocks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpStocks.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpStocks.Size = New System.Drawing.Size(216, 65)
        Me.tlpStocks.TabIndex = 40
        '
        'lblStockDisponivelSSCC
        '
        Me.lblStockDisponivelSSCC.BackColor = System.Drawing.Color.Transparent
        Me.lblStockDisponivelSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStockDisponivelSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStockDisponivelSSCC.Location = New System.Drawing.Point(69, 44)
        Me.lblStockDisponivelSSCC.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblStockDisponivelSSCC.Name = "lblStockDisponivelSSCC"
        Me.lblStockDisponivelSSCC.Size = New System.Drawing.Size(66, 21)
        Me.lblStockDisponivelSSCC.TabIndex = 19
        Me.lblStockDisponivelSSCC.Text = "0"
        Me.lblStockDisponivelSSCC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStockDisponivelArtigo
        '
        Me.lblStockDisponivelArtigo.BackColor = System.Drawing.Color.Transparent
        Me.lblStockDisponivelArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStockDisponivelArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStockDisponivelArtigo.Location = New System.Drawing.Point(138, 44)
        Me.lblStockDisponivelArtigo.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblStockDisponivelArtigo.Name = "lblStockDisponivelArtigo"
        Me.lblStockDisponivelArtigo.Size = New System.Drawing.Size(75, 21)
        Me.lblStockDisponivelArtigo.TabIndex = 17
        Me.lblStockDisponivelArtigo.Text = "0"
        Me.lblStockDisponivelArtigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStockTotalSSCC
        '
        Me.lblStockTotalSSCC.BackColor = System.Drawing.Color.Transparent
        Me.lblStockTotalSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStockTotalSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStockTotalSSCC.Location = New System.Drawing.Point(69, 22)
        Me.lblStockTotalSSCC.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblStockTotalSSCC.Name = "lblStockTotalSSCC"
        Me.lblStockTotalSSCC.Size = New System.Drawing.Size(66, 22)
        Me.lblStockTotalSSCC.TabIndex = 19
        Me.lblStockTotalSSCC.Text = "0"
        Me.lblStockTotalSSCC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStockTotalArtigo
        '
        Me.lblStockTotalArtigo.BackColor = System.Drawing.Color.Transparent
        Me.lblStockTotalArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStockTotalArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStockTotalArtigo.Location = New System.Drawing.Point(138, 22)
        Me.lblStockTotalArtigo.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblStockTotalArtigo.Name = "lblStockTotalArtigo"
        Me.lblStockTotalArtigo.Size = New System.Drawing.Size(75, 22)
        Me.lblStockTotalArtigo.TabIndex = 17
        Me.lblStockTotalArtigo.Text = "0"
        Me.lblStockTotalArtigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(72, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 22)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "SSCC"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(141, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 22)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Artigo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 22)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Total"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 21)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Disponível"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDocumento
        '
        Me.txtDocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDocumento.Location = New System.Drawing.Point(3, 282)
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtDocumento.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtDocumento.Properties.Appearance.Options.UseFont = True
        Me.txtDocumento.Size = New System.Drawing.Size(219, 26)
        Me.txtDocumento.TabIndex = 39
        '
        'scc
        '
        Me.scc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scc.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.scc.Horizontal = False
        Me.scc.Location = New System.Drawing.Point(225, 77)
        Me.scc.Name = "scc"
        Me.scc.Padding = New System.Windows.Forms.Padding(3)
        '
        'scc.Panel1
        '
        Me.scc.Panel1.Controls.Add(Me.gbArmazem)
        Me.scc.Panel1.Text = "Panel1"
        '
        'scc.Panel2
        '
        Me.scc.Panel2.Controls.Add(Me.SplitContainerControl1)
        Me.scc.Panel2.Text = "Panel2"
        Me.scc.Size = New System.Drawing.Size(368, 396)
        Me.scc.SplitterPosition = 122
        Me.scc.TabIndex = 4
        Me.scc.Text = "SplitContainerControl1"
        '
        'gbArmazem
        '
        Me.gbArmazem.Controls.Add(Me.gcArmazens)
        Me.gbArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbArmazem.Location = New System.Drawing.Point(0, 0)
        Me.gbArmazem.Name = "gbArmazem"
        Me.gbArmazem.Size = New System.Drawing.Size(362, 122)
        Me.gbArmazem.TabIndex = 0
        Me.gbArmazem.Text = "Armazém"
        '
        'gcArmazens
        '
        Me.gcArmazens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArmazens.Location = New System.Drawing.Point(2, 21)
        Me.gcArmazens.MainView = Me.gc_tvArmazens
        Me.gcArmazens.Name = "gcArmazens"
        Me.gcArmazens.Size = New System.Drawing.Size(358, 99)
        Me.gcArmazens.TabIndex = 5
        Me.gcArmazens.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvArmazens})
        '
        'gc_tvArmazens
        '
        Me.gc_tvArmazens.GridControl = Me.gcArmazens
        Me.gc_tvArmazens.Name = "gc_tvArmazens"
        Me.gc_tvArmazens.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvArmazens.OptionsTiles.ItemSize = New System.Drawing.Size(172, 61)
        Me.gc_tvArmazens.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvArmazens.OptionsTiles.RowCount = 0
        Me.gc_tvArmazens.OptionsTiles.VerticalContentAlignment = DevExpress.Utils.VertAlignment.Top
        TableColumnDefinition1.Length.Value = 112.0R
        Me.gc_tvArmazens.TileColumns.Add(TableColumnDefinition1)
        TableRowDefinition1.Length.Value = 15.0R
        TableRowDefinition2.Length.Value = 15.0R
        TableRowDefinition3.Length.Value = 15.0R
        Me.gc_tvArmazens.TileRows.Add(TableRowDefinition1)
        Me.gc_tvArmazens.TileRows.Add(TableRowDefinition2)
        Me.gc_tvArmazens.TileRows.Add(TableRowDefinition3)
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.Name = "Codigo"
        TileViewItemElement1.Text = "Código Armazém"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.Name = "QtdTotal"
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "Total:"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement3.Name = "Total"
        TileViewItemElement3.RowIndex = 1
        TileViewItemElement3.Text = "Qtd. Stock"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement4.Name = "QtdDisponivel"
        TileViewItemElement4.RowIndex = 2
        TileViewItemElement4.Text = "Disponível:"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement5.Name = "Disponivel"
        TileViewItemElement5.RowIndex = 2
        TileViewItemElement5.Text = "Qtd. Disp"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        Me.gc_tvArmazens.TileTemplate.Add(TileViewItemElement1)
        Me.gc_tvArmazens.TileTemplate.Add(TileViewItemElement2)
        Me.gc_tvArmazens.TileTemplate.Add(TileViewItemElement3)
        Me.gc_tvArmazens.TileTemplate.Add(TileViewItemElement4)
        Me.gc_tvArmazens.TileTemplate.Add(TileViewItemElement5)
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.gbLocalizacao)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.gbSSCC)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(362, 256)
        Me.SplitContainerControl1.SplitterPosition = 122
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'gbLocalizacao
        '
        Me.gbLocalizacao.Controls.Add(Me.gcLocalizacoes)
        Me.gbLocalizacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbLocalizacao.Location = New System.Drawing.Point(0, 0)
        Me.gbLocalizacao.Name = "gbLocalizacao"
        Me.gbLocalizacao.Size = New System.Drawing.Size(362, 122)
        Me.gbLocalizacao.TabIndex = 6
        Me.gbLocalizacao.Text = "Localização"
        '
        'gcLocalizacoes
        '
        Me.gcLocalizacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLocalizacoes.Location = New System.Drawing.Point(2, 21)
        Me.gcLocalizacoes.MainView = Me.gc_tvLocalizacoes
        Me.gcLocalizacoes.Name = "gcLocalizacoes"
        Me.gcLocalizacoes.Size = New System.Drawing.Size(358, 99)
        Me.gcLocalizacoes.TabIndex = 6
        Me.gcLocalizacoes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvLocalizacoes})
        '
        'gc_tvLocalizacoes
        '
        Me.gc_tvLocalizacoes.GridControl = Me.gcLocalizacoes
        Me.gc_tvLocalizacoes.Name = "gc_tvLocalizacoes"
        Me.gc_tvLocalizacoes.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvLocalizacoes.OptionsTiles.ItemSize = New System.Drawing.Size(150, 61)
        Me.gc_tvLocalizacoes.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvLocalizacoes.OptionsTiles.RowCount = 0
        Me.gc_tvLocalizacoes.OptionsTiles.VerticalContentAlignment = DevExpress.Utils.VertAlignment.Top
        TableColumnDefinition2.Length.Value = 112.0R
        Me.gc_tvLocalizacoes.TileColumns.Add(TableColumnDefinition2)
        TableRowDefinition4.Length.Value = 15.0R
        TableRowDefinition5.Length.Value = 15.0R
        TableRowDefinition6.Length.Value = 15.0R
        Me.gc_tvLocalizacoes.TileRows.Add(TableRowDefinition4)
        Me.gc_tvLocalizacoes.TileRows.Add(TableRowDefinition5)
        Me.gc_tvLocalizacoes.TileRows.Add(TableRowDefinition6)
        TileViewItemElement6.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement6.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement6.Name = "Codigo"
        TileViewItemElement6.Text = "Código"
        TileViewItemElement6.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement7.Name = "Qtd. Total"
        TileViewItemElement7.RowIndex = 1
        TileViewItemElement7.Text = "Total: "
        TileViewItemElement7.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement8.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement8.Name = "QtdAtual"
        TileViewItemElement8.RowIndex = 1
        TileViewItemElement8.Text = "Qtd. Atual"
        TileViewItemElement8.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        TileViewItemElement9.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement9.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement9.Name = "Qtd. Disponivel"
        TileViewItemElement9.RowIndex = 2
        TileViewItemElement9.Text = "Disponível:"
        TileViewItemElement9.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement10.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement10.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement10.Name = "Disponivel"
        TileViewItemElement10.RowIndex = 2
        TileViewItemElement10.Text = "Qtd. Disp"
        TileViewItemElement10.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        Me.gc_tvLocalizacoes.TileTemplate.Add(TileViewItemElement6)
        Me.gc_tvLocalizacoes.TileTemplate.Add(TileViewItemElement7)
        Me.gc_tvLocalizacoes.TileTemplate.Add(TileViewItemElement8)
        Me.gc_tvLocalizacoes.TileTemplate.Add(TileViewItemElement9)
        Me.gc_tvLocalizacoes.TileTemplate.Add(TileViewItemElement10)
        '
        'gbSSCC
        '
        Me.gbSSCC.Controls.Add(Me.gcSSCC)
        Me.gbSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbSSCC.Location = New System.Drawing.Point(0, 0)
        Me.gbSSCC.Name = "gbSSCC"
        Me.gbSSCC.Size = New System.Drawing.Size(362, 122)
        Me.gbSSCC.TabIndex = 7
        Me.gbSSCC.Text = "SSCCs em Stock"
        '
        'gcSSCC
        '
        Me.gcSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSSCC.Location = New System.Drawing.Point(2, 21)
        Me.gcSSCC.MainView = Me.gc_tvSSCC
        Me.gcSSCC.Name = "gcSSCC"
        Me.gcSSCC.Size = New System.Drawing.Size(358, 99)
        Me.gcSSCC.TabIndex = 6
        Me.gcSSCC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvSSCC})
        '
        'gc_tvSSCC
        '
        Me.gc_tvSSCC.GridControl = Me.gcSSCC
        Me.gc_tvSSCC.Name = "gc_tvSSCC"
        Me.gc_tvSSCC.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvSSCC.OptionsTiles.ItemSize = New System.Drawing.Size(138, 68)
        Me.gc_tvSSCC.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvSSCC.OptionsTiles.RowCount = 0
        Me.gc_tvSSCC.OptionsTiles.VerticalContentAlignment = DevExpress.Utils.VertAlignment.Top
        TableColumnDefinition3.Length.Value = 112.0R
        Me.gc_tvSSCC.TileColumns.Add(TableColumnDefinition3)
        TableRowDefinition7.Length.Value = 22.0R
        TableRowDefinition8.Length.Value = 21.0R
        TableRowDefinition9.Length.Value = 19.0R
        TableRowDefinition10.Length.Value = 24.0R
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition7)
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition8)
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition9)
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition10)
        TileViewItemElement11.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement11.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement11.Name = "SSCC"
        TileViewItemElement11.Text = "SSCC"
        TileViewItemElement11.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement12.AnchorAlignment = DevExpress.Utils.AnchorAlignment.Near
        TileViewItemElement12.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement12.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement12.RowIndex = 1
        TileViewItemElement12.Text = "Qtd."
        TileViewItemElement12.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement13.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement13.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement13.RowIndex = 1
        TileViewItemElement13.Text = "-"
        TileViewItemElement13.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement14.AnchorAlignment = DevExpress.Utils.AnchorAlignment.Far
        TileViewItemElement14.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement14.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement14.Name = "QtdAtual"
        TileViewItemElement14.RowIndex = 1
        TileViewItemElement14.Text = "Qtd."
        TileViewItemElement14.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        TileViewItemElement15.AnchorAlignment = DevExpress.Utils.AnchorAlignment.Near
        TileViewItemElement15.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement15.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement15.Name = "Lote"
        TileViewItemElement15.RowIndex = 2
        TileViewItemElement15.Text = "Lote:"
        TileViewItemElement15.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement16.AnchorAlignment = DevExpress.Utils.AnchorAlignment.Far
        TileViewItemElement16.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement16.Name = "Lt"
        TileViewItemElement16.RowIndex = 2
        TileViewItemElement16.Text = "Lt."
        TileViewItemElement16.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        TileViewItemElement17.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement17.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement17.Name = "Estado"
        TileViewItemElement17.RowIndex = 3
        TileViewItemElement17.Text = "Estado"
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement11)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement12)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement13)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement14)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement15)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement16)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement17)
        '
        'FormConsultaStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 523)
        Me.Controls.Add(Me.scc)
        Me.Controls.Add(Me.tlpLeftSidebar)
        Me.Controls.Add(Me.lblDescricao)
        Me.Controls.Add(Me.tlpTopo)
        Me.Controls.Add(Me.tlpRightSidebar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.LookAndFeel.SkinName = "Office 2016 Colorful"
        Me.MinimumSize = New System.Drawing.Size(689, 562)
        Me.Name = "FormConsultaStock"
        Me.Text = "CONSULTA DE STOCK"
        Me.tlpRightSidebar.ResumeLayout(False)
        Me.tlpTopo.ResumeLayout(False)
        Me.tlpTopo.PerformLayout()
        Me.tlpSSCC.ResumeLayout(False)
        Me.tlpSSCC.PerformLayout()
        CType(Me.txtSSCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpLeftSidebar.ResumeLayout(False)
        Me.tlpLeftSidebar.PerformLayout()
        CType(Me.glueArtigos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpInfoExtra.ResumeLayout(False)
        Me.tlpInfoExtra.PerformLayout()
        CType(Me.glueMaquinas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevMaquinas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpStocks.ResumeLayout(False)
        Me.tlpStocks.PerformLayout()
        CType(Me.txtDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scc.ResumeLayout(False)
        CType(Me.gbArmazem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbArmazem.ResumeLayout(False)
        CType(Me.gcArmazens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvArmazens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.gbLocalizacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLocalizacao.ResumeLayout(False)
        CType(Me.gcLocalizacoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvLocalizacoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbSSCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSSCC.ResumeLayout(False)
        CType(Me.gcSSCC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvSSCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents tlpRightSidebar As TableLayoutPanel
    Friend WithEvents btnImprimir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLimpar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDividir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSair As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpTopo As TableLayoutPanel
    Friend WithEvents lblTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tlpSSCC As TableLayoutPanel
    Friend WithEvents lblSSCC As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSSCC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDescricao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tlpLeftSidebar As TableLayoutPanel
    Friend WithEvents lblStockAtual As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStockTotalSSCC As Label
    Friend WithEvents lblStockTotalArtigo As Label
    Friend WithEvents lblArtigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMaquina As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDocumento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLote As DevExpress.XtraEditors.LabelControl
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents tlpInfoExtra As TableLayoutPanel
    Friend WithEvents lblDataProducao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataValidade As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLocalizacao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLocalizacao_Val As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataValidade_Val As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDataProducao_Val As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcArmazens As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvArmazens As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents gbArmazem As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gbLocalizacao As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcLocalizacoes As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvLocalizacoes As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents gbSSCC As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSSCC As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvSSCC As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents glueMaquinas As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevMaquinas As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bwDicionario As System.ComponentModel.BackgroundWorker
    Friend WithEvents glueArtigos As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevArtigos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblStockDisponivelSSCC As Label
    Friend WithEvents lblStockDisponivelArtigo As Label
    Friend WithEvents tlpStocks As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnAcerto As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDocumento As DevExpress.XtraEditors.TextEdit
End Class

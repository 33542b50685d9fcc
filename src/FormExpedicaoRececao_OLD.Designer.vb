Partial Class FormExpedicaoRececao_OLD
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento seguinte é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExpedicaoRececao_OLD))
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition4 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement6 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement7 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement8 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition5 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition6 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition6 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition7 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement9 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement10 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement11 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement12 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement13 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition7 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition8 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition8 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition9 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement14 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement15 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement16 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement17 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition9 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition10 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition11 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition12 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition13 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition14 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition10 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition11 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition12 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition13 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan2 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan3 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan4 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan5 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan6 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan7 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan8 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement18 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement19 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement20 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement21 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement22 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement23 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement24 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement25 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement26 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement27 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition15 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition14 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition15 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement28 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement29 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement30 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement31 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButoes = New System.Windows.Forms.TableLayoutPanel()
        Me.btnGuardarDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEtiquetas = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNovo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAnterior = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSeguinte = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpArmazens = New System.Windows.Forms.TableLayoutPanel()
        Me.gcArtigos = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tlpInfo = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpInfoSSCC = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpDescricao = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDesc = New DevExpress.XtraEditors.LabelControl()
        Me.lblDescricao = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCodArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.lblArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblQuantidade = New DevExpress.XtraEditors.LabelControl()
        Me.lblQtd = New DevExpress.XtraEditors.LabelControl()
        Me.tlpSSCCArmazem = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSSCC = New DevExpress.XtraEditors.LabelControl()
        Me.lblArmOri = New DevExpress.XtraEditors.LabelControl()
        Me.txtSSCC = New DevExpress.XtraEditors.TextEdit()
        Me.lblDescArmOri = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAdicionarLinha = New DevExpress.XtraEditors.SimpleButton()
        Me.lblArmzemDestino = New DevExpress.XtraEditors.LabelControl()
        Me.lblQtdRececionada = New DevExpress.XtraEditors.LabelControl()
        Me.btnArmazem = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblArmazem = New DevExpress.XtraEditors.LabelControl()
        Me.lblEstante = New DevExpress.XtraEditors.LabelControl()
        Me.lblPosicaoNivel = New DevExpress.XtraEditors.LabelControl()
        Me.txtQtdRececioanda = New DevExpress.XtraEditors.CalcEdit()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.tnpSelecao = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tnpConfecao = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcConfecao = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvConfecao = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpExpedicao = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcExpedicao = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvExpedicao = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpModelos = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbModelosCorGR = New System.Windows.Forms.GroupBox()
        Me.gcModelos = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvModelos = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.gbTamanhos = New System.Windows.Forms.GroupBox()
        Me.gcTamanhos = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvTamanhos = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpSSCC = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcSSCC = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvSSCC = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpEquipa = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcEquipas = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvEquipas = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.gbExpedicao = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpDataRececao = New System.Windows.Forms.DateTimePicker()
        Me.txtIdDocumento = New DevExpress.XtraEditors.TextEdit()
        Me.txtMatricula = New DevExpress.XtraEditors.TextEdit()
        Me.txtIdDoc = New DevExpress.XtraEditors.TextEdit()
        Me.lblDataRececao = New DevExpress.XtraEditors.LabelControl()
        Me.lblMatricula = New DevExpress.XtraEditors.LabelControl()
        Me.lblTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.lblIdDoc = New DevExpress.XtraEditors.LabelControl()
        Me.glueTipoDoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevTipoDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblIdDocumento = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpButoes.SuspendLayout()
        Me.tlpArmazens.SuspendLayout()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpInfo.SuspendLayout()
        Me.tlpInfoSSCC.SuspendLayout()
        Me.tlpDescricao.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlpSSCCArmazem.SuspendLayout()
        CType(Me.txtSSCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.txtQtdRececioanda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.tnpSelecao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpSelecao.SuspendLayout()
        Me.tnpConfecao.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.gcConfecao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvConfecao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpExpedicao.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.gcExpedicao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvExpedicao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpModelos.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.gbModelosCorGR.SuspendLayout()
        CType(Me.gcModelos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvModelos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTamanhos.SuspendLayout()
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpSSCC.SuspendLayout()
        CType(Me.gcSSCC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvSSCC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpEquipa.SuspendLayout()
        CType(Me.gcEquipas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvEquipas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbExpedicao.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.txtIdDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMatricula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIdDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 88.7324!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.2676!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tlpButoes, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpArmazens, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1082, 627)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tlpButoes
        '
        Me.tlpButoes.ColumnCount = 1
        Me.tlpButoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButoes.Controls.Add(Me.btnGuardarDocumento, 0, 0)
        Me.tlpButoes.Controls.Add(Me.btnEtiquetas, 0, 1)
        Me.tlpButoes.Controls.Add(Me.btnNovo, 0, 2)
        Me.tlpButoes.Controls.Add(Me.btnSair, 0, 8)
        Me.tlpButoes.Controls.Add(Me.btnAnterior, 0, 3)
        Me.tlpButoes.Controls.Add(Me.btnSeguinte, 0, 4)
        Me.tlpButoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpButoes.Location = New System.Drawing.Point(963, 3)
        Me.tlpButoes.Name = "tlpButoes"
        Me.tlpButoes.RowCount = 9
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpButoes.Size = New System.Drawing.Size(116, 621)
        Me.tlpButoes.TabIndex = 0
        '
        'btnGuardarDocumento
        '
        Me.btnGuardarDocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardarDocumento.Enabled = False
        Me.btnGuardarDocumento.ImageOptions.Image = My.Resources.Resources.gravar50
        Me.btnGuardarDocumento.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnGuardarDocumento.Location = New System.Drawing.Point(3, 3)
        Me.btnGuardarDocumento.Name = "btnGuardarDocumento"
        Me.btnGuardarDocumento.Size = New System.Drawing.Size(110, 63)
        Me.btnGuardarDocumento.TabIndex = 36
        Me.btnGuardarDocumento.ToolTip = "Mover Artigos"
        '
        'btnEtiquetas
        '
        Me.btnEtiquetas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEtiquetas.ImageOptions.Image = My.Resources.Resources.imprimir_etiquetas50
        Me.btnEtiquetas.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnEtiquetas.Location = New System.Drawing.Point(3, 72)
        Me.btnEtiquetas.Name = "btnEtiquetas"
        Me.btnEtiquetas.Size = New System.Drawing.Size(110, 63)
        Me.btnEtiquetas.TabIndex = 38
        '
        'btnNovo
        '
        Me.btnNovo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNovo.ImageOptions.Image = My.Resources.Resources.adicionar50
        Me.btnNovo.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnNovo.Location = New System.Drawing.Point(3, 141)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(110, 63)
        Me.btnNovo.TabIndex = 39
        Me.btnNovo.ToolTip = "Novo Documento"
        '
        'btnSair
        '
        Me.btnSair.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSair.ImageOptions.Image = My.Resources.Resources.sair50
        Me.btnSair.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSair.Location = New System.Drawing.Point(3, 555)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(110, 63)
        Me.btnSair.TabIndex = 37
        Me.btnSair.ToolTip = "Sair"
        '
        'btnAnterior
        '
        Me.btnAnterior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAnterior.ImageOptions.Image = My.Resources.Resources.anterior_disable50
        Me.btnAnterior.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAnterior.Location = New System.Drawing.Point(3, 210)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(110, 63)
        Me.btnAnterior.TabIndex = 40
        '
        'btnSeguinte
        '
        Me.btnSeguinte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSeguinte.ImageOptions.Image = My.Resources.Resources.seguinte_disable50
        Me.btnSeguinte.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSeguinte.Location = New System.Drawing.Point(3, 279)
        Me.btnSeguinte.Name = "btnSeguinte"
        Me.btnSeguinte.Size = New System.Drawing.Size(110, 63)
        Me.btnSeguinte.TabIndex = 41
        '
        'tlpArmazens
        '
        Me.tlpArmazens.ColumnCount = 1
        Me.tlpArmazens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpArmazens.Controls.Add(Me.gcArtigos, 0, 3)
        Me.tlpArmazens.Controls.Add(Me.tlpInfo, 0, 1)
        Me.tlpArmazens.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.tlpArmazens.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.tlpArmazens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpArmazens.Location = New System.Drawing.Point(3, 3)
        Me.tlpArmazens.Name = "tlpArmazens"
        Me.tlpArmazens.RowCount = 4
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpArmazens.Size = New System.Drawing.Size(954, 621)
        Me.tlpArmazens.TabIndex = 1
        '
        'gcArtigos
        '
        Me.gcArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigos.Location = New System.Drawing.Point(3, 408)
        Me.gcArtigos.MainView = Me.gc_gvArtigos
        Me.gcArtigos.Name = "gcArtigos"
        Me.gcArtigos.Size = New System.Drawing.Size(948, 210)
        Me.gcArtigos.TabIndex = 2
        Me.gcArtigos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigos})
        '
        'gc_gvArtigos
        '
        Me.gc_gvArtigos.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_gvArtigos.Appearance.Row.Options.UseFont = True
        Me.gc_gvArtigos.GridControl = Me.gcArtigos
        Me.gc_gvArtigos.Name = "gc_gvArtigos"
        Me.gc_gvArtigos.OptionsBehavior.Editable = False
        Me.gc_gvArtigos.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigos.OptionsView.ShowIndicator = False
        '
        'tlpInfo
        '
        Me.tlpInfo.ColumnCount = 2
        Me.tlpInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.49139!))
        Me.tlpInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.50861!))
        Me.tlpInfo.Controls.Add(Me.tlpInfoSSCC, 1, 0)
        Me.tlpInfo.Controls.Add(Me.tlpSSCCArmazem, 0, 0)
        Me.tlpInfo.Location = New System.Drawing.Point(3, 266)
        Me.tlpInfo.Name = "tlpInfo"
        Me.tlpInfo.RowCount = 1
        Me.tlpInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpInfo.Size = New System.Drawing.Size(697, 94)
        Me.tlpInfo.TabIndex = 1
        '
        'tlpInfoSSCC
        '
        Me.tlpInfoSSCC.ColumnCount = 1
        Me.tlpInfoSSCC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpInfoSSCC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpInfoSSCC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpInfoSSCC.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpInfoSSCC.Controls.Add(Me.tlpDescricao, 0, 1)
        Me.tlpInfoSSCC.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.tlpInfoSSCC.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.tlpInfoSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpInfoSSCC.Location = New System.Drawing.Point(229, 3)
        Me.tlpInfoSSCC.Name = "tlpInfoSSCC"
        Me.tlpInfoSSCC.RowCount = 3
        Me.tlpInfoSSCC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpInfoSSCC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpInfoSSCC.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpInfoSSCC.Size = New System.Drawing.Size(465, 88)
        Me.tlpInfoSSCC.TabIndex = 0
        '
        'tlpDescricao
        '
        Me.tlpDescricao.ColumnCount = 2
        Me.tlpDescricao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.1875!))
        Me.tlpDescricao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.8125!))
        Me.tlpDescricao.Controls.Add(Me.lblDesc, 0, 0)
        Me.tlpDescricao.Controls.Add(Me.lblDescricao, 0, 0)
        Me.tlpDescricao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDescricao.Location = New System.Drawing.Point(3, 32)
        Me.tlpDescricao.Name = "tlpDescricao"
        Me.tlpDescricao.RowCount = 1
        Me.tlpDescricao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDescricao.Size = New System.Drawing.Size(459, 23)
        Me.tlpDescricao.TabIndex = 2
        '
        'lblDesc
        '
        Me.lblDesc.Appearance.Options.UseTextOptions = True
        Me.lblDesc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblDesc.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDesc.Location = New System.Drawing.Point(81, 3)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(375, 17)
        Me.lblDesc.TabIndex = 2
        '
        'lblDescricao
        '
        Me.lblDescricao.Appearance.Options.UseTextOptions = True
        Me.lblDescricao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblDescricao.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblDescricao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescricao.Location = New System.Drawing.Point(3, 3)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(72, 17)
        Me.lblDescricao.TabIndex = 1
        Me.lblDescricao.Text = "Descrição:"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.1875!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.8125!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblCodArtigo, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblArtigo, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(459, 23)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'lblCodArtigo
        '
        Me.lblCodArtigo.Appearance.Options.UseTextOptions = True
        Me.lblCodArtigo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblCodArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCodArtigo.Location = New System.Drawing.Point(81, 3)
        Me.lblCodArtigo.Name = "lblCodArtigo"
        Me.lblCodArtigo.Size = New System.Drawing.Size(375, 17)
        Me.lblCodArtigo.TabIndex = 1
        '
        'lblArtigo
        '
        Me.lblArtigo.Appearance.Options.UseTextOptions = True
        Me.lblArtigo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblArtigo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblArtigo.Location = New System.Drawing.Point(3, 3)
        Me.lblArtigo.Name = "lblArtigo"
        Me.lblArtigo.Size = New System.Drawing.Size(72, 17)
        Me.lblArtigo.TabIndex = 0
        Me.lblArtigo.Text = "Artigo:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.18793!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.81082!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.19043!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.81082!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblQuantidade, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblQtd, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 61)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(459, 24)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lblQuantidade
        '
        Me.lblQuantidade.Appearance.Options.UseTextOptions = True
        Me.lblQuantidade.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblQuantidade.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblQuantidade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQuantidade.Location = New System.Drawing.Point(3, 3)
        Me.lblQuantidade.Name = "lblQuantidade"
        Me.lblQuantidade.Size = New System.Drawing.Size(72, 18)
        Me.lblQuantidade.TabIndex = 4
        Me.lblQuantidade.Text = "Quantidade:"
        '
        'lblQtd
        '
        Me.lblQtd.Appearance.Options.UseTextOptions = True
        Me.lblQtd.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblQtd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQtd.Location = New System.Drawing.Point(81, 3)
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Size = New System.Drawing.Size(144, 18)
        Me.lblQtd.TabIndex = 3
        '
        'tlpSSCCArmazem
        '
        Me.tlpSSCCArmazem.ColumnCount = 1
        Me.tlpSSCCArmazem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSSCCArmazem.Controls.Add(Me.lblSSCC, 0, 0)
        Me.tlpSSCCArmazem.Controls.Add(Me.lblArmOri, 0, 2)
        Me.tlpSSCCArmazem.Controls.Add(Me.txtSSCC, 0, 1)
        Me.tlpSSCCArmazem.Controls.Add(Me.lblDescArmOri, 0, 3)
        Me.tlpSSCCArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSSCCArmazem.Location = New System.Drawing.Point(3, 3)
        Me.tlpSSCCArmazem.Name = "tlpSSCCArmazem"
        Me.tlpSSCCArmazem.RowCount = 4
        Me.tlpSSCCArmazem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSSCCArmazem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSSCCArmazem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSSCCArmazem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSSCCArmazem.Size = New System.Drawing.Size(220, 88)
        Me.tlpSSCCArmazem.TabIndex = 1
        '
        'lblSSCC
        '
        Me.lblSSCC.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSCC.Appearance.Options.UseFont = True
        Me.lblSSCC.Appearance.Options.UseTextOptions = True
        Me.lblSSCC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblSSCC.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSSCC.Location = New System.Drawing.Point(3, 3)
        Me.lblSSCC.Name = "lblSSCC"
        Me.lblSSCC.Size = New System.Drawing.Size(214, 16)
        Me.lblSSCC.TabIndex = 0
        Me.lblSSCC.Text = "SSCC"
        '
        'lblArmOri
        '
        Me.lblArmOri.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArmOri.Appearance.Options.UseFont = True
        Me.lblArmOri.Appearance.Options.UseTextOptions = True
        Me.lblArmOri.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblArmOri.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblArmOri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblArmOri.Location = New System.Drawing.Point(3, 47)
        Me.lblArmOri.Name = "lblArmOri"
        Me.lblArmOri.Size = New System.Drawing.Size(214, 16)
        Me.lblArmOri.TabIndex = 1
        Me.lblArmOri.Text = "Armazém Origem"
        '
        'txtSSCC
        '
        Me.txtSSCC.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSSCC.Location = New System.Drawing.Point(3, 25)
        Me.txtSSCC.Name = "txtSSCC"
        Me.txtSSCC.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSCC.Properties.Appearance.Options.UseFont = True
        Me.txtSSCC.Size = New System.Drawing.Size(214, 20)
        Me.txtSSCC.TabIndex = 2
        '
        'lblDescArmOri
        '
        Me.lblDescArmOri.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescArmOri.Appearance.Options.UseFont = True
        Me.lblDescArmOri.Appearance.Options.UseTextOptions = True
        Me.lblDescArmOri.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblDescArmOri.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblDescArmOri.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDescArmOri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescArmOri.Location = New System.Drawing.Point(3, 69)
        Me.lblDescArmOri.Name = "lblDescArmOri"
        Me.lblDescArmOri.Size = New System.Drawing.Size(214, 16)
        Me.lblDescArmOri.TabIndex = 3
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 6
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.65046!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.67453!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.31314!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.4818!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.57821!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.30186!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.btnAdicionarLinha, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblArmzemDestino, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblQtdRececionada, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btnArmazem, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel4, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtQtdRececioanda, 1, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 366)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(694, 36)
        Me.TableLayoutPanel8.TabIndex = 7
        '
        'btnAdicionarLinha
        '
        Me.btnAdicionarLinha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionarLinha.ImageOptions.Image = CType(resources.GetObject("btnAdicionarLinha.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdicionarLinha.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAdicionarLinha.Location = New System.Drawing.Point(575, 3)
        Me.btnAdicionarLinha.Name = "btnAdicionarLinha"
        Me.btnAdicionarLinha.Size = New System.Drawing.Size(116, 30)
        Me.btnAdicionarLinha.TabIndex = 5
        '
        'lblArmzemDestino
        '
        Me.lblArmzemDestino.Appearance.Options.UseTextOptions = True
        Me.lblArmzemDestino.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblArmzemDestino.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblArmzemDestino.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblArmzemDestino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblArmzemDestino.Location = New System.Drawing.Point(275, 3)
        Me.lblArmzemDestino.Name = "lblArmzemDestino"
        Me.lblArmzemDestino.Size = New System.Drawing.Size(93, 30)
        Me.lblArmzemDestino.TabIndex = 0
        Me.lblArmzemDestino.Text = "Armazém Destino"
        '
        'lblQtdRececionada
        '
        Me.lblQtdRececionada.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblQtdRececionada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQtdRececionada.Location = New System.Drawing.Point(3, 3)
        Me.lblQtdRececionada.Name = "lblQtdRececionada"
        Me.lblQtdRececionada.Size = New System.Drawing.Size(123, 30)
        Me.lblQtdRececionada.TabIndex = 6
        Me.lblQtdRececionada.Text = "Quantidade Rececionada"
        '
        'btnArmazem
        '
        Me.btnArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnArmazem.ImageOptions.Image = My.Resources.Resources.armazem26
        Me.btnArmazem.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnArmazem.Location = New System.Drawing.Point(488, 3)
        Me.btnArmazem.Name = "btnArmazem"
        Me.btnArmazem.Size = New System.Drawing.Size(81, 30)
        Me.btnArmazem.TabIndex = 8
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPosicaoNivel, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(374, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(108, 30)
        Me.TableLayoutPanel4.TabIndex = 9
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.lblArmazem, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblEstante, 0, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(48, 24)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'lblArmazem
        '
        Me.lblArmazem.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArmazem.Appearance.Options.UseFont = True
        Me.lblArmazem.Appearance.Options.UseTextOptions = True
        Me.lblArmazem.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblArmazem.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblArmazem.Location = New System.Drawing.Point(3, 3)
        Me.lblArmazem.Name = "lblArmazem"
        Me.lblArmazem.Size = New System.Drawing.Size(42, 6)
        Me.lblArmazem.TabIndex = 0
        '
        'lblEstante
        '
        Me.lblEstante.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstante.Appearance.Options.UseFont = True
        Me.lblEstante.Appearance.Options.UseTextOptions = True
        Me.lblEstante.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblEstante.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblEstante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEstante.Location = New System.Drawing.Point(3, 15)
        Me.lblEstante.Name = "lblEstante"
        Me.lblEstante.Size = New System.Drawing.Size(42, 6)
        Me.lblEstante.TabIndex = 1
        '
        'lblPosicaoNivel
        '
        Me.lblPosicaoNivel.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblPosicaoNivel.Appearance.Options.UseFont = True
        Me.lblPosicaoNivel.Appearance.Options.UseTextOptions = True
        Me.lblPosicaoNivel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblPosicaoNivel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblPosicaoNivel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPosicaoNivel.Location = New System.Drawing.Point(57, 3)
        Me.lblPosicaoNivel.Name = "lblPosicaoNivel"
        Me.lblPosicaoNivel.Size = New System.Drawing.Size(48, 24)
        Me.lblPosicaoNivel.TabIndex = 1
        '
        'txtQtdRececioanda
        '
        Me.txtQtdRececioanda.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQtdRececioanda.Location = New System.Drawing.Point(132, 3)
        Me.txtQtdRececioanda.Name = "txtQtdRececioanda"
        Me.txtQtdRececioanda.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdRececioanda.Properties.Appearance.Options.UseFont = True
        Me.txtQtdRececioanda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtQtdRececioanda.Properties.NullText = "0"
        Me.txtQtdRececioanda.Size = New System.Drawing.Size(137, 30)
        Me.txtQtdRececioanda.TabIndex = 10
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.47845!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.52154!))
        Me.TableLayoutPanel10.Controls.Add(Me.tnpSelecao, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.gbExpedicao, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(948, 257)
        Me.TableLayoutPanel10.TabIndex = 8
        '
        'tnpSelecao
        '
        Me.tnpSelecao.Controls.Add(Me.tnpConfecao)
        Me.tnpSelecao.Controls.Add(Me.tnpExpedicao)
        Me.tnpSelecao.Controls.Add(Me.tnpModelos)
        Me.tnpSelecao.Controls.Add(Me.tnpSSCC)
        Me.tnpSelecao.Controls.Add(Me.tnpEquipa)
        Me.tnpSelecao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tnpSelecao.Location = New System.Drawing.Point(3, 3)
        Me.tnpSelecao.Name = "tnpSelecao"
        Me.tnpSelecao.PageProperties.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnpSelecao.PageProperties.AppearanceCaption.Options.UseFont = True
        Me.tnpSelecao.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpConfecao, Me.tnpExpedicao, Me.tnpEquipa, Me.tnpModelos, Me.tnpSSCC})
        Me.tnpSelecao.RegularSize = New System.Drawing.Size(747, 251)
        Me.tnpSelecao.SelectedPage = Me.tnpConfecao
        Me.tnpSelecao.Size = New System.Drawing.Size(747, 251)
        Me.tnpSelecao.TabIndex = 6
        Me.tnpSelecao.Text = "tabPanel1"
        '
        'tnpConfecao
        '
        Me.tnpConfecao.Caption = "Confeção"
        Me.tnpConfecao.Controls.Add(Me.TableLayoutPanel6)
        Me.tnpConfecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnpConfecao.Name = "tnpConfecao"
        Me.tnpConfecao.Properties.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnpConfecao.Properties.AppearanceCaption.Options.UseFont = True
        Me.tnpConfecao.Size = New System.Drawing.Size(729, 207)
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.gcConfecao, 0, 2)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(729, 207)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'gcConfecao
        '
        Me.gcConfecao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcConfecao.Location = New System.Drawing.Point(3, 3)
        Me.gcConfecao.MainView = Me.gc_tvConfecao
        Me.gcConfecao.Name = "gcConfecao"
        Me.gcConfecao.Size = New System.Drawing.Size(723, 201)
        Me.gcConfecao.TabIndex = 2
        Me.gcConfecao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvConfecao})
        '
        'gc_tvConfecao
        '
        Me.gc_tvConfecao.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvConfecao.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvConfecao.GridControl = Me.gcConfecao
        Me.gc_tvConfecao.Name = "gc_tvConfecao"
        Me.gc_tvConfecao.OptionsTiles.ItemSize = New System.Drawing.Size(200, 74)
        Me.gc_tvConfecao.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvConfecao.OptionsTiles.RowCount = 0
        TableColumnDefinition1.Length.Value = 81.0R
        TableColumnDefinition2.Length.Value = 95.0R
        Me.gc_tvConfecao.TileColumns.Add(TableColumnDefinition1)
        Me.gc_tvConfecao.TileColumns.Add(TableColumnDefinition2)
        TableRowDefinition1.Length.Value = 17.0R
        TableRowDefinition2.Length.Value = 41.0R
        Me.gc_tvConfecao.TileRows.Add(TableRowDefinition1)
        Me.gc_tvConfecao.TileRows.Add(TableRowDefinition2)
        TileViewItemElement1.ColumnIndex = 1
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement1.Text = "codigo"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ColumnIndex = 1
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "descricao"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement3.Text = "Cód. Confeção:"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement4.RowIndex = 1
        TileViewItemElement4.Text = "Desc. Confeção:"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvConfecao.TileTemplate.Add(TileViewItemElement1)
        Me.gc_tvConfecao.TileTemplate.Add(TileViewItemElement2)
        Me.gc_tvConfecao.TileTemplate.Add(TileViewItemElement3)
        Me.gc_tvConfecao.TileTemplate.Add(TileViewItemElement4)
        '
        'tnpExpedicao
        '
        Me.tnpExpedicao.Caption = "Expedição"
        Me.tnpExpedicao.Controls.Add(Me.TableLayoutPanel5)
        Me.tnpExpedicao.Name = "tnpExpedicao"
        Me.tnpExpedicao.Size = New System.Drawing.Size(729, 206)
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.gcExpedicao, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(729, 206)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'gcExpedicao
        '
        Me.gcExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcExpedicao.Location = New System.Drawing.Point(3, 3)
        Me.gcExpedicao.MainView = Me.gc_tvExpedicao
        Me.gcExpedicao.Name = "gcExpedicao"
        Me.gcExpedicao.Size = New System.Drawing.Size(723, 200)
        Me.gcExpedicao.TabIndex = 0
        Me.gcExpedicao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvExpedicao})
        '
        'gc_tvExpedicao
        '
        Me.gc_tvExpedicao.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvExpedicao.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvExpedicao.GridControl = Me.gcExpedicao
        Me.gc_tvExpedicao.Name = "gc_tvExpedicao"
        Me.gc_tvExpedicao.OptionsTiles.ItemSize = New System.Drawing.Size(200, 74)
        Me.gc_tvExpedicao.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvExpedicao.OptionsTiles.RowCount = 0
        TableColumnDefinition3.Length.Value = 83.0R
        TableColumnDefinition4.Length.Value = 93.0R
        Me.gc_tvExpedicao.TileColumns.Add(TableColumnDefinition3)
        Me.gc_tvExpedicao.TileColumns.Add(TableColumnDefinition4)
        TableRowDefinition3.Length.Value = 30.0R
        TableRowDefinition4.Length.Value = 28.0R
        Me.gc_tvExpedicao.TileRows.Add(TableRowDefinition3)
        Me.gc_tvExpedicao.TileRows.Add(TableRowDefinition4)
        TileViewItemElement5.ColumnIndex = 1
        TileViewItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement5.Text = "codigo"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement6.ColumnIndex = 1
        TileViewItemElement6.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement6.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement6.RowIndex = 1
        TileViewItemElement6.Text = "data"
        TileViewItemElement6.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement7.Text = "Expe.:"
        TileViewItemElement7.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement8.RowIndex = 1
        TileViewItemElement8.Text = "Data Expedição:"
        TileViewItemElement8.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvExpedicao.TileTemplate.Add(TileViewItemElement5)
        Me.gc_tvExpedicao.TileTemplate.Add(TileViewItemElement6)
        Me.gc_tvExpedicao.TileTemplate.Add(TileViewItemElement7)
        Me.gc_tvExpedicao.TileTemplate.Add(TileViewItemElement8)
        '
        'tnpModelos
        '
        Me.tnpModelos.Caption = "Modelos"
        Me.tnpModelos.Controls.Add(Me.TableLayoutPanel7)
        Me.tnpModelos.Name = "tnpModelos"
        Me.tnpModelos.Size = New System.Drawing.Size(729, 206)
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.gbModelosCorGR, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.gbTamanhos, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(729, 206)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'gbModelosCorGR
        '
        Me.gbModelosCorGR.Controls.Add(Me.gcModelos)
        Me.gbModelosCorGR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbModelosCorGR.Location = New System.Drawing.Point(3, 3)
        Me.gbModelosCorGR.Name = "gbModelosCorGR"
        Me.gbModelosCorGR.Size = New System.Drawing.Size(358, 200)
        Me.gbModelosCorGR.TabIndex = 2
        Me.gbModelosCorGR.TabStop = False
        Me.gbModelosCorGR.Text = "Modelo | Cor | Guardar Redes"
        '
        'gcModelos
        '
        Me.gcModelos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcModelos.Location = New System.Drawing.Point(3, 16)
        Me.gcModelos.MainView = Me.gc_tvModelos
        Me.gcModelos.Name = "gcModelos"
        Me.gcModelos.Size = New System.Drawing.Size(352, 181)
        Me.gcModelos.TabIndex = 0
        Me.gcModelos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvModelos})
        '
        'gc_tvModelos
        '
        Me.gc_tvModelos.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvModelos.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvModelos.GridControl = Me.gcModelos
        Me.gc_tvModelos.Name = "gc_tvModelos"
        Me.gc_tvModelos.OptionsTiles.ItemSize = New System.Drawing.Size(118, 74)
        Me.gc_tvModelos.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        TableColumnDefinition5.Length.Value = 26.0R
        TableColumnDefinition6.Length.Value = 48.0R
        Me.gc_tvModelos.TileColumns.Add(TableColumnDefinition5)
        Me.gc_tvModelos.TileColumns.Add(TableColumnDefinition6)
        Me.gc_tvModelos.TileRows.Add(TableRowDefinition5)
        Me.gc_tvModelos.TileRows.Add(TableRowDefinition6)
        Me.gc_tvModelos.TileRows.Add(TableRowDefinition7)
        TileViewItemElement9.ColumnIndex = 1
        TileViewItemElement9.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement9.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement9.Text = "codModelo"
        TileViewItemElement9.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement10.ColumnIndex = 1
        TileViewItemElement10.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement10.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement10.RowIndex = 1
        TileViewItemElement10.Text = "codCor"
        TileViewItemElement10.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement11.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement11.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement11.RowIndex = 2
        TileViewItemElement11.Text = "GR"
        TileViewItemElement11.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement11.TextVisible = False
        TileViewItemElement12.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement12.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement12.Text = "Mod.:"
        TileViewItemElement12.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement13.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement13.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement13.RowIndex = 1
        TileViewItemElement13.Text = "Cor:"
        TileViewItemElement13.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvModelos.TileTemplate.Add(TileViewItemElement9)
        Me.gc_tvModelos.TileTemplate.Add(TileViewItemElement10)
        Me.gc_tvModelos.TileTemplate.Add(TileViewItemElement11)
        Me.gc_tvModelos.TileTemplate.Add(TileViewItemElement12)
        Me.gc_tvModelos.TileTemplate.Add(TileViewItemElement13)
        '
        'gbTamanhos
        '
        Me.gbTamanhos.Controls.Add(Me.gcTamanhos)
        Me.gbTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbTamanhos.Location = New System.Drawing.Point(367, 3)
        Me.gbTamanhos.Name = "gbTamanhos"
        Me.gbTamanhos.Size = New System.Drawing.Size(359, 200)
        Me.gbTamanhos.TabIndex = 3
        Me.gbTamanhos.TabStop = False
        Me.gbTamanhos.Text = "Tamanhos"
        '
        'gcTamanhos
        '
        Me.gcTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcTamanhos.Location = New System.Drawing.Point(3, 16)
        Me.gcTamanhos.MainView = Me.gc_tvTamanhos
        Me.gcTamanhos.Name = "gcTamanhos"
        Me.gcTamanhos.Size = New System.Drawing.Size(353, 181)
        Me.gcTamanhos.TabIndex = 1
        Me.gcTamanhos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvTamanhos})
        '
        'gc_tvTamanhos
        '
        Me.gc_tvTamanhos.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvTamanhos.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvTamanhos.GridControl = Me.gcTamanhos
        Me.gc_tvTamanhos.Name = "gc_tvTamanhos"
        Me.gc_tvTamanhos.OptionsTiles.ItemSize = New System.Drawing.Size(126, 50)
        Me.gc_tvTamanhos.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        TableColumnDefinition7.Length.Value = 49.0R
        TableColumnDefinition8.Length.Value = 53.0R
        Me.gc_tvTamanhos.TileColumns.Add(TableColumnDefinition7)
        Me.gc_tvTamanhos.TileColumns.Add(TableColumnDefinition8)
        Me.gc_tvTamanhos.TileRows.Add(TableRowDefinition8)
        Me.gc_tvTamanhos.TileRows.Add(TableRowDefinition9)
        TileViewItemElement14.ColumnIndex = 1
        TileViewItemElement14.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement14.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement14.Text = "Tamanho"
        TileViewItemElement14.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement15.ColumnIndex = 1
        TileViewItemElement15.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement15.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement15.RowIndex = 1
        TileViewItemElement15.Text = "codArtigo"
        TileViewItemElement15.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement16.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement16.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement16.Text = "Tamanho:"
        TileViewItemElement16.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement17.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement17.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement17.RowIndex = 1
        TileViewItemElement17.Text = "Artigo:"
        TileViewItemElement17.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvTamanhos.TileTemplate.Add(TileViewItemElement14)
        Me.gc_tvTamanhos.TileTemplate.Add(TileViewItemElement15)
        Me.gc_tvTamanhos.TileTemplate.Add(TileViewItemElement16)
        Me.gc_tvTamanhos.TileTemplate.Add(TileViewItemElement17)
        '
        'tnpSSCC
        '
        Me.tnpSSCC.Caption = "SSCC"
        Me.tnpSSCC.Controls.Add(Me.gcSSCC)
        Me.tnpSSCC.Name = "tnpSSCC"
        Me.tnpSSCC.Size = New System.Drawing.Size(729, 206)
        '
        'gcSSCC
        '
        Me.gcSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcSSCC.Location = New System.Drawing.Point(0, 0)
        Me.gcSSCC.MainView = Me.gc_tvSSCC
        Me.gcSSCC.Name = "gcSSCC"
        Me.gcSSCC.Size = New System.Drawing.Size(729, 206)
        Me.gcSSCC.TabIndex = 1
        Me.gcSSCC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvSSCC})
        '
        'gc_tvSSCC
        '
        Me.gc_tvSSCC.Appearance.GroupText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_tvSSCC.Appearance.GroupText.Options.UseFont = True
        Me.gc_tvSSCC.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvSSCC.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvSSCC.Appearance.ItemNormal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_tvSSCC.Appearance.ItemNormal.Options.UseFont = True
        Me.gc_tvSSCC.GridControl = Me.gcSSCC
        Me.gc_tvSSCC.Name = "gc_tvSSCC"
        Me.gc_tvSSCC.OptionsTiles.ItemSize = New System.Drawing.Size(200, 74)
        Me.gc_tvSSCC.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvSSCC.OptionsTiles.RowCount = 0
        TableColumnDefinition9.Length.Value = 30.0R
        TableColumnDefinition10.Length.Value = 24.0R
        TableColumnDefinition11.Length.Value = 38.0R
        TableColumnDefinition12.Length.Value = 30.0R
        TableColumnDefinition13.Length.Value = 27.0R
        TableColumnDefinition14.Length.Value = 27.0R
        Me.gc_tvSSCC.TileColumns.Add(TableColumnDefinition9)
        Me.gc_tvSSCC.TileColumns.Add(TableColumnDefinition10)
        Me.gc_tvSSCC.TileColumns.Add(TableColumnDefinition11)
        Me.gc_tvSSCC.TileColumns.Add(TableColumnDefinition12)
        Me.gc_tvSSCC.TileColumns.Add(TableColumnDefinition13)
        Me.gc_tvSSCC.TileColumns.Add(TableColumnDefinition14)
        TableRowDefinition10.Length.Value = 11.0R
        TableRowDefinition11.Length.Value = 18.0R
        TableRowDefinition12.Length.Value = 13.0R
        TableRowDefinition13.Length.Value = 16.0R
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition10)
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition11)
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition12)
        Me.gc_tvSSCC.TileRows.Add(TableRowDefinition13)
        TableSpan1.ColumnSpan = 2
        TableSpan1.RowIndex = 1
        TableSpan2.ColumnSpan = 2
        TableSpan3.ColumnSpan = 2
        TableSpan3.RowIndex = 2
        TableSpan4.ColumnIndex = 2
        TableSpan4.ColumnSpan = 4
        TableSpan5.ColumnIndex = 2
        TableSpan5.ColumnSpan = 4
        TableSpan5.RowIndex = 1
        TableSpan6.ColumnIndex = 2
        TableSpan6.ColumnSpan = 4
        TableSpan6.RowIndex = 2
        TableSpan7.ColumnIndex = 4
        TableSpan7.ColumnSpan = 2
        TableSpan7.RowIndex = 3
        TableSpan8.ColumnIndex = 1
        TableSpan8.ColumnSpan = 2
        TableSpan8.RowIndex = 3
        Me.gc_tvSSCC.TileSpans.Add(TableSpan1)
        Me.gc_tvSSCC.TileSpans.Add(TableSpan2)
        Me.gc_tvSSCC.TileSpans.Add(TableSpan3)
        Me.gc_tvSSCC.TileSpans.Add(TableSpan4)
        Me.gc_tvSSCC.TileSpans.Add(TableSpan5)
        Me.gc_tvSSCC.TileSpans.Add(TableSpan6)
        Me.gc_tvSSCC.TileSpans.Add(TableSpan7)
        Me.gc_tvSSCC.TileSpans.Add(TableSpan8)
        TileViewItemElement18.ColumnIndex = 2
        TileViewItemElement18.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement18.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement18.Text = "sscc"
        TileViewItemElement18.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement19.ColumnIndex = 2
        TileViewItemElement19.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement19.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement19.RowIndex = 1
        TileViewItemElement19.Text = "codJogador"
        TileViewItemElement19.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement20.ColumnIndex = 2
        TileViewItemElement20.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement20.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement20.RowIndex = 3
        TileViewItemElement20.Text = "QtdRececionada"
        TileViewItemElement20.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement21.ColumnIndex = 5
        TileViewItemElement21.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement21.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement21.RowIndex = 3
        TileViewItemElement21.Text = "QtdExpedida"
        TileViewItemElement21.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement22.ColumnIndex = 2
        TileViewItemElement22.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement22.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement22.RowIndex = 2
        TileViewItemElement22.Text = "nomeJogador"
        TileViewItemElement22.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement23.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement23.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement23.Text = "SSCC:"
        TileViewItemElement23.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement24.ColumnIndex = 1
        TileViewItemElement24.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement24.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement24.RowIndex = 1
        TileViewItemElement24.Text = "Cod. Jog.:"
        TileViewItemElement24.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement25.ColumnIndex = 1
        TileViewItemElement25.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement25.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement25.RowIndex = 2
        TileViewItemElement25.Text = "Nome:"
        TileViewItemElement25.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement26.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement26.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement26.RowIndex = 3
        TileViewItemElement26.Text = "Qtd.:"
        TileViewItemElement26.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement27.ColumnIndex = 3
        TileViewItemElement27.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement27.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement27.RowIndex = 3
        TileViewItemElement27.Text = "Qtd.:"
        TileViewItemElement27.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement18)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement19)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement20)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement21)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement22)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement23)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement24)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement25)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement26)
        Me.gc_tvSSCC.TileTemplate.Add(TileViewItemElement27)
        '
        'tnpEquipa
        '
        Me.tnpEquipa.Caption = "Equipa"
        Me.tnpEquipa.Controls.Add(Me.gcEquipas)
        Me.tnpEquipa.Name = "tnpEquipa"
        Me.tnpEquipa.Size = New System.Drawing.Size(729, 206)
        '
        'gcEquipas
        '
        Me.gcEquipas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEquipas.Location = New System.Drawing.Point(0, 0)
        Me.gcEquipas.MainView = Me.gc_tvEquipas
        Me.gcEquipas.Name = "gcEquipas"
        Me.gcEquipas.Size = New System.Drawing.Size(729, 206)
        Me.gcEquipas.TabIndex = 0
        Me.gcEquipas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvEquipas})
        '
        'gc_tvEquipas
        '
        Me.gc_tvEquipas.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvEquipas.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvEquipas.GridControl = Me.gcEquipas
        Me.gc_tvEquipas.Name = "gc_tvEquipas"
        Me.gc_tvEquipas.OptionsTiles.ItemSize = New System.Drawing.Size(200, 74)
        Me.gc_tvEquipas.OptionsTiles.RowCount = 0
        Me.gc_tvEquipas.TileColumns.Add(TableColumnDefinition15)
        Me.gc_tvEquipas.TileRows.Add(TableRowDefinition14)
        Me.gc_tvEquipas.TileRows.Add(TableRowDefinition15)
        TileViewItemElement28.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement28.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement28.Text = "CodEquipa"
        TileViewItemElement28.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement28.TextVisible = False
        TileViewItemElement29.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement29.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement29.Text = "NomeEquipa"
        TileViewItemElement29.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement30.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement30.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement30.RowIndex = 1
        TileViewItemElement30.Text = "codEquipamento"
        TileViewItemElement30.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement30.TextVisible = False
        TileViewItemElement31.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement31.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement31.RowIndex = 1
        TileViewItemElement31.Text = "descEquipamento"
        TileViewItemElement31.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvEquipas.TileTemplate.Add(TileViewItemElement28)
        Me.gc_tvEquipas.TileTemplate.Add(TileViewItemElement29)
        Me.gc_tvEquipas.TileTemplate.Add(TileViewItemElement30)
        Me.gc_tvEquipas.TileTemplate.Add(TileViewItemElement31)
        '
        'gbExpedicao
        '
        Me.gbExpedicao.Controls.Add(Me.TableLayoutPanel11)
        Me.gbExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbExpedicao.Location = New System.Drawing.Point(756, 3)
        Me.gbExpedicao.Name = "gbExpedicao"
        Me.gbExpedicao.Size = New System.Drawing.Size(189, 251)
        Me.gbExpedicao.TabIndex = 7
        Me.gbExpedicao.TabStop = False
        Me.gbExpedicao.Text = "Receção"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.dtpDataRececao, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.txtIdDocumento, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.txtMatricula, 0, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.txtIdDoc, 0, 9)
        Me.TableLayoutPanel11.Controls.Add(Me.lblDataRececao, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.lblMatricula, 0, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.lblTipoDoc, 0, 6)
        Me.TableLayoutPanel11.Controls.Add(Me.lblIdDoc, 0, 8)
        Me.TableLayoutPanel11.Controls.Add(Me.glueTipoDoc, 0, 7)
        Me.TableLayoutPanel11.Controls.Add(Me.lblIdDocumento, 0, 0)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 10
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(180, 232)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'dtpDataRececao
        '
        Me.dtpDataRececao.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataRececao.Location = New System.Drawing.Point(3, 72)
        Me.dtpDataRececao.Name = "dtpDataRececao"
        Me.dtpDataRececao.Size = New System.Drawing.Size(174, 20)
        Me.dtpDataRececao.TabIndex = 10
        '
        'txtIdDocumento
        '
        Me.txtIdDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdDocumento.Enabled = False
        Me.txtIdDocumento.Location = New System.Drawing.Point(3, 26)
        Me.txtIdDocumento.Name = "txtIdDocumento"
        Me.txtIdDocumento.Size = New System.Drawing.Size(174, 20)
        Me.txtIdDocumento.TabIndex = 11
        '
        'txtMatricula
        '
        Me.txtMatricula.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMatricula.Location = New System.Drawing.Point(3, 118)
        Me.txtMatricula.Name = "txtMatricula"
        Me.txtMatricula.Size = New System.Drawing.Size(174, 20)
        Me.txtMatricula.TabIndex = 12
        '
        'txtIdDoc
        '
        Me.txtIdDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdDoc.Location = New System.Drawing.Point(3, 210)
        Me.txtIdDoc.Name = "txtIdDoc"
        Me.txtIdDoc.Size = New System.Drawing.Size(174, 20)
        Me.txtIdDoc.TabIndex = 13
        '
        'lblDataRececao
        '
        Me.lblDataRececao.Appearance.Options.UseTextOptions = True
        Me.lblDataRececao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblDataRececao.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblDataRececao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataRececao.Location = New System.Drawing.Point(3, 49)
        Me.lblDataRececao.Name = "lblDataRececao"
        Me.lblDataRececao.Size = New System.Drawing.Size(174, 17)
        Me.lblDataRececao.TabIndex = 14
        Me.lblDataRececao.Text = "Data Receção"
        '
        'lblMatricula
        '
        Me.lblMatricula.Appearance.Options.UseTextOptions = True
        Me.lblMatricula.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblMatricula.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblMatricula.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMatricula.Location = New System.Drawing.Point(3, 95)
        Me.lblMatricula.Name = "lblMatricula"
        Me.lblMatricula.Size = New System.Drawing.Size(174, 17)
        Me.lblMatricula.TabIndex = 15
        Me.lblMatricula.Text = "Matrícula"
        '
        'lblTipoDoc
        '
        Me.lblTipoDoc.Appearance.Options.UseTextOptions = True
        Me.lblTipoDoc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblTipoDoc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblTipoDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipoDoc.Location = New System.Drawing.Point(3, 141)
        Me.lblTipoDoc.Name = "lblTipoDoc"
        Me.lblTipoDoc.Size = New System.Drawing.Size(174, 17)
        Me.lblTipoDoc.TabIndex = 16
        Me.lblTipoDoc.Text = "Tipo Doc."
        '
        'lblIdDoc
        '
        Me.lblIdDoc.Appearance.Options.UseTextOptions = True
        Me.lblIdDoc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblIdDoc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblIdDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIdDoc.Location = New System.Drawing.Point(3, 187)
        Me.lblIdDoc.Name = "lblIdDoc"
        Me.lblIdDoc.Size = New System.Drawing.Size(174, 17)
        Me.lblIdDoc.TabIndex = 17
        Me.lblIdDoc.Text = "Documento"
        '
        'glueTipoDoc
        '
        Me.glueTipoDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueTipoDoc.Location = New System.Drawing.Point(3, 164)
        Me.glueTipoDoc.Name = "glueTipoDoc"
        Me.glueTipoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.glueTipoDoc.Properties.NullText = ""
        Me.glueTipoDoc.Properties.PopupView = Me.gluevTipoDoc
        Me.glueTipoDoc.Size = New System.Drawing.Size(174, 20)
        Me.glueTipoDoc.TabIndex = 18
        '
        'gluevTipoDoc
        '
        Me.gluevTipoDoc.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gluevTipoDoc.Appearance.Row.Options.UseFont = True
        Me.gluevTipoDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevTipoDoc.Name = "gluevTipoDoc"
        Me.gluevTipoDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevTipoDoc.OptionsView.ShowGroupPanel = False
        '
        'lblIdDocumento
        '
        Me.lblIdDocumento.Appearance.Options.UseTextOptions = True
        Me.lblIdDocumento.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblIdDocumento.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblIdDocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIdDocumento.Location = New System.Drawing.Point(3, 3)
        Me.lblIdDocumento.Name = "lblIdDocumento"
        Me.lblIdDocumento.Size = New System.Drawing.Size(174, 17)
        Me.lblIdDocumento.TabIndex = 19
        Me.lblIdDocumento.Text = "Id Documento"
        '
        'FormExpedicaoRececao_OLD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 627)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormExpedicaoRececao_OLD"
        Me.Text = "Receção Confeção"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlpButoes.ResumeLayout(False)
        Me.tlpArmazens.ResumeLayout(False)
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpInfo.ResumeLayout(False)
        Me.tlpInfoSSCC.ResumeLayout(False)
        Me.tlpDescricao.ResumeLayout(False)
        Me.tlpDescricao.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tlpSSCCArmazem.ResumeLayout(False)
        Me.tlpSSCCArmazem.PerformLayout()
        CType(Me.txtSSCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.txtQtdRececioanda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        CType(Me.tnpSelecao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpSelecao.ResumeLayout(False)
        Me.tnpConfecao.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.gcConfecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvConfecao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpExpedicao.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.gcExpedicao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvExpedicao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpModelos.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.gbModelosCorGR.ResumeLayout(False)
        CType(Me.gcModelos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvModelos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTamanhos.ResumeLayout(False)
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpSSCC.ResumeLayout(False)
        CType(Me.gcSSCC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvSSCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpEquipa.ResumeLayout(False)
        CType(Me.gcEquipas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvEquipas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExpedicao.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.txtIdDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMatricula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIdDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

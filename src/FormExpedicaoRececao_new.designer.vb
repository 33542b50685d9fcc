Partial Class FormExpedicaoRececao_new
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExpedicaoRececao_new))
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition4 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement6 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition5 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableColumnDefinition6 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement7 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement8 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButoes = New System.Windows.Forms.TableLayoutPanel()
        Me.btnGuardarDocumento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEtiquetas = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNovo = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblArmazem = New DevExpress.XtraEditors.LabelControl()
        Me.lblEstante = New DevExpress.XtraEditors.LabelControl()
        Me.lblPosicaoNivel = New DevExpress.XtraEditors.LabelControl()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAnterior = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSeguinte = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdicionarLinha = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpArmazens = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.tnpSelecao = New DevExpress.XtraBars.Navigation.TabPane()
        Me.tnpClientes = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcClientes = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvClientes = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpOFs = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcTamanhos = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvTamanhos = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.gcOF = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvOF = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.gcFamilias = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvFamilias = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PdfViewEquipamento = New DevExpress.XtraPdfViewer.PdfViewer()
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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLimparFiltros = New DevExpress.XtraEditors.SimpleButton()
        Me.btnModoPack = New DevExpress.XtraEditors.SimpleButton()
        Me.chkPackJogador = New DevExpress.XtraEditors.CheckEdit()
        Me.gcArtigos = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnArmazem = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAdicionar = New DevExpress.XtraEditors.SimpleButton()
        Me.lblQtdAReceber = New DevExpress.XtraEditors.LabelControl()
        Me.btnReduzir = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAlterarLinha = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQtdRececionada = New DevExpress.XtraEditors.CalcEdit()
        Me.btnLocalizacaoTodos = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLocalizacao = New DevExpress.XtraEditors.LabelControl()
        Me.lblLoc = New DevExpress.XtraEditors.LabelControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpButoes.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.tlpArmazens.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.tnpSelecao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpSelecao.SuspendLayout()
        Me.tnpClientes.SuspendLayout()
        CType(Me.gcClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpOFs.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvTamanhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcOF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvOF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFamilias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvFamilias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbExpedicao.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.txtIdDocumento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMatricula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIdDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.chkPackJogador.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.txtQtdRececionada.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlpButoes.Controls.Add(Me.TableLayoutPanel4, 0, 5)
        Me.tlpButoes.Controls.Add(Me.btnSair, 0, 8)
        Me.tlpButoes.Controls.Add(Me.btnAnterior, 0, 3)
        Me.tlpButoes.Controls.Add(Me.btnSeguinte, 0, 4)
        Me.tlpButoes.Controls.Add(Me.btnAdicionarLinha, 0, 6)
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
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPosicaoNivel, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 348)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(87, 26)
        Me.TableLayoutPanel4.TabIndex = 9
        Me.TableLayoutPanel4.Visible = False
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
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(37, 20)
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
        Me.lblArmazem.Size = New System.Drawing.Size(31, 4)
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
        Me.lblEstante.Location = New System.Drawing.Point(3, 13)
        Me.lblEstante.Name = "lblEstante"
        Me.lblEstante.Size = New System.Drawing.Size(31, 4)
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
        Me.lblPosicaoNivel.Location = New System.Drawing.Point(46, 3)
        Me.lblPosicaoNivel.Name = "lblPosicaoNivel"
        Me.lblPosicaoNivel.Size = New System.Drawing.Size(38, 20)
        Me.lblPosicaoNivel.TabIndex = 1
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
        'btnAdicionarLinha
        '
        Me.btnAdicionarLinha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionarLinha.ImageOptions.Image = CType(resources.GetObject("btnAdicionarLinha.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdicionarLinha.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnAdicionarLinha.Location = New System.Drawing.Point(3, 417)
        Me.btnAdicionarLinha.Name = "btnAdicionarLinha"
        Me.btnAdicionarLinha.Size = New System.Drawing.Size(110, 63)
        Me.btnAdicionarLinha.TabIndex = 5
        Me.btnAdicionarLinha.Text = "Conf. Ent. Selec."
        Me.btnAdicionarLinha.ToolTip = "Confirmar Entradas Selecionadas"
        '
        'tlpArmazens
        '
        Me.tlpArmazens.ColumnCount = 1
        Me.tlpArmazens.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpArmazens.Controls.Add(Me.TableLayoutPanel10, 0, 0)
        Me.tlpArmazens.Controls.Add(Me.gcArtigos, 0, 3)
        Me.tlpArmazens.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.tlpArmazens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpArmazens.Location = New System.Drawing.Point(3, 3)
        Me.tlpArmazens.Name = "tlpArmazens"
        Me.tlpArmazens.RowCount = 4
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.66179!))
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.36504!))
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.97317!))
        Me.tlpArmazens.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpArmazens.Size = New System.Drawing.Size(954, 621)
        Me.tlpArmazens.TabIndex = 1
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.tnpSelecao, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.gbExpedicao, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.tlpArmazens.SetRowSpan(Me.TableLayoutPanel10, 2)
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(948, 308)
        Me.TableLayoutPanel10.TabIndex = 8
        '
        'tnpSelecao
        '
        Me.tnpSelecao.Controls.Add(Me.tnpClientes)
        Me.tnpSelecao.Controls.Add(Me.tnpOFs)
        Me.tnpSelecao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tnpSelecao.Location = New System.Drawing.Point(3, 3)
        Me.tnpSelecao.Name = "tnpSelecao"
        Me.tnpSelecao.PageProperties.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tnpSelecao.PageProperties.AppearanceCaption.Options.UseFont = True
        Me.tnpSelecao.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpClientes, Me.tnpOFs})
        Me.tnpSelecao.RegularSize = New System.Drawing.Size(742, 302)
        Me.TableLayoutPanel10.SetRowSpan(Me.tnpSelecao, 2)
        Me.tnpSelecao.SelectedPage = Me.tnpClientes
        Me.tnpSelecao.Size = New System.Drawing.Size(742, 302)
        Me.tnpSelecao.TabIndex = 6
        Me.tnpSelecao.Text = "tabPanel1"
        '
        'tnpClientes
        '
        Me.tnpClientes.Caption = "Clientes"
        Me.tnpClientes.Controls.Add(Me.gcClientes)
        Me.tnpClientes.Name = "tnpClientes"
        Me.tnpClientes.Size = New System.Drawing.Size(724, 258)
        '
        'gcClientes
        '
        Me.gcClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcClientes.Location = New System.Drawing.Point(0, 0)
        Me.gcClientes.MainView = Me.gc_tvClientes
        Me.gcClientes.Name = "gcClientes"
        Me.gcClientes.Size = New System.Drawing.Size(724, 258)
        Me.gcClientes.TabIndex = 3
        Me.gcClientes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvClientes})
        '
        'gc_tvClientes
        '
        Me.gc_tvClientes.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvClientes.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvClientes.GridControl = Me.gcClientes
        Me.gc_tvClientes.Name = "gc_tvClientes"
        Me.gc_tvClientes.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvClientes.OptionsTiles.ItemSize = New System.Drawing.Size(200, 74)
        Me.gc_tvClientes.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvClientes.OptionsTiles.RowCount = 0
        TableColumnDefinition1.Length.Value = 69.0R
        TableColumnDefinition2.Length.Value = 107.0R
        Me.gc_tvClientes.TileColumns.Add(TableColumnDefinition1)
        Me.gc_tvClientes.TileColumns.Add(TableColumnDefinition2)
        TableRowDefinition1.Length.Value = 17.0R
        TableRowDefinition2.Length.Value = 41.0R
        Me.gc_tvClientes.TileRows.Add(TableRowDefinition1)
        Me.gc_tvClientes.TileRows.Add(TableRowDefinition2)
        TileViewItemElement1.ColumnIndex = 1
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement1.Text = "codigo"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ColumnIndex = 1
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "descricao"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement3.Text = "Cód. Cliente:"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement4.RowIndex = 1
        TileViewItemElement4.Text = "Desc. Cliente:"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvClientes.TileTemplate.Add(TileViewItemElement1)
        Me.gc_tvClientes.TileTemplate.Add(TileViewItemElement2)
        Me.gc_tvClientes.TileTemplate.Add(TileViewItemElement3)
        Me.gc_tvClientes.TileTemplate.Add(TileViewItemElement4)
        '
        'tnpOFs
        '
        Me.tnpOFs.Caption = "Ordens de Fabrico"
        Me.tnpOFs.Controls.Add(Me.TableLayoutPanel5)
        Me.tnpOFs.Name = "tnpOFs"
        Me.tnpOFs.Size = New System.Drawing.Size(724, 257)
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.71056!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.28944!))
        Me.TableLayoutPanel5.Controls.Add(Me.gcTamanhos, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.gcOF, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.gcFamilias, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.PdfViewEquipamento, 1, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(724, 257)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'gcTamanhos
        '
        Me.gcTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcTamanhos.Location = New System.Drawing.Point(3, 195)
        Me.gcTamanhos.MainView = Me.gc_tvTamanhos
        Me.gcTamanhos.Name = "gcTamanhos"
        Me.gcTamanhos.Size = New System.Drawing.Size(419, 59)
        Me.gcTamanhos.TabIndex = 5
        Me.gcTamanhos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvTamanhos})
        '
        'gc_tvTamanhos
        '
        Me.gc_tvTamanhos.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvTamanhos.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvTamanhos.GridControl = Me.gcTamanhos
        Me.gc_tvTamanhos.Name = "gc_tvTamanhos"
        Me.gc_tvTamanhos.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvTamanhos.OptionsTiles.ItemSize = New System.Drawing.Size(72, 50)
        Me.gc_tvTamanhos.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvTamanhos.OptionsTiles.RowCount = 0
        Me.gc_tvTamanhos.TileColumns.Add(TableColumnDefinition3)
        Me.gc_tvTamanhos.TileRows.Add(TableRowDefinition3)
        TileViewItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement5.Text = "tamanho"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvTamanhos.TileTemplate.Add(TileViewItemElement5)
        '
        'gcOF
        '
        Me.gcOF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcOF.Location = New System.Drawing.Point(3, 3)
        Me.gcOF.MainView = Me.gc_tvOF
        Me.gcOF.Name = "gcOF"
        Me.gcOF.Size = New System.Drawing.Size(419, 122)
        Me.gcOF.TabIndex = 1
        Me.gcOF.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvOF})
        '
        'gc_tvOF
        '
        Me.gc_tvOF.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvOF.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvOF.GridControl = Me.gcOF
        Me.gc_tvOF.Name = "gc_tvOF"
        Me.gc_tvOF.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvOF.OptionsTiles.ItemSize = New System.Drawing.Size(110, 50)
        Me.gc_tvOF.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvOF.OptionsTiles.RowCount = 0
        TableColumnDefinition4.Length.Value = 61.0R
        Me.gc_tvOF.TileColumns.Add(TableColumnDefinition4)
        TableRowDefinition4.Length.Value = 18.0R
        Me.gc_tvOF.TileRows.Add(TableRowDefinition4)
        TileViewItemElement6.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement6.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement6.Text = "codigo"
        TileViewItemElement6.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvOF.TileTemplate.Add(TileViewItemElement6)
        '
        'gcFamilias
        '
        Me.gcFamilias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFamilias.Location = New System.Drawing.Point(3, 131)
        Me.gcFamilias.MainView = Me.gc_tvFamilias
        Me.gcFamilias.Name = "gcFamilias"
        Me.gcFamilias.Size = New System.Drawing.Size(419, 58)
        Me.gcFamilias.TabIndex = 4
        Me.gcFamilias.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvFamilias, Me.GridView7})
        '
        'gc_tvFamilias
        '
        Me.gc_tvFamilias.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvFamilias.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvFamilias.GridControl = Me.gcFamilias
        Me.gc_tvFamilias.Name = "gc_tvFamilias"
        Me.gc_tvFamilias.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvFamilias.OptionsTiles.ItemSize = New System.Drawing.Size(160, 50)
        Me.gc_tvFamilias.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvFamilias.OptionsTiles.RowCount = 0
        TableColumnDefinition5.Length.Value = 57.0R
        TableColumnDefinition6.Length.Value = 47.0R
        Me.gc_tvFamilias.TileColumns.Add(TableColumnDefinition5)
        Me.gc_tvFamilias.TileColumns.Add(TableColumnDefinition6)
        TableRowDefinition5.Length.Value = 16.0R
        Me.gc_tvFamilias.TileRows.Add(TableRowDefinition5)
        TableSpan1.ColumnSpan = 2
        Me.gc_tvFamilias.TileSpans.Add(TableSpan1)
        TileViewItemElement7.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement7.Text = "descricao"
        TileViewItemElement7.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.StretchVertical
        TileViewItemElement8.Text = "codigo"
        TileViewItemElement8.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.TextVisible = False
        Me.gc_tvFamilias.TileTemplate.Add(TileViewItemElement7)
        Me.gc_tvFamilias.TileTemplate.Add(TileViewItemElement8)
        '
        'GridView7
        '
        Me.GridView7.GridControl = Me.gcFamilias
        Me.GridView7.Name = "GridView7"
        '
        'PdfViewEquipamento
        '
        Me.PdfViewEquipamento.DetachStreamAfterLoadComplete = True
        Me.PdfViewEquipamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfViewEquipamento.Location = New System.Drawing.Point(428, 3)
        Me.PdfViewEquipamento.Name = "PdfViewEquipamento"
        Me.TableLayoutPanel5.SetRowSpan(Me.PdfViewEquipamento, 3)
        Me.PdfViewEquipamento.Size = New System.Drawing.Size(293, 251)
        Me.PdfViewEquipamento.TabIndex = 6
        Me.PdfViewEquipamento.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.PageLevel
        '
        'gbExpedicao
        '
        Me.gbExpedicao.Controls.Add(Me.TableLayoutPanel11)
        Me.gbExpedicao.Location = New System.Drawing.Point(751, 3)
        Me.gbExpedicao.Name = "gbExpedicao"
        Me.gbExpedicao.Size = New System.Drawing.Size(189, 240)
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
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 14)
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
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(180, 212)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'dtpDataRececao
        '
        Me.dtpDataRececao.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataRececao.Location = New System.Drawing.Point(3, 66)
        Me.dtpDataRececao.Name = "dtpDataRececao"
        Me.dtpDataRececao.Size = New System.Drawing.Size(174, 20)
        Me.dtpDataRececao.TabIndex = 10
        '
        'txtIdDocumento
        '
        Me.txtIdDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdDocumento.Enabled = False
        Me.txtIdDocumento.Location = New System.Drawing.Point(3, 24)
        Me.txtIdDocumento.Name = "txtIdDocumento"
        Me.txtIdDocumento.Size = New System.Drawing.Size(174, 20)
        Me.txtIdDocumento.TabIndex = 11
        '
        'txtMatricula
        '
        Me.txtMatricula.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMatricula.Location = New System.Drawing.Point(3, 108)
        Me.txtMatricula.Name = "txtMatricula"
        Me.txtMatricula.Size = New System.Drawing.Size(174, 20)
        Me.txtMatricula.TabIndex = 12
        '
        'txtIdDoc
        '
        Me.txtIdDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIdDoc.Location = New System.Drawing.Point(3, 192)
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
        Me.lblDataRececao.Location = New System.Drawing.Point(3, 45)
        Me.lblDataRececao.Name = "lblDataRececao"
        Me.lblDataRececao.Size = New System.Drawing.Size(174, 15)
        Me.lblDataRececao.TabIndex = 14
        Me.lblDataRececao.Text = "Data Receção"
        '
        'lblMatricula
        '
        Me.lblMatricula.Appearance.Options.UseTextOptions = True
        Me.lblMatricula.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblMatricula.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblMatricula.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMatricula.Location = New System.Drawing.Point(3, 87)
        Me.lblMatricula.Name = "lblMatricula"
        Me.lblMatricula.Size = New System.Drawing.Size(174, 15)
        Me.lblMatricula.TabIndex = 15
        Me.lblMatricula.Text = "Matrícula"
        '
        'lblTipoDoc
        '
        Me.lblTipoDoc.Appearance.Options.UseTextOptions = True
        Me.lblTipoDoc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblTipoDoc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblTipoDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipoDoc.Location = New System.Drawing.Point(3, 129)
        Me.lblTipoDoc.Name = "lblTipoDoc"
        Me.lblTipoDoc.Size = New System.Drawing.Size(174, 15)
        Me.lblTipoDoc.TabIndex = 16
        Me.lblTipoDoc.Text = "Tipo Doc."
        '
        'lblIdDoc
        '
        Me.lblIdDoc.Appearance.Options.UseTextOptions = True
        Me.lblIdDoc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblIdDoc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblIdDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIdDoc.Location = New System.Drawing.Point(3, 171)
        Me.lblIdDoc.Name = "lblIdDoc"
        Me.lblIdDoc.Size = New System.Drawing.Size(174, 15)
        Me.lblIdDoc.TabIndex = 17
        Me.lblIdDoc.Text = "Documento"
        '
        'glueTipoDoc
        '
        Me.glueTipoDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueTipoDoc.Location = New System.Drawing.Point(3, 150)
        Me.glueTipoDoc.Name = "glueTipoDoc"
        Me.glueTipoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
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
        Me.lblIdDocumento.Size = New System.Drawing.Size(174, 15)
        Me.lblIdDocumento.TabIndex = 19
        Me.lblIdDocumento.Text = "Id Documento"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.42268!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.57732!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnLimparFiltros, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnModoPack, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkPackJogador, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(751, 249)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(194, 56)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'btnLimparFiltros
        '
        Me.btnLimparFiltros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLimparFiltros.ImageOptions.Image = CType(resources.GetObject("btnLimparFiltros.ImageOptions.Image"), System.Drawing.Image)
        Me.btnLimparFiltros.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnLimparFiltros.Location = New System.Drawing.Point(118, 3)
        Me.btnLimparFiltros.Name = "btnLimparFiltros"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnLimparFiltros, 2)
        Me.btnLimparFiltros.Size = New System.Drawing.Size(73, 50)
        Me.btnLimparFiltros.TabIndex = 6
        Me.btnLimparFiltros.Text = "Limpar Filtros"
        '
        'btnModoPack
        '
        Me.btnModoPack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnModoPack.ImageOptions.Image = CType(resources.GetObject("btnModoPack.ImageOptions.Image"), System.Drawing.Image)
        Me.btnModoPack.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnModoPack.Location = New System.Drawing.Point(3, 3)
        Me.btnModoPack.Name = "btnModoPack"
        Me.btnModoPack.Size = New System.Drawing.Size(85, 29)
        Me.btnModoPack.TabIndex = 7
        '
        'chkPackJogador
        '
        Me.chkPackJogador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkPackJogador.Enabled = False
        Me.chkPackJogador.Location = New System.Drawing.Point(3, 38)
        Me.chkPackJogador.Name = "chkPackJogador"
        Me.chkPackJogador.Properties.Caption = "Pack Jogador"
        Me.chkPackJogador.Size = New System.Drawing.Size(85, 15)
        Me.chkPackJogador.TabIndex = 8
        '
        'gcArtigos
        '
        Me.gcArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigos.Location = New System.Drawing.Point(3, 387)
        Me.gcArtigos.MainView = Me.gc_gvArtigos
        Me.gcArtigos.Name = "gcArtigos"
        Me.gcArtigos.Size = New System.Drawing.Size(948, 231)
        Me.gcArtigos.TabIndex = 2
        Me.gcArtigos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigos})
        '
        'gc_gvArtigos
        '
        Me.gc_gvArtigos.Appearance.FocusedRow.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_gvArtigos.Appearance.FocusedRow.BackColor2 = System.Drawing.Color.DeepSkyBlue
        Me.gc_gvArtigos.Appearance.FocusedRow.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_gvArtigos.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gc_gvArtigos.Appearance.FocusedRow.Options.UseBorderColor = True
        Me.gc_gvArtigos.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_gvArtigos.Appearance.Row.Options.UseFont = True
        Me.gc_gvArtigos.GridControl = Me.gcArtigos
        Me.gc_gvArtigos.Name = "gc_gvArtigos"
        Me.gc_gvArtigos.OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.Inplace
        Me.gc_gvArtigos.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvArtigos.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gc_gvArtigos.OptionsView.AllowCellMerge = True
        Me.gc_gvArtigos.OptionsView.ColumnAutoWidth = False
        Me.gc_gvArtigos.OptionsView.ShowFooter = True
        Me.gc_gvArtigos.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigos.OptionsView.ShowIndicator = False
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.223629!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.810126!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.02532!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.88161!))
        Me.TableLayoutPanel8.Controls.Add(Me.btnArmazem, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel3, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btnLocalizacaoTodos, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblLocalizacao, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblLoc, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 317)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(948, 64)
        Me.TableLayoutPanel8.TabIndex = 7
        '
        'btnArmazem
        '
        Me.btnArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnArmazem.ImageOptions.Image = My.Resources.Resources.armazem26
        Me.btnArmazem.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnArmazem.Location = New System.Drawing.Point(155, 3)
        Me.btnArmazem.Name = "btnArmazem"
        Me.btnArmazem.Size = New System.Drawing.Size(108, 26)
        Me.btnArmazem.TabIndex = 8
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnAdicionar, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblQtdAReceber, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnReduzir, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnAlterarLinha, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtQtdRececionada, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(269, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel8.SetRowSpan(Me.TableLayoutPanel3, 2)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(676, 58)
        Me.TableLayoutPanel3.TabIndex = 10
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionar.ImageOptions.Image = CType(resources.GetObject("btnAdicionar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdicionar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAdicionar.Location = New System.Drawing.Point(367, 3)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(149, 52)
        Me.btnAdicionar.TabIndex = 3
        '
        'lblQtdAReceber
        '
        Me.lblQtdAReceber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQtdAReceber.Location = New System.Drawing.Point(3, 3)
        Me.lblQtdAReceber.Name = "lblQtdAReceber"
        Me.lblQtdAReceber.Size = New System.Drawing.Size(74, 52)
        Me.lblQtdAReceber.TabIndex = 0
        Me.lblQtdAReceber.Text = "Qtd. a Receber:"
        '
        'btnReduzir
        '
        Me.btnReduzir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReduzir.ImageOptions.Image = CType(resources.GetObject("btnReduzir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnReduzir.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnReduzir.Location = New System.Drawing.Point(212, 3)
        Me.btnReduzir.Name = "btnReduzir"
        Me.btnReduzir.Size = New System.Drawing.Size(149, 52)
        Me.btnReduzir.TabIndex = 2
        '
        'btnAlterarLinha
        '
        Me.btnAlterarLinha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlterarLinha.Location = New System.Drawing.Point(522, 3)
        Me.btnAlterarLinha.Name = "btnAlterarLinha"
        Me.btnAlterarLinha.Size = New System.Drawing.Size(151, 52)
        Me.btnAlterarLinha.TabIndex = 4
        Me.btnAlterarLinha.Text = "Conf. Qtd./Loc. Rececionada"
        '
        'txtQtdRececionada
        '
        Me.txtQtdRececionada.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQtdRececionada.Location = New System.Drawing.Point(83, 13)
        Me.txtQtdRececionada.Name = "txtQtdRececionada"
        Me.txtQtdRececionada.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdRececionada.Properties.Appearance.Options.UseFont = True
        Me.txtQtdRececionada.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdRececionada.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtQtdRececionada.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtQtdRececionada.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtQtdRececionada.Properties.MaxLength = 8
        Me.txtQtdRececionada.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtQtdRececionada.Size = New System.Drawing.Size(123, 32)
        Me.txtQtdRececionada.TabIndex = 5
        '
        'btnLocalizacaoTodos
        '
        Me.btnLocalizacaoTodos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLocalizacaoTodos.Location = New System.Drawing.Point(155, 35)
        Me.btnLocalizacaoTodos.Name = "btnLocalizacaoTodos"
        Me.btnLocalizacaoTodos.Size = New System.Drawing.Size(108, 26)
        Me.btnLocalizacaoTodos.TabIndex = 11
        Me.btnLocalizacaoTodos.Text = "Ad. Loc. A Todos"
        Me.btnLocalizacaoTodos.ToolTip = "Adicionar Localização a Todos os Artigos"
        '
        'lblLocalizacao
        '
        Me.lblLocalizacao.Appearance.BackColor = System.Drawing.Color.White
        Me.lblLocalizacao.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblLocalizacao.Appearance.Options.UseBackColor = True
        Me.lblLocalizacao.Appearance.Options.UseFont = True
        Me.lblLocalizacao.Appearance.Options.UseTextOptions = True
        Me.lblLocalizacao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblLocalizacao.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblLocalizacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLocalizacao.Location = New System.Drawing.Point(62, 3)
        Me.lblLocalizacao.Name = "lblLocalizacao"
        Me.TableLayoutPanel8.SetRowSpan(Me.lblLocalizacao, 2)
        Me.lblLocalizacao.Size = New System.Drawing.Size(87, 58)
        Me.lblLocalizacao.TabIndex = 13
        '
        'lblLoc
        '
        Me.lblLoc.Appearance.Options.UseTextOptions = True
        Me.lblLoc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblLoc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblLoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLoc.Location = New System.Drawing.Point(3, 3)
        Me.lblLoc.Name = "lblLoc"
        Me.TableLayoutPanel8.SetRowSpan(Me.lblLoc, 2)
        Me.lblLoc.Size = New System.Drawing.Size(53, 58)
        Me.lblLoc.TabIndex = 12
        Me.lblLoc.Text = "Localização"
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        '
        'GridView3
        '
        Me.GridView3.Name = "GridView3"
        '
        'GridView4
        '
        Me.GridView4.Name = "GridView4"
        '
        'GridView5
        '
        Me.GridView5.Name = "GridView5"
        '
        'GridView6
        '
        Me.GridView6.Name = "GridView6"
        '
        'FormExpedicaoRececao_new
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 627)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormExpedicaoRececao_new"
        Me.Text = "Receção Confeção"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlpButoes.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.tlpArmazens.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        CType(Me.tnpSelecao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpSelecao.ResumeLayout(False)
        Me.tnpClientes.ResumeLayout(False)
        CType(Me.gcClientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpOFs.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.gcTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvTamanhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcOF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvOF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFamilias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvFamilias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExpedicao.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.txtIdDocumento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMatricula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIdDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.chkPackJogador.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.txtQtdRececionada.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

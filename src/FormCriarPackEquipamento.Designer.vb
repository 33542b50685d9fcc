<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCriarPackEquipamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCriarPackEquipamento))
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TableColumnDefinition4 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement6 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement7 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSeguinte = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAnterior = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImprimirEtiqueta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCriarPacks = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNovo = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpCriar = New System.Windows.Forms.TableLayoutPanel()
        Me.tpSelecionar = New DevExpress.XtraBars.Navigation.TabPane()
        Me.lblIdDoc = New DevExpress.XtraEditors.LabelControl()
        Me.lblIdDocumento = New DevExpress.XtraEditors.LabelControl()
        Me.tnpCliente = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcClientes = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvClientes = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpEncomendas = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcEncomendas = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvEncomendas = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpEquipamentos = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcEquipa = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvEquipa = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.gcEquipamentos = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvEquipamentos = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tnpResumo = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.gcResumo = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvResumo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcArtigos = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIdEquipamento = New DevExpress.XtraEditors.LabelControl()
        Me.btnArmazem = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblArmazem = New DevExpress.XtraEditors.LabelControl()
        Me.lblEstante = New DevExpress.XtraEditors.LabelControl()
        Me.lblPosicaoNivel = New DevExpress.XtraEditors.LabelControl()
        Me.btnIntroduzirQtd = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQtdRececionada = New DevExpress.XtraEditors.CalcEdit()
        Me.lblQtdPack = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkEtiquetaIndiviual = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.tlpButtons.SuspendLayout()
        Me.tlpCriar.SuspendLayout()
        CType(Me.tpSelecionar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpSelecionar.SuspendLayout()
        Me.tnpCliente.SuspendLayout()
        CType(Me.gcClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpEncomendas.SuspendLayout()
        CType(Me.gcEncomendas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvEncomendas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpEquipamentos.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gcEquipa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvEquipa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcEquipamentos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvEquipamentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tnpResumo.SuspendLayout()
        CType(Me.gcResumo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvResumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.txtQtdRececionada.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEtiquetaIndiviual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpButtons
        '
        Me.tlpButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpButtons.ColumnCount = 1
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButtons.Controls.Add(Me.btnSeguinte, 0, 1)
        Me.tlpButtons.Controls.Add(Me.btnAnterior, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnSair, 0, 5)
        Me.tlpButtons.Controls.Add(Me.btnImprimirEtiqueta, 0, 4)
        Me.tlpButtons.Controls.Add(Me.btnCriarPacks, 0, 3)
        Me.tlpButtons.Controls.Add(Me.btnNovo, 0, 2)
        Me.tlpButtons.Location = New System.Drawing.Point(810, 12)
        Me.tlpButtons.Name = "tlpButtons"
        Me.tlpButtons.RowCount = 6
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpButtons.Size = New System.Drawing.Size(106, 603)
        Me.tlpButtons.TabIndex = 0
        '
        'btnSeguinte
        '
        Me.btnSeguinte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSeguinte.ImageOptions.Image = My.Resources.Resources.seguinte50
        Me.btnSeguinte.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnSeguinte.Location = New System.Drawing.Point(3, 103)
        Me.btnSeguinte.Name = "btnSeguinte"
        Me.btnSeguinte.Size = New System.Drawing.Size(100, 94)
        Me.btnSeguinte.TabIndex = 2
        Me.btnSeguinte.Text = "Seguinte"
        '
        'btnAnterior
        '
        Me.btnAnterior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAnterior.ImageOptions.Image = My.Resources.Resources.anterior50
        Me.btnAnterior.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnAnterior.Location = New System.Drawing.Point(3, 3)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(100, 94)
        Me.btnAnterior.TabIndex = 1
        Me.btnAnterior.Text = "Anterior"
        '
        'btnSair
        '
        Me.btnSair.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSair.ImageOptions.Image = My.Resources.Resources.sair50
        Me.btnSair.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnSair.Location = New System.Drawing.Point(3, 503)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(100, 97)
        Me.btnSair.TabIndex = 5
        Me.btnSair.Text = "Sair"
        '
        'btnImprimirEtiqueta
        '
        Me.btnImprimirEtiqueta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImprimirEtiqueta.ImageOptions.Image = My.Resources.Resources.imprimir_etiquetas50
        Me.btnImprimirEtiqueta.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnImprimirEtiqueta.Location = New System.Drawing.Point(3, 403)
        Me.btnImprimirEtiqueta.Name = "btnImprimirEtiqueta"
        Me.btnImprimirEtiqueta.Size = New System.Drawing.Size(100, 94)
        Me.btnImprimirEtiqueta.TabIndex = 4
        Me.btnImprimirEtiqueta.Text = "Imprimir Etiquetas"
        Me.btnImprimirEtiqueta.Visible = False
        '
        'btnCriarPacks
        '
        Me.btnCriarPacks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCriarPacks.ImageOptions.Image = CType(resources.GetObject("btnCriarPacks.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCriarPacks.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnCriarPacks.Location = New System.Drawing.Point(3, 303)
        Me.btnCriarPacks.Name = "btnCriarPacks"
        Me.btnCriarPacks.Size = New System.Drawing.Size(100, 94)
        Me.btnCriarPacks.TabIndex = 3
        Me.btnCriarPacks.Text = "Criar Packs"
        '
        'btnNovo
        '
        Me.btnNovo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNovo.ImageOptions.Image = CType(resources.GetObject("btnNovo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNovo.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnNovo.Location = New System.Drawing.Point(3, 203)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(100, 94)
        Me.btnNovo.TabIndex = 6
        Me.btnNovo.Text = "Novo Documento"
        '
        'tlpCriar
        '
        Me.tlpCriar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpCriar.ColumnCount = 1
        Me.tlpCriar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCriar.Controls.Add(Me.tpSelecionar, 0, 0)
        Me.tlpCriar.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.tlpCriar.Location = New System.Drawing.Point(12, 12)
        Me.tlpCriar.Name = "tlpCriar"
        Me.tlpCriar.RowCount = 2
        Me.tlpCriar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpCriar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCriar.Size = New System.Drawing.Size(795, 603)
        Me.tlpCriar.TabIndex = 1
        '
        'tpSelecionar
        '
        Me.tpSelecionar.Controls.Add(Me.lblIdDoc)
        Me.tpSelecionar.Controls.Add(Me.lblIdDocumento)
        Me.tpSelecionar.Controls.Add(Me.tnpCliente)
        Me.tpSelecionar.Controls.Add(Me.tnpEncomendas)
        Me.tpSelecionar.Controls.Add(Me.tnpEquipamentos)
        Me.tpSelecionar.Controls.Add(Me.tnpResumo)
        Me.tpSelecionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpSelecionar.Location = New System.Drawing.Point(3, 3)
        Me.tpSelecionar.Name = "tpSelecionar"
        Me.tpSelecionar.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.tnpCliente, Me.tnpEncomendas, Me.tnpEquipamentos, Me.tnpResumo})
        Me.tpSelecionar.RegularSize = New System.Drawing.Size(789, 194)
        Me.tpSelecionar.SelectedPage = Me.tnpCliente
        Me.tpSelecionar.Size = New System.Drawing.Size(789, 194)
        Me.tpSelecionar.TabIndex = 0
        Me.tpSelecionar.Text = "TabPane1"
        '
        'lblIdDoc
        '
        Me.lblIdDoc.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdDoc.Appearance.Options.UseFont = True
        Me.lblIdDoc.Location = New System.Drawing.Point(649, 4)
        Me.lblIdDoc.Name = "lblIdDoc"
        Me.lblIdDoc.Size = New System.Drawing.Size(130, 23)
        Me.lblIdDoc.TabIndex = 5
        Me.lblIdDoc.Text = "9999999999999"
        '
        'lblIdDocumento
        '
        Me.lblIdDocumento.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdDocumento.Appearance.Options.UseFont = True
        Me.lblIdDocumento.Location = New System.Drawing.Point(517, 4)
        Me.lblIdDocumento.Name = "lblIdDocumento"
        Me.lblIdDocumento.Size = New System.Drawing.Size(129, 23)
        Me.lblIdDocumento.TabIndex = 4
        Me.lblIdDocumento.Text = "ID Documento:"
        '
        'tnpCliente
        '
        Me.tnpCliente.Caption = "Clientes"
        Me.tnpCliente.Controls.Add(Me.gcClientes)
        Me.tnpCliente.Name = "tnpCliente"
        Me.tnpCliente.Size = New System.Drawing.Size(771, 149)
        '
        'gcClientes
        '
        Me.gcClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcClientes.Location = New System.Drawing.Point(0, 0)
        Me.gcClientes.MainView = Me.gc_tvClientes
        Me.gcClientes.Name = "gcClientes"
        Me.gcClientes.Size = New System.Drawing.Size(771, 149)
        Me.gcClientes.TabIndex = 0
        Me.gcClientes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvClientes})
        '
        'gc_tvClientes
        '
        Me.gc_tvClientes.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvClientes.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvClientes.GridControl = Me.gcClientes
        Me.gc_tvClientes.Name = "gc_tvClientes"
        Me.gc_tvClientes.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvClientes.OptionsTiles.ItemSize = New System.Drawing.Size(200, 60)
        Me.gc_tvClientes.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvClientes.OptionsTiles.RowCount = 0
        Me.gc_tvClientes.TileColumns.Add(TableColumnDefinition1)
        TableRowDefinition1.Length.Value = 11.0R
        TableRowDefinition2.Length.Value = 23.0R
        Me.gc_tvClientes.TileRows.Add(TableRowDefinition1)
        Me.gc_tvClientes.TileRows.Add(TableRowDefinition2)
        TileViewItemElement1.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.Text = "codCliente"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.Appearance.Pressed.BackColor = System.Drawing.Color.DeepSkyBlue
        TileViewItemElement2.Appearance.Pressed.Options.UseBackColor = True
        TileViewItemElement2.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "NomeCliente"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        Me.gc_tvClientes.TileTemplate.Add(TileViewItemElement1)
        Me.gc_tvClientes.TileTemplate.Add(TileViewItemElement2)
        '
        'tnpEncomendas
        '
        Me.tnpEncomendas.Caption = "Encomendas"
        Me.tnpEncomendas.Controls.Add(Me.gcEncomendas)
        Me.tnpEncomendas.Name = "tnpEncomendas"
        Me.tnpEncomendas.Size = New System.Drawing.Size(771, 149)
        '
        'gcEncomendas
        '
        Me.gcEncomendas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEncomendas.Location = New System.Drawing.Point(0, 0)
        Me.gcEncomendas.MainView = Me.gc_tvEncomendas
        Me.gcEncomendas.Name = "gcEncomendas"
        Me.gcEncomendas.Size = New System.Drawing.Size(771, 149)
        Me.gcEncomendas.TabIndex = 0
        Me.gcEncomendas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvEncomendas})
        '
        'gc_tvEncomendas
        '
        Me.gc_tvEncomendas.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvEncomendas.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvEncomendas.GridControl = Me.gcEncomendas
        Me.gc_tvEncomendas.Name = "gc_tvEncomendas"
        Me.gc_tvEncomendas.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvEncomendas.OptionsTiles.ItemSize = New System.Drawing.Size(170, 50)
        Me.gc_tvEncomendas.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvEncomendas.OptionsTiles.RowCount = 0
        Me.gc_tvEncomendas.TileColumns.Add(TableColumnDefinition2)
        Me.gc_tvEncomendas.TileRows.Add(TableRowDefinition3)
        TileViewItemElement3.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement3.Text = "strEncomenda"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.gc_tvEncomendas.TileTemplate.Add(TileViewItemElement3)
        '
        'tnpEquipamentos
        '
        Me.tnpEquipamentos.Caption = "Equipamentos"
        Me.tnpEquipamentos.Controls.Add(Me.TableLayoutPanel1)
        Me.tnpEquipamentos.Name = "tnpEquipamentos"
        Me.tnpEquipamentos.Size = New System.Drawing.Size(771, 149)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gcEquipa, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gcEquipamentos, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(771, 149)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'gcEquipa
        '
        Me.gcEquipa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEquipa.Location = New System.Drawing.Point(3, 3)
        Me.gcEquipa.MainView = Me.gc_tvEquipa
        Me.gcEquipa.Name = "gcEquipa"
        Me.gcEquipa.Size = New System.Drawing.Size(379, 143)
        Me.gcEquipa.TabIndex = 1
        Me.gcEquipa.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvEquipa})
        '
        'gc_tvEquipa
        '
        Me.gc_tvEquipa.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvEquipa.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvEquipa.GridControl = Me.gcEquipa
        Me.gc_tvEquipa.Name = "gc_tvEquipa"
        Me.gc_tvEquipa.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvEquipa.OptionsTiles.ItemSize = New System.Drawing.Size(160, 50)
        Me.gc_tvEquipa.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvEquipa.OptionsTiles.RowCount = 0
        Me.gc_tvEquipa.TileColumns.Add(TableColumnDefinition3)
        Me.gc_tvEquipa.TileRows.Add(TableRowDefinition4)
        TileViewItemElement4.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement4.Text = "codEquipa"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement4.TextVisible = False
        TileViewItemElement5.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement5.Text = "nomeEquipa"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        Me.gc_tvEquipa.TileTemplate.Add(TileViewItemElement4)
        Me.gc_tvEquipa.TileTemplate.Add(TileViewItemElement5)
        '
        'gcEquipamentos
        '
        Me.gcEquipamentos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEquipamentos.Location = New System.Drawing.Point(388, 3)
        Me.gcEquipamentos.MainView = Me.gc_tvEquipamentos
        Me.gcEquipamentos.Name = "gcEquipamentos"
        Me.gcEquipamentos.Size = New System.Drawing.Size(380, 143)
        Me.gcEquipamentos.TabIndex = 0
        Me.gcEquipamentos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvEquipamentos})
        '
        'gc_tvEquipamentos
        '
        Me.gc_tvEquipamentos.Appearance.ItemFocused.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_tvEquipamentos.Appearance.ItemFocused.Options.UseBackColor = True
        Me.gc_tvEquipamentos.GridControl = Me.gcEquipamentos
        Me.gc_tvEquipamentos.Name = "gc_tvEquipamentos"
        Me.gc_tvEquipamentos.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvEquipamentos.OptionsTiles.ItemSize = New System.Drawing.Size(120, 50)
        Me.gc_tvEquipamentos.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.gc_tvEquipamentos.OptionsTiles.RowCount = 0
        Me.gc_tvEquipamentos.TileColumns.Add(TableColumnDefinition4)
        Me.gc_tvEquipamentos.TileRows.Add(TableRowDefinition5)
        TileViewItemElement6.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement6.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement6.Text = "codEquipamento"
        TileViewItemElement6.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement6.TextVisible = False
        TileViewItemElement7.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement7.Text = "nomeEquipamento"
        TileViewItemElement7.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        Me.gc_tvEquipamentos.TileTemplate.Add(TileViewItemElement6)
        Me.gc_tvEquipamentos.TileTemplate.Add(TileViewItemElement7)
        '
        'tnpResumo
        '
        Me.tnpResumo.Caption = "Resumo"
        Me.tnpResumo.Controls.Add(Me.gcResumo)
        Me.tnpResumo.Name = "tnpResumo"
        Me.tnpResumo.Size = New System.Drawing.Size(771, 149)
        '
        'gcResumo
        '
        Me.gcResumo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcResumo.Location = New System.Drawing.Point(0, 0)
        Me.gcResumo.MainView = Me.gc_gvResumo
        Me.gcResumo.Name = "gcResumo"
        Me.gcResumo.Size = New System.Drawing.Size(771, 149)
        Me.gcResumo.TabIndex = 0
        Me.gcResumo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvResumo})
        '
        'gc_gvResumo
        '
        Me.gc_gvResumo.GridControl = Me.gcResumo
        Me.gc_gvResumo.Name = "gc_gvResumo"
        Me.gc_gvResumo.OptionsBehavior.Editable = False
        Me.gc_gvResumo.OptionsView.ShowGroupPanel = False
        Me.gc_gvResumo.OptionsView.ShowIndicator = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 162.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.gcArtigos, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 203)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(789, 397)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'gcArtigos
        '
        Me.gcArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigos.Location = New System.Drawing.Point(3, 3)
        Me.gcArtigos.MainView = Me.gc_gvArtigos
        Me.gcArtigos.Name = "gcArtigos"
        Me.gcArtigos.Size = New System.Drawing.Size(621, 391)
        Me.gcArtigos.TabIndex = 1
        Me.gcArtigos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigos})
        '
        'gc_gvArtigos
        '
        Me.gc_gvArtigos.Appearance.FocusedCell.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_gvArtigos.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gc_gvArtigos.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_gvArtigos.Appearance.Row.Options.UseFont = True
        Me.gc_gvArtigos.GridControl = Me.gcArtigos
        Me.gc_gvArtigos.Name = "gc_gvArtigos"
        Me.gc_gvArtigos.OptionsCustomization.AllowMergedGrouping = DevExpress.Utils.DefaultBoolean.[False]
        Me.gc_gvArtigos.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvArtigos.OptionsView.AllowCellMerge = True
        Me.gc_gvArtigos.OptionsView.ColumnAutoWidth = False
        Me.gc_gvArtigos.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigos.OptionsView.ShowIndicator = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblIdEquipamento, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnArmazem, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.btnIntroduzirQtd, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.txtQtdRececionada, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblQtdPack, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelControl1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.chkEtiquetaIndiviual, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelControl2, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(630, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 9
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(156, 391)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'lblIdEquipamento
        '
        Me.lblIdEquipamento.Appearance.Options.UseTextOptions = True
        Me.lblIdEquipamento.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblIdEquipamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIdEquipamento.Location = New System.Drawing.Point(3, 23)
        Me.lblIdEquipamento.Name = "lblIdEquipamento"
        Me.lblIdEquipamento.Size = New System.Drawing.Size(150, 14)
        Me.lblIdEquipamento.TabIndex = 14
        '
        'btnArmazem
        '
        Me.btnArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnArmazem.ImageOptions.Image = My.Resources.Resources.armazem26
        Me.btnArmazem.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnArmazem.Location = New System.Drawing.Point(3, 94)
        Me.btnArmazem.Name = "btnArmazem"
        Me.btnArmazem.Size = New System.Drawing.Size(150, 49)
        Me.btnArmazem.TabIndex = 11
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblArmazem, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblEstante, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPosicaoNivel, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(150, 25)
        Me.TableLayoutPanel4.TabIndex = 10
        '
        'lblArmazem
        '
        Me.lblArmazem.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArmazem.Appearance.Options.UseFont = True
        Me.lblArmazem.Appearance.Options.UseTextOptions = True
        Me.lblArmazem.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblArmazem.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblArmazem.Location = New System.Drawing.Point(3, 3)
        Me.lblArmazem.Name = "lblArmazem"
        Me.lblArmazem.Size = New System.Drawing.Size(46, 19)
        Me.lblArmazem.TabIndex = 0
        '
        'lblEstante
        '
        Me.lblEstante.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstante.Appearance.Options.UseFont = True
        Me.lblEstante.Appearance.Options.UseTextOptions = True
        Me.lblEstante.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblEstante.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblEstante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEstante.Location = New System.Drawing.Point(55, 3)
        Me.lblEstante.Name = "lblEstante"
        Me.lblEstante.Size = New System.Drawing.Size(46, 19)
        Me.lblEstante.TabIndex = 1
        '
        'lblPosicaoNivel
        '
        Me.lblPosicaoNivel.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosicaoNivel.Appearance.Options.UseFont = True
        Me.lblPosicaoNivel.Appearance.Options.UseTextOptions = True
        Me.lblPosicaoNivel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblPosicaoNivel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblPosicaoNivel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPosicaoNivel.Location = New System.Drawing.Point(107, 3)
        Me.lblPosicaoNivel.Name = "lblPosicaoNivel"
        Me.lblPosicaoNivel.Size = New System.Drawing.Size(40, 19)
        Me.lblPosicaoNivel.TabIndex = 1
        '
        'btnIntroduzirQtd
        '
        Me.btnIntroduzirQtd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnIntroduzirQtd.ImageOptions.Image = CType(resources.GetObject("btnIntroduzirQtd.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIntroduzirQtd.Location = New System.Drawing.Point(3, 226)
        Me.btnIntroduzirQtd.Name = "btnIntroduzirQtd"
        Me.btnIntroduzirQtd.Size = New System.Drawing.Size(150, 81)
        Me.btnIntroduzirQtd.TabIndex = 8
        Me.btnIntroduzirQtd.Text = "Adicionar Qtd."
        '
        'txtQtdRececionada
        '
        Me.txtQtdRececionada.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQtdRececionada.Location = New System.Drawing.Point(3, 179)
        Me.txtQtdRececionada.Name = "txtQtdRececionada"
        Me.txtQtdRececionada.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdRececionada.Properties.Appearance.Options.UseFont = True
        Me.txtQtdRececionada.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdRececionada.Properties.AppearanceDropDown.Options.UseFont = True
        Me.txtQtdRececionada.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtQtdRececionada.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtQtdRececionada.Properties.MaxLength = 8
        Me.txtQtdRececionada.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtQtdRececionada.Size = New System.Drawing.Size(150, 32)
        Me.txtQtdRececionada.TabIndex = 6
        '
        'lblQtdPack
        '
        Me.lblQtdPack.Appearance.Options.UseTextOptions = True
        Me.lblQtdPack.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblQtdPack.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblQtdPack.Location = New System.Drawing.Point(3, 149)
        Me.lblQtdPack.Name = "lblQtdPack"
        Me.lblQtdPack.Size = New System.Drawing.Size(52, 13)
        Me.lblQtdPack.TabIndex = 7
        Me.lblQtdPack.Text = "Qtd. Packs"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(3, 43)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(115, 13)
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "Selecione a Localização:"
        '
        'chkEtiquetaIndiviual
        '
        Me.chkEtiquetaIndiviual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEtiquetaIndiviual.Location = New System.Drawing.Point(3, 313)
        Me.chkEtiquetaIndiviual.Name = "chkEtiquetaIndiviual"
        Me.chkEtiquetaIndiviual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEtiquetaIndiviual.Properties.Appearance.Options.UseFont = True
        Me.chkEtiquetaIndiviual.Properties.Caption = "Etiquetas Individuais"
        Me.chkEtiquetaIndiviual.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEtiquetaIndiviual.Size = New System.Drawing.Size(150, 75)
        Me.chkEtiquetaIndiviual.TabIndex = 12
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl2.Location = New System.Drawing.Point(3, 3)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(150, 14)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "Id Equipamento:"
        '
        'FormCriarPackEquipamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(928, 627)
        Me.Controls.Add(Me.tlpCriar)
        Me.Controls.Add(Me.tlpButtons)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCriarPackEquipamento"
        Me.Text = "Criar Pack's Equipamentos"
        Me.tlpButtons.ResumeLayout(False)
        Me.tlpCriar.ResumeLayout(False)
        CType(Me.tpSelecionar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpSelecionar.ResumeLayout(False)
        Me.tpSelecionar.PerformLayout()
        Me.tnpCliente.ResumeLayout(False)
        CType(Me.gcClientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpEncomendas.ResumeLayout(False)
        CType(Me.gcEncomendas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvEncomendas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpEquipamentos.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gcEquipa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvEquipa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEquipamentos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvEquipamentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tnpResumo.ResumeLayout(False)
        CType(Me.gcResumo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvResumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.txtQtdRececionada.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEtiquetaIndiviual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnSair As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnImprimirEtiqueta As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCriarPacks As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSeguinte As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAnterior As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpCriar As TableLayoutPanel
    Friend WithEvents tpSelecionar As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tnpCliente As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents gcClientes As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvClientes As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents tnpEncomendas As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents gcEncomendas As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvEncomendas As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents tnpEquipamentos As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents gcEquipamentos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvEquipamentos As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents tnpResumo As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents gcResumo As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvResumo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents gcEquipa As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvEquipa As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents btnNovo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblIdDoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIdDocumento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcArtigos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvArtigos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents txtQtdRececionada As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents lblQtdPack As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnIntroduzirQtd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents lblArmazem As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEstante As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPosicaoNivel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnArmazem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkEtiquetaIndiviual As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblIdEquipamento As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
End Class

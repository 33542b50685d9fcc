Imports DevExpress.XtraEditors.TableLayout
Imports DevExpress.XtraGrid.Views.Tile

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormControloTintasProd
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
        Dim TableColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormControloTintasProd))
        Dim TableColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.Maquina = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.Ordem = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.Desenho = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.DesenhoEmProducao = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.gpMaquinas = New DevExpress.XtraEditors.GroupControl()
        Me.gcMaquinas = New DevExpress.XtraGrid.GridControl()
        Me.tvMaquinas = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.DesenhoPai = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CodigoMaquina = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.picDesenho = New DevExpress.XtraEditors.PictureEdit()
        Me.QuantidadeProduzida = New DevExpress.XtraEditors.LabelControl()
        Me.lblQtdPorProduzir = New DevExpress.XtraEditors.LabelControl()
        Me.lblCodDesenho = New DevExpress.XtraEditors.LabelControl()
        Me.lblOF = New DevExpress.XtraEditors.LabelControl()
        Me.gpDetalhesProd = New DevExpress.XtraEditors.GroupControl()
        Me.Fim = New DevExpress.XtraEditors.LabelControl()
        Me.lblDesenhoFim = New DevExpress.XtraEditors.LabelControl()
        Me.Inicio = New DevExpress.XtraEditors.LabelControl()
        Me.lblDesenhoInicio = New DevExpress.XtraEditors.LabelControl()
        Me.Ofs = New DevExpress.XtraEditors.LabelControl()
        Me.CodigoDesenho = New DevExpress.XtraEditors.LabelControl()
        Me.Quantidade = New DevExpress.XtraEditors.LabelControl()
        Me.lblMaqSelecionada = New DevExpress.XtraEditors.LabelControl()
        Me.btnFechar = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnDerrame = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnSecagem = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnEnviarParaMaquina = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnConsumoProducao = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAtualizar = New DevExpress.XtraEditors.SimpleButton()
        Me.gbPesobalanca = New System.Windows.Forms.GroupBox()
        Me.LabelPesoNet = New System.Windows.Forms.Label()
        Me.LabelPesoBalanca = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LabelPesoInicial = New System.Windows.Forms.Label()
        Me.LabelPesoAtual = New System.Windows.Forms.Label()
        Me.LabelPesoBalde = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelPad = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnX = New System.Windows.Forms.Button()
        Me.BtnDec = New System.Windows.Forms.Button()
        Me.Btn0 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn9 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbBalanca = New System.Windows.Forms.CheckBox()
        Me.BtnLavagemBalde = New DevExpress.XtraEditors.SimpleButton()
        Me.lblSSCC = New System.Windows.Forms.Label()
        Me.BtnTransferirSobras = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnImprimir = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnScanSSCC = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnAtivarBalanca = New DevExpress.XtraEditors.SimpleButton()
        Me.gpSSCCEmMaquina = New DevExpress.XtraEditors.GroupControl()
        Me.lblMaqSelecionada5 = New DevExpress.XtraEditors.LabelControl()
        Me.gcSSCCEmMaquina = New DevExpress.XtraGrid.GridControl()
        Me.tvSSCCEmMaquina = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SSCCEmMaquina = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.QtdEntrada = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Camada = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DesenhoEmMaquina = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TimerBalanca = New System.Windows.Forms.Timer(Me.components)
        Me.gcDesenhosEmProducao = New DevExpress.XtraGrid.GridControl()
        Me.tvDesenhosEmProducao = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblMaqSelecionada4 = New DevExpress.XtraEditors.LabelControl()
        Me.gpDesenhosEmProducao = New DevExpress.XtraEditors.GroupControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnBalde = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConfirm = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDividir = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gpMaquinas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpMaquinas.SuspendLayout()
        CType(Me.gcMaquinas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tvMaquinas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDesenho.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gpDetalhesProd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpDetalhesProd.SuspendLayout()
        Me.gbPesobalanca.SuspendLayout()
        Me.TableLayoutPanelPad.SuspendLayout()
        CType(Me.gpSSCCEmMaquina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpSSCCEmMaquina.SuspendLayout()
        CType(Me.gcSSCCEmMaquina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tvSSCCEmMaquina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDesenhosEmProducao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tvDesenhosEmProducao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gpDesenhosEmProducao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpDesenhosEmProducao.SuspendLayout()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Maquina
        '
        Me.Maquina.Caption = "Maquina"
        Me.Maquina.FieldName = "Maquina"
        Me.Maquina.Name = "Maquina"
        Me.Maquina.Visible = True
        Me.Maquina.VisibleIndex = 0
        '
        'Ordem
        '
        Me.Ordem.Caption = "Ordem"
        Me.Ordem.FieldName = "Ordem"
        Me.Ordem.Name = "Ordem"
        Me.Ordem.Visible = True
        Me.Ordem.VisibleIndex = 1
        '
        'Desenho
        '
        Me.Desenho.Caption = "Desenho"
        Me.Desenho.FieldName = "Desenho"
        Me.Desenho.Name = "Desenho"
        Me.Desenho.Visible = True
        Me.Desenho.VisibleIndex = 2
        '
        'DesenhoEmProducao
        '
        Me.DesenhoEmProducao.Caption = "DesenhoEmProducao"
        Me.DesenhoEmProducao.FieldName = "Desenho"
        Me.DesenhoEmProducao.Name = "DesenhoEmProducao"
        Me.DesenhoEmProducao.Visible = True
        Me.DesenhoEmProducao.VisibleIndex = 0
        '
        'gpMaquinas
        '
        Me.gpMaquinas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpMaquinas.Controls.Add(Me.gcMaquinas)
        Me.gpMaquinas.Location = New System.Drawing.Point(12, 12)
        Me.gpMaquinas.Name = "gpMaquinas"
        Me.gpMaquinas.Size = New System.Drawing.Size(1161, 163)
        Me.gpMaquinas.TabIndex = 168
        Me.gpMaquinas.Text = "Máquinas"
        '
        'gcMaquinas
        '
        Me.gcMaquinas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMaquinas.Location = New System.Drawing.Point(2, 27)
        Me.gcMaquinas.MainView = Me.tvMaquinas
        Me.gcMaquinas.Name = "gcMaquinas"
        Me.gcMaquinas.Size = New System.Drawing.Size(1157, 134)
        Me.gcMaquinas.TabIndex = 166
        Me.gcMaquinas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.tvMaquinas})
        '
        'tvMaquinas
        '
        Me.tvMaquinas.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tvMaquinas.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Maquina, Me.Ordem, Me.Desenho, Me.DesenhoPai, Me.CodigoMaquina})
        Me.tvMaquinas.ContextButtonOptions.ItemCursor = System.Windows.Forms.Cursors.Hand
        Me.tvMaquinas.GridControl = Me.gcMaquinas
        Me.tvMaquinas.Name = "tvMaquinas"
        Me.tvMaquinas.OptionsTiles.ColumnCount = 2
        Me.tvMaquinas.OptionsTiles.GroupTextPadding = New System.Windows.Forms.Padding(0, 8, 12, 8)
        Me.tvMaquinas.OptionsTiles.IndentBetweenGroups = 0
        Me.tvMaquinas.OptionsTiles.IndentBetweenItems = 0
        Me.tvMaquinas.OptionsTiles.ItemBorderVisibility = DevExpress.XtraEditors.TileItemBorderVisibility.Never
        Me.tvMaquinas.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(30)
        Me.tvMaquinas.OptionsTiles.ItemSize = New System.Drawing.Size(208, 139)
        Me.tvMaquinas.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.Table
        Me.tvMaquinas.OptionsTiles.Padding = New System.Windows.Forms.Padding(0)
        Me.tvMaquinas.OptionsTiles.RowCount = 0
        Me.tvMaquinas.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.Maquina, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.tvMaquinas.TileColumns.Add(TableColumnDefinition2)
        TableRowDefinition2.Length.Value = 41.0R
        TableRowDefinition3.Length.Value = 19.0R
        TableRowDefinition4.Length.Value = 19.0R
        Me.tvMaquinas.TileRows.Add(TableRowDefinition2)
        Me.tvMaquinas.TileRows.Add(TableRowDefinition3)
        Me.tvMaquinas.TileRows.Add(TableRowDefinition4)
        TileViewItemElement1.Appearance.Hovered.Font = New System.Drawing.Font("Century Gothic", 17.75!, System.Drawing.FontStyle.Bold)
        TileViewItemElement1.Appearance.Hovered.Options.UseFont = True
        TileViewItemElement1.Appearance.Normal.Font = New System.Drawing.Font("Century Gothic", 17.75!, System.Drawing.FontStyle.Bold)
        TileViewItemElement1.Appearance.Normal.Options.UseFont = True
        TileViewItemElement1.Appearance.Pressed.Font = New System.Drawing.Font("Century Gothic", 17.75!, System.Drawing.FontStyle.Bold)
        TileViewItemElement1.Appearance.Pressed.Options.UseFont = True
        TileViewItemElement1.Appearance.Selected.Font = New System.Drawing.Font("Century Gothic", 17.75!, System.Drawing.FontStyle.Bold)
        TileViewItemElement1.Appearance.Selected.Options.UseFont = True
        TileViewItemElement1.Column = Me.Maquina
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement1.Text = "Maquina"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.Appearance.Hovered.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement2.Appearance.Hovered.Options.UseFont = True
        TileViewItemElement2.Appearance.Normal.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement2.Appearance.Normal.Options.UseFont = True
        TileViewItemElement2.Appearance.Pressed.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement2.Appearance.Pressed.Options.UseFont = True
        TileViewItemElement2.Appearance.Selected.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement2.Appearance.Selected.Options.UseFont = True
        TileViewItemElement2.Column = Me.Ordem
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "Ordem"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.Appearance.Hovered.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement3.Appearance.Hovered.Options.UseFont = True
        TileViewItemElement3.Appearance.Normal.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement3.Appearance.Normal.Options.UseFont = True
        TileViewItemElement3.Appearance.Pressed.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement3.Appearance.Pressed.Options.UseFont = True
        TileViewItemElement3.Appearance.Selected.Font = New System.Drawing.Font("Century Gothic", 7.75!)
        TileViewItemElement3.Appearance.Selected.Options.UseFont = True
        TileViewItemElement3.Column = Me.Desenho
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement3.RowIndex = 2
        TileViewItemElement3.Text = "Desenho"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.tvMaquinas.TileTemplate.Add(TileViewItemElement1)
        Me.tvMaquinas.TileTemplate.Add(TileViewItemElement2)
        Me.tvMaquinas.TileTemplate.Add(TileViewItemElement3)
        '
        'DesenhoPai
        '
        Me.DesenhoPai.Caption = "DesenhoPai"
        Me.DesenhoPai.FieldName = "DesenhoPai"
        Me.DesenhoPai.Name = "DesenhoPai"
        '
        'CodigoMaquina
        '
        Me.CodigoMaquina.Caption = "CodigoMaquina"
        Me.CodigoMaquina.FieldName = "CodigoMaquina"
        Me.CodigoMaquina.Name = "CodigoMaquina"
        Me.CodigoMaquina.Visible = True
        Me.CodigoMaquina.VisibleIndex = 3
        '
        'picDesenho
        '
        Me.picDesenho.Enabled = False
        Me.picDesenho.Location = New System.Drawing.Point(427, 41)
        Me.picDesenho.Name = "picDesenho"
        Me.picDesenho.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picDesenho.Properties.Appearance.ForeColor = System.Drawing.Color.Transparent
        Me.picDesenho.Properties.Appearance.Options.UseBackColor = True
        Me.picDesenho.Properties.Appearance.Options.UseForeColor = True
        Me.picDesenho.Properties.NullText = "Sem Imagem"
        Me.picDesenho.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.picDesenho.Size = New System.Drawing.Size(163, 163)
        Me.picDesenho.TabIndex = 170
        '
        'QuantidadeProduzida
        '
        Me.QuantidadeProduzida.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.QuantidadeProduzida.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.QuantidadeProduzida.Appearance.Options.UseFont = True
        Me.QuantidadeProduzida.Appearance.Options.UseForeColor = True
        Me.QuantidadeProduzida.Location = New System.Drawing.Point(317, 63)
        Me.QuantidadeProduzida.Name = "QuantidadeProduzida"
        Me.QuantidadeProduzida.Size = New System.Drawing.Size(76, 16)
        Me.QuantidadeProduzida.TabIndex = 172
        Me.QuantidadeProduzida.Text = "Por Produzir"
        Me.QuantidadeProduzida.Visible = False
        '
        'lblQtdPorProduzir
        '
        Me.lblQtdPorProduzir.Appearance.Font = New System.Drawing.Font("Century Gothic", 12.75!)
        Me.lblQtdPorProduzir.Appearance.Options.UseFont = True
        Me.lblQtdPorProduzir.Location = New System.Drawing.Point(317, 80)
        Me.lblQtdPorProduzir.Name = "lblQtdPorProduzir"
        Me.lblQtdPorProduzir.Size = New System.Drawing.Size(27, 21)
        Me.lblQtdPorProduzir.TabIndex = 174
        Me.lblQtdPorProduzir.Text = "500"
        Me.lblQtdPorProduzir.Visible = False
        '
        'lblCodDesenho
        '
        Me.lblCodDesenho.Appearance.Font = New System.Drawing.Font("Century Gothic", 12.75!)
        Me.lblCodDesenho.Appearance.Options.UseFont = True
        Me.lblCodDesenho.Location = New System.Drawing.Point(16, 112)
        Me.lblCodDesenho.Name = "lblCodDesenho"
        Me.lblCodDesenho.Size = New System.Drawing.Size(174, 21)
        Me.lblCodDesenho.TabIndex = 176
        Me.lblCodDesenho.Text = "COD.DESENHO.XPTO"
        Me.lblCodDesenho.Visible = False
        '
        'lblOF
        '
        Me.lblOF.Appearance.Font = New System.Drawing.Font("Century Gothic", 12.75!)
        Me.lblOF.Appearance.Options.UseFont = True
        Me.lblOF.Location = New System.Drawing.Point(17, 58)
        Me.lblOF.Name = "lblOF"
        Me.lblOF.Size = New System.Drawing.Size(192, 21)
        Me.lblOF.TabIndex = 175
        Me.lblOF.Text = "ORDEM.FABRICO.XPTO"
        Me.lblOF.Visible = False
        '
        'gpDetalhesProd
        '
        Me.gpDetalhesProd.Controls.Add(Me.Fim)
        Me.gpDetalhesProd.Controls.Add(Me.lblDesenhoFim)
        Me.gpDetalhesProd.Controls.Add(Me.Inicio)
        Me.gpDetalhesProd.Controls.Add(Me.lblDesenhoInicio)
        Me.gpDetalhesProd.Controls.Add(Me.Ofs)
        Me.gpDetalhesProd.Controls.Add(Me.CodigoDesenho)
        Me.gpDetalhesProd.Controls.Add(Me.Quantidade)
        Me.gpDetalhesProd.Controls.Add(Me.lblMaqSelecionada)
        Me.gpDetalhesProd.Controls.Add(Me.lblOF)
        Me.gpDetalhesProd.Controls.Add(Me.lblQtdPorProduzir)
        Me.gpDetalhesProd.Controls.Add(Me.lblCodDesenho)
        Me.gpDetalhesProd.Controls.Add(Me.QuantidadeProduzida)
        Me.gpDetalhesProd.Controls.Add(Me.picDesenho)
        Me.gpDetalhesProd.Enabled = False
        Me.gpDetalhesProd.Location = New System.Drawing.Point(12, 181)
        Me.gpDetalhesProd.Name = "gpDetalhesProd"
        Me.gpDetalhesProd.Size = New System.Drawing.Size(611, 218)
        Me.gpDetalhesProd.TabIndex = 170
        Me.gpDetalhesProd.Text = "Detalhes de Produção"
        '
        'Fim
        '
        Me.Fim.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Fim.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Fim.Appearance.Options.UseFont = True
        Me.Fim.Appearance.Options.UseForeColor = True
        Me.Fim.Location = New System.Drawing.Point(211, 157)
        Me.Fim.Name = "Fim"
        Me.Fim.Size = New System.Drawing.Size(22, 16)
        Me.Fim.TabIndex = 184
        Me.Fim.Text = "Fim"
        Me.Fim.Visible = False
        '
        'lblDesenhoFim
        '
        Me.lblDesenhoFim.Appearance.Font = New System.Drawing.Font("Century Gothic", 10.75!)
        Me.lblDesenhoFim.Appearance.Options.UseFont = True
        Me.lblDesenhoFim.Location = New System.Drawing.Point(210, 174)
        Me.lblDesenhoFim.Name = "lblDesenhoFim"
        Me.lblDesenhoFim.Size = New System.Drawing.Size(92, 19)
        Me.lblDesenhoFim.TabIndex = 183
        Me.lblDesenhoFim.Text = "DESENHO.FIM"
        Me.lblDesenhoFim.Visible = False
        '
        'Inicio
        '
        Me.Inicio.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Inicio.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Inicio.Appearance.Options.UseFont = True
        Me.Inicio.Appearance.Options.UseForeColor = True
        Me.Inicio.Location = New System.Drawing.Point(18, 157)
        Me.Inicio.Name = "Inicio"
        Me.Inicio.Size = New System.Drawing.Size(35, 16)
        Me.Inicio.TabIndex = 182
        Me.Inicio.Text = "Início"
        Me.Inicio.Visible = False
        '
        'lblDesenhoInicio
        '
        Me.lblDesenhoInicio.Appearance.Font = New System.Drawing.Font("Century Gothic", 10.75!)
        Me.lblDesenhoInicio.Appearance.Options.UseFont = True
        Me.lblDesenhoInicio.Location = New System.Drawing.Point(17, 174)
        Me.lblDesenhoInicio.Name = "lblDesenhoInicio"
        Me.lblDesenhoInicio.Size = New System.Drawing.Size(111, 19)
        Me.lblDesenhoInicio.TabIndex = 181
        Me.lblDesenhoInicio.Text = "DESENHO.INICIO"
        Me.lblDesenhoInicio.Visible = False
        '
        'Ofs
        '
        Me.Ofs.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Ofs.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Ofs.Appearance.Options.UseFont = True
        Me.Ofs.Appearance.Options.UseForeColor = True
        Me.Ofs.Location = New System.Drawing.Point(17, 41)
        Me.Ofs.Name = "Ofs"
        Me.Ofs.Size = New System.Drawing.Size(119, 16)
        Me.Ofs.TabIndex = 180
        Me.Ofs.Text = "Ordem de Fabrico"
        Me.Ofs.Visible = False
        '
        'CodigoDesenho
        '
        Me.CodigoDesenho.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CodigoDesenho.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CodigoDesenho.Appearance.Options.UseFont = True
        Me.CodigoDesenho.Appearance.Options.UseForeColor = True
        Me.CodigoDesenho.Location = New System.Drawing.Point(17, 95)
        Me.CodigoDesenho.Name = "CodigoDesenho"
        Me.CodigoDesenho.Size = New System.Drawing.Size(128, 16)
        Me.CodigoDesenho.TabIndex = 179
        Me.CodigoDesenho.Text = "Código de Desenho"
        Me.CodigoDesenho.Visible = False
        '
        'Quantidade
        '
        Me.Quantidade.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Quantidade.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Quantidade.Appearance.Options.UseFont = True
        Me.Quantidade.Appearance.Options.UseForeColor = True
        Me.Quantidade.Location = New System.Drawing.Point(317, 41)
        Me.Quantidade.Name = "Quantidade"
        Me.Quantidade.Size = New System.Drawing.Size(89, 16)
        Me.Quantidade.TabIndex = 178
        Me.Quantidade.Text = "Quantidades:"
        Me.Quantidade.Visible = False
        '
        'lblMaqSelecionada
        '
        Me.lblMaqSelecionada.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblMaqSelecionada.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblMaqSelecionada.Appearance.Options.UseFont = True
        Me.lblMaqSelecionada.Appearance.Options.UseForeColor = True
        Me.lblMaqSelecionada.Location = New System.Drawing.Point(433, 6)
        Me.lblMaqSelecionada.Name = "lblMaqSelecionada"
        Me.lblMaqSelecionada.Size = New System.Drawing.Size(173, 16)
        Me.lblMaqSelecionada.TabIndex = 177
        Me.lblMaqSelecionada.Text = "Máquina não selecionada"
        Me.lblMaqSelecionada.Visible = False
        '
        'btnFechar
        '
        Me.btnFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFechar.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Appearance.Options.UseFont = True
        Me.btnFechar.ImageOptions.Image = CType(resources.GetObject("btnFechar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFechar.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnFechar.ImageOptions.ImageToTextIndent = 5
        Me.btnFechar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnFechar.Location = New System.Drawing.Point(1039, 776)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(132, 55)
        Me.btnFechar.TabIndex = 178
        Me.btnFechar.Text = "Fechar"
        '
        'BtnDerrame
        '
        Me.BtnDerrame.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDerrame.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDerrame.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BtnDerrame.Appearance.Options.UseFont = True
        Me.BtnDerrame.Appearance.Options.UseForeColor = True
        Me.BtnDerrame.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnDerrame.ImageOptions.ImageToTextIndent = 5
        Me.BtnDerrame.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnDerrame.Location = New System.Drawing.Point(14, 611)
        Me.BtnDerrame.Name = "BtnDerrame"
        Me.BtnDerrame.Size = New System.Drawing.Size(234, 49)
        Me.BtnDerrame.TabIndex = 182
        Me.BtnDerrame.Text = "Acerto de Quantidade"
        '
        'BtnSecagem
        '
        Me.BtnSecagem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnSecagem.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSecagem.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BtnSecagem.Appearance.Options.UseFont = True
        Me.BtnSecagem.Appearance.Options.UseForeColor = True
        Me.BtnSecagem.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnSecagem.ImageOptions.ImageToTextIndent = 5
        Me.BtnSecagem.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnSecagem.Location = New System.Drawing.Point(14, 666)
        Me.BtnSecagem.Name = "BtnSecagem"
        Me.BtnSecagem.Size = New System.Drawing.Size(234, 49)
        Me.BtnSecagem.TabIndex = 183
        Me.BtnSecagem.Text = "Secagem Tinta"
        '
        'BtnEnviarParaMaquina
        '
        Me.BtnEnviarParaMaquina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnEnviarParaMaquina.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEnviarParaMaquina.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnEnviarParaMaquina.Appearance.Options.UseFont = True
        Me.BtnEnviarParaMaquina.Appearance.Options.UseForeColor = True
        Me.BtnEnviarParaMaquina.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnEnviarParaMaquina.ImageOptions.ImageToTextIndent = 5
        Me.BtnEnviarParaMaquina.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnEnviarParaMaquina.Location = New System.Drawing.Point(14, 501)
        Me.BtnEnviarParaMaquina.Name = "BtnEnviarParaMaquina"
        Me.BtnEnviarParaMaquina.Size = New System.Drawing.Size(234, 49)
        Me.BtnEnviarParaMaquina.TabIndex = 185
        Me.BtnEnviarParaMaquina.Text = "Enviar para Máquina"
        '
        'BtnConsumoProducao
        '
        Me.BtnConsumoProducao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnConsumoProducao.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnConsumoProducao.Appearance.BackColor2 = System.Drawing.Color.MediumAquamarine
        Me.BtnConsumoProducao.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConsumoProducao.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BtnConsumoProducao.Appearance.Options.UseBackColor = True
        Me.BtnConsumoProducao.Appearance.Options.UseFont = True
        Me.BtnConsumoProducao.Appearance.Options.UseForeColor = True
        Me.BtnConsumoProducao.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnConsumoProducao.ImageOptions.ImageToTextIndent = 5
        Me.BtnConsumoProducao.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnConsumoProducao.Location = New System.Drawing.Point(14, 556)
        Me.BtnConsumoProducao.Name = "BtnConsumoProducao"
        Me.BtnConsumoProducao.Size = New System.Drawing.Size(234, 49)
        Me.BtnConsumoProducao.TabIndex = 184
        Me.BtnConsumoProducao.Text = "Consumo de Produção"
        '
        'btnAtualizar
        '
        Me.btnAtualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAtualizar.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAtualizar.Appearance.Options.UseFont = True
        Me.btnAtualizar.ImageOptions.Image = CType(resources.GetObject("btnAtualizar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAtualizar.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnAtualizar.ImageOptions.ImageToTextIndent = 5
        Me.btnAtualizar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnAtualizar.Location = New System.Drawing.Point(263, 774)
        Me.btnAtualizar.Name = "btnAtualizar"
        Me.btnAtualizar.Size = New System.Drawing.Size(132, 55)
        Me.btnAtualizar.TabIndex = 186
        Me.btnAtualizar.Text = "Atualizar"
        '
        'gbPesobalanca
        '
        Me.gbPesobalanca.Controls.Add(Me.LabelPesoNet)
        Me.gbPesobalanca.Controls.Add(Me.LabelPesoBalanca)
        Me.gbPesobalanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPesobalanca.Location = New System.Drawing.Point(254, 409)
        Me.gbPesobalanca.Name = "gbPesobalanca"
        Me.gbPesobalanca.Size = New System.Drawing.Size(255, 83)
        Me.gbPesobalanca.TabIndex = 179
        Me.gbPesobalanca.TabStop = False
        Me.gbPesobalanca.Text = "PESO BALANÇA"
        '
        'LabelPesoNet
        '
        Me.LabelPesoNet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPesoNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelPesoNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPesoNet.ForeColor = System.Drawing.Color.White
        Me.LabelPesoNet.Location = New System.Drawing.Point(214, -1)
        Me.LabelPesoNet.Name = "LabelPesoNet"
        Me.LabelPesoNet.Size = New System.Drawing.Size(35, 32)
        Me.LabelPesoNet.TabIndex = 205
        Me.LabelPesoNet.Text = "T"
        Me.LabelPesoNet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelPesoNet.Visible = False
        '
        'LabelPesoBalanca
        '
        Me.LabelPesoBalanca.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPesoBalanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPesoBalanca.Location = New System.Drawing.Point(5, 30)
        Me.LabelPesoBalanca.Name = "LabelPesoBalanca"
        Me.LabelPesoBalanca.Size = New System.Drawing.Size(243, 49)
        Me.LabelPesoBalanca.TabIndex = 0
        Me.LabelPesoBalanca.Text = "0"
        Me.LabelPesoBalanca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(491, 712)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 22)
        Me.Label20.TabIndex = 193
        Me.Label20.Text = "Balde"
        '
        'LabelPesoInicial
        '
        Me.LabelPesoInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelPesoInicial.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPesoInicial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPesoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPesoInicial.Location = New System.Drawing.Point(487, 674)
        Me.LabelPesoInicial.Name = "LabelPesoInicial"
        Me.LabelPesoInicial.Size = New System.Drawing.Size(134, 35)
        Me.LabelPesoInicial.TabIndex = 192
        Me.LabelPesoInicial.Text = "0"
        Me.LabelPesoInicial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelPesoInicial.UseCompatibleTextRendering = True
        '
        'LabelPesoAtual
        '
        Me.LabelPesoAtual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelPesoAtual.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPesoAtual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPesoAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPesoAtual.Location = New System.Drawing.Point(487, 611)
        Me.LabelPesoAtual.Name = "LabelPesoAtual"
        Me.LabelPesoAtual.Size = New System.Drawing.Size(134, 30)
        Me.LabelPesoAtual.TabIndex = 191
        Me.LabelPesoAtual.Text = "0"
        Me.LabelPesoAtual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelPesoAtual.UseCompatibleTextRendering = True
        '
        'LabelPesoBalde
        '
        Me.LabelPesoBalde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelPesoBalde.BackColor = System.Drawing.SystemColors.Control
        Me.LabelPesoBalde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPesoBalde.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPesoBalde.Location = New System.Drawing.Point(487, 734)
        Me.LabelPesoBalde.Name = "LabelPesoBalde"
        Me.LabelPesoBalde.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LabelPesoBalde.Size = New System.Drawing.Size(134, 33)
        Me.LabelPesoBalde.TabIndex = 190
        Me.LabelPesoBalde.Text = "0"
        Me.LabelPesoBalde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(491, 583)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 22)
        Me.Label12.TabIndex = 189
        Me.Label12.Text = "Peso Atual"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(491, 650)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 22)
        Me.Label13.TabIndex = 188
        Me.Label13.Text = "Peso Inicial"
        '
        'TableLayoutPanelPad
        '
        Me.TableLayoutPanelPad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelPad.ColumnCount = 3
        Me.TableLayoutPanelPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelPad.Controls.Add(Me.BtnX, 2, 3)
        Me.TableLayoutPanelPad.Controls.Add(Me.BtnDec, 1, 3)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn0, 0, 3)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn3, 2, 2)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn2, 1, 2)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn1, 0, 2)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn6, 2, 1)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn5, 1, 1)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn4, 0, 1)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn9, 2, 0)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn8, 1, 0)
        Me.TableLayoutPanelPad.Controls.Add(Me.Btn7, 0, 0)
        Me.TableLayoutPanelPad.Location = New System.Drawing.Point(263, 512)
        Me.TableLayoutPanelPad.Name = "TableLayoutPanelPad"
        Me.TableLayoutPanelPad.RowCount = 4
        Me.TableLayoutPanelPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelPad.Size = New System.Drawing.Size(222, 254)
        Me.TableLayoutPanelPad.TabIndex = 187
        '
        'BtnX
        '
        Me.BtnX.BackColor = System.Drawing.SystemColors.Control
        Me.BtnX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnX.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnX.Location = New System.Drawing.Point(151, 192)
        Me.BtnX.Name = "BtnX"
        Me.BtnX.Size = New System.Drawing.Size(68, 59)
        Me.BtnX.TabIndex = 11
        Me.BtnX.Text = "X"
        Me.BtnX.UseVisualStyleBackColor = False
        '
        'BtnDec
        '
        Me.BtnDec.BackColor = System.Drawing.SystemColors.Control
        Me.BtnDec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnDec.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnDec.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDec.Location = New System.Drawing.Point(77, 192)
        Me.BtnDec.Name = "BtnDec"
        Me.BtnDec.Size = New System.Drawing.Size(68, 59)
        Me.BtnDec.TabIndex = 10
        Me.BtnDec.Text = "."
        Me.BtnDec.UseVisualStyleBackColor = False
        '
        'Btn0
        '
        Me.Btn0.BackColor = System.Drawing.SystemColors.Control
        Me.Btn0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn0.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn0.Location = New System.Drawing.Point(3, 192)
        Me.Btn0.Name = "Btn0"
        Me.Btn0.Size = New System.Drawing.Size(68, 59)
        Me.Btn0.TabIndex = 9
        Me.Btn0.Text = "0"
        Me.Btn0.UseVisualStyleBackColor = False
        '
        'Btn3
        '
        Me.Btn3.BackColor = System.Drawing.SystemColors.Control
        Me.Btn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn3.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn3.Location = New System.Drawing.Point(151, 129)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(68, 57)
        Me.Btn3.TabIndex = 8
        Me.Btn3.Text = "3"
        Me.Btn3.UseVisualStyleBackColor = False
        '
        'Btn2
        '
        Me.Btn2.BackColor = System.Drawing.SystemColors.Control
        Me.Btn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn2.Location = New System.Drawing.Point(77, 129)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(68, 57)
        Me.Btn2.TabIndex = 7
        Me.Btn2.Text = "2"
        Me.Btn2.UseVisualStyleBackColor = False
        '
        'Btn1
        '
        Me.Btn1.BackColor = System.Drawing.SystemColors.Control
        Me.Btn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn1.Location = New System.Drawing.Point(3, 129)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(68, 57)
        Me.Btn1.TabIndex = 6
        Me.Btn1.Text = "1"
        Me.Btn1.UseVisualStyleBackColor = False
        '
        'Btn6
        '
        Me.Btn6.BackColor = System.Drawing.SystemColors.Control
        Me.Btn6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn6.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn6.Location = New System.Drawing.Point(151, 66)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Size = New System.Drawing.Size(68, 57)
        Me.Btn6.TabIndex = 5
        Me.Btn6.Text = "6"
        Me.Btn6.UseVisualStyleBackColor = False
        '
        'Btn5
        '
        Me.Btn5.BackColor = System.Drawing.SystemColors.Control
        Me.Btn5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn5.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn5.Location = New System.Drawing.Point(77, 66)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(68, 57)
        Me.Btn5.TabIndex = 4
        Me.Btn5.Text = "5"
        Me.Btn5.UseVisualStyleBackColor = False
        '
        'Btn4
        '
        Me.Btn4.BackColor = System.Drawing.SystemColors.Control
        Me.Btn4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn4.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn4.Location = New System.Drawing.Point(3, 66)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(68, 57)
        Me.Btn4.TabIndex = 3
        Me.Btn4.Text = "4"
        Me.Btn4.UseVisualStyleBackColor = False
        '
        'Btn9
        '
        Me.Btn9.BackColor = System.Drawing.SystemColors.Control
        Me.Btn9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn9.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn9.Location = New System.Drawing.Point(151, 3)
        Me.Btn9.Name = "Btn9"
        Me.Btn9.Size = New System.Drawing.Size(68, 57)
        Me.Btn9.TabIndex = 2
        Me.Btn9.Text = "9"
        Me.Btn9.UseVisualStyleBackColor = False
        '
        'Btn8
        '
        Me.Btn8.BackColor = System.Drawing.SystemColors.Control
        Me.Btn8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn8.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn8.Location = New System.Drawing.Point(77, 3)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Size = New System.Drawing.Size(68, 57)
        Me.Btn8.TabIndex = 1
        Me.Btn8.Text = "8"
        Me.Btn8.UseVisualStyleBackColor = False
        '
        'Btn7
        '
        Me.Btn7.BackColor = System.Drawing.SystemColors.Control
        Me.Btn7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn7.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn7.Location = New System.Drawing.Point(3, 3)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Size = New System.Drawing.Size(68, 57)
        Me.Btn7.TabIndex = 0
        Me.Btn7.Text = "7"
        Me.Btn7.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 428)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 22)
        Me.Label1.TabIndex = 194
        Me.Label1.Text = "SSCC:"
        '
        'cbBalanca
        '
        Me.cbBalanca.AutoSize = True
        Me.cbBalanca.Font = New System.Drawing.Font("Century Gothic", 10.0!)
        Me.cbBalanca.Location = New System.Drawing.Point(515, 409)
        Me.cbBalanca.Name = "cbBalanca"
        Me.cbBalanca.Size = New System.Drawing.Size(87, 23)
        Me.cbBalanca.TabIndex = 195
        Me.cbBalanca.Text = "Balança"
        Me.cbBalanca.UseVisualStyleBackColor = True
        '
        'BtnLavagemBalde
        '
        Me.BtnLavagemBalde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnLavagemBalde.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLavagemBalde.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BtnLavagemBalde.Appearance.Options.UseFont = True
        Me.BtnLavagemBalde.Appearance.Options.UseForeColor = True
        Me.BtnLavagemBalde.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnLavagemBalde.ImageOptions.ImageToTextIndent = 5
        Me.BtnLavagemBalde.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnLavagemBalde.Location = New System.Drawing.Point(14, 776)
        Me.BtnLavagemBalde.Name = "BtnLavagemBalde"
        Me.BtnLavagemBalde.Size = New System.Drawing.Size(234, 49)
        Me.BtnLavagemBalde.TabIndex = 197
        Me.BtnLavagemBalde.Text = "Lavagem de Balde"
        '
        'lblSSCC
        '
        Me.lblSSCC.BackColor = System.Drawing.SystemColors.Control
        Me.lblSSCC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.lblSSCC.Location = New System.Drawing.Point(17, 450)
        Me.lblSSCC.Name = "lblSSCC"
        Me.lblSSCC.Size = New System.Drawing.Size(231, 30)
        Me.lblSSCC.TabIndex = 198
        Me.lblSSCC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSSCC.UseCompatibleTextRendering = True
        '
        'BtnTransferirSobras
        '
        Me.BtnTransferirSobras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnTransferirSobras.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTransferirSobras.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.BtnTransferirSobras.Appearance.Options.UseFont = True
        Me.BtnTransferirSobras.Appearance.Options.UseForeColor = True
        Me.BtnTransferirSobras.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnTransferirSobras.ImageOptions.ImageToTextIndent = 5
        Me.BtnTransferirSobras.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnTransferirSobras.Location = New System.Drawing.Point(14, 721)
        Me.BtnTransferirSobras.Name = "BtnTransferirSobras"
        Me.BtnTransferirSobras.Size = New System.Drawing.Size(234, 49)
        Me.BtnTransferirSobras.TabIndex = 200
        Me.BtnTransferirSobras.Text = "Receber Sobra"
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnImprimir.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.Appearance.Options.UseFont = True
        Me.BtnImprimir.ImageOptions.Image = CType(resources.GetObject("BtnImprimir.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnImprimir.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnImprimir.ImageOptions.ImageToTextIndent = 5
        Me.BtnImprimir.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnImprimir.Location = New System.Drawing.Point(401, 774)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(132, 55)
        Me.BtnImprimir.TabIndex = 202
        Me.BtnImprimir.Text = "Imprimir"
        '
        'BtnScanSSCC
        '
        Me.BtnScanSSCC.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnScanSSCC.Appearance.Options.UseFont = True
        Me.BtnScanSSCC.ImageOptions.Image = CType(resources.GetObject("BtnScanSSCC.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnScanSSCC.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnScanSSCC.ImageOptions.ImageToTextIndent = 5
        Me.BtnScanSSCC.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnScanSSCC.Location = New System.Drawing.Point(147, 405)
        Me.BtnScanSSCC.Name = "BtnScanSSCC"
        Me.BtnScanSSCC.Size = New System.Drawing.Size(101, 38)
        Me.BtnScanSSCC.TabIndex = 203
        Me.BtnScanSSCC.Text = "Leitura"
        '
        'BtnAtivarBalanca
        '
        Me.BtnAtivarBalanca.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAtivarBalanca.Appearance.Options.UseFont = True
        Me.BtnAtivarBalanca.ImageOptions.Image = CType(resources.GetObject("BtnAtivarBalanca.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnAtivarBalanca.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.BtnAtivarBalanca.ImageOptions.ImageToTextIndent = 5
        Me.BtnAtivarBalanca.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.BtnAtivarBalanca.Location = New System.Drawing.Point(515, 433)
        Me.BtnAtivarBalanca.Name = "BtnAtivarBalanca"
        Me.BtnAtivarBalanca.Size = New System.Drawing.Size(108, 55)
        Me.BtnAtivarBalanca.TabIndex = 204
        Me.BtnAtivarBalanca.Text = "Ativar"
        '
        'gpSSCCEmMaquina
        '
        Me.gpSSCCEmMaquina.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpSSCCEmMaquina.Controls.Add(Me.lblMaqSelecionada5)
        Me.gpSSCCEmMaquina.Controls.Add(Me.gcSSCCEmMaquina)
        Me.gpSSCCEmMaquina.Enabled = False
        Me.gpSSCCEmMaquina.Location = New System.Drawing.Point(629, 181)
        Me.gpSSCCEmMaquina.Name = "gpSSCCEmMaquina"
        Me.gpSSCCEmMaquina.Size = New System.Drawing.Size(293, 587)
        Me.gpSSCCEmMaquina.TabIndex = 180
        Me.gpSSCCEmMaquina.Text = "SSCCs na Máquina"
        '
        'lblMaqSelecionada5
        '
        Me.lblMaqSelecionada5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaqSelecionada5.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblMaqSelecionada5.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblMaqSelecionada5.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblMaqSelecionada5.Appearance.Options.UseBackColor = True
        Me.lblMaqSelecionada5.Appearance.Options.UseFont = True
        Me.lblMaqSelecionada5.Appearance.Options.UseForeColor = True
        Me.lblMaqSelecionada5.Location = New System.Drawing.Point(115, 6)
        Me.lblMaqSelecionada5.Name = "lblMaqSelecionada5"
        Me.lblMaqSelecionada5.Size = New System.Drawing.Size(173, 16)
        Me.lblMaqSelecionada5.TabIndex = 178
        Me.lblMaqSelecionada5.Text = "Máquina não selecionada"
        Me.lblMaqSelecionada5.Visible = False
        '
        'gcSSCCEmMaquina
        '
        Me.gcSSCCEmMaquina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSSCCEmMaquina.Location = New System.Drawing.Point(2, 27)
        Me.gcSSCCEmMaquina.MainView = Me.tvSSCCEmMaquina
        Me.gcSSCCEmMaquina.Name = "gcSSCCEmMaquina"
        Me.gcSSCCEmMaquina.Size = New System.Drawing.Size(289, 558)
        Me.gcSSCCEmMaquina.TabIndex = 166
        Me.gcSSCCEmMaquina.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.tvSSCCEmMaquina})
        '
        'tvSSCCEmMaquina
        '
        Me.tvSSCCEmMaquina.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tvSSCCEmMaquina.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.SSCCEmMaquina, Me.QtdEntrada, Me.Camada, Me.DesenhoEmMaquina})
        Me.tvSSCCEmMaquina.GridControl = Me.gcSSCCEmMaquina
        Me.tvSSCCEmMaquina.GroupCount = 2
        Me.tvSSCCEmMaquina.Name = "tvSSCCEmMaquina"
        Me.tvSSCCEmMaquina.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.DesenhoEmMaquina, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.Camada, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'SSCCEmMaquina
        '
        Me.SSCCEmMaquina.Caption = "SSCC"
        Me.SSCCEmMaquina.FieldName = "SSCC"
        Me.SSCCEmMaquina.Name = "SSCCEmMaquina"
        Me.SSCCEmMaquina.Visible = True
        Me.SSCCEmMaquina.VisibleIndex = 0
        '
        'QtdEntrada
        '
        Me.QtdEntrada.Caption = "Qtd"
        Me.QtdEntrada.FieldName = "QTD"
        Me.QtdEntrada.Name = "QtdEntrada"
        Me.QtdEntrada.Visible = True
        Me.QtdEntrada.VisibleIndex = 1
        '
        'Camada
        '
        Me.Camada.Caption = "Camada"
        Me.Camada.FieldName = "Camada"
        Me.Camada.Name = "Camada"
        Me.Camada.Visible = True
        Me.Camada.VisibleIndex = 2
        '
        'DesenhoEmMaquina
        '
        Me.DesenhoEmMaquina.Caption = "Desenho"
        Me.DesenhoEmMaquina.FieldName = "Desenho"
        Me.DesenhoEmMaquina.Name = "DesenhoEmMaquina"
        Me.DesenhoEmMaquina.Visible = True
        Me.DesenhoEmMaquina.VisibleIndex = 2
        '
        'TimerBalanca
        '
        Me.TimerBalanca.Interval = 500
        '
        'gcDesenhosEmProducao
        '
        Me.gcDesenhosEmProducao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDesenhosEmProducao.Location = New System.Drawing.Point(2, 27)
        Me.gcDesenhosEmProducao.MainView = Me.tvDesenhosEmProducao
        Me.gcDesenhosEmProducao.Name = "gcDesenhosEmProducao"
        Me.gcDesenhosEmProducao.Size = New System.Drawing.Size(240, 558)
        Me.gcDesenhosEmProducao.TabIndex = 166
        Me.gcDesenhosEmProducao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.tvDesenhosEmProducao, Me.GridView1})
        '
        'tvDesenhosEmProducao
        '
        Me.tvDesenhosEmProducao.Appearance.ItemFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemFocused.BorderColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemFocused.ForeColor = System.Drawing.Color.White
        Me.tvDesenhosEmProducao.Appearance.ItemFocused.Options.UseBackColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemFocused.Options.UseBorderColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemFocused.Options.UseForeColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemHovered.BackColor = System.Drawing.Color.White
        Me.tvDesenhosEmProducao.Appearance.ItemHovered.BorderColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemHovered.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemHovered.Options.UseBackColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemHovered.Options.UseBorderColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemHovered.Options.UseForeColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemNormal.BackColor = System.Drawing.Color.White
        Me.tvDesenhosEmProducao.Appearance.ItemNormal.BorderColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemNormal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemNormal.Options.UseBackColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemNormal.Options.UseBorderColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemNormal.Options.UseForeColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemPressed.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemPressed.BorderColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemPressed.ForeColor = System.Drawing.Color.White
        Me.tvDesenhosEmProducao.Appearance.ItemPressed.Options.UseBackColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemPressed.Options.UseBorderColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemPressed.Options.UseForeColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemSelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemSelected.BorderColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.tvDesenhosEmProducao.Appearance.ItemSelected.ForeColor = System.Drawing.Color.White
        Me.tvDesenhosEmProducao.Appearance.ItemSelected.Options.UseBackColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemSelected.Options.UseBorderColor = True
        Me.tvDesenhosEmProducao.Appearance.ItemSelected.Options.UseForeColor = True
        Me.tvDesenhosEmProducao.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tvDesenhosEmProducao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.DesenhoEmProducao})
        Me.tvDesenhosEmProducao.ContextButtonOptions.ItemCursor = System.Windows.Forms.Cursors.Hand
        Me.tvDesenhosEmProducao.GridControl = Me.gcDesenhosEmProducao
        Me.tvDesenhosEmProducao.Name = "tvDesenhosEmProducao"
        Me.tvDesenhosEmProducao.OptionsTiles.ItemBorderVisibility = DevExpress.XtraEditors.TileItemBorderVisibility.Never
        Me.tvDesenhosEmProducao.OptionsTiles.ItemSize = New System.Drawing.Size(180, 38)
        Me.tvDesenhosEmProducao.OptionsTiles.RowCount = 0
        Me.tvDesenhosEmProducao.TileColumns.Add(TableColumnDefinition3)
        TableRowDefinition5.Length.Value = 37.0R
        Me.tvDesenhosEmProducao.TileRows.Add(TableRowDefinition5)
        TileViewItemElement4.Column = Me.DesenhoEmProducao
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomOutside
        TileViewItemElement4.Text = "DesenhoRelacionado"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.tvDesenhosEmProducao.TileTemplate.Add(TileViewItemElement4)
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.gcDesenhosEmProducao
        Me.GridView1.Name = "GridView1"
        '
        'lblMaqSelecionada4
        '
        Me.lblMaqSelecionada4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaqSelecionada4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblMaqSelecionada4.Appearance.Font = New System.Drawing.Font("Century Gothic", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblMaqSelecionada4.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.lblMaqSelecionada4.Appearance.Options.UseBackColor = True
        Me.lblMaqSelecionada4.Appearance.Options.UseFont = True
        Me.lblMaqSelecionada4.Appearance.Options.UseForeColor = True
        Me.lblMaqSelecionada4.Location = New System.Drawing.Point(66, 6)
        Me.lblMaqSelecionada4.Name = "lblMaqSelecionada4"
        Me.lblMaqSelecionada4.Size = New System.Drawing.Size(173, 16)
        Me.lblMaqSelecionada4.TabIndex = 178
        Me.lblMaqSelecionada4.Text = "Máquina não selecionada"
        Me.lblMaqSelecionada4.Visible = False
        '
        'gpDesenhosEmProducao
        '
        Me.gpDesenhosEmProducao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpDesenhosEmProducao.Controls.Add(Me.lblMaqSelecionada4)
        Me.gpDesenhosEmProducao.Controls.Add(Me.gcDesenhosEmProducao)
        Me.gpDesenhosEmProducao.Enabled = False
        Me.gpDesenhosEmProducao.Location = New System.Drawing.Point(928, 181)
        Me.gpDesenhosEmProducao.Name = "gpDesenhosEmProducao"
        Me.gpDesenhosEmProducao.Size = New System.Drawing.Size(244, 587)
        Me.gpDesenhosEmProducao.TabIndex = 179
        Me.gpDesenhosEmProducao.Text = "Desenhos em Produção"
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        '
        'btnBalde
        '
        Me.btnBalde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBalde.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBalde.Appearance.Options.UseFont = True
        Me.btnBalde.ImageOptions.Image = CType(resources.GetObject("btnBalde.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBalde.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnBalde.ImageOptions.ImageToTextIndent = 5
        Me.btnBalde.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnBalde.Location = New System.Drawing.Point(555, 540)
        Me.btnBalde.Name = "btnBalde"
        Me.btnBalde.Size = New System.Drawing.Size(65, 40)
        Me.btnBalde.TabIndex = 205
        '
        'btnConfirm
        '
        Me.btnConfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConfirm.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfirm.Appearance.Options.UseFont = True
        Me.btnConfirm.ImageOptions.Image = CType(resources.GetObject("btnConfirm.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfirm.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnConfirm.ImageOptions.ImageToTextIndent = 5
        Me.btnConfirm.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnConfirm.Location = New System.Drawing.Point(555, 781)
        Me.btnConfirm.Name = "btnConfirm"
        Me.btnConfirm.Size = New System.Drawing.Size(47, 40)
        Me.btnConfirm.TabIndex = 206
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Appearance.Options.UseFont = True
        Me.btnCancel.ImageOptions.Image = CType(resources.GetObject("btnCancel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCancel.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnCancel.ImageOptions.ImageToTextIndent = 5
        Me.btnCancel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnCancel.Location = New System.Drawing.Point(608, 781)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(50, 40)
        Me.btnCancel.TabIndex = 207
        '
        'btnDividir
        '
        Me.btnDividir.Appearance.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDividir.Appearance.Options.UseFont = True
        Me.btnDividir.ImageOptions.Image = CType(resources.GetObject("btnDividir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDividir.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.btnDividir.ImageOptions.ImageToTextIndent = 5
        Me.btnDividir.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnDividir.Location = New System.Drawing.Point(96, 405)
        Me.btnDividir.Name = "btnDividir"
        Me.btnDividir.Size = New System.Drawing.Size(45, 38)
        Me.btnDividir.TabIndex = 208
        '
        'FormControloTintasProd
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseForeColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1185, 841)
        Me.Controls.Add(Me.btnDividir)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConfirm)
        Me.Controls.Add(Me.btnBalde)
        Me.Controls.Add(Me.gpSSCCEmMaquina)
        Me.Controls.Add(Me.BtnAtivarBalanca)
        Me.Controls.Add(Me.BtnScanSSCC)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnTransferirSobras)
        Me.Controls.Add(Me.lblSSCC)
        Me.Controls.Add(Me.BtnLavagemBalde)
        Me.Controls.Add(Me.cbBalanca)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LabelPesoInicial)
        Me.Controls.Add(Me.LabelPesoAtual)
        Me.Controls.Add(Me.LabelPesoBalde)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TableLayoutPanelPad)
        Me.Controls.Add(Me.gbPesobalanca)
        Me.Controls.Add(Me.gpDesenhosEmProducao)
        Me.Controls.Add(Me.btnAtualizar)
        Me.Controls.Add(Me.BtnEnviarParaMaquina)
        Me.Controls.Add(Me.BtnConsumoProducao)
        Me.Controls.Add(Me.BtnSecagem)
        Me.Controls.Add(Me.BtnDerrame)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.gpDetalhesProd)
        Me.Controls.Add(Me.gpMaquinas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormControloTintasProd"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CONTROLO DE TINTAS EM PRODUÇÃO"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.gpMaquinas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpMaquinas.ResumeLayout(False)
        CType(Me.gcMaquinas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tvMaquinas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDesenho.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gpDetalhesProd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpDetalhesProd.ResumeLayout(False)
        Me.gpDetalhesProd.PerformLayout()
        Me.gbPesobalanca.ResumeLayout(False)
        Me.TableLayoutPanelPad.ResumeLayout(False)
        CType(Me.gpSSCCEmMaquina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpSSCCEmMaquina.ResumeLayout(False)
        Me.gpSSCCEmMaquina.PerformLayout()
        CType(Me.gcSSCCEmMaquina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tvSSCCEmMaquina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDesenhosEmProducao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tvDesenhosEmProducao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gpDesenhosEmProducao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpDesenhosEmProducao.ResumeLayout(False)
        Me.gpDesenhosEmProducao.PerformLayout()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gpMaquinas As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMaquinas As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvMaquinas As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents picDesenho As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents QuantidadeProduzida As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblQtdPorProduzir As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCodDesenho As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOF As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gpDetalhesProd As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnFechar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnDerrame As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnSecagem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnEnviarParaMaquina As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnConsumoProducao As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAtualizar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblMaqSelecionada As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CodigoDesenho As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Quantidade As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Ofs As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Maquina As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents Ordem As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents Desenho As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents DesenhoPai As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents gbPesobalanca As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPesoBalanca As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LabelPesoInicial As System.Windows.Forms.Label
    Friend WithEvents LabelPesoAtual As System.Windows.Forms.Label
    Friend WithEvents LabelPesoBalde As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelPad As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnX As System.Windows.Forms.Button
    Friend WithEvents BtnDec As System.Windows.Forms.Button
    Friend WithEvents Btn0 As System.Windows.Forms.Button
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents Btn6 As System.Windows.Forms.Button
    Friend WithEvents Btn5 As System.Windows.Forms.Button
    Friend WithEvents Btn4 As System.Windows.Forms.Button
    Friend WithEvents Btn9 As System.Windows.Forms.Button
    Friend WithEvents Btn8 As System.Windows.Forms.Button
    Friend WithEvents Btn7 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbBalanca As System.Windows.Forms.CheckBox
    Friend WithEvents BtnLavagemBalde As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblSSCC As System.Windows.Forms.Label
    Friend WithEvents BtnTransferirSobras As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnImprimir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnScanSSCC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnAtivarBalanca As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gpSSCCEmMaquina As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblMaqSelecionada5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TimerBalanca As System.Windows.Forms.Timer
    Friend WithEvents LabelPesoNet As System.Windows.Forms.Label
    Friend WithEvents gcSSCCEmMaquina As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvSSCCEmMaquina As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SSCCEmMaquina As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents QtdEntrada As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Camada As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcDesenhosEmProducao As DevExpress.XtraGrid.GridControl
    Friend WithEvents tvDesenhosEmProducao As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents DesenhoEmProducao As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblMaqSelecionada4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gpDesenhosEmProducao As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Fim As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDesenhoFim As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Inicio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDesenhoInicio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CodigoMaquina As DevExpress.XtraGrid.Columns.TileViewColumn
    Friend WithEvents DesenhoEmMaquina As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnBalde As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDividir As DevExpress.XtraEditors.SimpleButton
End Class

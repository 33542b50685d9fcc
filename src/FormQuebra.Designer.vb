<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormQuebra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormQuebra))
        Dim TableColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TableRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.lblQtdNaoConf = New DevExpress.XtraEditors.LabelControl()
        Me.lblMotivo = New DevExpress.XtraEditors.LabelControl()
        Me.txtQtdNaoConf = New DevExpress.XtraEditors.TextEdit()
        Me.glueMotivo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevMotivo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcNaoConf = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvNaoConf = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnCancelar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConfirmar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMenos = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMais = New DevExpress.XtraEditors.SimpleButton()
        Me.gcArtigos = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnAdicionar = New DevExpress.XtraEditors.SimpleButton()
        Me.lblDescArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.txtDescArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcSeccoes = New DevExpress.XtraGrid.GridControl()
        Me.gc_tvSeccoes = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.tlpButoes = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpGrids = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTxt = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpLbl = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDescricaoQuebra = New DevExpress.XtraEditors.LabelControl()
        Me.txtDescricaoQuebra = New DevExpress.XtraEditors.MemoEdit()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnMaisConforme = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMenosConforme = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQtdConforme = New DevExpress.XtraEditors.TextEdit()
        CType(Me.txtQtdNaoConf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueMotivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevMotivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcNaoConf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvNaoConf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_tvSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpButoes.SuspendLayout()
        Me.tlpGrids.SuspendLayout()
        Me.tlpTxt.SuspendLayout()
        Me.tlpLbl.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.txtDescricaoQuebra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.txtQtdConforme.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblQtdNaoConf
        '
        Me.lblQtdNaoConf.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblQtdNaoConf.Appearance.Options.UseFont = True
        Me.lblQtdNaoConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQtdNaoConf.Location = New System.Drawing.Point(3, 3)
        Me.lblQtdNaoConf.Name = "lblQtdNaoConf"
        Me.lblQtdNaoConf.Size = New System.Drawing.Size(375, 31)
        Me.lblQtdNaoConf.TabIndex = 1
        Me.lblQtdNaoConf.Text = "Quantidade não Conforme"
        '
        'lblMotivo
        '
        Me.lblMotivo.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblMotivo.Appearance.Options.UseFont = True
        Me.lblMotivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMotivo.Location = New System.Drawing.Point(3, 3)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(375, 37)
        Me.lblMotivo.TabIndex = 2
        Me.lblMotivo.Text = "Motivo"
        '
        'txtQtdNaoConf
        '
        Me.txtQtdNaoConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtdNaoConf.EditValue = "0"
        Me.txtQtdNaoConf.Location = New System.Drawing.Point(384, 3)
        Me.txtQtdNaoConf.Name = "txtQtdNaoConf"
        Me.txtQtdNaoConf.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdNaoConf.Properties.Appearance.Options.UseFont = True
        Me.txtQtdNaoConf.Properties.Appearance.Options.UseTextOptions = True
        Me.txtQtdNaoConf.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtQtdNaoConf.Size = New System.Drawing.Size(383, 36)
        Me.txtQtdNaoConf.TabIndex = 4
        '
        'glueMotivo
        '
        Me.glueMotivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueMotivo.EditValue = "Motivo..."
        Me.glueMotivo.Location = New System.Drawing.Point(384, 3)
        Me.glueMotivo.Name = "glueMotivo"
        Me.glueMotivo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.glueMotivo.Properties.Appearance.Options.UseFont = True
        Me.glueMotivo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueMotivo.Properties.NullText = ""
        Me.glueMotivo.Properties.PopupView = Me.gluevMotivo
        Me.glueMotivo.Size = New System.Drawing.Size(617, 36)
        Me.glueMotivo.TabIndex = 5
        '
        'gluevMotivo
        '
        Me.gluevMotivo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevMotivo.Name = "gluevMotivo"
        Me.gluevMotivo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevMotivo.OptionsView.ShowGroupPanel = False
        '
        'gcNaoConf
        '
        Me.gcNaoConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcNaoConf.Location = New System.Drawing.Point(505, 3)
        Me.gcNaoConf.MainView = Me.gc_gvNaoConf
        Me.gcNaoConf.Name = "gcNaoConf"
        Me.gcNaoConf.Size = New System.Drawing.Size(496, 373)
        Me.gcNaoConf.TabIndex = 6
        Me.gcNaoConf.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvNaoConf})
        '
        'gc_gvNaoConf
        '
        Me.gc_gvNaoConf.GridControl = Me.gcNaoConf
        Me.gc_gvNaoConf.Name = "gc_gvNaoConf"
        Me.gc_gvNaoConf.OptionsBehavior.Editable = False
        Me.gc_gvNaoConf.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvNaoConf.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvNaoConf.OptionsView.ShowGroupPanel = False
        Me.gc_gvNaoConf.OptionsView.ShowIndicator = False
        '
        'btnCancelar
        '
        Me.btnCancelar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancelar.ImageOptions.Image = CType(resources.GetObject("btnCancelar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(3, 3)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(496, 32)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConfirmar.ImageOptions.Image = CType(resources.GetObject("btnConfirmar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfirmar.Location = New System.Drawing.Point(505, 3)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(496, 32)
        Me.btnConfirmar.TabIndex = 8
        Me.btnConfirmar.Text = "Confirmar"
        '
        'btnMenos
        '
        Me.btnMenos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMenos.ImageOptions.Image = CType(resources.GetObject("btnMenos.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMenos.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMenos.Location = New System.Drawing.Point(773, 3)
        Me.btnMenos.Name = "btnMenos"
        Me.btnMenos.Size = New System.Drawing.Size(104, 31)
        Me.btnMenos.TabIndex = 9
        '
        'btnMais
        '
        Me.btnMais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMais.ImageOptions.Image = CType(resources.GetObject("btnMais.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMais.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMais.Location = New System.Drawing.Point(883, 3)
        Me.btnMais.Name = "btnMais"
        Me.btnMais.Size = New System.Drawing.Size(118, 31)
        Me.btnMais.TabIndex = 10
        '
        'gcArtigos
        '
        Me.gcArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigos.Location = New System.Drawing.Point(3, 3)
        Me.gcArtigos.MainView = Me.gc_gvArtigos
        Me.gcArtigos.Name = "gcArtigos"
        Me.gcArtigos.Size = New System.Drawing.Size(496, 373)
        Me.gcArtigos.TabIndex = 11
        Me.gcArtigos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigos})
        '
        'gc_gvArtigos
        '
        Me.gc_gvArtigos.Appearance.FocusedRow.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.gc_gvArtigos.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gc_gvArtigos.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_gvArtigos.Appearance.Row.Options.UseFont = True
        Me.gc_gvArtigos.GridControl = Me.gcArtigos
        Me.gc_gvArtigos.Name = "gc_gvArtigos"
        Me.gc_gvArtigos.OptionsBehavior.Editable = False
        Me.gc_gvArtigos.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvArtigos.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvArtigos.OptionsView.RowAutoHeight = True
        Me.gc_gvArtigos.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigos.OptionsView.ShowIndicator = False
        '
        'btnAdicionar
        '
        Me.btnAdicionar.ImageOptions.Image = CType(resources.GetObject("btnAdicionar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdicionar.Location = New System.Drawing.Point(799, 3)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(189, 33)
        Me.btnAdicionar.TabIndex = 12
        Me.btnAdicionar.Text = "Adicionar Quebra"
        '
        'lblDescArtigo
        '
        Me.lblDescArtigo.Location = New System.Drawing.Point(326, 357)
        Me.lblDescArtigo.Name = "lblDescArtigo"
        Me.lblDescArtigo.Size = New System.Drawing.Size(60, 13)
        Me.lblDescArtigo.TabIndex = 14
        Me.lblDescArtigo.Text = "Desc.Artigo:"
        Me.lblDescArtigo.Visible = False
        '
        'txtDescArtigo
        '
        Me.txtDescArtigo.Location = New System.Drawing.Point(392, 357)
        Me.txtDescArtigo.Name = "txtDescArtigo"
        Me.txtDescArtigo.Size = New System.Drawing.Size(59, 13)
        Me.txtDescArtigo.TabIndex = 16
        Me.txtDescArtigo.Text = "Desc. Artigo"
        Me.txtDescArtigo.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gcSeccoes, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpButoes, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpGrids, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpTxt, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpLbl, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1010, 679)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'gcSeccoes
        '
        Me.gcSeccoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSeccoes.Location = New System.Drawing.Point(3, 3)
        Me.gcSeccoes.MainView = Me.gc_tvSeccoes
        Me.gcSeccoes.Name = "gcSeccoes"
        Me.gcSeccoes.Size = New System.Drawing.Size(1004, 63)
        Me.gcSeccoes.TabIndex = 31
        Me.gcSeccoes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_tvSeccoes})
        '
        'gc_tvSeccoes
        '
        Me.gc_tvSeccoes.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gc_tvSeccoes.GridControl = Me.gcSeccoes
        Me.gc_tvSeccoes.Name = "gc_tvSeccoes"
        Me.gc_tvSeccoes.OptionsBehavior.ReadOnly = True
        Me.gc_tvSeccoes.OptionsTiles.AllowPressAnimation = False
        Me.gc_tvSeccoes.OptionsTiles.HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.gc_tvSeccoes.OptionsTiles.ItemBorderVisibility = DevExpress.XtraEditors.TileItemBorderVisibility.Never
        Me.gc_tvSeccoes.OptionsTiles.ItemSize = New System.Drawing.Size(74, 50)
        Me.gc_tvSeccoes.TileColumns.Add(TableColumnDefinition1)
        TableRowDefinition1.Length.Value = 36.0R
        TableRowDefinition2.Length.Value = 28.0R
        Me.gc_tvSeccoes.TileRows.Add(TableRowDefinition1)
        Me.gc_tvSeccoes.TileRows.Add(TableRowDefinition2)
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.RowIndex = 1
        TileViewItemElement1.Text = "seccao"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.Text = ""
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement3.RowIndex = 1
        TileViewItemElement3.Text = "chkEstado"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.TextVisible = False
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement4.Text = "codSeccao"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.TextVisible = False
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement1)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement2)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement3)
        Me.gc_tvSeccoes.TileTemplate.Add(TileViewItemElement4)
        '
        'tlpButoes
        '
        Me.tlpButoes.ColumnCount = 2
        Me.tlpButoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpButoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpButoes.Controls.Add(Me.btnCancelar, 0, 0)
        Me.tlpButoes.Controls.Add(Me.btnConfirmar, 1, 0)
        Me.tlpButoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpButoes.Location = New System.Drawing.Point(3, 638)
        Me.tlpButoes.Name = "tlpButoes"
        Me.tlpButoes.RowCount = 1
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpButoes.Size = New System.Drawing.Size(1004, 38)
        Me.tlpButoes.TabIndex = 0
        '
        'tlpGrids
        '
        Me.tlpGrids.ColumnCount = 2
        Me.tlpGrids.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGrids.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGrids.Controls.Add(Me.gcNaoConf, 1, 0)
        Me.tlpGrids.Controls.Add(Me.gcArtigos, 0, 0)
        Me.tlpGrids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpGrids.Location = New System.Drawing.Point(3, 253)
        Me.tlpGrids.Name = "tlpGrids"
        Me.tlpGrids.RowCount = 1
        Me.tlpGrids.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGrids.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 379.0!))
        Me.tlpGrids.Size = New System.Drawing.Size(1004, 379)
        Me.tlpGrids.TabIndex = 1
        '
        'tlpTxt
        '
        Me.tlpTxt.ColumnCount = 2
        Me.tlpTxt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.94821!))
        Me.tlpTxt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.05179!))
        Me.tlpTxt.Controls.Add(Me.lblMotivo, 0, 0)
        Me.tlpTxt.Controls.Add(Me.glueMotivo, 1, 0)
        Me.tlpTxt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTxt.Location = New System.Drawing.Point(3, 159)
        Me.tlpTxt.Name = "tlpTxt"
        Me.tlpTxt.RowCount = 1
        Me.tlpTxt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTxt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.tlpTxt.Size = New System.Drawing.Size(1004, 43)
        Me.tlpTxt.TabIndex = 3
        '
        'tlpLbl
        '
        Me.tlpLbl.ColumnCount = 4
        Me.tlpLbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.48052!))
        Me.tlpLbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.51948!))
        Me.tlpLbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tlpLbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.tlpLbl.Controls.Add(Me.btnMenos, 2, 0)
        Me.tlpLbl.Controls.Add(Me.lblQtdNaoConf, 0, 0)
        Me.tlpLbl.Controls.Add(Me.txtQtdNaoConf, 1, 0)
        Me.tlpLbl.Controls.Add(Me.btnMais, 3, 0)
        Me.tlpLbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLbl.Location = New System.Drawing.Point(3, 116)
        Me.tlpLbl.Name = "tlpLbl"
        Me.tlpLbl.RowCount = 1
        Me.tlpLbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLbl.Size = New System.Drawing.Size(1004, 37)
        Me.tlpLbl.TabIndex = 4
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.86432!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.13568!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 207.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnAdicionar, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDescricaoQuebra, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDescricaoQuebra, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 208)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1004, 39)
        Me.TableLayoutPanel2.TabIndex = 32
        '
        'lblDescricaoQuebra
        '
        Me.lblDescricaoQuebra.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblDescricaoQuebra.Appearance.Options.UseFont = True
        Me.lblDescricaoQuebra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescricaoQuebra.Location = New System.Drawing.Point(3, 3)
        Me.lblDescricaoQuebra.Name = "lblDescricaoQuebra"
        Me.lblDescricaoQuebra.Size = New System.Drawing.Size(375, 33)
        Me.lblDescricaoQuebra.TabIndex = 13
        Me.lblDescricaoQuebra.Text = "Descrição Quebra"
        '
        'txtDescricaoQuebra
        '
        Me.txtDescricaoQuebra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescricaoQuebra.Location = New System.Drawing.Point(384, 3)
        Me.txtDescricaoQuebra.Name = "txtDescricaoQuebra"
        Me.txtDescricaoQuebra.Size = New System.Drawing.Size(409, 33)
        Me.txtDescricaoQuebra.TabIndex = 14
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.40653!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.59347!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 122.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LabelControl1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnMaisConforme, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnMenosConforme, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtQtdConforme, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 72)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1004, 38)
        Me.TableLayoutPanel3.TabIndex = 33
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl1.Location = New System.Drawing.Point(3, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(375, 32)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Quantidade Conforme"
        '
        'btnMaisConforme
        '
        Me.btnMaisConforme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMaisConforme.ImageOptions.Image = CType(resources.GetObject("btnMaisConforme.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMaisConforme.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMaisConforme.Location = New System.Drawing.Point(884, 3)
        Me.btnMaisConforme.Name = "btnMaisConforme"
        Me.btnMaisConforme.Size = New System.Drawing.Size(117, 32)
        Me.btnMaisConforme.TabIndex = 11
        '
        'btnMenosConforme
        '
        Me.btnMenosConforme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMenosConforme.ImageOptions.Image = CType(resources.GetObject("btnMenosConforme.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMenosConforme.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnMenosConforme.Location = New System.Drawing.Point(774, 3)
        Me.btnMenosConforme.Name = "btnMenosConforme"
        Me.btnMenosConforme.Size = New System.Drawing.Size(104, 32)
        Me.btnMenosConforme.TabIndex = 10
        '
        'txtQtdConforme
        '
        Me.txtQtdConforme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtdConforme.EditValue = "0"
        Me.txtQtdConforme.Location = New System.Drawing.Point(384, 3)
        Me.txtQtdConforme.Name = "txtQtdConforme"
        Me.txtQtdConforme.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtdConforme.Properties.Appearance.Options.UseFont = True
        Me.txtQtdConforme.Properties.Appearance.Options.UseTextOptions = True
        Me.txtQtdConforme.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtQtdConforme.Size = New System.Drawing.Size(384, 36)
        Me.txtQtdConforme.TabIndex = 5
        '
        'FormQuebra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 679)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txtDescArtigo)
        Me.Controls.Add(Me.lblDescArtigo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormQuebra"
        Me.Text = "Fim de Produção"
        CType(Me.txtQtdNaoConf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueMotivo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevMotivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcNaoConf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvNaoConf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_tvSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpButoes.ResumeLayout(False)
        Me.tlpGrids.ResumeLayout(False)
        Me.tlpTxt.ResumeLayout(False)
        Me.tlpTxt.PerformLayout()
        Me.tlpLbl.ResumeLayout(False)
        Me.tlpLbl.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.txtDescricaoQuebra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.txtQtdConforme.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblQtdNaoConf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMotivo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQtdNaoConf As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glueMotivo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevMotivo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcNaoConf As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvNaoConf As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnConfirmar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMenos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMais As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcArtigos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvArtigos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAdicionar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblDescArtigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescArtigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpButoes As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpGrids As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTxt As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpLbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcSeccoes As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_tvSeccoes As DevExpress.XtraGrid.Views.Tile.TileView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDescricaoQuebra As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescricaoQuebra As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnMaisConforme As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMenosConforme As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtQtdConforme As DevExpress.XtraEditors.TextEdit
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExpedicao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExpedicao))
        Me.lblSSCC = New DevExpress.XtraEditors.LabelControl()
        Me.txtSSCC = New DevExpress.XtraEditors.TextEdit()
        Me.gcArtigosOf = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigosOf = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblConfecao = New DevExpress.XtraEditors.LabelControl()
        Me.glueConfecao = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevConfecao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnAssociar = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpExpedicao = New System.Windows.Forms.TableLayoutPanel()
        Me.dtmDataExpedicao = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New DevExpress.XtraEditors.LabelControl()
        Me.txtNumOf = New DevExpress.XtraEditors.TextEdit()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnNovo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGuardar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEliminar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFechar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrimeiro = New DevExpress.XtraBars.BarButtonItem()
        Me.btnUltimo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnterior = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeguinte = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRefreshCombos = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGuia = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgNavegacao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgEdicao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgFechar = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkAnulado = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNumExp = New DevExpress.XtraEditors.TextEdit()
        Me.lblExpedicao = New DevExpress.XtraEditors.LabelControl()
        Me.gbExpedicao = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbInfoGuia = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMatricula = New DevExpress.XtraEditors.LabelControl()
        Me.lblTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumeroDoc = New DevExpress.XtraEditors.LabelControl()
        Me.txtMatricula = New DevExpress.XtraEditors.TextEdit()
        Me.txtNumeroDoc = New DevExpress.XtraEditors.TextEdit()
        Me.glueTipoDoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevTipoDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblMeioExpedicao = New DevExpress.XtraEditors.LabelControl()
        Me.glueMeioExpedicao = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevMeioExpedicao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gbInfoExpedicao = New System.Windows.Forms.GroupBox()
        Me.gbInfo = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbArtigos = New System.Windows.Forms.GroupBox()
        Me.gbFolhaExpedicao = New System.Windows.Forms.GroupBox()
        Me.gcFolhaExpedicao = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvFolhaExpedicao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.txtSSCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArtigosOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigosOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueConfecao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevConfecao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpExpedicao.SuspendLayout()
        CType(Me.txtNumOf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAnulado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumExp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbExpedicao.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.gbInfoGuia.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.txtMatricula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumeroDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueMeioExpedicao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevMeioExpedicao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbInfoExpedicao.SuspendLayout()
        Me.gbInfo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbArtigos.SuspendLayout()
        Me.gbFolhaExpedicao.SuspendLayout()
        CType(Me.gcFolhaExpedicao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvFolhaExpedicao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSSCC
        '
        Me.lblSSCC.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSCC.Appearance.Options.UseFont = True
        Me.lblSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSSCC.Location = New System.Drawing.Point(439, 3)
        Me.lblSSCC.Name = "lblSSCC"
        Me.lblSSCC.Size = New System.Drawing.Size(50, 35)
        Me.lblSSCC.TabIndex = 0
        Me.lblSSCC.Text = "SSCC"
        '
        'txtSSCC
        '
        Me.txtSSCC.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSSCC.Enabled = False
        Me.txtSSCC.Location = New System.Drawing.Point(495, 5)
        Me.txtSSCC.Name = "txtSSCC"
        Me.txtSSCC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSCC.Properties.Appearance.Options.UseFont = True
        Me.txtSSCC.Size = New System.Drawing.Size(202, 30)
        Me.txtSSCC.TabIndex = 1
        '
        'gcArtigosOf
        '
        Me.gcArtigosOf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigosOf.Location = New System.Drawing.Point(3, 16)
        Me.gcArtigosOf.MainView = Me.gc_gvArtigosOf
        Me.gcArtigosOf.Name = "gcArtigosOf"
        Me.gcArtigosOf.Size = New System.Drawing.Size(586, 259)
        Me.gcArtigosOf.TabIndex = 2
        Me.gcArtigosOf.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigosOf})
        '
        'gc_gvArtigosOf
        '
        Me.gc_gvArtigosOf.GridControl = Me.gcArtigosOf
        Me.gc_gvArtigosOf.Name = "gc_gvArtigosOf"
        Me.gc_gvArtigosOf.OptionsBehavior.Editable = False
        Me.gc_gvArtigosOf.OptionsSelection.MultiSelect = True
        Me.gc_gvArtigosOf.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gc_gvArtigosOf.OptionsView.AllowCellMerge = True
        Me.gc_gvArtigosOf.OptionsView.ColumnAutoWidth = False
        Me.gc_gvArtigosOf.OptionsView.RowAutoHeight = True
        Me.gc_gvArtigosOf.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigosOf.OptionsView.ShowIndicator = False
        '
        'lblConfecao
        '
        Me.lblConfecao.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfecao.Appearance.Options.UseFont = True
        Me.lblConfecao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblConfecao.Location = New System.Drawing.Point(3, 3)
        Me.lblConfecao.Name = "lblConfecao"
        Me.lblConfecao.Size = New System.Drawing.Size(144, 35)
        Me.lblConfecao.TabIndex = 7
        Me.lblConfecao.Text = "Nome Confeção"
        '
        'glueConfecao
        '
        Me.glueConfecao.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueConfecao.Location = New System.Drawing.Point(153, 5)
        Me.glueConfecao.Name = "glueConfecao"
        Me.glueConfecao.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.glueConfecao.Properties.Appearance.Options.UseFont = True
        Me.glueConfecao.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueConfecao.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueConfecao.Properties.NullText = ""
        Me.glueConfecao.Properties.PopupView = Me.gluevConfecao
        Me.glueConfecao.Properties.ShowFooter = False
        Me.glueConfecao.Size = New System.Drawing.Size(280, 30)
        Me.glueConfecao.TabIndex = 6
        '
        'gluevConfecao
        '
        Me.gluevConfecao.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gluevConfecao.Appearance.Row.Options.UseFont = True
        Me.gluevConfecao.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevConfecao.Name = "gluevConfecao"
        Me.gluevConfecao.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevConfecao.OptionsView.ShowGroupPanel = False
        '
        'btnAssociar
        '
        Me.btnAssociar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAssociar.Enabled = False
        Me.btnAssociar.ImageOptions.Image = CType(resources.GetObject("btnAssociar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAssociar.Location = New System.Drawing.Point(800, 44)
        Me.btnAssociar.Name = "btnAssociar"
        Me.btnAssociar.Size = New System.Drawing.Size(136, 39)
        Me.btnAssociar.TabIndex = 8
        Me.btnAssociar.Text = "Associar SSCC a Confeção"
        Me.btnAssociar.Visible = False
        '
        'tlpExpedicao
        '
        Me.tlpExpedicao.ColumnCount = 6
        Me.tlpExpedicao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.04994!))
        Me.tlpExpedicao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.58201!))
        Me.tlpExpedicao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.031746!))
        Me.tlpExpedicao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.25772!))
        Me.tlpExpedicao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.43664!))
        Me.tlpExpedicao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.01597!))
        Me.tlpExpedicao.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpExpedicao.Controls.Add(Me.dtmDataExpedicao, 3, 1)
        Me.tlpExpedicao.Controls.Add(Me.lblData, 2, 1)
        Me.tlpExpedicao.Controls.Add(Me.btnAssociar, 5, 1)
        Me.tlpExpedicao.Controls.Add(Me.txtNumOf, 5, 0)
        Me.tlpExpedicao.Controls.Add(Me.LabelControl1, 4, 0)
        Me.tlpExpedicao.Controls.Add(Me.chkAnulado, 4, 1)
        Me.tlpExpedicao.Controls.Add(Me.txtNumExp, 1, 1)
        Me.tlpExpedicao.Controls.Add(Me.lblExpedicao, 0, 1)
        Me.tlpExpedicao.Controls.Add(Me.lblConfecao, 0, 0)
        Me.tlpExpedicao.Controls.Add(Me.lblSSCC, 2, 0)
        Me.tlpExpedicao.Controls.Add(Me.glueConfecao, 1, 0)
        Me.tlpExpedicao.Controls.Add(Me.txtSSCC, 3, 0)
        Me.tlpExpedicao.Location = New System.Drawing.Point(3, 16)
        Me.tlpExpedicao.Name = "tlpExpedicao"
        Me.tlpExpedicao.RowCount = 2
        Me.tlpExpedicao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.4375!))
        Me.tlpExpedicao.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.5625!))
        Me.tlpExpedicao.Size = New System.Drawing.Size(939, 86)
        Me.tlpExpedicao.TabIndex = 0
        '
        'dtmDataExpedicao
        '
        Me.dtmDataExpedicao.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtmDataExpedicao.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtmDataExpedicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtmDataExpedicao.Location = New System.Drawing.Point(495, 49)
        Me.dtmDataExpedicao.Name = "dtmDataExpedicao"
        Me.dtmDataExpedicao.Size = New System.Drawing.Size(202, 29)
        Me.dtmDataExpedicao.TabIndex = 10
        Me.dtmDataExpedicao.Value = New Date(2017, 12, 22, 15, 0, 52, 0)
        '
        'lblData
        '
        Me.lblData.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.Appearance.Options.UseFont = True
        Me.lblData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblData.Location = New System.Drawing.Point(439, 44)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(50, 39)
        Me.lblData.TabIndex = 9
        Me.lblData.Text = "Data"
        '
        'txtNumOf
        '
        Me.txtNumOf.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumOf.Enabled = False
        Me.txtNumOf.Location = New System.Drawing.Point(800, 5)
        Me.txtNumOf.MenuManager = Me.RibbonControl1
        Me.txtNumOf.Name = "txtNumOf"
        Me.txtNumOf.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumOf.Properties.Appearance.Options.UseFont = True
        Me.txtNumOf.Size = New System.Drawing.Size(136, 30)
        Me.txtNumOf.TabIndex = 12
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMdiChildButtons = False
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnNovo, Me.btnGuardar, Me.btnEliminar, Me.btnFechar, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte, Me.BarButtonItem1, Me.btnRefreshCombos, Me.btnGuia})
        Me.RibbonControl1.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 17
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1209, 118)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'btnNovo
        '
        Me.btnNovo.Caption = "Novo"
        Me.btnNovo.CausesValidation = True
        Me.btnNovo.Id = 1
        Me.btnNovo.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.btnNovo.ImageOptions.Image = CType(resources.GetObject("btnNovo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNovo.ImageOptions.LargeImage = CType(resources.GetObject("btnNovo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnNovo.Name = "btnNovo"
        '
        'btnGuardar
        '
        Me.btnGuardar.Caption = "Guardar"
        Me.btnGuardar.CausesValidation = True
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Id = 2
        Me.btnGuardar.ImageOptions.Image = CType(resources.GetObject("btnGuardar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageOptions.LargeImage = CType(resources.GetObject("btnGuardar.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnGuardar.Name = "btnGuardar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Caption = "Anular doc."
        Me.btnEliminar.CausesValidation = True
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
        Me.btnFechar.CausesValidation = True
        Me.btnFechar.Id = 4
        Me.btnFechar.ImageOptions.Image = My.Resources.Resources.logout45
        Me.btnFechar.ImageOptions.LargeImage = My.Resources.Resources.logout150
        Me.btnFechar.Name = "btnFechar"
        '
        'btnPrimeiro
        '
        Me.btnPrimeiro.Caption = "Primeiro"
        Me.btnPrimeiro.CausesValidation = True
        Me.btnPrimeiro.Id = 5
        Me.btnPrimeiro.ImageOptions.Image = CType(resources.GetObject("btnPrimeiro.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPrimeiro.ImageOptions.LargeImage = CType(resources.GetObject("btnPrimeiro.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnPrimeiro.Name = "btnPrimeiro"
        Me.btnPrimeiro.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'btnUltimo
        '
        Me.btnUltimo.Caption = "Ultimo"
        Me.btnUltimo.CausesValidation = True
        Me.btnUltimo.Id = 6
        Me.btnUltimo.ImageOptions.Image = CType(resources.GetObject("btnUltimo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnUltimo.ImageOptions.LargeImage = CType(resources.GetObject("btnUltimo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'btnAnterior
        '
        Me.btnAnterior.Caption = "Anterior"
        Me.btnAnterior.CausesValidation = True
        Me.btnAnterior.Id = 7
        Me.btnAnterior.ImageOptions.Image = CType(resources.GetObject("btnAnterior.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAnterior.ImageOptions.LargeImage = CType(resources.GetObject("btnAnterior.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnAnterior.Name = "btnAnterior"
        '
        'btnSeguinte
        '
        Me.btnSeguinte.Caption = "Seguinte"
        Me.btnSeguinte.CausesValidation = True
        Me.btnSeguinte.Id = 8
        Me.btnSeguinte.ImageOptions.Image = CType(resources.GetObject("btnSeguinte.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSeguinte.ImageOptions.LargeImage = CType(resources.GetObject("btnSeguinte.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSeguinte.Name = "btnSeguinte"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Equipamento"
        Me.BarButtonItem1.CausesValidation = True
        Me.BarButtonItem1.Enabled = False
        Me.BarButtonItem1.Id = 14
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.BarButtonItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnRefreshCombos
        '
        Me.btnRefreshCombos.Caption = "Atualizar Combos"
        Me.btnRefreshCombos.Id = 15
        Me.btnRefreshCombos.ImageOptions.Image = CType(resources.GetObject("btnRefreshCombos.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRefreshCombos.ImageOptions.LargeImage = CType(resources.GetObject("btnRefreshCombos.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnRefreshCombos.Name = "btnRefreshCombos"
        '
        'btnGuia
        '
        Me.btnGuia.Caption = "Criar Guia"
        Me.btnGuia.Enabled = False
        Me.btnGuia.Id = 16
        Me.btnGuia.ImageOptions.Image = CType(resources.GetObject("btnGuia.ImageOptions.Image"), System.Drawing.Image)
        Me.btnGuia.ImageOptions.LargeImage = CType(resources.GetObject("btnGuia.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnGuia.Name = "btnGuia"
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
        Me.rpgNavegacao.Text = "Navegação"
        '
        'rpgEdicao
        '
        Me.rpgEdicao.ItemLinks.Add(Me.btnGuardar)
        Me.rpgEdicao.ItemLinks.Add(Me.btnNovo)
        Me.rpgEdicao.ItemLinks.Add(Me.btnGuia)
        Me.rpgEdicao.ItemLinks.Add(Me.btnEliminar)
        Me.rpgEdicao.ItemLinks.Add(Me.BarButtonItem1)
        Me.rpgEdicao.Name = "rpgEdicao"
        Me.rpgEdicao.Text = "Edição"
        '
        'rpgFechar
        '
        Me.rpgFechar.ItemLinks.Add(Me.btnFechar)
        Me.rpgFechar.Name = "rpgFechar"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl1.Location = New System.Drawing.Point(703, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(91, 35)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "Núm. OF"
        '
        'chkAnulado
        '
        Me.chkAnulado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAnulado.Location = New System.Drawing.Point(703, 44)
        Me.chkAnulado.MenuManager = Me.RibbonControl1
        Me.chkAnulado.Name = "chkAnulado"
        Me.chkAnulado.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnulado.Properties.Appearance.Options.UseFont = True
        Me.chkAnulado.Properties.Caption = "Exp. Anulada"
        Me.chkAnulado.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAnulado.Size = New System.Drawing.Size(91, 39)
        Me.chkAnulado.TabIndex = 15
        '
        'txtNumExp
        '
        Me.txtNumExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumExp.Location = New System.Drawing.Point(153, 48)
        Me.txtNumExp.MenuManager = Me.RibbonControl1
        Me.txtNumExp.Name = "txtNumExp"
        Me.txtNumExp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumExp.Properties.Appearance.Options.UseFont = True
        Me.txtNumExp.Size = New System.Drawing.Size(280, 30)
        Me.txtNumExp.TabIndex = 14
        '
        'lblExpedicao
        '
        Me.lblExpedicao.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpedicao.Appearance.Options.UseFont = True
        Me.lblExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblExpedicao.Location = New System.Drawing.Point(3, 44)
        Me.lblExpedicao.Name = "lblExpedicao"
        Me.lblExpedicao.Size = New System.Drawing.Size(144, 39)
        Me.lblExpedicao.TabIndex = 13
        Me.lblExpedicao.Text = "Núm. Expedição"
        '
        'gbExpedicao
        '
        Me.gbExpedicao.Controls.Add(Me.TableLayoutPanel3)
        Me.gbExpedicao.Location = New System.Drawing.Point(3, 3)
        Me.gbExpedicao.Name = "gbExpedicao"
        Me.gbExpedicao.Size = New System.Drawing.Size(1203, 219)
        Me.gbExpedicao.TabIndex = 12
        Me.gbExpedicao.TabStop = False
        Me.gbExpedicao.Text = "Expedição"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.44862!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.55138!))
        Me.TableLayoutPanel3.Controls.Add(Me.gbInfoGuia, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.gbInfoExpedicao, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1197, 200)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'gbInfoGuia
        '
        Me.gbInfoGuia.Controls.Add(Me.TableLayoutPanel4)
        Me.gbInfoGuia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbInfoGuia.Location = New System.Drawing.Point(954, 3)
        Me.gbInfoGuia.Name = "gbInfoGuia"
        Me.gbInfoGuia.Size = New System.Drawing.Size(240, 194)
        Me.gbInfoGuia.TabIndex = 1
        Me.gbInfoGuia.TabStop = False
        Me.gbInfoGuia.Text = "Info. Guia"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblMatricula, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblTipoDoc, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lblNumeroDoc, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.txtMatricula, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtNumeroDoc, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.glueTipoDoc, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lblMeioExpedicao, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.glueMeioExpedicao, 0, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 8
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(234, 175)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'lblMatricula
        '
        Me.lblMatricula.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatricula.Appearance.Options.UseFont = True
        Me.lblMatricula.Appearance.Options.UseTextOptions = True
        Me.lblMatricula.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblMatricula.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblMatricula.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMatricula.Location = New System.Drawing.Point(3, 3)
        Me.lblMatricula.Name = "lblMatricula"
        Me.lblMatricula.Size = New System.Drawing.Size(228, 15)
        Me.lblMatricula.TabIndex = 0
        Me.lblMatricula.Text = "Matrícula"
        '
        'lblTipoDoc
        '
        Me.lblTipoDoc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoDoc.Appearance.Options.UseFont = True
        Me.lblTipoDoc.Appearance.Options.UseTextOptions = True
        Me.lblTipoDoc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblTipoDoc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblTipoDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipoDoc.Location = New System.Drawing.Point(3, 87)
        Me.lblTipoDoc.Name = "lblTipoDoc"
        Me.lblTipoDoc.Size = New System.Drawing.Size(228, 15)
        Me.lblTipoDoc.TabIndex = 1
        Me.lblTipoDoc.Text = "Tipo Doc."
        '
        'lblNumeroDoc
        '
        Me.lblNumeroDoc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeroDoc.Appearance.Options.UseFont = True
        Me.lblNumeroDoc.Appearance.Options.UseTextOptions = True
        Me.lblNumeroDoc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblNumeroDoc.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblNumeroDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNumeroDoc.Location = New System.Drawing.Point(3, 129)
        Me.lblNumeroDoc.Name = "lblNumeroDoc"
        Me.lblNumeroDoc.Size = New System.Drawing.Size(228, 15)
        Me.lblNumeroDoc.TabIndex = 2
        Me.lblNumeroDoc.Text = "Nº Doc."
        '
        'txtMatricula
        '
        Me.txtMatricula.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMatricula.Location = New System.Drawing.Point(3, 24)
        Me.txtMatricula.MenuManager = Me.RibbonControl1
        Me.txtMatricula.Name = "txtMatricula"
        Me.txtMatricula.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMatricula.Properties.Appearance.Options.UseFont = True
        Me.txtMatricula.Size = New System.Drawing.Size(228, 20)
        Me.txtMatricula.TabIndex = 3
        '
        'txtNumeroDoc
        '
        Me.txtNumeroDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumeroDoc.Enabled = False
        Me.txtNumeroDoc.Location = New System.Drawing.Point(3, 151)
        Me.txtNumeroDoc.MenuManager = Me.RibbonControl1
        Me.txtNumeroDoc.Name = "txtNumeroDoc"
        Me.txtNumeroDoc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDoc.Properties.Appearance.Options.UseFont = True
        Me.txtNumeroDoc.Size = New System.Drawing.Size(228, 20)
        Me.txtNumeroDoc.TabIndex = 4
        '
        'glueTipoDoc
        '
        Me.glueTipoDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueTipoDoc.Location = New System.Drawing.Point(3, 108)
        Me.glueTipoDoc.MenuManager = Me.RibbonControl1
        Me.glueTipoDoc.Name = "glueTipoDoc"
        Me.glueTipoDoc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.glueTipoDoc.Properties.Appearance.Options.UseFont = True
        Me.glueTipoDoc.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueTipoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueTipoDoc.Properties.NullText = ""
        Me.glueTipoDoc.Properties.PopupView = Me.gluevTipoDoc
        Me.glueTipoDoc.Properties.PopupWidthMode = DevExpress.XtraEditors.PopupWidthMode.ContentWidth
        Me.glueTipoDoc.Properties.ShowFooter = False
        Me.glueTipoDoc.Size = New System.Drawing.Size(228, 20)
        Me.glueTipoDoc.TabIndex = 5
        '
        'gluevTipoDoc
        '
        Me.gluevTipoDoc.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevTipoDoc.Name = "gluevTipoDoc"
        Me.gluevTipoDoc.OptionsCustomization.AllowColumnMoving = False
        Me.gluevTipoDoc.OptionsCustomization.AllowFilter = False
        Me.gluevTipoDoc.OptionsCustomization.AllowGroup = False
        Me.gluevTipoDoc.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevTipoDoc.OptionsFind.ShowCloseButton = False
        Me.gluevTipoDoc.OptionsFind.ShowFindButton = False
        Me.gluevTipoDoc.OptionsMenu.EnableColumnMenu = False
        Me.gluevTipoDoc.OptionsMenu.EnableFooterMenu = False
        Me.gluevTipoDoc.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevTipoDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevTipoDoc.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevTipoDoc.OptionsView.ColumnAutoWidth = False
        Me.gluevTipoDoc.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevTipoDoc.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevTipoDoc.OptionsView.ShowAutoFilterRow = True
        Me.gluevTipoDoc.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevTipoDoc.OptionsView.ShowGroupPanel = False
        Me.gluevTipoDoc.OptionsView.ShowIndicator = False
        '
        'lblMeioExpedicao
        '
        Me.lblMeioExpedicao.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeioExpedicao.Appearance.Options.UseFont = True
        Me.lblMeioExpedicao.Appearance.Options.UseTextOptions = True
        Me.lblMeioExpedicao.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblMeioExpedicao.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblMeioExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMeioExpedicao.Location = New System.Drawing.Point(3, 45)
        Me.lblMeioExpedicao.Name = "lblMeioExpedicao"
        Me.lblMeioExpedicao.Size = New System.Drawing.Size(228, 15)
        Me.lblMeioExpedicao.TabIndex = 6
        Me.lblMeioExpedicao.Text = "Meio de Expedição"
        '
        'glueMeioExpedicao
        '
        Me.glueMeioExpedicao.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueMeioExpedicao.Location = New System.Drawing.Point(3, 66)
        Me.glueMeioExpedicao.MenuManager = Me.RibbonControl1
        Me.glueMeioExpedicao.Name = "glueMeioExpedicao"
        Me.glueMeioExpedicao.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueMeioExpedicao.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueMeioExpedicao.Properties.NullText = ""
        Me.glueMeioExpedicao.Properties.PopupView = Me.gluevMeioExpedicao
        Me.glueMeioExpedicao.Properties.ShowFooter = False
        Me.glueMeioExpedicao.Size = New System.Drawing.Size(228, 20)
        Me.glueMeioExpedicao.TabIndex = 7
        '
        'gluevMeioExpedicao
        '
        Me.gluevMeioExpedicao.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gluevMeioExpedicao.Appearance.Row.Options.UseFont = True
        Me.gluevMeioExpedicao.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevMeioExpedicao.Name = "gluevMeioExpedicao"
        Me.gluevMeioExpedicao.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevMeioExpedicao.OptionsView.ShowGroupPanel = False
        '
        'gbInfoExpedicao
        '
        Me.gbInfoExpedicao.Controls.Add(Me.tlpExpedicao)
        Me.gbInfoExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbInfoExpedicao.Location = New System.Drawing.Point(3, 3)
        Me.gbInfoExpedicao.Name = "gbInfoExpedicao"
        Me.gbInfoExpedicao.Size = New System.Drawing.Size(945, 194)
        Me.gbInfoExpedicao.TabIndex = 2
        Me.gbInfoExpedicao.TabStop = False
        Me.gbInfoExpedicao.Text = "Info. Expedição"
        '
        'gbInfo
        '
        Me.gbInfo.Controls.Add(Me.TableLayoutPanel1)
        Me.gbInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbInfo.Location = New System.Drawing.Point(3, 231)
        Me.gbInfo.Name = "gbInfo"
        Me.gbInfo.Size = New System.Drawing.Size(1203, 303)
        Me.gbInfo.TabIndex = 13
        Me.gbInfo.TabStop = False
        Me.gbInfo.Text = "Informação"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbArtigos, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbFolhaExpedicao, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1197, 284)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gbArtigos
        '
        Me.gbArtigos.Controls.Add(Me.gcArtigosOf)
        Me.gbArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbArtigos.Location = New System.Drawing.Point(3, 3)
        Me.gbArtigos.Name = "gbArtigos"
        Me.gbArtigos.Size = New System.Drawing.Size(592, 278)
        Me.gbArtigos.TabIndex = 4
        Me.gbArtigos.TabStop = False
        Me.gbArtigos.Text = "Artigos"
        '
        'gbFolhaExpedicao
        '
        Me.gbFolhaExpedicao.Controls.Add(Me.gcFolhaExpedicao)
        Me.gbFolhaExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbFolhaExpedicao.Location = New System.Drawing.Point(601, 3)
        Me.gbFolhaExpedicao.Name = "gbFolhaExpedicao"
        Me.gbFolhaExpedicao.Size = New System.Drawing.Size(593, 278)
        Me.gbFolhaExpedicao.TabIndex = 3
        Me.gbFolhaExpedicao.TabStop = False
        Me.gbFolhaExpedicao.Text = "Folha de Expedição"
        '
        'gcFolhaExpedicao
        '
        Me.gcFolhaExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFolhaExpedicao.Location = New System.Drawing.Point(3, 16)
        Me.gcFolhaExpedicao.MainView = Me.gc_gvFolhaExpedicao
        Me.gcFolhaExpedicao.MenuManager = Me.RibbonControl1
        Me.gcFolhaExpedicao.Name = "gcFolhaExpedicao"
        Me.gcFolhaExpedicao.Size = New System.Drawing.Size(587, 259)
        Me.gcFolhaExpedicao.TabIndex = 0
        Me.gcFolhaExpedicao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvFolhaExpedicao})
        '
        'gc_gvFolhaExpedicao
        '
        Me.gc_gvFolhaExpedicao.GridControl = Me.gcFolhaExpedicao
        Me.gc_gvFolhaExpedicao.Name = "gc_gvFolhaExpedicao"
        Me.gc_gvFolhaExpedicao.OptionsBehavior.Editable = False
        Me.gc_gvFolhaExpedicao.OptionsView.ColumnAutoWidth = False
        Me.gc_gvFolhaExpedicao.OptionsView.ShowGroupPanel = False
        Me.gc_gvFolhaExpedicao.OptionsView.ShowIndicator = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.gbExpedicao, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.gbInfo, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 118)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 228.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1209, 537)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'FormExpedicao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1209, 655)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormExpedicao"
        Me.Text = "Expedição Confeção"
        CType(Me.txtSSCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArtigosOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigosOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueConfecao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevConfecao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpExpedicao.ResumeLayout(False)
        Me.tlpExpedicao.PerformLayout()
        CType(Me.txtNumOf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAnulado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumExp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExpedicao.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.gbInfoGuia.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.txtMatricula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumeroDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueMeioExpedicao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevMeioExpedicao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbInfoExpedicao.ResumeLayout(False)
        Me.gbInfo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbArtigos.ResumeLayout(False)
        Me.gbFolhaExpedicao.ResumeLayout(False)
        CType(Me.gcFolhaExpedicao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvFolhaExpedicao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSSCC As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSSCC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents gcArtigosOf As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvArtigosOf As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblConfecao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueConfecao As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevConfecao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAssociar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpExpedicao As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents btnNovo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGuardar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEliminar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFechar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPrimeiro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUltimo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnterior As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeguinte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRefreshCombos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgNavegacao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgEdicao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgFechar As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gbExpedicao As System.Windows.Forms.GroupBox
    Friend WithEvents gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblData As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtmDataExpedicao As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbArtigos As System.Windows.Forms.GroupBox
    Friend WithEvents gbFolhaExpedicao As System.Windows.Forms.GroupBox
    Friend WithEvents gcFolhaExpedicao As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvFolhaExpedicao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtNumOf As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnGuia As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lblExpedicao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNumExp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAnulado As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gbInfoGuia As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMatricula As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTipoDoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNumeroDoc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtMatricula As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNumeroDoc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glueTipoDoc As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevTipoDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gbInfoExpedicao As System.Windows.Forms.GroupBox
    Friend WithEvents lblMeioExpedicao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glueMeioExpedicao As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevMeioExpedicao As DevExpress.XtraGrid.Views.Grid.GridView
End Class

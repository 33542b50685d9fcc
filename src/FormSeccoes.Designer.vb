<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSeccoes
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSeccoes))
        Me.rpgNavegacao = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.txtCodigo = New DevExpress.XtraEditors.TextEdit()
        Me.lblCodMotivo = New DevExpress.XtraEditors.LabelControl()
        Me.rbSeccoes = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnNovo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGuardar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEliminar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFechar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPrimeiro = New DevExpress.XtraBars.BarButtonItem()
        Me.btnUltimo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAnterior = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSeguinte = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSeccoes = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSeccoes = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgFechar = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.gcSeccoes = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvSeccoes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tlpSeccoes = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTabela = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDescricao = New DevExpress.XtraEditors.TextEdit()
        Me.lblDescricao = New DevExpress.XtraEditors.LabelControl()
        Me.btnLimpar = New DevExpress.XtraEditors.SimpleButton()
        Me.chkEliminado = New DevExpress.XtraEditors.CheckEdit()
        Me.btnAdicionar = New DevExpress.XtraEditors.SimpleButton()
        Me.chkExterno = New DevExpress.XtraEditors.CheckEdit()
        Me.chkProducao = New DevExpress.XtraEditors.CheckEdit()
        Me.glueOrdem = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevOrdem = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvSeccoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpSeccoes.SuspendLayout()
        Me.tlpTabela.SuspendLayout()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEliminado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExterno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkProducao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueOrdem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevOrdem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rpgNavegacao
        '
        Me.rpgNavegacao.Name = "rpgNavegacao"
        Me.rpgNavegacao.ShowCaptionButton = False
        Me.rpgNavegacao.Text = "Navegação"
        Me.rpgNavegacao.Visible = False
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Navegação"
        Me.RibbonPageGroup1.Visible = False
        '
        'txtCodigo
        '
        Me.txtCodigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(80, 4)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(89, 20)
        Me.txtCodigo.TabIndex = 5
        '
        'lblCodMotivo
        '
        Me.lblCodMotivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCodMotivo.Location = New System.Drawing.Point(3, 3)
        Me.lblCodMotivo.Name = "lblCodMotivo"
        Me.lblCodMotivo.Size = New System.Drawing.Size(71, 22)
        Me.lblCodMotivo.TabIndex = 4
        Me.lblCodMotivo.Text = "Código Secção"
        '
        'rbSeccoes
        '
        Me.rbSeccoes.AllowMdiChildButtons = False
        Me.rbSeccoes.AllowMinimizeRibbon = False
        '
        '
        '
        Me.rbSeccoes.ExpandCollapseItem.Id = 0
        Me.rbSeccoes.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rbSeccoes.ExpandCollapseItem, Me.btnNovo, Me.btnGuardar, Me.btnEliminar, Me.btnFechar, Me.btnPrimeiro, Me.btnUltimo, Me.btnAnterior, Me.btnSeguinte})
        Me.rbSeccoes.ItemsVertAlign = DevExpress.Utils.VertAlignment.Top
        Me.rbSeccoes.Location = New System.Drawing.Point(0, 0)
        Me.rbSeccoes.MaxItemId = 14
        Me.rbSeccoes.Name = "rbSeccoes"
        Me.rbSeccoes.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSeccoes})
        Me.rbSeccoes.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.rbSeccoes.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.rbSeccoes.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.rbSeccoes.ShowQatLocationSelector = False
        Me.rbSeccoes.ShowToolbarCustomizeItem = False
        Me.rbSeccoes.Size = New System.Drawing.Size(887, 120)
        Me.rbSeccoes.Toolbar.ShowCustomizeItem = False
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
        Me.btnGuardar.Caption = "Gravar"
        Me.btnGuardar.CausesValidation = True
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Id = 2
        Me.btnGuardar.ImageOptions.Image = My.Resources.Resources.gravar26
        Me.btnGuardar.ImageOptions.LargeImage = My.Resources.Resources.gravar26
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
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
        Me.btnFechar.Caption = "Sair"
        Me.btnFechar.CausesValidation = True
        Me.btnFechar.Id = 4
        Me.btnFechar.ImageOptions.Image = My.Resources.Resources.sair26
        Me.btnFechar.ImageOptions.LargeImage = My.Resources.Resources.sair26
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
        'rpSeccoes
        '
        Me.rpSeccoes.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSeccoes, Me.rpgFechar})
        Me.rpSeccoes.Name = "rpSeccoes"
        Me.rpSeccoes.Text = "Base"
        '
        'rpgSeccoes
        '
        Me.rpgSeccoes.ItemLinks.Add(Me.btnAnterior)
        Me.rpgSeccoes.ItemLinks.Add(Me.btnSeguinte)
        Me.rpgSeccoes.ItemLinks.Add(Me.btnPrimeiro)
        Me.rpgSeccoes.ItemLinks.Add(Me.btnUltimo)
        Me.rpgSeccoes.Name = "rpgSeccoes"
        Me.rpgSeccoes.ShowCaptionButton = False
        Me.rpgSeccoes.Text = "Navegação"
        Me.rpgSeccoes.Visible = False
        '
        'rpgFechar
        '
        Me.rpgFechar.ItemLinks.Add(Me.btnGuardar)
        Me.rpgFechar.ItemLinks.Add(Me.btnFechar)
        Me.rpgFechar.Name = "rpgFechar"
        Me.rpgFechar.ShowCaptionButton = False
        '
        'gcSeccoes
        '
        Me.gcSeccoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSeccoes.Location = New System.Drawing.Point(3, 37)
        Me.gcSeccoes.MainView = Me.gc_gvSeccoes
        Me.gcSeccoes.MenuManager = Me.rbSeccoes
        Me.gcSeccoes.Name = "gcSeccoes"
        Me.gcSeccoes.Size = New System.Drawing.Size(881, 438)
        Me.gcSeccoes.TabIndex = 6
        Me.gcSeccoes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvSeccoes})
        '
        'gc_gvSeccoes
        '
        Me.gc_gvSeccoes.GridControl = Me.gcSeccoes
        Me.gc_gvSeccoes.Name = "gc_gvSeccoes"
        Me.gc_gvSeccoes.OptionsBehavior.Editable = False
        Me.gc_gvSeccoes.OptionsView.ShowGroupPanel = False
        Me.gc_gvSeccoes.OptionsView.ShowIndicator = False
        '
        'tlpSeccoes
        '
        Me.tlpSeccoes.ColumnCount = 1
        Me.tlpSeccoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSeccoes.Controls.Add(Me.gcSeccoes, 0, 1)
        Me.tlpSeccoes.Controls.Add(Me.tlpTabela, 0, 0)
        Me.tlpSeccoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSeccoes.Location = New System.Drawing.Point(0, 120)
        Me.tlpSeccoes.Name = "tlpSeccoes"
        Me.tlpSeccoes.RowCount = 2
        Me.tlpSeccoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.322176!))
        Me.tlpSeccoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.67783!))
        Me.tlpSeccoes.Size = New System.Drawing.Size(887, 478)
        Me.tlpSeccoes.TabIndex = 7
        '
        'tlpTabela
        '
        Me.tlpTabela.ColumnCount = 10
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.75116!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.82617!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.495706!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.27469!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.853576!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.945517!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.264472!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.75596!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.33274!))
        Me.tlpTabela.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.33274!))
        Me.tlpTabela.Controls.Add(Me.txtDescricao, 3, 0)
        Me.tlpTabela.Controls.Add(Me.lblDescricao, 2, 0)
        Me.tlpTabela.Controls.Add(Me.txtCodigo, 1, 0)
        Me.tlpTabela.Controls.Add(Me.lblCodMotivo, 0, 0)
        Me.tlpTabela.Controls.Add(Me.btnLimpar, 9, 0)
        Me.tlpTabela.Controls.Add(Me.chkEliminado, 8, 0)
        Me.tlpTabela.Controls.Add(Me.btnAdicionar, 7, 0)
        Me.tlpTabela.Controls.Add(Me.chkExterno, 6, 0)
        Me.tlpTabela.Controls.Add(Me.chkProducao, 5, 0)
        Me.tlpTabela.Controls.Add(Me.glueOrdem, 4, 0)
        Me.tlpTabela.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTabela.Location = New System.Drawing.Point(3, 3)
        Me.tlpTabela.Name = "tlpTabela"
        Me.tlpTabela.RowCount = 1
        Me.tlpTabela.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTabela.Size = New System.Drawing.Size(881, 28)
        Me.tlpTabela.TabIndex = 7
        '
        'txtDescricao
        '
        Me.txtDescricao.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescricao.Location = New System.Drawing.Point(232, 4)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(155, 20)
        Me.txtDescricao.TabIndex = 7
        '
        'lblDescricao
        '
        Me.lblDescricao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescricao.Location = New System.Drawing.Point(175, 3)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(51, 22)
        Me.lblDescricao.TabIndex = 6
        Me.lblDescricao.Text = "Descrição"
        '
        'btnLimpar
        '
        Me.btnLimpar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLimpar.Location = New System.Drawing.Point(808, 3)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(70, 22)
        Me.btnLimpar.TabIndex = 12
        Me.btnLimpar.Text = "Novo"
        '
        'chkEliminado
        '
        Me.chkEliminado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEliminado.Location = New System.Drawing.Point(735, 3)
        Me.chkEliminado.MenuManager = Me.rbSeccoes
        Me.chkEliminado.Name = "chkEliminado"
        Me.chkEliminado.Properties.Caption = "Inativo"
        Me.chkEliminado.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEliminado.Size = New System.Drawing.Size(67, 22)
        Me.chkEliminado.TabIndex = 11
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionar.Location = New System.Drawing.Point(605, 3)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(124, 22)
        Me.btnAdicionar.TabIndex = 10
        Me.btnAdicionar.Text = "Adicionar/Alterar"
        '
        'chkExterno
        '
        Me.chkExterno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkExterno.Location = New System.Drawing.Point(541, 3)
        Me.chkExterno.MenuManager = Me.rbSeccoes
        Me.chkExterno.Name = "chkExterno"
        Me.chkExterno.Properties.Caption = "Externo"
        Me.chkExterno.Size = New System.Drawing.Size(58, 22)
        Me.chkExterno.TabIndex = 9
        '
        'chkProducao
        '
        Me.chkProducao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkProducao.Location = New System.Drawing.Point(471, 3)
        Me.chkProducao.MenuManager = Me.rbSeccoes
        Me.chkProducao.Name = "chkProducao"
        Me.chkProducao.Properties.Caption = "Produção"
        Me.chkProducao.Size = New System.Drawing.Size(64, 22)
        Me.chkProducao.TabIndex = 8
        '
        'glueOrdem
        '
        Me.glueOrdem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueOrdem.Location = New System.Drawing.Point(393, 4)
        Me.glueOrdem.MenuManager = Me.rbSeccoes
        Me.glueOrdem.Name = "glueOrdem"
        Me.glueOrdem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueOrdem.Properties.NullText = "Ordem"
        Me.glueOrdem.Properties.PopupView = Me.gluevOrdem
        Me.glueOrdem.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.glueOrdem.Size = New System.Drawing.Size(72, 20)
        Me.glueOrdem.TabIndex = 13
        '
        'gluevOrdem
        '
        Me.gluevOrdem.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevOrdem.Name = "gluevOrdem"
        Me.gluevOrdem.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevOrdem.OptionsView.ShowGroupPanel = False
        '
        'FormSeccoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 598)
        Me.Controls.Add(Me.tlpSeccoes)
        Me.Controls.Add(Me.rbSeccoes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSeccoes"
        Me.Text = "Secções"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.txtCodigo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvSeccoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpSeccoes.ResumeLayout(False)
        Me.tlpTabela.ResumeLayout(False)
        Me.tlpTabela.PerformLayout()
        CType(Me.txtDescricao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEliminado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExterno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkProducao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueOrdem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevOrdem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rpgNavegacao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents txtCodigo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCodMotivo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rbSeccoes As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents btnNovo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGuardar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEliminar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFechar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPrimeiro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUltimo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnterior As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeguinte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpSeccoes As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSeccoes As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgFechar As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcSeccoes As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvSeccoes As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tlpSeccoes As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTabela As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDescricao As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDescricao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkProducao As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkExterno As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnAdicionar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkEliminado As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnLimpar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glueOrdem As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevOrdem As DevExpress.XtraGrid.Views.Grid.GridView
End Class

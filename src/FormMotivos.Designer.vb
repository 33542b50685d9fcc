<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMotivos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMotivos))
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
        Me.lblMotivo = New DevExpress.XtraEditors.LabelControl()
        Me.lblCodMotivo = New DevExpress.XtraEditors.LabelControl()
        Me.txtCodMotivo = New DevExpress.XtraEditors.TextEdit()
        Me.txtDescricaoMotivo = New DevExpress.XtraEditors.TextEdit()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.chkQuebra = New DevExpress.XtraEditors.CheckEdit()
        Me.chkInterrupcao = New DevExpress.XtraEditors.CheckEdit()
        Me.btnAdicionar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLimpar = New DevExpress.XtraEditors.SimpleButton()
        Me.chkEliminado = New DevExpress.XtraEditors.CheckEdit()
        Me.gcMotivos = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvMotivos = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodMotivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescricaoMotivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlp.SuspendLayout()
        CType(Me.chkQuebra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInterrupcao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEliminado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcMotivos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvMotivos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RibbonControl1.MaxItemId = 14
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(887, 120)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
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
        Me.rpgFechar.Name = "rpgFechar"
        Me.rpgFechar.ShowCaptionButton = False
        '
        'lblMotivo
        '
        Me.lblMotivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMotivo.Location = New System.Drawing.Point(138, 3)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(82, 22)
        Me.lblMotivo.TabIndex = 1
        Me.lblMotivo.Text = "Descrição Motivo"
        '
        'lblCodMotivo
        '
        Me.lblCodMotivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCodMotivo.Location = New System.Drawing.Point(3, 3)
        Me.lblCodMotivo.Name = "lblCodMotivo"
        Me.lblCodMotivo.Size = New System.Drawing.Size(65, 22)
        Me.lblCodMotivo.TabIndex = 2
        Me.lblCodMotivo.Text = "Código Motivo"
        '
        'txtCodMotivo
        '
        Me.txtCodMotivo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCodMotivo.Enabled = False
        Me.txtCodMotivo.Location = New System.Drawing.Point(74, 4)
        Me.txtCodMotivo.MenuManager = Me.RibbonControl1
        Me.txtCodMotivo.Name = "txtCodMotivo"
        Me.txtCodMotivo.Size = New System.Drawing.Size(53, 20)
        Me.txtCodMotivo.TabIndex = 3
        '
        'txtDescricaoMotivo
        '
        Me.txtDescricaoMotivo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDescricaoMotivo.Location = New System.Drawing.Point(226, 4)
        Me.txtDescricaoMotivo.MenuManager = Me.RibbonControl1
        Me.txtDescricaoMotivo.Name = "txtDescricaoMotivo"
        Me.txtDescricaoMotivo.Size = New System.Drawing.Size(282, 20)
        Me.txtDescricaoMotivo.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tlp, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gcMotivos, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 120)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.112971!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.88703!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(887, 478)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'tlp
        '
        Me.tlp.ColumnCount = 9
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.286038!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.491487!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.32917!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.48468!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.10216!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.718502!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.80477!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.994325!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.172531!))
        Me.tlp.Controls.Add(Me.chkQuebra, 5, 0)
        Me.tlp.Controls.Add(Me.txtCodMotivo, 1, 0)
        Me.tlp.Controls.Add(Me.lblMotivo, 2, 0)
        Me.tlp.Controls.Add(Me.txtDescricaoMotivo, 3, 0)
        Me.tlp.Controls.Add(Me.lblCodMotivo, 0, 0)
        Me.tlp.Controls.Add(Me.chkInterrupcao, 4, 0)
        Me.tlp.Controls.Add(Me.btnAdicionar, 6, 0)
        Me.tlp.Controls.Add(Me.btnLimpar, 7, 0)
        Me.tlp.Controls.Add(Me.chkEliminado, 8, 0)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(3, 3)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 1
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Size = New System.Drawing.Size(881, 28)
        Me.tlp.TabIndex = 7
        '
        'chkQuebra
        '
        Me.chkQuebra.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkQuebra.Location = New System.Drawing.Point(600, 3)
        Me.chkQuebra.MenuManager = Me.RibbonControl1
        Me.chkQuebra.Name = "chkQuebra"
        Me.chkQuebra.Properties.Caption = "Quebra"
        Me.chkQuebra.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkQuebra.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkQuebra.Size = New System.Drawing.Size(60, 22)
        Me.chkQuebra.TabIndex = 6
        '
        'chkInterrupcao
        '
        Me.chkInterrupcao.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkInterrupcao.Location = New System.Drawing.Point(514, 3)
        Me.chkInterrupcao.MenuManager = Me.RibbonControl1
        Me.chkInterrupcao.Name = "chkInterrupcao"
        Me.chkInterrupcao.Properties.Caption = "Interrupção"
        Me.chkInterrupcao.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkInterrupcao.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkInterrupcao.Size = New System.Drawing.Size(80, 22)
        Me.chkInterrupcao.TabIndex = 5
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionar.Location = New System.Drawing.Point(666, 3)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(95, 22)
        Me.btnAdicionar.TabIndex = 7
        Me.btnAdicionar.Text = "Adicionar/Alterar"
        '
        'btnLimpar
        '
        Me.btnLimpar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLimpar.Location = New System.Drawing.Point(767, 3)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(36, 22)
        Me.btnLimpar.TabIndex = 8
        Me.btnLimpar.Text = "Novo"
        '
        'chkEliminado
        '
        Me.chkEliminado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEliminado.Location = New System.Drawing.Point(809, 3)
        Me.chkEliminado.MenuManager = Me.RibbonControl1
        Me.chkEliminado.Name = "chkEliminado"
        Me.chkEliminado.Properties.Caption = "Eliminado"
        Me.chkEliminado.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEliminado.Size = New System.Drawing.Size(69, 22)
        Me.chkEliminado.TabIndex = 9
        '
        'gcMotivos
        '
        Me.gcMotivos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcMotivos.Location = New System.Drawing.Point(3, 37)
        Me.gcMotivos.MainView = Me.gc_gvMotivos
        Me.gcMotivos.MenuManager = Me.RibbonControl1
        Me.gcMotivos.Name = "gcMotivos"
        Me.gcMotivos.Size = New System.Drawing.Size(881, 438)
        Me.gcMotivos.TabIndex = 8
        Me.gcMotivos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvMotivos})
        '
        'gc_gvMotivos
        '
        Me.gc_gvMotivos.GridControl = Me.gcMotivos
        Me.gc_gvMotivos.Name = "gc_gvMotivos"
        Me.gc_gvMotivos.OptionsBehavior.Editable = False
        Me.gc_gvMotivos.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvMotivos.OptionsView.ColumnAutoWidth = False
        Me.gc_gvMotivos.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvMotivos.OptionsView.ShowGroupPanel = False
        Me.gc_gvMotivos.OptionsView.ShowIndicator = False
        '
        'FormMotivos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 598)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMotivos"
        Me.Text = "Motivos"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodMotivo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescricaoMotivo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        CType(Me.chkQuebra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInterrupcao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEliminado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcMotivos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvMotivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents btnNovo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGuardar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEliminar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFechar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPrimeiro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUltimo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAnterior As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSeguinte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgNavegacao As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgFechar As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents lblMotivo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCodMotivo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCodMotivo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescricaoMotivo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkQuebra As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInterrupcao As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents gcMotivos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvMotivos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAdicionar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLimpar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkEliminado As DevExpress.XtraEditors.CheckEdit
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGeneros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGeneros))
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
        Me.lblGenero = New DevExpress.XtraEditors.LabelControl()
        Me.lblCodGenero = New DevExpress.XtraEditors.LabelControl()
        Me.txtCodGenero = New DevExpress.XtraEditors.TextEdit()
        Me.txtDescricaoGenero = New DevExpress.XtraEditors.TextEdit()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAdicionar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLimpar = New DevExpress.XtraEditors.SimpleButton()
        Me.chkEliminado = New DevExpress.XtraEditors.CheckEdit()
        Me.gcGenero = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvGenero = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodGenero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescricaoGenero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlp.SuspendLayout()
        CType(Me.chkEliminado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcGenero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvGenero, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RibbonControl1.Size = New System.Drawing.Size(887, 118)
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
        'lblGenero
        '
        Me.lblGenero.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGenero.Location = New System.Drawing.Point(167, 3)
        Me.lblGenero.Name = "lblGenero"
        Me.lblGenero.Size = New System.Drawing.Size(101, 22)
        Me.lblGenero.TabIndex = 1
        Me.lblGenero.Text = "Descrição Motivo"
        '
        'lblCodGenero
        '
        Me.lblCodGenero.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCodGenero.Location = New System.Drawing.Point(3, 3)
        Me.lblCodGenero.Name = "lblCodGenero"
        Me.lblCodGenero.Size = New System.Drawing.Size(80, 22)
        Me.lblCodGenero.TabIndex = 2
        Me.lblCodGenero.Text = "Código Motivo"
        '
        'txtCodGenero
        '
        Me.txtCodGenero.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodGenero.Enabled = False
        Me.txtCodGenero.Location = New System.Drawing.Point(89, 4)
        Me.txtCodGenero.MenuManager = Me.RibbonControl1
        Me.txtCodGenero.Name = "txtCodGenero"
        Me.txtCodGenero.Size = New System.Drawing.Size(72, 20)
        Me.txtCodGenero.TabIndex = 3
        '
        'txtDescricaoGenero
        '
        Me.txtDescricaoGenero.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescricaoGenero.Location = New System.Drawing.Point(274, 4)
        Me.txtDescricaoGenero.MenuManager = Me.RibbonControl1
        Me.txtDescricaoGenero.Name = "txtDescricaoGenero"
        Me.txtDescricaoGenero.Size = New System.Drawing.Size(342, 20)
        Me.txtDescricaoGenero.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tlp, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gcGenero, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 118)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.112971!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.88703!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(887, 480)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'tlp
        '
        Me.tlp.ColumnCount = 7
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.798656!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.859059!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.21476!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.59732!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.95973!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.90604!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.664429!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp.Controls.Add(Me.txtCodGenero, 1, 0)
        Me.tlp.Controls.Add(Me.lblGenero, 2, 0)
        Me.tlp.Controls.Add(Me.txtDescricaoGenero, 3, 0)
        Me.tlp.Controls.Add(Me.lblCodGenero, 0, 0)
        Me.tlp.Controls.Add(Me.btnAdicionar, 4, 0)
        Me.tlp.Controls.Add(Me.btnLimpar, 5, 0)
        Me.tlp.Controls.Add(Me.chkEliminado, 6, 0)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(3, 3)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 1
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Size = New System.Drawing.Size(881, 28)
        Me.tlp.TabIndex = 7
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionar.Location = New System.Drawing.Point(622, 3)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(116, 22)
        Me.btnAdicionar.TabIndex = 7
        Me.btnAdicionar.Text = "Adicionar/Alterar"
        '
        'btnLimpar
        '
        Me.btnLimpar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLimpar.Location = New System.Drawing.Point(744, 3)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(46, 22)
        Me.btnLimpar.TabIndex = 8
        Me.btnLimpar.Text = "Novo"
        '
        'chkEliminado
        '
        Me.chkEliminado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEliminado.Location = New System.Drawing.Point(796, 3)
        Me.chkEliminado.MenuManager = Me.RibbonControl1
        Me.chkEliminado.Name = "chkEliminado"
        Me.chkEliminado.Properties.Caption = "Eliminado"
        Me.chkEliminado.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEliminado.Size = New System.Drawing.Size(82, 22)
        Me.chkEliminado.TabIndex = 9
        '
        'gcGenero
        '
        Me.gcGenero.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGenero.Location = New System.Drawing.Point(3, 37)
        Me.gcGenero.MainView = Me.gc_gvGenero
        Me.gcGenero.MenuManager = Me.RibbonControl1
        Me.gcGenero.Name = "gcGenero"
        Me.gcGenero.Size = New System.Drawing.Size(881, 440)
        Me.gcGenero.TabIndex = 8
        Me.gcGenero.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvGenero})
        '
        'gc_gvGenero
        '
        Me.gc_gvGenero.GridControl = Me.gcGenero
        Me.gc_gvGenero.Name = "gc_gvGenero"
        Me.gc_gvGenero.OptionsBehavior.Editable = False
        Me.gc_gvGenero.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gc_gvGenero.OptionsView.ColumnAutoWidth = False
        Me.gc_gvGenero.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvGenero.OptionsView.ShowGroupPanel = False
        Me.gc_gvGenero.OptionsView.ShowIndicator = False
        '
        'FormGeneros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 598)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormGeneros"
        Me.Text = "Géneros"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodGenero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescricaoGenero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        CType(Me.chkEliminado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcGenero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvGenero, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblGenero As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCodGenero As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCodGenero As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescricaoGenero As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcGenero As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvGenero As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnAdicionar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLimpar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkEliminado As DevExpress.XtraEditors.CheckEdit
End Class

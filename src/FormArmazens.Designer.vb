<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArmazens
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormArmazens))
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.lblDescricao = New System.Windows.Forms.Label()
        Me.lblId = New System.Windows.Forms.Label()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.sbAtualizar = New DevExpress.XtraEditors.SimpleButton()
        Me.sbNovaLinha = New DevExpress.XtraEditors.SimpleButton()
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl()
        Me.sbFechar = New DevExpress.XtraEditors.SimpleButton()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.sbGravar = New DevExpress.XtraEditors.SimpleButton()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.sbEliminar = New DevExpress.XtraEditors.SimpleButton()
        Me.lblRececao = New System.Windows.Forms.Label()
        Me.chkRececao = New DevExpress.XtraEditors.CheckEdit()
        Me.lblLocalizacao = New System.Windows.Forms.LinkLabel()
        Me.lblCodigoERP = New System.Windows.Forms.Label()
        Me.glueCodigoERP = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevCodigoERP = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueLocalizacoes = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLocalizacoes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.scc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gbInfo = New DevExpress.XtraEditors.GroupControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.bwDicionario = New System.ComponentModel.BackgroundWorker()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRececao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueCodigoERP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevCodigoERP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueLocalizacoes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevLocalizacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scc.SuspendLayout()
        CType(Me.gbInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbInfo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCodigo
        '
        Me.lblCodigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCodigo.Location = New System.Drawing.Point(3, 31)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(103, 31)
        Me.lblCodigo.TabIndex = 39
        Me.lblCodigo.Text = "Código"
        Me.lblCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescricao
        '
        Me.lblDescricao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescricao.Location = New System.Drawing.Point(3, 62)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(103, 31)
        Me.lblDescricao.TabIndex = 41
        Me.lblDescricao.Text = "Descrição"
        Me.lblDescricao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblId
        '
        Me.lblId.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblId.Location = New System.Drawing.Point(3, 0)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(103, 31)
        Me.lblId.TabIndex = 37
        Me.lblId.Text = "ID"
        Me.lblId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridControl1
        '
        Me.GridControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControl1.Location = New System.Drawing.Point(1, 3)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(739, 363)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.TabStop = False
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.EvenRow.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridView1.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView1.Appearance.FocusedRow.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.GridView1.Appearance.FocusedRow.Options.UseFont = True
        Me.GridView1.Appearance.HideSelectionRow.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.GridView1.Appearance.HideSelectionRow.Options.UseFont = True
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsBehavior.ReadOnly = True
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView1.OptionsFind.AllowFindPanel = False
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'sbAtualizar
        '
        Me.sbAtualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbAtualizar.ImageOptions.Image = CType(resources.GetObject("sbAtualizar.ImageOptions.Image"), System.Drawing.Image)
        Me.sbAtualizar.Location = New System.Drawing.Point(1027, 46)
        Me.sbAtualizar.Name = "sbAtualizar"
        Me.sbAtualizar.Size = New System.Drawing.Size(94, 53)
        Me.sbAtualizar.TabIndex = 10
        Me.sbAtualizar.Text = "Atualizar"
        '
        'sbNovaLinha
        '
        Me.sbNovaLinha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbNovaLinha.ImageOptions.Image = CType(resources.GetObject("sbNovaLinha.ImageOptions.Image"), System.Drawing.Image)
        Me.sbNovaLinha.Location = New System.Drawing.Point(3, 372)
        Me.sbNovaLinha.Name = "sbNovaLinha"
        Me.sbNovaLinha.Size = New System.Drawing.Size(95, 49)
        Me.sbNovaLinha.TabIndex = 7
        Me.sbNovaLinha.Text = "Novo"
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseTextOptions = True
        Me.lblTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblTitle.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(1136, 40)
        Me.lblTitle.TabIndex = 32
        Me.lblTitle.Text = "Edição de Armazéns"
        '
        'sbFechar
        '
        Me.sbFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbFechar.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.sbFechar.ImageOptions.ImageToTextIndent = 5
        Me.sbFechar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.sbFechar.Location = New System.Drawing.Point(633, 372)
        Me.sbFechar.Name = "sbFechar"
        Me.sbFechar.Size = New System.Drawing.Size(107, 49)
        Me.sbFechar.TabIndex = 11
        Me.sbFechar.Text = "Fechar"
        '
        'txtCodigo
        '
        Me.txtCodigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigo.Location = New System.Drawing.Point(112, 34)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(207, 21)
        Me.txtCodigo.TabIndex = 1
        '
        'txtDescricao
        '
        Me.txtDescricao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescricao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescricao.Location = New System.Drawing.Point(112, 65)
        Me.txtDescricao.MaxLength = 100
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(207, 21)
        Me.txtDescricao.TabIndex = 2
        '
        'sbGravar
        '
        Me.sbGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbGravar.ImageOptions.Image = CType(resources.GetObject("sbGravar.ImageOptions.Image"), System.Drawing.Image)
        Me.sbGravar.Location = New System.Drawing.Point(104, 372)
        Me.sbGravar.Name = "sbGravar"
        Me.sbGravar.Size = New System.Drawing.Size(95, 49)
        Me.sbGravar.TabIndex = 6
        Me.sbGravar.Text = "Gravar"
        '
        'txtId
        '
        Me.txtId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtId.Enabled = False
        Me.txtId.Location = New System.Drawing.Point(112, 3)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(207, 21)
        Me.txtId.TabIndex = 0
        '
        'sbEliminar
        '
        Me.sbEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbEliminar.ImageOptions.Image = My.Resources.Resources.apagar26
        Me.sbEliminar.Location = New System.Drawing.Point(1, 372)
        Me.sbEliminar.Name = "sbEliminar"
        Me.sbEliminar.Size = New System.Drawing.Size(95, 49)
        Me.sbEliminar.TabIndex = 9
        Me.sbEliminar.Text = "Eliminar"
        '
        'lblRececao
        '
        Me.lblRececao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRececao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRececao.Location = New System.Drawing.Point(3, 93)
        Me.lblRececao.Name = "lblRececao"
        Me.lblRececao.Size = New System.Drawing.Size(103, 31)
        Me.lblRececao.TabIndex = 85
        Me.lblRececao.Text = "Receção"
        Me.lblRececao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkRececao
        '
        Me.chkRececao.Location = New System.Drawing.Point(112, 96)
        Me.chkRececao.Name = "chkRececao"
        Me.chkRececao.Properties.AutoWidth = True
        Me.chkRececao.Properties.Caption = ""
        Me.chkRececao.Size = New System.Drawing.Size(19, 19)
        Me.chkRececao.TabIndex = 3
        '
        'lblLocalizacao
        '
        Me.lblLocalizacao.AutoSize = True
        Me.lblLocalizacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLocalizacao.Location = New System.Drawing.Point(3, 124)
        Me.lblLocalizacao.Name = "lblLocalizacao"
        Me.lblLocalizacao.Size = New System.Drawing.Size(103, 31)
        Me.lblLocalizacao.TabIndex = 90
        Me.lblLocalizacao.TabStop = True
        Me.lblLocalizacao.Text = "Localiz. de Receção"
        Me.lblLocalizacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCodigoERP
        '
        Me.lblCodigoERP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCodigoERP.Location = New System.Drawing.Point(3, 155)
        Me.lblCodigoERP.Name = "lblCodigoERP"
        Me.lblCodigoERP.Size = New System.Drawing.Size(103, 32)
        Me.lblCodigoERP.TabIndex = 92
        Me.lblCodigoERP.Text = "Cód. EticaData:"
        Me.lblCodigoERP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'glueCodigoERP
        '
        Me.glueCodigoERP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueCodigoERP.EditValue = ""
        Me.glueCodigoERP.Location = New System.Drawing.Point(112, 158)
        Me.glueCodigoERP.Name = "glueCodigoERP"
        Me.glueCodigoERP.Properties.ActionButtonIndex = 1
        Me.glueCodigoERP.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.glueCodigoERP.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.glueCodigoERP.Properties.Appearance.Options.UseFont = True
        Me.glueCodigoERP.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.glueCodigoERP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueCodigoERP.Properties.NullText = "Selecione um código..."
        Me.glueCodigoERP.Properties.NullValuePromptShowForEmptyValue = True
        Me.glueCodigoERP.Properties.PopupView = Me.gluevCodigoERP
        Me.glueCodigoERP.Properties.ShowFooter = False
        Me.glueCodigoERP.Size = New System.Drawing.Size(207, 20)
        Me.glueCodigoERP.TabIndex = 5
        '
        'gluevCodigoERP
        '
        Me.gluevCodigoERP.Appearance.EvenRow.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gluevCodigoERP.Appearance.EvenRow.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.gluevCodigoERP.Appearance.EvenRow.Options.UseBackColor = True
        Me.gluevCodigoERP.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gluevCodigoERP.Name = "gluevCodigoERP"
        Me.gluevCodigoERP.OptionsCustomization.AllowColumnMoving = False
        Me.gluevCodigoERP.OptionsCustomization.AllowFilter = False
        Me.gluevCodigoERP.OptionsCustomization.AllowGroup = False
        Me.gluevCodigoERP.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevCodigoERP.OptionsFind.ShowCloseButton = False
        Me.gluevCodigoERP.OptionsFind.ShowFindButton = False
        Me.gluevCodigoERP.OptionsMenu.EnableColumnMenu = False
        Me.gluevCodigoERP.OptionsMenu.EnableFooterMenu = False
        Me.gluevCodigoERP.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevCodigoERP.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevCodigoERP.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevCodigoERP.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevCodigoERP.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevCodigoERP.OptionsView.ShowAutoFilterRow = True
        Me.gluevCodigoERP.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevCodigoERP.OptionsView.ShowGroupPanel = False
        Me.gluevCodigoERP.OptionsView.ShowIndicator = False
        '
        'glueLocalizacoes
        '
        Me.glueLocalizacoes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.glueLocalizacoes.EditValue = ""
        Me.glueLocalizacoes.Location = New System.Drawing.Point(112, 127)
        Me.glueLocalizacoes.Name = "glueLocalizacoes"
        Me.glueLocalizacoes.Properties.ActionButtonIndex = 1
        Me.glueLocalizacoes.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.glueLocalizacoes.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.glueLocalizacoes.Properties.Appearance.Options.UseFont = True
        Me.glueLocalizacoes.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.glueLocalizacoes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.glueLocalizacoes.Properties.NullText = "Selecione uma loc. receção..."
        Me.glueLocalizacoes.Properties.NullValuePromptShowForEmptyValue = True
        Me.glueLocalizacoes.Properties.PopupView = Me.gluevLocalizacoes
        Me.glueLocalizacoes.Properties.ShowFooter = False
        Me.glueLocalizacoes.Size = New System.Drawing.Size(207, 20)
        Me.glueLocalizacoes.TabIndex = 4
        '
        'gluevLocalizacoes
        '
        Me.gluevLocalizacoes.Appearance.EvenRow.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gluevLocalizacoes.Appearance.EvenRow.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.gluevLocalizacoes.Appearance.EvenRow.Options.UseBackColor = True
        Me.gluevLocalizacoes.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gluevLocalizacoes.Name = "gluevLocalizacoes"
        Me.gluevLocalizacoes.OptionsCustomization.AllowColumnMoving = False
        Me.gluevLocalizacoes.OptionsCustomization.AllowFilter = False
        Me.gluevLocalizacoes.OptionsCustomization.AllowGroup = False
        Me.gluevLocalizacoes.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevLocalizacoes.OptionsFind.ShowCloseButton = False
        Me.gluevLocalizacoes.OptionsFind.ShowFindButton = False
        Me.gluevLocalizacoes.OptionsMenu.EnableColumnMenu = False
        Me.gluevLocalizacoes.OptionsMenu.EnableFooterMenu = False
        Me.gluevLocalizacoes.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevLocalizacoes.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevLocalizacoes.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevLocalizacoes.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevLocalizacoes.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevLocalizacoes.OptionsView.ShowAutoFilterRow = True
        Me.gluevLocalizacoes.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevLocalizacoes.OptionsView.ShowGroupPanel = False
        Me.gluevLocalizacoes.OptionsView.ShowIndicator = False
        '
        'scc
        '
        Me.scc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scc.Location = New System.Drawing.Point(12, 105)
        Me.scc.Name = "scc"
        '
        'scc.Panel1
        '
        Me.scc.Panel1.Controls.Add(Me.gbInfo)
        Me.scc.Panel1.Controls.Add(Me.sbNovaLinha)
        Me.scc.Panel1.Controls.Add(Me.sbGravar)
        Me.scc.Panel1.MinSize = 336
        Me.scc.Panel1.Text = "Panel1"
        '
        'scc.Panel2
        '
        Me.scc.Panel2.Controls.Add(Me.sbFechar)
        Me.scc.Panel2.Controls.Add(Me.GridControl1)
        Me.scc.Panel2.Controls.Add(Me.sbEliminar)
        Me.scc.Panel2.Text = "Panel2"
        Me.scc.Size = New System.Drawing.Size(1112, 424)
        Me.scc.SplitterPosition = 336
        Me.scc.TabIndex = 93
        Me.scc.Text = "SplitContainerControl1"
        '
        'gbInfo
        '
        Me.gbInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbInfo.Controls.Add(Me.TableLayoutPanel1)
        Me.gbInfo.Location = New System.Drawing.Point(4, 4)
        Me.gbInfo.Name = "gbInfo"
        Me.gbInfo.Size = New System.Drawing.Size(332, 215)
        Me.gbInfo.TabIndex = 0
        Me.gbInfo.Text = "Informações do Armazém"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblId, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkRececao, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCodigoERP, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCodigo, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLocalizacao, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDescricao, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCodigo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.glueCodigoERP, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtId, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.glueLocalizacoes, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDescricao, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRececao, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 26)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(322, 187)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'bwDicionario
        '
        '
        'FormArmazens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1136, 541)
        Me.Controls.Add(Me.scc)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.sbAtualizar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.LookAndFeel.SkinName = "Office 2016 Colorful"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "FormArmazens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GESTÃO DE ARMAZÉNS"
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRececao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueCodigoERP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevCodigoERP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueLocalizacoes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevLocalizacoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scc.ResumeLayout(False)
        CType(Me.gbInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbInfo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents sbAtualizar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbNovaLinha As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbFechar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sbGravar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtId As TextBox
    Friend WithEvents txtDescricao As TextBox
    Friend WithEvents lblCodigo As Label
    Friend WithEvents lblDescricao As Label
    Friend WithEvents lblId As Label
    Friend WithEvents sbEliminar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblRececao As Label
    Friend WithEvents chkRececao As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblLocalizacao As LinkLabel
    Friend WithEvents lblCodigoERP As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents glueCodigoERP As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevCodigoERP As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glueLocalizacoes As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevLocalizacoes As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents WorkspaceManager1 As DevExpress.Utils.WorkspaceManager
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gbInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents bwDicionario As System.ComponentModel.BackgroundWorker
End Class

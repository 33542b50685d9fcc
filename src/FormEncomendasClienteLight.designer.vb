Partial Class FormEncomendasClienteLight
    Inherits DevExpress.XtraEditors.XtraForm

    'REQUIRED BY THE WINDOWS FORM DESIGNER
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEncomendasClienteLight))
        Me.btnFechar = New DevExpress.XtraEditors.SimpleButton()
        Me.gcEncomendas = New DevExpress.XtraGrid.GridControl()
        Me.gvEncomendas = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnPDF = New DevExpress.XtraEditors.SimpleButton()
        Me.lblEstado = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdEstado = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdSeccao = New DevExpress.XtraEditors.LabelControl()
        Me.lblSeccao = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.lblTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdExercicio = New DevExpress.XtraEditors.LabelControl()
        Me.lblExercicio = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdCodCliente = New DevExpress.XtraEditors.LabelControl()
        Me.lblCodCliente = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdNumEncomenda = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumEncomenda = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdNomeCliente = New DevExpress.XtraEditors.LabelControl()
        Me.lblNomeCliente = New DevExpress.XtraEditors.LabelControl()
        Me.btnNovaEnc = New DevExpress.XtraEditors.SimpleButton()
        Me.btnGuardarEnc = New DevExpress.XtraEditors.SimpleButton()
        Me.lblObs = New DevExpress.XtraEditors.LabelControl()
        Me.lblCondPag = New DevExpress.XtraEditors.LabelControl()
        Me.txtObs = New DevExpress.XtraEditors.MemoEdit()
        Me.lblMoeda = New DevExpress.XtraEditors.LabelControl()
        Me.glueMoeda = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevMoeda = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueCondPag = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevCondPag = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glueCliente = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevCliente = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblSeccaoCab = New DevExpress.XtraEditors.LabelControl()
        Me.lblCliente = New DevExpress.XtraEditors.LabelControl()
        Me.glueSeccao = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevSeccao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtCliente = New DevExpress.XtraEditors.LabelControl()
        Me.lblDesconto = New DevExpress.XtraEditors.LabelControl()
        Me.glueTipoDoc = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevTipoDoc = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtDesconto = New DevExpress.XtraEditors.TextEdit()
        Me.lblTipoDocCab = New DevExpress.XtraEditors.LabelControl()
        Me.lblExercicioCab = New DevExpress.XtraEditors.LabelControl()
        Me.txtTipoDoc = New DevExpress.XtraEditors.LabelControl()
        Me.glueExercicio = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevExercicio = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtNumero = New DevExpress.XtraEditors.TextEdit()
        Me.dtpData = New DevExpress.XtraEditors.DateEdit()
        Me.lblNumExterno = New DevExpress.XtraEditors.LabelControl()
        Me.lblData = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumeroCab = New DevExpress.XtraEditors.LabelControl()
        Me.txtNumExterno = New DevExpress.XtraEditors.TextEdit()
        Me.btnVerPDF = New DevExpress.XtraEditors.SimpleButton()
        Me.chkConcluida = New DevExpress.XtraEditors.CheckEdit()
        Me.chkInicio = New DevExpress.XtraEditors.CheckEdit()
        Me.pctPDF = New DevExpress.XtraEditors.PictureEdit()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlConsulta = New System.Windows.Forms.Panel()
        Me.lblEntregue = New System.Windows.Forms.Label()
        Me.lblEmArmazem = New System.Windows.Forms.Label()
        Me.lblConcluida = New System.Windows.Forms.Label()
        Me.lblInicioProd = New System.Windows.Forms.Label()
        Me.chkArmazem = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEntregue = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlRegisto = New System.Windows.Forms.Panel()
        Me.dtpDataEntrega = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        CType(Me.gcEncomendas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEncomendas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueMoeda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevMoeda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueCondPag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevCondPag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueCliente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueSeccao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevSeccao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDesconto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueExercicio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevExercicio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumExterno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkConcluida.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInicio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPDF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConsulta.SuspendLayout()
        CType(Me.chkArmazem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEntregue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRegisto.SuspendLayout()
        CType(Me.dtpDataEntrega.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDataEntrega.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnFechar
        '
        Me.btnFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFechar.ImageOptions.Image = My.Resources.Resources.sair40
        Me.btnFechar.Location = New System.Drawing.Point(1383, 732)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(200, 35)
        Me.btnFechar.TabIndex = 78
        Me.btnFechar.Text = "Sair"
        '
        'gcEncomendas
        '
        Me.gcEncomendas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gcEncomendas.Location = New System.Drawing.Point(12, 45)
        Me.gcEncomendas.MainView = Me.gvEncomendas
        Me.gcEncomendas.Name = "gcEncomendas"
        Me.gcEncomendas.Size = New System.Drawing.Size(841, 677)
        Me.gcEncomendas.TabIndex = 105
        Me.gcEncomendas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEncomendas})
        '
        'gvEncomendas
        '
        Me.gvEncomendas.GridControl = Me.gcEncomendas
        Me.gvEncomendas.Name = "gvEncomendas"
        Me.gvEncomendas.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.gvEncomendas.OptionsBehavior.Editable = False
        Me.gvEncomendas.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvEncomendas.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gvEncomendas.OptionsView.ShowGroupPanel = False
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPDF.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnPDF.Appearance.Options.UseFont = True
        Me.btnPDF.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.btnPDF.ImageOptions.Image = My.Resources.Resources.adicionar26
        Me.btnPDF.Location = New System.Drawing.Point(45, 282)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(176, 47)
        Me.btnPDF.TabIndex = 158
        Me.btnPDF.Text = "Adicionar PDF"
        '
        'lblEstado
        '
        Me.lblEstado.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEstado.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblEstado.Appearance.Options.UseFont = True
        Me.lblEstado.Location = New System.Drawing.Point(221, 209)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(81, 19)
        Me.lblEstado.TabIndex = 14
        Me.lblEstado.Text = "#Estado#"
        '
        'lblHdEstado
        '
        Me.lblHdEstado.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHdEstado.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHdEstado.Appearance.Options.UseFont = True
        Me.lblHdEstado.Location = New System.Drawing.Point(221, 187)
        Me.lblHdEstado.Name = "lblHdEstado"
        Me.lblHdEstado.Size = New System.Drawing.Size(108, 16)
        Me.lblHdEstado.TabIndex = 13
        Me.lblHdEstado.Text = "Estado Encomenda"
        '
        'lblHdSeccao
        '
        Me.lblHdSeccao.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHdSeccao.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHdSeccao.Appearance.Options.UseFont = True
        Me.lblHdSeccao.Location = New System.Drawing.Point(45, 12)
        Me.lblHdSeccao.Name = "lblHdSeccao"
        Me.lblHdSeccao.Size = New System.Drawing.Size(41, 16)
        Me.lblHdSeccao.TabIndex = 5
        Me.lblHdSeccao.Text = "Secção"
        '
        'lblSeccao
        '
        Me.lblSeccao.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSeccao.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblSeccao.Appearance.Options.UseFont = True
        Me.lblSeccao.Location = New System.Drawing.Point(45, 33)
        Me.lblSeccao.Name = "lblSeccao"
        Me.lblSeccao.Size = New System.Drawing.Size(82, 19)
        Me.lblSeccao.TabIndex = 6
        Me.lblSeccao.Text = "#Secção#"
        '
        'lblHdTipoDoc
        '
        Me.lblHdTipoDoc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHdTipoDoc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHdTipoDoc.Appearance.Options.UseFont = True
        Me.lblHdTipoDoc.Location = New System.Drawing.Point(217, 12)
        Me.lblHdTipoDoc.Name = "lblHdTipoDoc"
        Me.lblHdTipoDoc.Size = New System.Drawing.Size(50, 16)
        Me.lblHdTipoDoc.TabIndex = 7
        Me.lblHdTipoDoc.Text = "Tipo Doc"
        '
        'lblTipoDoc
        '
        Me.lblTipoDoc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTipoDoc.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTipoDoc.Appearance.Options.UseFont = True
        Me.lblTipoDoc.Location = New System.Drawing.Point(217, 34)
        Me.lblTipoDoc.Name = "lblTipoDoc"
        Me.lblTipoDoc.Size = New System.Drawing.Size(92, 19)
        Me.lblTipoDoc.TabIndex = 4
        Me.lblTipoDoc.Text = "#TipoDoc#"
        '
        'lblHdExercicio
        '
        Me.lblHdExercicio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHdExercicio.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHdExercicio.Appearance.Options.UseFont = True
        Me.lblHdExercicio.Location = New System.Drawing.Point(409, 12)
        Me.lblHdExercicio.Name = "lblHdExercicio"
        Me.lblHdExercicio.Size = New System.Drawing.Size(50, 16)
        Me.lblHdExercicio.TabIndex = 8
        Me.lblHdExercicio.Text = "Exercício"
        '
        'lblExercicio
        '
        Me.lblExercicio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblExercicio.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblExercicio.Appearance.Options.UseFont = True
        Me.lblExercicio.Location = New System.Drawing.Point(409, 33)
        Me.lblExercicio.Name = "lblExercicio"
        Me.lblExercicio.Size = New System.Drawing.Size(99, 19)
        Me.lblExercicio.TabIndex = 154
        Me.lblExercicio.Text = "#Exercicio#"
        '
        'lblHdCodCliente
        '
        Me.lblHdCodCliente.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHdCodCliente.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHdCodCliente.Appearance.Options.UseFont = True
        Me.lblHdCodCliente.Location = New System.Drawing.Point(45, 104)
        Me.lblHdCodCliente.Name = "lblHdCodCliente"
        Me.lblHdCodCliente.Size = New System.Drawing.Size(82, 16)
        Me.lblHdCodCliente.TabIndex = 2
        Me.lblHdCodCliente.Text = "Código Cliente"
        '
        'lblCodCliente
        '
        Me.lblCodCliente.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCodCliente.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblCodCliente.Appearance.Options.UseFont = True
        Me.lblCodCliente.Location = New System.Drawing.Point(45, 126)
        Me.lblCodCliente.Name = "lblCodCliente"
        Me.lblCodCliente.Size = New System.Drawing.Size(86, 19)
        Me.lblCodCliente.TabIndex = 3
        Me.lblCodCliente.Text = "#131200#"
        '
        'lblHdNumEncomenda
        '
        Me.lblHdNumEncomenda.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHdNumEncomenda.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHdNumEncomenda.Appearance.Options.UseFont = True
        Me.lblHdNumEncomenda.Location = New System.Drawing.Point(45, 187)
        Me.lblHdNumEncomenda.Name = "lblHdNumEncomenda"
        Me.lblHdNumEncomenda.Size = New System.Drawing.Size(115, 16)
        Me.lblHdNumEncomenda.TabIndex = 9
        Me.lblHdNumEncomenda.Text = "Número Encomenda"
        '
        'lblNumEncomenda
        '
        Me.lblNumEncomenda.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNumEncomenda.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblNumEncomenda.Appearance.Options.UseFont = True
        Me.lblNumEncomenda.Location = New System.Drawing.Point(45, 209)
        Me.lblNumEncomenda.Name = "lblNumEncomenda"
        Me.lblNumEncomenda.Size = New System.Drawing.Size(86, 19)
        Me.lblNumEncomenda.TabIndex = 10
        Me.lblNumEncomenda.Text = "#131200#"
        '
        'lblHdNomeCliente
        '
        Me.lblHdNomeCliente.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHdNomeCliente.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblHdNomeCliente.Appearance.Options.UseFont = True
        Me.lblHdNomeCliente.Location = New System.Drawing.Point(221, 104)
        Me.lblHdNomeCliente.Name = "lblHdNomeCliente"
        Me.lblHdNomeCliente.Size = New System.Drawing.Size(76, 16)
        Me.lblHdNomeCliente.TabIndex = 11
        Me.lblHdNomeCliente.Text = "Nome Cliente"
        '
        'lblNomeCliente
        '
        Me.lblNomeCliente.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNomeCliente.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblNomeCliente.Appearance.Options.UseFont = True
        Me.lblNomeCliente.Location = New System.Drawing.Point(221, 126)
        Me.lblNomeCliente.Name = "lblNomeCliente"
        Me.lblNomeCliente.Size = New System.Drawing.Size(46, 19)
        Me.lblNomeCliente.TabIndex = 12
        Me.lblNomeCliente.Text = "#Zé#"
        '
        'btnNovaEnc
        '
        Me.btnNovaEnc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnNovaEnc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnNovaEnc.Appearance.Options.UseFont = True
        Me.btnNovaEnc.Location = New System.Drawing.Point(13, 483)
        Me.btnNovaEnc.Name = "btnNovaEnc"
        Me.btnNovaEnc.Size = New System.Drawing.Size(188, 51)
        Me.btnNovaEnc.TabIndex = 1
        Me.btnNovaEnc.Text = "Nova Encomenda"
        '
        'btnGuardarEnc
        '
        Me.btnGuardarEnc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnGuardarEnc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnGuardarEnc.Appearance.Options.UseFont = True
        Me.btnGuardarEnc.Location = New System.Drawing.Point(290, 483)
        Me.btnGuardarEnc.Name = "btnGuardarEnc"
        Me.btnGuardarEnc.Size = New System.Drawing.Size(188, 51)
        Me.btnGuardarEnc.TabIndex = 0
        Me.btnGuardarEnc.Text = "Guardar Encomenda"
        '
        'lblObs
        '
        Me.lblObs.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblObs.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblObs.Appearance.Options.UseFont = True
        Me.lblObs.Location = New System.Drawing.Point(13, 276)
        Me.lblObs.Name = "lblObs"
        Me.lblObs.Size = New System.Drawing.Size(73, 16)
        Me.lblObs.TabIndex = 3
        Me.lblObs.Text = "Observações"
        '
        'lblCondPag
        '
        Me.lblCondPag.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCondPag.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblCondPag.Appearance.Options.UseFont = True
        Me.lblCondPag.Location = New System.Drawing.Point(12, 187)
        Me.lblCondPag.Name = "lblCondPag"
        Me.lblCondPag.Size = New System.Drawing.Size(70, 32)
        Me.lblCondPag.TabIndex = 19
        Me.lblCondPag.Text = "Condição de " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pagamento"
        '
        'txtObs
        '
        Me.txtObs.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtObs.Location = New System.Drawing.Point(13, 298)
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtObs.Properties.Appearance.Options.UseFont = True
        Me.txtObs.Size = New System.Drawing.Size(465, 145)
        Me.txtObs.TabIndex = 2
        '
        'lblMoeda
        '
        Me.lblMoeda.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMoeda.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblMoeda.Appearance.Options.UseFont = True
        Me.lblMoeda.Location = New System.Drawing.Point(168, 203)
        Me.lblMoeda.Name = "lblMoeda"
        Me.lblMoeda.Size = New System.Drawing.Size(38, 16)
        Me.lblMoeda.TabIndex = 25
        Me.lblMoeda.Text = "Moeda"
        '
        'glueMoeda
        '
        Me.glueMoeda.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.glueMoeda.Location = New System.Drawing.Point(168, 225)
        Me.glueMoeda.Name = "glueMoeda"
        Me.glueMoeda.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.glueMoeda.Properties.Appearance.Options.UseFont = True
        Me.glueMoeda.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueMoeda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueMoeda.Properties.NullText = ""
        Me.glueMoeda.Properties.PopupView = Me.gluevMoeda
        Me.glueMoeda.Properties.ShowFooter = False
        Me.glueMoeda.Size = New System.Drawing.Size(150, 22)
        Me.glueMoeda.TabIndex = 24
        '
        'gluevMoeda
        '
        Me.gluevMoeda.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevMoeda.Name = "gluevMoeda"
        Me.gluevMoeda.OptionsCustomization.AllowColumnMoving = False
        Me.gluevMoeda.OptionsCustomization.AllowFilter = False
        Me.gluevMoeda.OptionsCustomization.AllowGroup = False
        Me.gluevMoeda.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevMoeda.OptionsFind.ShowCloseButton = False
        Me.gluevMoeda.OptionsFind.ShowFindButton = False
        Me.gluevMoeda.OptionsMenu.EnableColumnMenu = False
        Me.gluevMoeda.OptionsMenu.EnableFooterMenu = False
        Me.gluevMoeda.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevMoeda.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevMoeda.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevMoeda.OptionsView.ColumnAutoWidth = False
        Me.gluevMoeda.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevMoeda.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevMoeda.OptionsView.ShowAutoFilterRow = True
        Me.gluevMoeda.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevMoeda.OptionsView.ShowGroupPanel = False
        Me.gluevMoeda.OptionsView.ShowIndicator = False
        '
        'glueCondPag
        '
        Me.glueCondPag.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.glueCondPag.Location = New System.Drawing.Point(12, 225)
        Me.glueCondPag.Name = "glueCondPag"
        Me.glueCondPag.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.glueCondPag.Properties.Appearance.Options.UseFont = True
        Me.glueCondPag.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueCondPag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueCondPag.Properties.NullText = ""
        Me.glueCondPag.Properties.PopupView = Me.gluevCondPag
        Me.glueCondPag.Properties.ShowFooter = False
        Me.glueCondPag.Size = New System.Drawing.Size(150, 22)
        Me.glueCondPag.TabIndex = 4
        '
        'gluevCondPag
        '
        Me.gluevCondPag.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevCondPag.Name = "gluevCondPag"
        Me.gluevCondPag.OptionsCustomization.AllowColumnMoving = False
        Me.gluevCondPag.OptionsCustomization.AllowFilter = False
        Me.gluevCondPag.OptionsCustomization.AllowGroup = False
        Me.gluevCondPag.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevCondPag.OptionsFind.ShowCloseButton = False
        Me.gluevCondPag.OptionsFind.ShowFindButton = False
        Me.gluevCondPag.OptionsMenu.EnableColumnMenu = False
        Me.gluevCondPag.OptionsMenu.EnableFooterMenu = False
        Me.gluevCondPag.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevCondPag.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevCondPag.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevCondPag.OptionsView.ColumnAutoWidth = False
        Me.gluevCondPag.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevCondPag.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevCondPag.OptionsView.ShowAutoFilterRow = True
        Me.gluevCondPag.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevCondPag.OptionsView.ShowGroupPanel = False
        Me.gluevCondPag.OptionsView.ShowIndicator = False
        '
        'glueCliente
        '
        Me.glueCliente.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.glueCliente.Location = New System.Drawing.Point(13, 122)
        Me.glueCliente.Name = "glueCliente"
        Me.glueCliente.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.glueCliente.Properties.Appearance.Options.UseFont = True
        Me.glueCliente.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueCliente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueCliente.Properties.NullText = ""
        Me.glueCliente.Properties.PopupFormMinSize = New System.Drawing.Size(700, 0)
        Me.glueCliente.Properties.PopupView = Me.gluevCliente
        Me.glueCliente.Properties.ShowFooter = False
        Me.glueCliente.Size = New System.Drawing.Size(111, 22)
        Me.glueCliente.TabIndex = 22
        '
        'gluevCliente
        '
        Me.gluevCliente.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevCliente.Name = "gluevCliente"
        Me.gluevCliente.OptionsCustomization.AllowColumnMoving = False
        Me.gluevCliente.OptionsCustomization.AllowFilter = False
        Me.gluevCliente.OptionsCustomization.AllowGroup = False
        Me.gluevCliente.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevCliente.OptionsFind.ShowCloseButton = False
        Me.gluevCliente.OptionsFind.ShowFindButton = False
        Me.gluevCliente.OptionsMenu.EnableColumnMenu = False
        Me.gluevCliente.OptionsMenu.EnableFooterMenu = False
        Me.gluevCliente.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevCliente.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevCliente.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevCliente.OptionsView.ColumnAutoWidth = False
        Me.gluevCliente.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevCliente.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevCliente.OptionsView.ShowAutoFilterRow = True
        Me.gluevCliente.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevCliente.OptionsView.ShowGroupPanel = False
        Me.gluevCliente.OptionsView.ShowIndicator = False
        '
        'lblSeccaoCab
        '
        Me.lblSeccaoCab.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSeccaoCab.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblSeccaoCab.Appearance.Options.UseFont = True
        Me.lblSeccaoCab.Location = New System.Drawing.Point(13, 6)
        Me.lblSeccaoCab.Name = "lblSeccaoCab"
        Me.lblSeccaoCab.Size = New System.Drawing.Size(41, 16)
        Me.lblSeccaoCab.TabIndex = 11
        Me.lblSeccaoCab.Text = "Secção"
        '
        'lblCliente
        '
        Me.lblCliente.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCliente.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblCliente.Appearance.Options.UseFont = True
        Me.lblCliente.Location = New System.Drawing.Point(13, 100)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(39, 16)
        Me.lblCliente.TabIndex = 23
        Me.lblCliente.Text = "Cliente"
        '
        'glueSeccao
        '
        Me.glueSeccao.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.glueSeccao.Location = New System.Drawing.Point(12, 29)
        Me.glueSeccao.Name = "glueSeccao"
        Me.glueSeccao.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.glueSeccao.Properties.Appearance.Options.UseFont = True
        Me.glueSeccao.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueSeccao.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueSeccao.Properties.NullText = ""
        Me.glueSeccao.Properties.PopupView = Me.gluevSeccao
        Me.glueSeccao.Properties.ShowFooter = False
        Me.glueSeccao.Size = New System.Drawing.Size(112, 22)
        Me.glueSeccao.TabIndex = 9
        '
        'gluevSeccao
        '
        Me.gluevSeccao.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevSeccao.Name = "gluevSeccao"
        Me.gluevSeccao.OptionsCustomization.AllowColumnMoving = False
        Me.gluevSeccao.OptionsCustomization.AllowFilter = False
        Me.gluevSeccao.OptionsCustomization.AllowGroup = False
        Me.gluevSeccao.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevSeccao.OptionsFind.ShowCloseButton = False
        Me.gluevSeccao.OptionsFind.ShowFindButton = False
        Me.gluevSeccao.OptionsMenu.EnableColumnMenu = False
        Me.gluevSeccao.OptionsMenu.EnableFooterMenu = False
        Me.gluevSeccao.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevSeccao.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevSeccao.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevSeccao.OptionsView.ColumnAutoWidth = False
        Me.gluevSeccao.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevSeccao.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevSeccao.OptionsView.ShowAutoFilterRow = True
        Me.gluevSeccao.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevSeccao.OptionsView.ShowGroupPanel = False
        Me.gluevSeccao.OptionsView.ShowIndicator = False
        '
        'txtCliente
        '
        Me.txtCliente.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCliente.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtCliente.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtCliente.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.txtCliente.Appearance.Options.UseBackColor = True
        Me.txtCliente.Appearance.Options.UseFont = True
        Me.txtCliente.Appearance.Options.UseForeColor = True
        Me.txtCliente.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.txtCliente.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtCliente.Location = New System.Drawing.Point(12, 150)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(466, 20)
        Me.txtCliente.TabIndex = 20
        Me.txtCliente.Text = "[Cod] Nome Cliente"
        '
        'lblDesconto
        '
        Me.lblDesconto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDesconto.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblDesconto.Appearance.Options.UseFont = True
        Me.lblDesconto.Location = New System.Drawing.Point(248, 100)
        Me.lblDesconto.Name = "lblDesconto"
        Me.lblDesconto.Size = New System.Drawing.Size(52, 16)
        Me.lblDesconto.TabIndex = 21
        Me.lblDesconto.Text = "Desconto"
        '
        'glueTipoDoc
        '
        Me.glueTipoDoc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.glueTipoDoc.Location = New System.Drawing.Point(248, 29)
        Me.glueTipoDoc.Name = "glueTipoDoc"
        Me.glueTipoDoc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.glueTipoDoc.Properties.Appearance.Options.UseFont = True
        Me.glueTipoDoc.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueTipoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueTipoDoc.Properties.NullText = ""
        Me.glueTipoDoc.Properties.PopupView = Me.gluevTipoDoc
        Me.glueTipoDoc.Properties.ShowFooter = False
        Me.glueTipoDoc.Size = New System.Drawing.Size(112, 22)
        Me.glueTipoDoc.TabIndex = 15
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
        'txtDesconto
        '
        Me.txtDesconto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDesconto.Location = New System.Drawing.Point(248, 122)
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtDesconto.Properties.Appearance.Options.UseFont = True
        Me.txtDesconto.Properties.Mask.EditMask = "n2"
        Me.txtDesconto.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDesconto.Properties.MaxLength = 100
        Me.txtDesconto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDesconto.Size = New System.Drawing.Size(112, 22)
        Me.txtDesconto.TabIndex = 20
        '
        'lblTipoDocCab
        '
        Me.lblTipoDocCab.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTipoDocCab.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblTipoDocCab.Appearance.Options.UseFont = True
        Me.lblTipoDocCab.Location = New System.Drawing.Point(248, 7)
        Me.lblTipoDocCab.Name = "lblTipoDocCab"
        Me.lblTipoDocCab.Size = New System.Drawing.Size(93, 16)
        Me.lblTipoDocCab.TabIndex = 14
        Me.lblTipoDocCab.Text = "Tipo Documento"
        '
        'lblExercicioCab
        '
        Me.lblExercicioCab.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblExercicioCab.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblExercicioCab.Appearance.Options.UseFont = True
        Me.lblExercicioCab.Location = New System.Drawing.Point(130, 6)
        Me.lblExercicioCab.Name = "lblExercicioCab"
        Me.lblExercicioCab.Size = New System.Drawing.Size(50, 16)
        Me.lblExercicioCab.TabIndex = 13
        Me.lblExercicioCab.Text = "Exercício"
        '
        'txtTipoDoc
        '
        Me.txtTipoDoc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTipoDoc.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTipoDoc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtTipoDoc.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.txtTipoDoc.Appearance.Options.UseBackColor = True
        Me.txtTipoDoc.Appearance.Options.UseFont = True
        Me.txtTipoDoc.Appearance.Options.UseForeColor = True
        Me.txtTipoDoc.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.txtTipoDoc.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtTipoDoc.Location = New System.Drawing.Point(13, 57)
        Me.txtTipoDoc.Name = "txtTipoDoc"
        Me.txtTipoDoc.Size = New System.Drawing.Size(465, 20)
        Me.txtTipoDoc.TabIndex = 9
        Me.txtTipoDoc.Text = "[Cod] Tipo Documento"
        '
        'glueExercicio
        '
        Me.glueExercicio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.glueExercicio.Location = New System.Drawing.Point(130, 29)
        Me.glueExercicio.Name = "glueExercicio"
        Me.glueExercicio.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.glueExercicio.Properties.Appearance.Options.UseFont = True
        Me.glueExercicio.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.glueExercicio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueExercicio.Properties.NullText = ""
        Me.glueExercicio.Properties.PopupView = Me.gluevExercicio
        Me.glueExercicio.Properties.ShowFooter = False
        Me.glueExercicio.Size = New System.Drawing.Size(112, 22)
        Me.glueExercicio.TabIndex = 12
        '
        'gluevExercicio
        '
        Me.gluevExercicio.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevExercicio.Name = "gluevExercicio"
        Me.gluevExercicio.OptionsCustomization.AllowColumnMoving = False
        Me.gluevExercicio.OptionsCustomization.AllowFilter = False
        Me.gluevExercicio.OptionsCustomization.AllowGroup = False
        Me.gluevExercicio.OptionsCustomization.AllowQuickHideColumns = False
        Me.gluevExercicio.OptionsFind.ShowCloseButton = False
        Me.gluevExercicio.OptionsFind.ShowFindButton = False
        Me.gluevExercicio.OptionsMenu.EnableColumnMenu = False
        Me.gluevExercicio.OptionsMenu.EnableFooterMenu = False
        Me.gluevExercicio.OptionsMenu.EnableGroupPanelMenu = False
        Me.gluevExercicio.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevExercicio.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.gluevExercicio.OptionsView.ColumnAutoWidth = False
        Me.gluevExercicio.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gluevExercicio.OptionsView.EnableAppearanceEvenRow = True
        Me.gluevExercicio.OptionsView.ShowAutoFilterRow = True
        Me.gluevExercicio.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gluevExercicio.OptionsView.ShowGroupPanel = False
        Me.gluevExercicio.OptionsView.ShowIndicator = False
        '
        'txtNumero
        '
        Me.txtNumero.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtNumero.Location = New System.Drawing.Point(366, 29)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtNumero.Properties.Appearance.Options.UseFont = True
        Me.txtNumero.Properties.Mask.EditMask = "\d{0,12}"
        Me.txtNumero.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtNumero.Properties.MaxLength = 100
        Me.txtNumero.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNumero.Size = New System.Drawing.Size(112, 22)
        Me.txtNumero.TabIndex = 16
        '
        'dtpData
        '
        Me.dtpData.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpData.EditValue = New Date(2018, 11, 8, 4, 17, 47, 0)
        Me.dtpData.Location = New System.Drawing.Point(130, 122)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.dtpData.Properties.Appearance.Options.UseFont = True
        Me.dtpData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpData.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpData.Size = New System.Drawing.Size(112, 22)
        Me.dtpData.TabIndex = 22
        '
        'lblNumExterno
        '
        Me.lblNumExterno.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNumExterno.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblNumExterno.Appearance.Options.UseFont = True
        Me.lblNumExterno.Location = New System.Drawing.Point(366, 100)
        Me.lblNumExterno.Name = "lblNumExterno"
        Me.lblNumExterno.Size = New System.Drawing.Size(92, 16)
        Me.lblNumExterno.TabIndex = 18
        Me.lblNumExterno.Text = "Número Externo"
        '
        'lblData
        '
        Me.lblData.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblData.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblData.Appearance.Options.UseFont = True
        Me.lblData.Location = New System.Drawing.Point(130, 100)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(96, 16)
        Me.lblData.TabIndex = 23
        Me.lblData.Text = "Data Encomenda"
        '
        'lblNumeroCab
        '
        Me.lblNumeroCab.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblNumeroCab.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblNumeroCab.Appearance.Options.UseFont = True
        Me.lblNumeroCab.Location = New System.Drawing.Point(366, 6)
        Me.lblNumeroCab.Name = "lblNumeroCab"
        Me.lblNumeroCab.Size = New System.Drawing.Size(115, 16)
        Me.lblNumeroCab.TabIndex = 17
        Me.lblNumeroCab.Text = "Número Encomenda"
        '
        'txtNumExterno
        '
        Me.txtNumExterno.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtNumExterno.Location = New System.Drawing.Point(366, 122)
        Me.txtNumExterno.Name = "txtNumExterno"
        Me.txtNumExterno.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtNumExterno.Properties.Appearance.Options.UseFont = True
        Me.txtNumExterno.Properties.Mask.EditMask = "\d{0,12}"
        Me.txtNumExterno.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.txtNumExterno.Properties.MaxLength = 100
        Me.txtNumExterno.Size = New System.Drawing.Size(112, 22)
        Me.txtNumExterno.TabIndex = 19
        '
        'btnVerPDF
        '
        Me.btnVerPDF.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnVerPDF.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnVerPDF.Appearance.Options.UseFont = True
        Me.btnVerPDF.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.btnVerPDF.ImageOptions.Image = My.Resources.Resources.procurar26
        Me.btnVerPDF.Location = New System.Drawing.Point(331, 282)
        Me.btnVerPDF.Name = "btnVerPDF"
        Me.btnVerPDF.Size = New System.Drawing.Size(177, 47)
        Me.btnVerPDF.TabIndex = 15
        Me.btnVerPDF.Text = "Consultar PDF"
        Me.btnVerPDF.Visible = False
        '
        'chkConcluida
        '
        Me.chkConcluida.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkConcluida.Location = New System.Drawing.Point(217, 430)
        Me.chkConcluida.Name = "chkConcluida"
        Me.chkConcluida.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.chkConcluida.Properties.Appearance.Options.UseFont = True
        Me.chkConcluida.Properties.Caption = "Concluída"
        Me.chkConcluida.Size = New System.Drawing.Size(131, 20)
        Me.chkConcluida.TabIndex = 1
        '
        'chkInicio
        '
        Me.chkInicio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkInicio.Location = New System.Drawing.Point(217, 394)
        Me.chkInicio.Name = "chkInicio"
        Me.chkInicio.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.chkInicio.Properties.Appearance.Options.UseFont = True
        Me.chkInicio.Properties.Caption = "Início de Produção"
        Me.chkInicio.Size = New System.Drawing.Size(131, 20)
        Me.chkInicio.TabIndex = 0
        '
        'pctPDF
        '
        Me.pctPDF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctPDF.Location = New System.Drawing.Point(6, 9)
        Me.pctPDF.Name = "pctPDF"
        Me.pctPDF.Properties.Appearance.BackColor = System.Drawing.Color.Silver
        Me.pctPDF.Properties.Appearance.Options.UseBackColor = True
        Me.pctPDF.Properties.Caption.Appearance.BackColor = System.Drawing.Color.Silver
        Me.pctPDF.Properties.Caption.Appearance.Options.UseBackColor = True
        Me.pctPDF.Properties.Caption.Visible = False
        Me.pctPDF.Properties.ReadOnly = True
        Me.pctPDF.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.pctPDF.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.pctPDF.Size = New System.Drawing.Size(704, 630)
        Me.pctPDF.TabIndex = 0
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.btnRefresh.ImageOptions.Image = CType(resources.GetObject("btnRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(648, 728)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(205, 35)
        Me.btnRefresh.TabIndex = 193
        Me.btnRefresh.Text = "Recarregar encomendas"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.SimpleButton1.Location = New System.Drawing.Point(12, 728)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(205, 35)
        Me.SimpleButton1.TabIndex = 195
        Me.SimpleButton1.Text = "Histórico de Encomendas"
        '
        'pnlConsulta
        '
        Me.pnlConsulta.Controls.Add(Me.lblEntregue)
        Me.pnlConsulta.Controls.Add(Me.lblEmArmazem)
        Me.pnlConsulta.Controls.Add(Me.lblConcluida)
        Me.pnlConsulta.Controls.Add(Me.lblInicioProd)
        Me.pnlConsulta.Controls.Add(Me.chkArmazem)
        Me.pnlConsulta.Controls.Add(Me.chkEntregue)
        Me.pnlConsulta.Controls.Add(Me.chkInicio)
        Me.pnlConsulta.Controls.Add(Me.chkConcluida)
        Me.pnlConsulta.Controls.Add(Me.btnVerPDF)
        Me.pnlConsulta.Controls.Add(Me.btnPDF)
        Me.pnlConsulta.Controls.Add(Me.lblEstado)
        Me.pnlConsulta.Controls.Add(Me.lblHdEstado)
        Me.pnlConsulta.Controls.Add(Me.lblHdSeccao)
        Me.pnlConsulta.Controls.Add(Me.lblSeccao)
        Me.pnlConsulta.Controls.Add(Me.lblHdTipoDoc)
        Me.pnlConsulta.Controls.Add(Me.lblTipoDoc)
        Me.pnlConsulta.Controls.Add(Me.lblHdExercicio)
        Me.pnlConsulta.Controls.Add(Me.lblExercicio)
        Me.pnlConsulta.Controls.Add(Me.lblHdCodCliente)
        Me.pnlConsulta.Controls.Add(Me.lblCodCliente)
        Me.pnlConsulta.Controls.Add(Me.lblHdNumEncomenda)
        Me.pnlConsulta.Controls.Add(Me.lblNumEncomenda)
        Me.pnlConsulta.Controls.Add(Me.lblHdNomeCliente)
        Me.pnlConsulta.Controls.Add(Me.lblNomeCliente)
        Me.pnlConsulta.Location = New System.Drawing.Point(6, 6)
        Me.pnlConsulta.Name = "pnlConsulta"
        Me.pnlConsulta.Size = New System.Drawing.Size(1029, 636)
        Me.pnlConsulta.TabIndex = 198
        '
        'lblEntregue
        '
        Me.lblEntregue.AutoSize = True
        Me.lblEntregue.Location = New System.Drawing.Point(386, 504)
        Me.lblEntregue.Name = "lblEntregue"
        Me.lblEntregue.Size = New System.Drawing.Size(0, 16)
        Me.lblEntregue.TabIndex = 164
        '
        'lblEmArmazem
        '
        Me.lblEmArmazem.AutoSize = True
        Me.lblEmArmazem.Location = New System.Drawing.Point(386, 468)
        Me.lblEmArmazem.Name = "lblEmArmazem"
        Me.lblEmArmazem.Size = New System.Drawing.Size(0, 16)
        Me.lblEmArmazem.TabIndex = 163
        '
        'lblConcluida
        '
        Me.lblConcluida.AutoSize = True
        Me.lblConcluida.Location = New System.Drawing.Point(386, 432)
        Me.lblConcluida.Name = "lblConcluida"
        Me.lblConcluida.Size = New System.Drawing.Size(0, 16)
        Me.lblConcluida.TabIndex = 162
        '
        'lblInicioProd
        '
        Me.lblInicioProd.AutoSize = True
        Me.lblInicioProd.Location = New System.Drawing.Point(386, 396)
        Me.lblInicioProd.Name = "lblInicioProd"
        Me.lblInicioProd.Size = New System.Drawing.Size(0, 16)
        Me.lblInicioProd.TabIndex = 161
        '
        'chkArmazem
        '
        Me.chkArmazem.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkArmazem.Location = New System.Drawing.Point(217, 466)
        Me.chkArmazem.Name = "chkArmazem"
        Me.chkArmazem.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.chkArmazem.Properties.Appearance.Options.UseFont = True
        Me.chkArmazem.Properties.Caption = "Em Armazém"
        Me.chkArmazem.Size = New System.Drawing.Size(131, 20)
        Me.chkArmazem.TabIndex = 160
        '
        'chkEntregue
        '
        Me.chkEntregue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkEntregue.Location = New System.Drawing.Point(217, 502)
        Me.chkEntregue.Name = "chkEntregue"
        Me.chkEntregue.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.chkEntregue.Properties.Appearance.Options.UseFont = True
        Me.chkEntregue.Properties.Caption = "Entregue"
        Me.chkEntregue.Size = New System.Drawing.Size(131, 20)
        Me.chkEntregue.TabIndex = 159
        '
        'pnlRegisto
        '
        Me.pnlRegisto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRegisto.BackColor = System.Drawing.Color.White
        Me.pnlRegisto.Controls.Add(Me.dtpDataEntrega)
        Me.pnlRegisto.Controls.Add(Me.LabelControl1)
        Me.pnlRegisto.Controls.Add(Me.btnNovaEnc)
        Me.pnlRegisto.Controls.Add(Me.btnGuardarEnc)
        Me.pnlRegisto.Controls.Add(Me.lblObs)
        Me.pnlRegisto.Controls.Add(Me.lblCondPag)
        Me.pnlRegisto.Controls.Add(Me.txtObs)
        Me.pnlRegisto.Controls.Add(Me.lblMoeda)
        Me.pnlRegisto.Controls.Add(Me.glueMoeda)
        Me.pnlRegisto.Controls.Add(Me.glueCondPag)
        Me.pnlRegisto.Controls.Add(Me.glueCliente)
        Me.pnlRegisto.Controls.Add(Me.lblSeccaoCab)
        Me.pnlRegisto.Controls.Add(Me.lblCliente)
        Me.pnlRegisto.Controls.Add(Me.glueSeccao)
        Me.pnlRegisto.Controls.Add(Me.txtCliente)
        Me.pnlRegisto.Controls.Add(Me.lblDesconto)
        Me.pnlRegisto.Controls.Add(Me.glueTipoDoc)
        Me.pnlRegisto.Controls.Add(Me.txtDesconto)
        Me.pnlRegisto.Controls.Add(Me.lblTipoDocCab)
        Me.pnlRegisto.Controls.Add(Me.lblExercicioCab)
        Me.pnlRegisto.Controls.Add(Me.txtTipoDoc)
        Me.pnlRegisto.Controls.Add(Me.glueExercicio)
        Me.pnlRegisto.Controls.Add(Me.txtNumero)
        Me.pnlRegisto.Controls.Add(Me.dtpData)
        Me.pnlRegisto.Controls.Add(Me.lblNumExterno)
        Me.pnlRegisto.Controls.Add(Me.lblData)
        Me.pnlRegisto.Controls.Add(Me.lblNumeroCab)
        Me.pnlRegisto.Controls.Add(Me.txtNumExterno)
        Me.pnlRegisto.Location = New System.Drawing.Point(6, 6)
        Me.pnlRegisto.Name = "pnlRegisto"
        Me.pnlRegisto.Size = New System.Drawing.Size(704, 633)
        Me.pnlRegisto.TabIndex = 199
        '
        'dtpDataEntrega
        '
        Me.dtpDataEntrega.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpDataEntrega.EditValue = New Date(2018, 11, 8, 4, 17, 47, 0)
        Me.dtpDataEntrega.Location = New System.Drawing.Point(324, 225)
        Me.dtpDataEntrega.Name = "dtpDataEntrega"
        Me.dtpDataEntrega.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.dtpDataEntrega.Properties.Appearance.Options.UseFont = True
        Me.dtpDataEntrega.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpDataEntrega.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpDataEntrega.Size = New System.Drawing.Size(154, 22)
        Me.dtpDataEntrega.TabIndex = 28
        '
        'LabelControl1
        '
        Me.LabelControl1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(324, 187)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(93, 32)
        Me.LabelControl1.TabIndex = 27
        Me.LabelControl1.Text = "Data Prevista de" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Entrega"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(859, 45)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(724, 677)
        Me.TabControl1.TabIndex = 201
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlRegisto)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(716, 648)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nova Encomenda"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlConsulta)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(716, 648)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalhes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pctPDF)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(716, 648)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "PDF"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'FormEncomendasClienteLight
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.Appearance.Options.UseForeColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1600, 779)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.gcEncomendas)
        Me.Controls.Add(Me.btnFechar)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimizeBox = False
        Me.Name = "FormEncomendasClienteLight"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Encomendas Simplificadas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.gcEncomendas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEncomendas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueMoeda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevMoeda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueCondPag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevCondPag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueCliente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueSeccao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevSeccao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueTipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevTipoDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDesconto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueExercicio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevExercicio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumero.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpData.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumExterno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkConcluida.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInicio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPDF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConsulta.ResumeLayout(False)
        Me.pnlConsulta.PerformLayout()
        CType(Me.chkArmazem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEntregue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRegisto.ResumeLayout(False)
        Me.pnlRegisto.PerformLayout()
        CType(Me.dtpDataEntrega.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDataEntrega.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

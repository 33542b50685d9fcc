<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFimProducao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFimProducao))
        Me.lblQtdConf = New DevExpress.XtraEditors.LabelControl()
        Me.lblQtdNaoConf = New DevExpress.XtraEditors.LabelControl()
        Me.lblMotivo = New DevExpress.XtraEditors.LabelControl()
        Me.txtQtdConf = New DevExpress.XtraEditors.TextEdit()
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
        Me.lblCodArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDescArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.txtCodArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.txtDescArtigo = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButoes = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpGrids = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButoesCodArtigo = New System.Windows.Forms.TableLayoutPanel()
        Me.lblModelo = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.tlpTxt = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpLbl = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.txtQtdConf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtQtdNaoConf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.glueMotivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevMotivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcNaoConf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvNaoConf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpButoes.SuspendLayout()
        Me.tlpGrids.SuspendLayout()
        Me.tlpButoesCodArtigo.SuspendLayout()
        Me.tlpTxt.SuspendLayout()
        Me.tlpLbl.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblQtdConf
        '
        Me.lblQtdConf.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblQtdConf.Appearance.Options.UseFont = True
        Me.lblQtdConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQtdConf.Location = New System.Drawing.Point(3, 3)
        Me.lblQtdConf.Name = "lblQtdConf"
        Me.lblQtdConf.Size = New System.Drawing.Size(227, 25)
        Me.lblQtdConf.TabIndex = 0
        Me.lblQtdConf.Text = "Quantidade Conforme"
        '
        'lblQtdNaoConf
        '
        Me.lblQtdNaoConf.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblQtdNaoConf.Appearance.Options.UseFont = True
        Me.lblQtdNaoConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQtdNaoConf.Location = New System.Drawing.Point(236, 3)
        Me.lblQtdNaoConf.Name = "lblQtdNaoConf"
        Me.lblQtdNaoConf.Size = New System.Drawing.Size(235, 25)
        Me.lblQtdNaoConf.TabIndex = 1
        Me.lblQtdNaoConf.Text = "Quantidade não Conforme"
        '
        'lblMotivo
        '
        Me.lblMotivo.Appearance.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lblMotivo.Appearance.Options.UseFont = True
        Me.lblMotivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMotivo.Location = New System.Drawing.Point(477, 3)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(220, 25)
        Me.lblMotivo.TabIndex = 2
        Me.lblMotivo.Text = "Motivo"
        '
        'txtQtdConf
        '
        Me.txtQtdConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtdConf.Enabled = False
        Me.txtQtdConf.Location = New System.Drawing.Point(3, 3)
        Me.txtQtdConf.Name = "txtQtdConf"
        Me.txtQtdConf.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 25.0!)
        Me.txtQtdConf.Properties.Appearance.Options.UseFont = True
        Me.txtQtdConf.Size = New System.Drawing.Size(227, 46)
        Me.txtQtdConf.TabIndex = 3
        '
        'txtQtdNaoConf
        '
        Me.txtQtdNaoConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQtdNaoConf.EditValue = "0"
        Me.txtQtdNaoConf.Location = New System.Drawing.Point(236, 3)
        Me.txtQtdNaoConf.Name = "txtQtdNaoConf"
        Me.txtQtdNaoConf.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 25.0!)
        Me.txtQtdNaoConf.Properties.Appearance.Options.UseFont = True
        Me.txtQtdNaoConf.Properties.Appearance.Options.UseTextOptions = True
        Me.txtQtdNaoConf.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtQtdNaoConf.Size = New System.Drawing.Size(234, 46)
        Me.txtQtdNaoConf.TabIndex = 4
        '
        'glueMotivo
        '
        Me.glueMotivo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glueMotivo.EditValue = "Motivo..."
        Me.glueMotivo.Location = New System.Drawing.Point(476, 3)
        Me.glueMotivo.Name = "glueMotivo"
        Me.glueMotivo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 25.0!)
        Me.glueMotivo.Properties.Appearance.Options.UseFont = True
        Me.glueMotivo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.glueMotivo.Properties.NullText = ""
        Me.glueMotivo.Properties.PopupView = Me.gluevMotivo
        Me.glueMotivo.Size = New System.Drawing.Size(221, 46)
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
        Me.gcNaoConf.Location = New System.Drawing.Point(353, 3)
        Me.gcNaoConf.MainView = Me.gc_gvNaoConf
        Me.gcNaoConf.Name = "gcNaoConf"
        Me.gcNaoConf.Size = New System.Drawing.Size(344, 140)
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
        Me.btnCancelar.Size = New System.Drawing.Size(344, 58)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConfirmar.ImageOptions.Image = CType(resources.GetObject("btnConfirmar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfirmar.Location = New System.Drawing.Point(353, 3)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(344, 58)
        Me.btnConfirmar.TabIndex = 8
        Me.btnConfirmar.Text = "Confirmar"
        '
        'btnMenos
        '
        Me.btnMenos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMenos.ImageOptions.Image = CType(resources.GetObject("btnMenos.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMenos.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnMenos.Location = New System.Drawing.Point(235, 3)
        Me.btnMenos.Name = "btnMenos"
        Me.tlpButoesCodArtigo.SetRowSpan(Me.btnMenos, 2)
        Me.btnMenos.Size = New System.Drawing.Size(112, 43)
        Me.btnMenos.TabIndex = 9
        '
        'btnMais
        '
        Me.btnMais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMais.ImageOptions.Image = CType(resources.GetObject("btnMais.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMais.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnMais.Location = New System.Drawing.Point(353, 3)
        Me.btnMais.Name = "btnMais"
        Me.tlpButoesCodArtigo.SetRowSpan(Me.btnMais, 2)
        Me.btnMais.Size = New System.Drawing.Size(116, 43)
        Me.btnMais.TabIndex = 10
        '
        'gcArtigos
        '
        Me.gcArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcArtigos.Location = New System.Drawing.Point(3, 3)
        Me.gcArtigos.MainView = Me.gc_gvArtigos
        Me.gcArtigos.Name = "gcArtigos"
        Me.gcArtigos.Size = New System.Drawing.Size(344, 140)
        Me.gcArtigos.TabIndex = 11
        Me.gcArtigos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigos})
        '
        'gc_gvArtigos
        '
        Me.gc_gvArtigos.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gc_gvArtigos.Appearance.Row.Options.UseFont = True
        Me.gc_gvArtigos.GridControl = Me.gcArtigos
        Me.gc_gvArtigos.Name = "gc_gvArtigos"
        Me.gc_gvArtigos.OptionsBehavior.Editable = False
        Me.gc_gvArtigos.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvArtigos.OptionsView.EnableAppearanceEvenRow = True
        Me.gc_gvArtigos.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigos.OptionsView.ShowIndicator = False
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdicionar.ImageOptions.Image = CType(resources.GetObject("btnAdicionar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAdicionar.Location = New System.Drawing.Point(475, 3)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.tlpButoesCodArtigo.SetRowSpan(Me.btnAdicionar, 2)
        Me.btnAdicionar.Size = New System.Drawing.Size(222, 43)
        Me.btnAdicionar.TabIndex = 12
        Me.btnAdicionar.Text = "Adicionar Quebra"
        '
        'lblCodArtigo
        '
        Me.lblCodArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCodArtigo.Location = New System.Drawing.Point(3, 3)
        Me.lblCodArtigo.Name = "lblCodArtigo"
        Me.lblCodArtigo.Size = New System.Drawing.Size(61, 23)
        Me.lblCodArtigo.TabIndex = 13
        Me.lblCodArtigo.Text = "Cod.Artigo:"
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
        'txtCodArtigo
        '
        Me.txtCodArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCodArtigo.Location = New System.Drawing.Point(70, 3)
        Me.txtCodArtigo.Name = "txtCodArtigo"
        Me.txtCodArtigo.Size = New System.Drawing.Size(159, 23)
        Me.txtCodArtigo.TabIndex = 15
        Me.txtCodArtigo.Text = "Código artigo"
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
        Me.TableLayoutPanel1.Controls.Add(Me.tlpButoes, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpGrids, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpButoesCodArtigo, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpTxt, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpLbl, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(706, 374)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'tlpButoes
        '
        Me.tlpButoes.ColumnCount = 2
        Me.tlpButoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpButoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpButoes.Controls.Add(Me.btnCancelar, 0, 0)
        Me.tlpButoes.Controls.Add(Me.btnConfirmar, 1, 0)
        Me.tlpButoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpButoes.Location = New System.Drawing.Point(3, 307)
        Me.tlpButoes.Name = "tlpButoes"
        Me.tlpButoes.RowCount = 1
        Me.tlpButoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpButoes.Size = New System.Drawing.Size(700, 64)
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
        Me.tlpGrids.Location = New System.Drawing.Point(3, 155)
        Me.tlpGrids.Name = "tlpGrids"
        Me.tlpGrids.RowCount = 1
        Me.tlpGrids.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpGrids.Size = New System.Drawing.Size(700, 146)
        Me.tlpGrids.TabIndex = 1
        '
        'tlpButoesCodArtigo
        '
        Me.tlpButoesCodArtigo.ColumnCount = 5
        Me.tlpButoesCodArtigo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.571428!))
        Me.tlpButoesCodArtigo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.57143!))
        Me.tlpButoesCodArtigo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.85714!))
        Me.tlpButoesCodArtigo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.42857!))
        Me.tlpButoesCodArtigo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.42857!))
        Me.tlpButoesCodArtigo.Controls.Add(Me.lblModelo, 1, 1)
        Me.tlpButoesCodArtigo.Controls.Add(Me.txtCodArtigo, 1, 0)
        Me.tlpButoesCodArtigo.Controls.Add(Me.lblCodArtigo, 0, 0)
        Me.tlpButoesCodArtigo.Controls.Add(Me.btnMenos, 2, 0)
        Me.tlpButoesCodArtigo.Controls.Add(Me.btnAdicionar, 4, 0)
        Me.tlpButoesCodArtigo.Controls.Add(Me.btnMais, 3, 0)
        Me.tlpButoesCodArtigo.Controls.Add(Me.LabelControl1, 0, 1)
        Me.tlpButoesCodArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpButoesCodArtigo.Location = New System.Drawing.Point(3, 100)
        Me.tlpButoesCodArtigo.Name = "tlpButoesCodArtigo"
        Me.tlpButoesCodArtigo.RowCount = 2
        Me.tlpButoesCodArtigo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButoesCodArtigo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpButoesCodArtigo.Size = New System.Drawing.Size(700, 49)
        Me.tlpButoesCodArtigo.TabIndex = 2
        '
        'lblModelo
        '
        Me.lblModelo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblModelo.Location = New System.Drawing.Point(70, 32)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(159, 14)
        Me.lblModelo.TabIndex = 17
        '
        'LabelControl1
        '
        Me.LabelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl1.Location = New System.Drawing.Point(3, 32)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 16
        Me.LabelControl1.Text = "Modelo:"
        Me.LabelControl1.ToolTip = "Model"
        '
        'tlpTxt
        '
        Me.tlpTxt.ColumnCount = 3
        Me.tlpTxt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpTxt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.42857!))
        Me.tlpTxt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.28571!))
        Me.tlpTxt.Controls.Add(Me.txtQtdConf, 0, 0)
        Me.tlpTxt.Controls.Add(Me.txtQtdNaoConf, 1, 0)
        Me.tlpTxt.Controls.Add(Me.glueMotivo, 2, 0)
        Me.tlpTxt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTxt.Location = New System.Drawing.Point(3, 40)
        Me.tlpTxt.Name = "tlpTxt"
        Me.tlpTxt.RowCount = 1
        Me.tlpTxt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTxt.Size = New System.Drawing.Size(700, 54)
        Me.tlpTxt.TabIndex = 3
        '
        'tlpLbl
        '
        Me.tlpLbl.ColumnCount = 3
        Me.tlpLbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpLbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.57143!))
        Me.tlpLbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.14286!))
        Me.tlpLbl.Controls.Add(Me.lblQtdConf, 0, 0)
        Me.tlpLbl.Controls.Add(Me.lblQtdNaoConf, 1, 0)
        Me.tlpLbl.Controls.Add(Me.lblMotivo, 2, 0)
        Me.tlpLbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLbl.Location = New System.Drawing.Point(3, 3)
        Me.tlpLbl.Name = "tlpLbl"
        Me.tlpLbl.RowCount = 1
        Me.tlpLbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLbl.Size = New System.Drawing.Size(700, 31)
        Me.tlpLbl.TabIndex = 4
        '
        'FormFimProducao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 374)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txtDescArtigo)
        Me.Controls.Add(Me.lblDescArtigo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormFimProducao"
        Me.Text = "Fim de Produção"
        CType(Me.txtQtdConf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtQtdNaoConf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.glueMotivo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevMotivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcNaoConf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvNaoConf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlpButoes.ResumeLayout(False)
        Me.tlpGrids.ResumeLayout(False)
        Me.tlpButoesCodArtigo.ResumeLayout(False)
        Me.tlpButoesCodArtigo.PerformLayout()
        Me.tlpTxt.ResumeLayout(False)
        Me.tlpLbl.ResumeLayout(False)
        Me.tlpLbl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblQtdConf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblQtdNaoConf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMotivo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQtdConf As DevExpress.XtraEditors.TextEdit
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
    Friend WithEvents lblCodArtigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDescArtigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCodArtigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDescArtigo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents tlpButoes As TableLayoutPanel
    Friend WithEvents tlpGrids As TableLayoutPanel
    Friend WithEvents tlpButoesCodArtigo As TableLayoutPanel
    Friend WithEvents tlpTxt As TableLayoutPanel
    Friend WithEvents tlpLbl As TableLayoutPanel
    Friend WithEvents lblModelo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class

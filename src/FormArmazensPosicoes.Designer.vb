<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormArmazensPosicoes
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormArmazensPosicoes))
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
        Me.scc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.gbInfo = New DevExpress.XtraEditors.GroupControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.bwDicionario = New System.ComponentModel.BackgroundWorker()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scc.SuspendLayout()
        CType(Me.gbInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbInfo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCodigo
        '
        Me.lblCodigo.Location = New System.Drawing.Point(3, 28)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(96, 13)
        Me.lblCodigo.TabIndex = 39
        Me.lblCodigo.Text = "Código"
        '
        'lblDescricao
        '
        Me.lblDescricao.Location = New System.Drawing.Point(3, 56)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(96, 13)
        Me.lblDescricao.TabIndex = 41
        Me.lblDescricao.Text = "Descrição"
        '
        'lblId
        '
        Me.lblId.Location = New System.Drawing.Point(3, 0)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(96, 13)
        Me.lblId.TabIndex = 37
        Me.lblId.Text = "ID"
        '
        'GridControl1
        '
        Me.GridControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControl1.Location = New System.Drawing.Point(1, 7)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(805, 355)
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
        Me.sbAtualizar.TabIndex = 7
        Me.sbAtualizar.Text = "Atualizar"
        '
        'sbNovaLinha
        '
        Me.sbNovaLinha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbNovaLinha.ImageOptions.Image = CType(resources.GetObject("sbNovaLinha.ImageOptions.Image"), System.Drawing.Image)
        Me.sbNovaLinha.Location = New System.Drawing.Point(3, 372)
        Me.sbNovaLinha.Name = "sbNovaLinha"
        Me.sbNovaLinha.Size = New System.Drawing.Size(95, 49)
        Me.sbNovaLinha.TabIndex = 4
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
        Me.lblTitle.Text = "Edição de Posições"
        '
        'sbFechar
        '
        Me.sbFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbFechar.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.RightCenter
        Me.sbFechar.ImageOptions.ImageToTextIndent = 5
        Me.sbFechar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.sbFechar.Location = New System.Drawing.Point(699, 368)
        Me.sbFechar.Name = "sbFechar"
        Me.sbFechar.Size = New System.Drawing.Size(107, 49)
        Me.sbFechar.TabIndex = 8
        Me.sbFechar.Text = "Fechar"
        '
        'txtCodigo
        '
        Me.txtCodigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigo.Location = New System.Drawing.Point(105, 31)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(159, 21)
        Me.txtCodigo.TabIndex = 1
        '
        'txtDescricao
        '
        Me.txtDescricao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescricao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescricao.Location = New System.Drawing.Point(105, 59)
        Me.txtDescricao.MaxLength = 50
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(159, 21)
        Me.txtDescricao.TabIndex = 2
        '
        'sbGravar
        '
        Me.sbGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbGravar.ImageOptions.Image = CType(resources.GetObject("sbGravar.ImageOptions.Image"), System.Drawing.Image)
        Me.sbGravar.Location = New System.Drawing.Point(104, 372)
        Me.sbGravar.Name = "sbGravar"
        Me.sbGravar.Size = New System.Drawing.Size(95, 49)
        Me.sbGravar.TabIndex = 3
        Me.sbGravar.Text = "Gravar"
        '
        'txtId
        '
        Me.txtId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtId.Enabled = False
        Me.txtId.Location = New System.Drawing.Point(105, 3)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(159, 21)
        Me.txtId.TabIndex = 0
        '
        'sbEliminar
        '
        Me.sbEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sbEliminar.ImageOptions.Image = My.Resources.Resources.apagar26
        Me.sbEliminar.Location = New System.Drawing.Point(1, 368)
        Me.sbEliminar.Name = "sbEliminar"
        Me.sbEliminar.Size = New System.Drawing.Size(95, 49)
        Me.sbEliminar.TabIndex = 6
        Me.sbEliminar.Text = "Eliminar"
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
        Me.scc.Panel1.MinSize = 282
        Me.scc.Panel1.Text = "Panel1"
        '
        'scc.Panel2
        '
        Me.scc.Panel2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.scc.Panel2.Controls.Add(Me.sbFechar)
        Me.scc.Panel2.Controls.Add(Me.GridControl1)
        Me.scc.Panel2.Controls.Add(Me.sbEliminar)
        Me.scc.Panel2.Text = "Panel2"
        Me.scc.Size = New System.Drawing.Size(1112, 424)
        Me.scc.SplitterPosition = 282
        Me.scc.TabIndex = 42
        Me.scc.Text = "SplitContainerControl1"
        '
        'gbInfo
        '
        Me.gbInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbInfo.Controls.Add(Me.TableLayoutPanel1)
        Me.gbInfo.Location = New System.Drawing.Point(4, 4)
        Me.gbInfo.Name = "gbInfo"
        Me.gbInfo.Size = New System.Drawing.Size(277, 112)
        Me.gbInfo.TabIndex = 5
        Me.gbInfo.Text = "Informações da Posição"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblId, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCodigo, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtId, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDescricao, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCodigo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDescricao, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 25)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(267, 84)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FormArmazensPosicoes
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
        Me.Name = "FormArmazensPosicoes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GESTÃO DE POSIÇÕES"
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents txtDescricao As TextBox
    Friend WithEvents lblCodigo As Label
    Friend WithEvents lblDescricao As Label
    Friend WithEvents lblId As Label
    Friend WithEvents sbEliminar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents scc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gbInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents bwDicionario As System.ComponentModel.BackgroundWorker
End Class

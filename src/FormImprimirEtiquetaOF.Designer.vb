<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImprimirEtiquetaOF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImprimirEtiquetaOF))
        Me.txtNumOf = New DevExpress.XtraEditors.TextEdit()
        Me.gcArtigosSaida = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvArtigosSaida = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnImprimirEtiqueta = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        Me.glueConfecao = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevConfecao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblNumOf = New DevExpress.XtraEditors.LabelControl()
        Me.lblConfecao = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtNumOf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcArtigosSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvArtigosSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpButtons.SuspendLayout()
        CType(Me.glueConfecao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevConfecao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNumOf
        '
        Me.txtNumOf.Location = New System.Drawing.Point(150, 9)
        Me.txtNumOf.Name = "txtNumOf"
        Me.txtNumOf.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumOf.Properties.Appearance.Options.UseFont = True
        Me.txtNumOf.Size = New System.Drawing.Size(135, 30)
        Me.txtNumOf.TabIndex = 0
        '
        'gcArtigosSaida
        '
        Me.gcArtigosSaida.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcArtigosSaida.Location = New System.Drawing.Point(12, 113)
        Me.gcArtigosSaida.MainView = Me.gc_gvArtigosSaida
        Me.gcArtigosSaida.Name = "gcArtigosSaida"
        Me.gcArtigosSaida.Size = New System.Drawing.Size(504, 318)
        Me.gcArtigosSaida.TabIndex = 1
        Me.gcArtigosSaida.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvArtigosSaida})
        '
        'gc_gvArtigosSaida
        '
        Me.gc_gvArtigosSaida.GridControl = Me.gcArtigosSaida
        Me.gc_gvArtigosSaida.Name = "gc_gvArtigosSaida"
        Me.gc_gvArtigosSaida.OptionsBehavior.Editable = False
        Me.gc_gvArtigosSaida.OptionsSelection.MultiSelect = True
        Me.gc_gvArtigosSaida.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.gc_gvArtigosSaida.OptionsView.ColumnAutoWidth = False
        Me.gc_gvArtigosSaida.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.gc_gvArtigosSaida.OptionsView.ShowGroupPanel = False
        Me.gc_gvArtigosSaida.OptionsView.ShowIndicator = False
        '
        'tlpButtons
        '
        Me.tlpButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpButtons.ColumnCount = 2
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpButtons.Controls.Add(Me.btnImprimirEtiqueta, 1, 0)
        Me.tlpButtons.Controls.Add(Me.btnSair, 0, 0)
        Me.tlpButtons.Location = New System.Drawing.Point(12, 438)
        Me.tlpButtons.Name = "tlpButtons"
        Me.tlpButtons.RowCount = 1
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButtons.Size = New System.Drawing.Size(504, 58)
        Me.tlpButtons.TabIndex = 2
        '
        'btnImprimirEtiqueta
        '
        Me.btnImprimirEtiqueta.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimirEtiqueta.Appearance.Options.UseFont = True
        Me.btnImprimirEtiqueta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImprimirEtiqueta.ImageOptions.Image = Global.BeTrace.My.Resources.Resources.imprimir_etiquetas50
        Me.btnImprimirEtiqueta.Location = New System.Drawing.Point(255, 3)
        Me.btnImprimirEtiqueta.Name = "btnImprimirEtiqueta"
        Me.btnImprimirEtiqueta.Size = New System.Drawing.Size(246, 52)
        Me.btnImprimirEtiqueta.TabIndex = 1
        Me.btnImprimirEtiqueta.Text = "Imprimir Etiquetas"
        '
        'btnSair
        '
        Me.btnSair.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Appearance.Options.UseFont = True
        Me.btnSair.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSair.ImageOptions.Image = Global.BeTrace.My.Resources.Resources.sair50
        Me.btnSair.Location = New System.Drawing.Point(3, 3)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(246, 52)
        Me.btnSair.TabIndex = 0
        Me.btnSair.Text = "Sair"
        '
        'glueConfecao
        '
        Me.glueConfecao.Location = New System.Drawing.Point(150, 51)
        Me.glueConfecao.Name = "glueConfecao"
        Me.glueConfecao.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.glueConfecao.Properties.Appearance.Options.UseFont = True
        Me.glueConfecao.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueConfecao.Properties.NullText = "Selecione uma confeção..."
        Me.glueConfecao.Properties.PopupView = Me.gluevConfecao
        Me.glueConfecao.Size = New System.Drawing.Size(366, 30)
        Me.glueConfecao.TabIndex = 3
        Me.glueConfecao.Visible = False
        '
        'gluevConfecao
        '
        Me.gluevConfecao.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevConfecao.Name = "gluevConfecao"
        Me.gluevConfecao.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevConfecao.OptionsView.ShowGroupPanel = False
        '
        'lblNumOf
        '
        Me.lblNumOf.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumOf.Appearance.Options.UseFont = True
        Me.lblNumOf.Location = New System.Drawing.Point(12, 12)
        Me.lblNumOf.Name = "lblNumOf"
        Me.lblNumOf.Size = New System.Drawing.Size(75, 23)
        Me.lblNumOf.TabIndex = 4
        Me.lblNumOf.Text = "Núm. OF"
        '
        'lblConfecao
        '
        Me.lblConfecao.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfecao.Appearance.Options.UseFont = True
        Me.lblConfecao.Location = New System.Drawing.Point(12, 54)
        Me.lblConfecao.Name = "lblConfecao"
        Me.lblConfecao.Size = New System.Drawing.Size(132, 23)
        Me.lblConfecao.TabIndex = 5
        Me.lblConfecao.Text = "Nome Confeção"
        Me.lblConfecao.Visible = False
        '
        'FormImprimirEtiquetaOF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 508)
        Me.Controls.Add(Me.lblConfecao)
        Me.Controls.Add(Me.lblNumOf)
        Me.Controls.Add(Me.glueConfecao)
        Me.Controls.Add(Me.tlpButtons)
        Me.Controls.Add(Me.gcArtigosSaida)
        Me.Controls.Add(Me.txtNumOf)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormImprimirEtiquetaOF"
        Me.Text = "Saída de Artigos para Produção"
        CType(Me.txtNumOf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcArtigosSaida, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvArtigosSaida, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.glueConfecao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevConfecao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtNumOf As DevExpress.XtraEditors.TextEdit
    Friend WithEvents gcArtigosSaida As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvArtigosSaida As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnImprimirEtiqueta As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSair As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glueConfecao As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevConfecao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblNumOf As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblConfecao As DevExpress.XtraEditors.LabelControl
End Class

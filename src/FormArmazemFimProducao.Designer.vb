<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArmazemFimProducao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormArmazemFimProducao))
        Me.GlueArmazem = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevArmazem = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnEscolher = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GlueArmazem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevArmazem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GlueArmazem
        '
        Me.GlueArmazem.EditValue = ""
        Me.GlueArmazem.Location = New System.Drawing.Point(12, 37)
        Me.GlueArmazem.Name = "GlueArmazem"
        Me.GlueArmazem.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GlueArmazem.Properties.Appearance.Options.UseFont = True
        Me.GlueArmazem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.GlueArmazem.Properties.NullText = ""
        Me.GlueArmazem.Properties.PopupView = Me.gluevArmazem
        Me.GlueArmazem.Size = New System.Drawing.Size(260, 30)
        Me.GlueArmazem.TabIndex = 0
        '
        'gluevArmazem
        '
        Me.gluevArmazem.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevArmazem.Name = "gluevArmazem"
        Me.gluevArmazem.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevArmazem.OptionsView.ShowGroupPanel = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(258, 23)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Escolha o Armazém de Destino"
        '
        'btnEscolher
        '
        Me.btnEscolher.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEscolher.Appearance.Options.UseFont = True
        Me.btnEscolher.ImageOptions.Image = CType(resources.GetObject("btnEscolher.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEscolher.Location = New System.Drawing.Point(13, 74)
        Me.btnEscolher.Name = "btnEscolher"
        Me.btnEscolher.Size = New System.Drawing.Size(259, 48)
        Me.btnEscolher.TabIndex = 2
        Me.btnEscolher.Text = "Escolher"
        '
        'FormArmazemFimProducao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 134)
        Me.Controls.Add(Me.btnEscolher)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.GlueArmazem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(300, 173)
        Me.MinimumSize = New System.Drawing.Size(300, 173)
        Me.Name = "FormArmazemFimProducao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Armazém"
        CType(Me.GlueArmazem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevArmazem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GlueArmazem As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevArmazem As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnEscolher As DevExpress.XtraEditors.SimpleButton
End Class

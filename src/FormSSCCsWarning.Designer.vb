<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSSCCsWarning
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSSCCsWarning))
        Me.flpMaquinas = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblMaquina = New System.Windows.Forms.Label()
        Me.txtMaquina = New System.Windows.Forms.TextBox()
        Me.flpSSCCs = New System.Windows.Forms.FlowLayoutPanel()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'flpMaquinas
        '
        Me.flpMaquinas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpMaquinas.Location = New System.Drawing.Point(12, 44)
        Me.flpMaquinas.Name = "flpMaquinas"
        Me.flpMaquinas.Size = New System.Drawing.Size(1032, 72)
        Me.flpMaquinas.TabIndex = 0
        '
        'lblMaquina
        '
        Me.lblMaquina.AutoSize = True
        Me.lblMaquina.Location = New System.Drawing.Point(12, 20)
        Me.lblMaquina.Name = "lblMaquina"
        Me.lblMaquina.Size = New System.Drawing.Size(52, 13)
        Me.lblMaquina.TabIndex = 1
        Me.lblMaquina.Text = "Máquina:"
        '
        'txtMaquina
        '
        Me.txtMaquina.Location = New System.Drawing.Point(70, 17)
        Me.txtMaquina.Name = "txtMaquina"
        Me.txtMaquina.ReadOnly = True
        Me.txtMaquina.Size = New System.Drawing.Size(196, 21)
        Me.txtMaquina.TabIndex = 2
        '
        'flpSSCCs
        '
        Me.flpSSCCs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpSSCCs.Location = New System.Drawing.Point(12, 122)
        Me.flpSSCCs.Name = "flpSSCCs"
        Me.flpSSCCs.Size = New System.Drawing.Size(949, 224)
        Me.flpSSCCs.TabIndex = 3
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.FlatAppearance.BorderSize = 0
        Me.BtnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSave.Image = CType(resources.GetObject("BtnSave.Image"), System.Drawing.Image)
        Me.BtnSave.Location = New System.Drawing.Point(967, 278)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(81, 68)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatAppearance.BorderSize = 0
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.Location = New System.Drawing.Point(967, 203)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(81, 68)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormSSCCsWarning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1056, 358)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.flpSSCCs)
        Me.Controls.Add(Me.txtMaquina)
        Me.Controls.Add(Me.lblMaquina)
        Me.Controls.Add(Me.flpMaquinas)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSSCCsWarning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alertas SSCC"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents flpMaquinas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblMaquina As System.Windows.Forms.Label
    Friend WithEvents txtMaquina As System.Windows.Forms.TextBox
    Friend WithEvents flpSSCCs As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class

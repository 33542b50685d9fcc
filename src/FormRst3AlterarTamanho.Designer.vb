<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3AlterarTamanho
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
        Me.LabelSSCC = New System.Windows.Forms.Label()
        Me.LabelAtual = New System.Windows.Forms.Label()
        Me.FlowLayoutPanelTamanhos = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelSSCC
        '
        Me.LabelSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSSCC.Location = New System.Drawing.Point(12, 9)
        Me.LabelSSCC.Name = "LabelSSCC"
        Me.LabelSSCC.Size = New System.Drawing.Size(460, 24)
        Me.LabelSSCC.TabIndex = 0
        Me.LabelSSCC.Text = "SSCC"
        '
        'LabelAtual
        '
        Me.LabelAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAtual.Location = New System.Drawing.Point(12, 36)
        Me.LabelAtual.Name = "LabelAtual"
        Me.LabelAtual.Size = New System.Drawing.Size(460, 24)
        Me.LabelAtual.TabIndex = 1
        Me.LabelAtual.Text = "Tamanho atual:"
        '
        'FlowLayoutPanelTamanhos
        '
        Me.FlowLayoutPanelTamanhos.AutoScroll = True
        Me.FlowLayoutPanelTamanhos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanelTamanhos.Location = New System.Drawing.Point(12, 66)
        Me.FlowLayoutPanelTamanhos.Name = "FlowLayoutPanelTamanhos"
        Me.FlowLayoutPanelTamanhos.Size = New System.Drawing.Size(460, 230)
        Me.FlowLayoutPanelTamanhos.TabIndex = 2
        '
        'ButtonCancelar
        '
        Me.ButtonCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancelar.Location = New System.Drawing.Point(332, 302)
        Me.ButtonCancelar.Name = "ButtonCancelar"
        Me.ButtonCancelar.Size = New System.Drawing.Size(140, 50)
        Me.ButtonCancelar.TabIndex = 3
        Me.ButtonCancelar.Text = "Cancelar"
        Me.ButtonCancelar.UseVisualStyleBackColor = True
        '
        'FormRst3AlterarTamanho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 364)
        Me.CancelButton = Me.ButtonCancelar
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.ButtonCancelar)
        Me.Controls.Add(Me.FlowLayoutPanelTamanhos)
        Me.Controls.Add(Me.LabelAtual)
        Me.Controls.Add(Me.LabelSSCC)
        Me.Name = "FormRst3AlterarTamanho"
        Me.Text = "Alterar Tamanho"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelSSCC As System.Windows.Forms.Label
    Friend WithEvents LabelAtual As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanelTamanhos As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonCancelar As System.Windows.Forms.Button
End Class

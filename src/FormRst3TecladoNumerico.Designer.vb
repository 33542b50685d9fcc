<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3TecladoNumerico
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
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.FlowLayoutPanelTeclas = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblResultado
        '
        Me.lblResultado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 24!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResultado.Location = New System.Drawing.Point(6, 6)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(204, 50)
        Me.lblResultado.TabIndex = 0
        Me.lblResultado.Text = "0"
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlowLayoutPanelTeclas
        '
        Me.FlowLayoutPanelTeclas.Location = New System.Drawing.Point(6, 62)
        Me.FlowLayoutPanelTeclas.Name = "FlowLayoutPanelTeclas"
        Me.FlowLayoutPanelTeclas.Size = New System.Drawing.Size(204, 264)
        Me.FlowLayoutPanelTeclas.TabIndex = 1
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(6, 332)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(204, 60)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'FormRst3TecladoNumerico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(216, 398)
        Me.AcceptButton = Me.ButtonOK
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.FlowLayoutPanelTeclas)
        Me.Controls.Add(Me.lblResultado)
        Me.Name = "FormRst3TecladoNumerico"
        Me.Text = "Quantidade"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblResultado As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanelTeclas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PdfLightConsulta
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
        Me.PanelBotoes = New System.Windows.Forms.Panel()
        Me.ButtonFechar = New System.Windows.Forms.Button()
        Me.PDFView = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.PanelBotoes.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBotoes
        '
        Me.PanelBotoes.Controls.Add(Me.ButtonFechar)
        Me.PanelBotoes.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBotoes.Location = New System.Drawing.Point(0, 400)
        Me.PanelBotoes.Name = "PanelBotoes"
        Me.PanelBotoes.Size = New System.Drawing.Size(800, 50)
        Me.PanelBotoes.TabIndex = 0
        '
        'ButtonFechar
        '
        Me.ButtonFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFechar.Location = New System.Drawing.Point(648, 8)
        Me.ButtonFechar.Name = "ButtonFechar"
        Me.ButtonFechar.Size = New System.Drawing.Size(140, 34)
        Me.ButtonFechar.TabIndex = 0
        Me.ButtonFechar.Text = "Fechar"
        Me.ButtonFechar.UseVisualStyleBackColor = True
        '
        'PDFView
        '
        Me.PDFView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PDFView.Location = New System.Drawing.Point(0, 0)
        Me.PDFView.Name = "PDFView"
        Me.PDFView.Size = New System.Drawing.Size(800, 400)
        Me.PDFView.TabIndex = 1
        '
        'PdfLightConsulta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.Add(Me.PDFView)
        Me.Controls.Add(Me.PanelBotoes)
        Me.Name = "PdfLightConsulta"
        Me.Text = "Consultar PDF"
        Me.PanelBotoes.ResumeLayout(False)
        Me.PanelBotoes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelBotoes As System.Windows.Forms.Panel
    Friend WithEvents ButtonFechar As System.Windows.Forms.Button
    Friend WithEvents PDFView As DevExpress.XtraPdfViewer.PdfViewer
End Class

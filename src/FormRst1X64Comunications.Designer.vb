<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst1X64Comunications
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
        Me.components = New System.ComponentModel.Container()
        Me.lstTerminais = New System.Windows.Forms.ListBox()
        Me.TimerTerminais = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lstTerminais
        '
        Me.lstTerminais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTerminais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTerminais.FormattingEnabled = True
        Me.lstTerminais.Location = New System.Drawing.Point(0, 0)
        Me.lstTerminais.Name = "lstTerminais"
        Me.lstTerminais.Size = New System.Drawing.Size(484, 261)
        Me.lstTerminais.TabIndex = 0
        '
        'TimerTerminais
        '
        Me.TimerTerminais.Interval = 500
        '
        'FormRst1X64Comunications
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 261)
        Me.Controls.Add(Me.lstTerminais)
        Me.Name = "FormRst1X64Comunications"
        Me.Text = "X64 Comunicações"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstTerminais As System.Windows.Forms.ListBox
    Friend WithEvents TimerTerminais As System.Windows.Forms.Timer
End Class

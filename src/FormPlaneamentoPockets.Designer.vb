<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPlaneamentoPockets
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
        Me.LabelPocket = New System.Windows.Forms.Label()
        Me.ButtonDesligar = New System.Windows.Forms.Button()
        Me.ButtonReiniciar = New System.Windows.Forms.Button()
        Me.ButtonCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelPocket
        '
        Me.LabelPocket.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPocket.Location = New System.Drawing.Point(12, 12)
        Me.LabelPocket.Name = "LabelPocket"
        Me.LabelPocket.Size = New System.Drawing.Size(396, 30)
        Me.LabelPocket.TabIndex = 0
        Me.LabelPocket.Text = ""
        Me.LabelPocket.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonDesligar
        '
        Me.ButtonDesligar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDesligar.Location = New System.Drawing.Point(12, 54)
        Me.ButtonDesligar.Name = "ButtonDesligar"
        Me.ButtonDesligar.Size = New System.Drawing.Size(124, 60)
        Me.ButtonDesligar.TabIndex = 1
        Me.ButtonDesligar.Text = "Desligar"
        Me.ButtonDesligar.UseVisualStyleBackColor = True
        '
        'ButtonReiniciar
        '
        Me.ButtonReiniciar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReiniciar.Location = New System.Drawing.Point(148, 54)
        Me.ButtonReiniciar.Name = "ButtonReiniciar"
        Me.ButtonReiniciar.Size = New System.Drawing.Size(124, 60)
        Me.ButtonReiniciar.TabIndex = 2
        Me.ButtonReiniciar.Text = "Reiniciar"
        Me.ButtonReiniciar.UseVisualStyleBackColor = True
        '
        'ButtonCancelar
        '
        Me.ButtonCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancelar.Location = New System.Drawing.Point(284, 54)
        Me.ButtonCancelar.Name = "ButtonCancelar"
        Me.ButtonCancelar.Size = New System.Drawing.Size(124, 60)
        Me.ButtonCancelar.TabIndex = 3
        Me.ButtonCancelar.Text = "Cancelar"
        Me.ButtonCancelar.UseVisualStyleBackColor = True
        '
        'FormPlaneamentoPockets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 126)
        Me.CancelButton = Me.ButtonCancelar
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.ButtonCancelar)
        Me.Controls.Add(Me.ButtonReiniciar)
        Me.Controls.Add(Me.ButtonDesligar)
        Me.Controls.Add(Me.LabelPocket)
        Me.Name = "FormPlaneamentoPockets"
        Me.Text = "Pocket"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelPocket As System.Windows.Forms.Label
    Friend WithEvents ButtonDesligar As System.Windows.Forms.Button
    Friend WithEvents ButtonReiniciar As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelar As System.Windows.Forms.Button
End Class

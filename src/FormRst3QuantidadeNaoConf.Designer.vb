<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3QuantidadeNaoConf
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
        Me.LabelQuantidades = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxCarro = New System.Windows.Forms.TextBox()
        Me.DataGridViewMotivos = New System.Windows.Forms.DataGridView()
        Me.IdMotivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Motivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NaoEstampado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Qtd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxQtd = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancelar = New System.Windows.Forms.Button()
        CType(Me.DataGridViewMotivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelSSCC
        '
        Me.LabelSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSSCC.Location = New System.Drawing.Point(12, 9)
        Me.LabelSSCC.Name = "LabelSSCC"
        Me.LabelSSCC.Size = New System.Drawing.Size(560, 24)
        Me.LabelSSCC.TabIndex = 0
        Me.LabelSSCC.Text = "SSCC"
        '
        'LabelQuantidades
        '
        Me.LabelQuantidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQuantidades.Location = New System.Drawing.Point(12, 36)
        Me.LabelQuantidades.Name = "LabelQuantidades"
        Me.LabelQuantidades.Size = New System.Drawing.Size(560, 20)
        Me.LabelQuantidades.TabIndex = 1
        Me.LabelQuantidades.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Carro:"
        '
        'TextBoxCarro
        '
        Me.TextBoxCarro.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCarro.Location = New System.Drawing.Point(80, 61)
        Me.TextBoxCarro.Name = "TextBoxCarro"
        Me.TextBoxCarro.Size = New System.Drawing.Size(100, 29)
        Me.TextBoxCarro.TabIndex = 3
        '
        'DataGridViewMotivos
        '
        Me.DataGridViewMotivos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdMotivo, Me.Motivo, Me.NaoEstampado, Me.Qtd})
        Me.DataGridViewMotivos.AllowUserToAddRows = False
        Me.DataGridViewMotivos.AllowUserToDeleteRows = False
        Me.DataGridViewMotivos.AllowUserToResizeRows = False
        Me.DataGridViewMotivos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewMotivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewMotivos.Location = New System.Drawing.Point(12, 98)
        Me.DataGridViewMotivos.MultiSelect = False
        Me.DataGridViewMotivos.Name = "DataGridViewMotivos"
        Me.DataGridViewMotivos.ReadOnly = True
        Me.DataGridViewMotivos.RowHeadersVisible = False
        Me.DataGridViewMotivos.RowTemplate.Height = 40
        Me.DataGridViewMotivos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewMotivos.Size = New System.Drawing.Size(560, 280)
        Me.DataGridViewMotivos.TabIndex = 4
        '
        'IdMotivo
        '
        Me.IdMotivo.FillWeight = 10.0!
        Me.IdMotivo.HeaderText = "Id"
        Me.IdMotivo.Name = "IdMotivo"
        Me.IdMotivo.ReadOnly = True
        Me.IdMotivo.Visible = False
        '
        'Motivo
        '
        Me.Motivo.FillWeight = 60.0!
        Me.Motivo.HeaderText = "Motivo"
        Me.Motivo.Name = "Motivo"
        Me.Motivo.ReadOnly = True
        '
        'NaoEstampado
        '
        Me.NaoEstampado.FillWeight = 20.0!
        Me.NaoEstampado.HeaderText = "Não estampado"
        Me.NaoEstampado.Name = "NaoEstampado"
        Me.NaoEstampado.ReadOnly = True
        '
        'Qtd
        '
        Me.Qtd.FillWeight = 20.0!
        Me.Qtd.HeaderText = "Qtd."
        Me.Qtd.Name = "Qtd"
        Me.Qtd.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 390)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Total:"
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxQtd.Location = New System.Drawing.Point(80, 387)
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.ReadOnly = True
        Me.TextBoxQtd.Size = New System.Drawing.Size(100, 29)
        Me.TextBoxQtd.TabIndex = 6
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(272, 384)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(140, 50)
        Me.ButtonOK.TabIndex = 7
        Me.ButtonOK.Text = "Gravar"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancelar
        '
        Me.ButtonCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancelar.Location = New System.Drawing.Point(432, 384)
        Me.ButtonCancelar.Name = "ButtonCancelar"
        Me.ButtonCancelar.Size = New System.Drawing.Size(140, 50)
        Me.ButtonCancelar.TabIndex = 8
        Me.ButtonCancelar.Text = "Cancelar"
        Me.ButtonCancelar.UseVisualStyleBackColor = True
        '
        'FormRst3QuantidadeNaoConf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 446)
        Me.CancelButton = Me.ButtonCancelar
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.Add(Me.ButtonCancelar)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextBoxQtd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridViewMotivos)
        Me.Controls.Add(Me.TextBoxCarro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelQuantidades)
        Me.Controls.Add(Me.LabelSSCC)
        Me.Name = "FormRst3QuantidadeNaoConf"
        Me.Text = "Quantidade Não Conforme"
        CType(Me.DataGridViewMotivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelSSCC As System.Windows.Forms.Label
    Friend WithEvents LabelQuantidades As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCarro As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewMotivos As System.Windows.Forms.DataGridView
    Friend WithEvents IdMotivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Motivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NaoEstampado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Qtd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxQtd As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelar As System.Windows.Forms.Button
End Class

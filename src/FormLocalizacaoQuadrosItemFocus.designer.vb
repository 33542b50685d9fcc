<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLocalizacaoQuadrosItemFocus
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
        Me.txtNumQuadros = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbCodCliente = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtData = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbAmostras = New System.Windows.Forms.RadioButton()
        Me.rbProducao = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNumEstante = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCodDesenho = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbNomeCliente = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNumQuadros
        '
        Me.txtNumQuadros.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.txtNumQuadros.Location = New System.Drawing.Point(304, 506)
        Me.txtNumQuadros.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNumQuadros.Name = "txtNumQuadros"
        Me.txtNumQuadros.Size = New System.Drawing.Size(428, 49)
        Me.txtNumQuadros.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label5.Location = New System.Drawing.Point(28, 512)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(231, 42)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Num Quadros"
        '
        'cbCodCliente
        '
        Me.cbCodCliente.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.cbCodCliente.FormattingEnabled = True
        Me.cbCodCliente.Location = New System.Drawing.Point(308, 287)
        Me.cbCodCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbCodCliente.Name = "cbCodCliente"
        Me.cbCodCliente.Size = New System.Drawing.Size(206, 49)
        Me.cbCodCliente.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label2.Location = New System.Drawing.Point(32, 287)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(239, 42)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Código Cliente"
        '
        'dtData
        '
        Me.dtData.CalendarFont = New System.Drawing.Font("Tahoma", 12.875!)
        Me.dtData.Enabled = False
        Me.dtData.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.dtData.Location = New System.Drawing.Point(170, 171)
        Me.dtData.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtData.Name = "dtData"
        Me.dtData.Size = New System.Drawing.Size(566, 49)
        Me.dtData.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label1.Location = New System.Drawing.Point(32, 171)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 42)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Data"
        '
        'rbAmostras
        '
        Me.rbAmostras.AutoSize = True
        Me.rbAmostras.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.rbAmostras.Location = New System.Drawing.Point(18, 115)
        Me.rbAmostras.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbAmostras.Name = "rbAmostras"
        Me.rbAmostras.Size = New System.Drawing.Size(193, 46)
        Me.rbAmostras.TabIndex = 16
        Me.rbAmostras.TabStop = True
        Me.rbAmostras.Text = "Amostras"
        Me.rbAmostras.UseVisualStyleBackColor = True
        '
        'rbProducao
        '
        Me.rbProducao.AutoSize = True
        Me.rbProducao.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.rbProducao.Location = New System.Drawing.Point(18, 33)
        Me.rbProducao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbProducao.Name = "rbProducao"
        Me.rbProducao.Size = New System.Drawing.Size(192, 46)
        Me.rbProducao.TabIndex = 15
        Me.rbProducao.TabStop = True
        Me.rbProducao.Text = "Produção"
        Me.rbProducao.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbAmostras)
        Me.GroupBox1.Controls.Add(Me.rbProducao)
        Me.GroupBox1.Location = New System.Drawing.Point(38, 656)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(248, 187)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'txtNumEstante
        '
        Me.txtNumEstante.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.txtNumEstante.Location = New System.Drawing.Point(304, 567)
        Me.txtNumEstante.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtNumEstante.Name = "txtNumEstante"
        Me.txtNumEstante.Size = New System.Drawing.Size(428, 49)
        Me.txtNumEstante.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label6.Location = New System.Drawing.Point(28, 575)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(217, 42)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Num Estante"
        '
        'txtCodDesenho
        '
        Me.txtCodDesenho.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.txtCodDesenho.Location = New System.Drawing.Point(304, 444)
        Me.txtCodDesenho.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodDesenho.Name = "txtCodDesenho"
        Me.txtCodDesenho.Size = New System.Drawing.Size(430, 49)
        Me.txtCodDesenho.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label4.Location = New System.Drawing.Point(30, 452)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(223, 42)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Cod Desenho"
        '
        'cbNomeCliente
        '
        Me.cbNomeCliente.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.cbNomeCliente.FormattingEnabled = True
        Me.cbNomeCliente.Location = New System.Drawing.Point(306, 354)
        Me.cbNomeCliente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbNomeCliente.Name = "cbNomeCliente"
        Me.cbNomeCliente.Size = New System.Drawing.Size(430, 49)
        Me.cbNomeCliente.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label3.Location = New System.Drawing.Point(30, 354)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(223, 42)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Nome Cliente"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 13.125!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(32, 38)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(255, 42)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Vista Detalhe"
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.Color.PaleGreen
        Me.btnGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.875!)
        Me.btnGuardar.Location = New System.Drawing.Point(40, 885)
        Me.btnGuardar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(338, 90)
        Me.btnGuardar.TabIndex = 27
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.BackColor = System.Drawing.Color.LightCoral
        Me.btnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.875!)
        Me.btnEliminar.Location = New System.Drawing.Point(400, 885)
        Me.btnEliminar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(338, 90)
        Me.btnEliminar.TabIndex = 28
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.LightCoral
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.875!)
        Me.btnCancelar.Location = New System.Drawing.Point(40, 1008)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(700, 98)
        Me.btnCancelar.TabIndex = 29
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'FormLocalizacaoQuadrosItemFocus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(802, 1283)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNumQuadros)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbCodCliente)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtNumEstante)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCodDesenho)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbNomeCliente)
        Me.Controls.Add(Me.Label3)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "FormLocalizacaoQuadrosItemFocus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vista Detalhe"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNumQuadros As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cbCodCliente As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dtData As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents rbAmostras As RadioButton
    Friend WithEvents rbProducao As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtNumEstante As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtCodDesenho As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cbNomeCliente As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnGuardar As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents btnCancelar As Button
End Class

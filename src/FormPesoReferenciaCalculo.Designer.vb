<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPesoReferenciaCalculo
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é necessário pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBoxPesoBase = New System.Windows.Forms.TextBox()
        Me.LabelPesoBase = New System.Windows.Forms.Label()
        Me.TextBoxPeso = New System.Windows.Forms.TextBox()
        Me.LabelPeso = New System.Windows.Forms.Label()
        Me.TextBoxPesoRef = New System.Windows.Forms.TextBox()
        Me.LabelPesoRef = New System.Windows.Forms.Label()
        Me.TextBoxQtd = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.LabelTamanho = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TimerBalanca = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxPesoBase
        '
        Me.TextBoxPesoBase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPesoBase.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxPesoBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPesoBase.Location = New System.Drawing.Point(194, 61)
        Me.TextBoxPesoBase.Name = "TextBoxPesoBase"
        Me.TextBoxPesoBase.ReadOnly = True
        Me.TextBoxPesoBase.Size = New System.Drawing.Size(65, 21)
        Me.TextBoxPesoBase.TabIndex = 30
        Me.TextBoxPesoBase.Text = "0"
        Me.TextBoxPesoBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelPesoBase
        '
        Me.LabelPesoBase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPesoBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPesoBase.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelPesoBase.Location = New System.Drawing.Point(125, 65)
        Me.LabelPesoBase.Name = "LabelPesoBase"
        Me.LabelPesoBase.Size = New System.Drawing.Size(63, 18)
        Me.LabelPesoBase.TabIndex = 29
        Me.LabelPesoBase.Text = "Peso Base:"
        Me.LabelPesoBase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxPeso
        '
        Me.TextBoxPeso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPeso.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPeso.Location = New System.Drawing.Point(194, 138)
        Me.TextBoxPeso.Name = "TextBoxPeso"
        Me.TextBoxPeso.ReadOnly = True
        Me.TextBoxPeso.Size = New System.Drawing.Size(131, 40)
        Me.TextBoxPeso.TabIndex = 28
        Me.TextBoxPeso.Text = "0"
        Me.TextBoxPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelPeso
        '
        Me.LabelPeso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPeso.Location = New System.Drawing.Point(38, 145)
        Me.LabelPeso.Name = "LabelPeso"
        Me.LabelPeso.Size = New System.Drawing.Size(150, 32)
        Me.LabelPeso.TabIndex = 27
        Me.LabelPeso.Text = "Peso:"
        Me.LabelPeso.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxPesoRef
        '
        Me.TextBoxPesoRef.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPesoRef.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxPesoRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.TextBoxPesoRef.Location = New System.Drawing.Point(194, 184)
        Me.TextBoxPesoRef.Name = "TextBoxPesoRef"
        Me.TextBoxPesoRef.ReadOnly = True
        Me.TextBoxPesoRef.Size = New System.Drawing.Size(131, 40)
        Me.TextBoxPesoRef.TabIndex = 26
        Me.TextBoxPesoRef.Text = "0"
        Me.TextBoxPesoRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelPesoRef
        '
        Me.LabelPesoRef.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPesoRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
        Me.LabelPesoRef.Location = New System.Drawing.Point(38, 191)
        Me.LabelPesoRef.Name = "LabelPesoRef"
        Me.LabelPesoRef.Size = New System.Drawing.Size(150, 32)
        Me.LabelPesoRef.TabIndex = 25
        Me.LabelPesoRef.Text = "Peso Ref.:"
        Me.LabelPesoRef.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxQtd.Enabled = False
        Me.TextBoxQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxQtd.Location = New System.Drawing.Point(194, 92)
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.Size = New System.Drawing.Size(131, 40)
        Me.TextBoxQtd.TabIndex = 20
        Me.TextBoxQtd.Text = "0000"
        Me.TextBoxQtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(135, 99)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(62, 32)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "Qtd:"
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.BackColor = System.Drawing.Color.LightGreen
        Me.btnGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.Location = New System.Drawing.Point(192, 239)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(106, 36)
        Me.btnGuardar.TabIndex = 32
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'LabelTamanho
        '
        Me.LabelTamanho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTamanho.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTamanho.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelTamanho.Location = New System.Drawing.Point(191, 16)
        Me.LabelTamanho.Name = "LabelTamanho"
        Me.LabelTamanho.Size = New System.Drawing.Size(83, 43)
        Me.LabelTamanho.TabIndex = 21
        Me.LabelTamanho.Text = "Tam"
        Me.LabelTamanho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(59, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 32)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Tamanho:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TimerBalanca
        '
        Me.TimerBalanca.Enabled = True
        Me.TimerBalanca.Interval = 500
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.Controls.Add(Me.Button29, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Button28, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Button27, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Button26, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Button25, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Button24, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Button23, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Button22, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Button21, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Button20, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button19, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button18, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(444, 24)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(258, 251)
        Me.TableLayoutPanel4.TabIndex = 39
        '
        'Button29
        '
        Me.Button29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(175, 189)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(80, 59)
        Me.Button29.TabIndex = 11
        Me.Button29.Text = "<"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.Honeydew
        Me.Button28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(89, 189)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(80, 59)
        Me.Button28.TabIndex = 10
        Me.Button28.Text = "0"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.Pink
        Me.Button27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(3, 189)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(80, 59)
        Me.Button27.TabIndex = 9
        Me.Button27.Text = "C"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.Honeydew
        Me.Button26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(175, 127)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(80, 56)
        Me.Button26.TabIndex = 8
        Me.Button26.Text = "3"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.Honeydew
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(89, 127)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(80, 56)
        Me.Button25.TabIndex = 7
        Me.Button25.Text = "2"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Honeydew
        Me.Button24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(3, 127)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(80, 56)
        Me.Button24.TabIndex = 6
        Me.Button24.Text = "1"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Honeydew
        Me.Button23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(175, 65)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(80, 56)
        Me.Button23.TabIndex = 5
        Me.Button23.Text = "6"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Honeydew
        Me.Button22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(89, 65)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(80, 56)
        Me.Button22.TabIndex = 4
        Me.Button22.Text = "5"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Honeydew
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(3, 65)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(80, 56)
        Me.Button21.TabIndex = 3
        Me.Button21.Text = "4"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Honeydew
        Me.Button20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(175, 3)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(80, 56)
        Me.Button20.TabIndex = 2
        Me.Button20.Text = "9"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Honeydew
        Me.Button19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(89, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(80, 56)
        Me.Button19.TabIndex = 1
        Me.Button19.Text = "8"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Honeydew
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(3, 3)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(80, 56)
        Me.Button18.TabIndex = 0
        Me.Button18.Text = "7"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'FormPesoReferenciaCalculo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 296)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxPesoBase)
        Me.Controls.Add(Me.LabelPesoBase)
        Me.Controls.Add(Me.TextBoxPeso)
        Me.Controls.Add(Me.LabelPeso)
        Me.Controls.Add(Me.TextBoxPesoRef)
        Me.Controls.Add(Me.LabelPesoRef)
        Me.Controls.Add(Me.TextBoxQtd)
        Me.Controls.Add(Me.LabelTamanho)
        Me.Controls.Add(Me.Label59)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormPesoReferenciaCalculo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Definir Peso Referencia da Peça"
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBoxPesoBase As TextBox
    Friend WithEvents LabelPesoBase As Label
    Friend WithEvents TextBoxPeso As TextBox
    Friend WithEvents LabelPeso As Label
    Friend WithEvents TextBoxPesoRef As TextBox
    Friend WithEvents LabelPesoRef As Label
    Friend WithEvents TextBoxQtd As TextBox
    Friend WithEvents Label59 As Label
    Friend WithEvents btnGuardar As Button
    Friend WithEvents LabelTamanho As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TimerBalanca As Timer
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Button29 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button18 As Button
End Class

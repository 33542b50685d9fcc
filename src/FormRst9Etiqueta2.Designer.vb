<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst9Etiqueta2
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
        Me.components = New System.ComponentModel.Container()
        Me.LabelRstCliente = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelRstCodArtigo = New System.Windows.Forms.Label()
        Me.LabelRstDescritivo = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelRstDesenho = New System.Windows.Forms.Label()
        Me.LabelRstCamada = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelRstQtd = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelRstLote = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LabelRstDataValidade = New System.Windows.Forms.Label()
        Me.LabelRstArmazem = New System.Windows.Forms.Label()
        Me.BarcodeProfessional1 = New Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional()
        Me.LabelRstCodBarSSCC = New System.Windows.Forms.Label()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelRstCliente
        '
        Me.LabelRstCliente.BackColor = System.Drawing.Color.Black
        Me.LabelRstCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstCliente.ForeColor = System.Drawing.Color.White
        Me.LabelRstCliente.Location = New System.Drawing.Point(0, 0)
        Me.LabelRstCliente.Name = "LabelRstCliente"
        Me.LabelRstCliente.Size = New System.Drawing.Size(412, 26)
        Me.LabelRstCliente.TabIndex = 0
        Me.LabelRstCliente.Text = "CLIENTE"
        Me.LabelRstCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelRstDescritivo)
        Me.GroupBox1.Controls.Add(Me.LabelRstCodArtigo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 46)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "TINTA"
        '
        'LabelRstCodArtigo
        '
        Me.LabelRstCodArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstCodArtigo.Location = New System.Drawing.Point(6, 13)
        Me.LabelRstCodArtigo.Name = "LabelRstCodArtigo"
        Me.LabelRstCodArtigo.Size = New System.Drawing.Size(130, 28)
        Me.LabelRstCodArtigo.TabIndex = 0
        Me.LabelRstCodArtigo.Text = "Código"
        Me.LabelRstCodArtigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRstDescritivo
        '
        Me.LabelRstDescritivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstDescritivo.Location = New System.Drawing.Point(140, 13)
        Me.LabelRstDescritivo.Name = "LabelRstDescritivo"
        Me.LabelRstDescritivo.Size = New System.Drawing.Size(254, 28)
        Me.LabelRstDescritivo.TabIndex = 1
        Me.LabelRstDescritivo.Text = "Descrição"
        Me.LabelRstDescritivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelRstCamada)
        Me.GroupBox2.Controls.Add(Me.LabelRstDesenho)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 76)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(196, 46)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DESENHO / CAMADA"
        '
        'LabelRstDesenho
        '
        Me.LabelRstDesenho.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstDesenho.Location = New System.Drawing.Point(6, 14)
        Me.LabelRstDesenho.Name = "LabelRstDesenho"
        Me.LabelRstDesenho.Size = New System.Drawing.Size(120, 26)
        Me.LabelRstDesenho.TabIndex = 0
        Me.LabelRstDesenho.Text = "Desenho"
        Me.LabelRstDesenho.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRstCamada
        '
        Me.LabelRstCamada.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstCamada.Location = New System.Drawing.Point(126, 14)
        Me.LabelRstCamada.Name = "LabelRstCamada"
        Me.LabelRstCamada.Size = New System.Drawing.Size(64, 26)
        Me.LabelRstCamada.TabIndex = 1
        Me.LabelRstCamada.Text = "1"
        Me.LabelRstCamada.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelRstQtd)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(208, 76)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 46)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PESO"
        '
        'LabelRstQtd
        '
        Me.LabelRstQtd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstQtd.Name = "LabelRstQtd"
        Me.LabelRstQtd.TabIndex = 0
        Me.LabelRstQtd.Text = "0"
        Me.LabelRstQtd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelRstLote)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(310, 76)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(96, 46)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "LOTE"
        '
        'LabelRstLote
        '
        Me.LabelRstLote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstLote.Name = "LabelRstLote"
        Me.LabelRstLote.TabIndex = 0
        Me.LabelRstLote.Text = "Lote"
        Me.LabelRstLote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LabelRstArmazem)
        Me.GroupBox5.Controls.Add(Me.LabelRstDataValidade)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 124)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(400, 34)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "VALIDADE / ARMAZÉM"
        '
        'LabelRstDataValidade
        '
        Me.LabelRstDataValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstDataValidade.Location = New System.Drawing.Point(6, 13)
        Me.LabelRstDataValidade.Name = "LabelRstDataValidade"
        Me.LabelRstDataValidade.Size = New System.Drawing.Size(190, 18)
        Me.LabelRstDataValidade.TabIndex = 0
        Me.LabelRstDataValidade.Text = "dd-MM-yyyy"
        Me.LabelRstDataValidade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRstArmazem
        '
        Me.LabelRstArmazem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstArmazem.Location = New System.Drawing.Point(200, 13)
        Me.LabelRstArmazem.Name = "LabelRstArmazem"
        Me.LabelRstArmazem.Size = New System.Drawing.Size(194, 18)
        Me.LabelRstArmazem.TabIndex = 1
        Me.LabelRstArmazem.Text = "Armazém"
        Me.LabelRstArmazem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BarcodeProfessional1
        '
        Me.BarcodeProfessional1.BackColor = System.Drawing.Color.White
        Me.BarcodeProfessional1.BarHeight = 0.5R
        Me.BarcodeProfessional1.BarWidth = 0.010416666666666666R
        Me.BarcodeProfessional1.BarcodePadding = New Neodynamic.WinControls.BarcodeProfessional.Margin(0R, 0R, 0R, 0R)
        Me.BarcodeProfessional1.Code = "00000000000000000000"
        Me.BarcodeProfessional1.DisplayCode = False
        Me.BarcodeProfessional1.Location = New System.Drawing.Point(6, 160)
        Me.BarcodeProfessional1.Name = "BarcodeProfessional1"
        Me.BarcodeProfessional1.QuietZoneWidth = 0.1R
        Me.BarcodeProfessional1.Size = New System.Drawing.Size(400, 42)
        Me.BarcodeProfessional1.Symbology = CType(85, Neodynamic.WinControls.BarcodeProfessional.Symbology)
        Me.BarcodeProfessional1.TabIndex = 6
        Me.BarcodeProfessional1.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'LabelRstCodBarSSCC
        '
        Me.LabelRstCodBarSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstCodBarSSCC.Location = New System.Drawing.Point(6, 202)
        Me.LabelRstCodBarSSCC.Name = "LabelRstCodBarSSCC"
        Me.LabelRstCodBarSSCC.Size = New System.Drawing.Size(400, 18)
        Me.LabelRstCodBarSSCC.TabIndex = 7
        Me.LabelRstCodBarSSCC.Text = "(00)000000000000000000"
        Me.LabelRstCodBarSSCC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrintFileName = Nothing
        '
        'FormRst9Etiqueta2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 222)
        Me.BackColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Controls.Add(Me.LabelRstCodBarSSCC)
        Me.Controls.Add(Me.BarcodeProfessional1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabelRstCliente)
        Me.Name = "FormRst9Etiqueta2"
        Me.Text = "FormRst9Etiqueta2"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelRstCliente As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstCodArtigo As System.Windows.Forms.Label
    Friend WithEvents LabelRstDescritivo As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstDesenho As System.Windows.Forms.Label
    Friend WithEvents LabelRstCamada As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstQtd As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstLote As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRstDataValidade As System.Windows.Forms.Label
    Friend WithEvents LabelRstArmazem As System.Windows.Forms.Label
    Friend WithEvents BarcodeProfessional1 As Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional
    Friend WithEvents LabelRstCodBarSSCC As System.Windows.Forms.Label
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
End Class

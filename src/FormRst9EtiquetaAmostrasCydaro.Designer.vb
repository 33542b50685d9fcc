<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst9EtiquetaAmostrasCydaro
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
        Me.LabelNomeCliente = New System.Windows.Forms.Label()
        Me.LabelClienteCod = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelArtigoCodigo = New System.Windows.Forms.Label()
        Me.LabelArtigoDescricao = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelPecaDescricao = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelQtd = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelLote = New System.Windows.Forms.Label()
        Me.LabelData = New System.Windows.Forms.Label()
        Me.Label_SSCC_NUM = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BarcodeProfessional2 = New Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelNomeCliente
        '
        Me.LabelNomeCliente.BackColor = System.Drawing.Color.Black
        Me.LabelNomeCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNomeCliente.ForeColor = System.Drawing.Color.White
        Me.LabelNomeCliente.Location = New System.Drawing.Point(0, 0)
        Me.LabelNomeCliente.Name = "LabelNomeCliente"
        Me.LabelNomeCliente.Size = New System.Drawing.Size(300, 28)
        Me.LabelNomeCliente.TabIndex = 0
        Me.LabelNomeCliente.Text = "CLIENTE"
        Me.LabelNomeCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelClienteCod
        '
        Me.LabelClienteCod.BackColor = System.Drawing.Color.Black
        Me.LabelClienteCod.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClienteCod.ForeColor = System.Drawing.Color.White
        Me.LabelClienteCod.Location = New System.Drawing.Point(300, 0)
        Me.LabelClienteCod.Name = "LabelClienteCod"
        Me.LabelClienteCod.Size = New System.Drawing.Size(100, 28)
        Me.LabelClienteCod.TabIndex = 1
        Me.LabelClienteCod.Text = "000"
        Me.LabelClienteCod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelArtigoDescricao)
        Me.GroupBox1.Controls.Add(Me.LabelArtigoCodigo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(388, 50)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DESENHO / REF. CLIENTE"
        '
        'LabelArtigoCodigo
        '
        Me.LabelArtigoCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArtigoCodigo.Location = New System.Drawing.Point(6, 13)
        Me.LabelArtigoCodigo.Name = "LabelArtigoCodigo"
        Me.LabelArtigoCodigo.Size = New System.Drawing.Size(376, 17)
        Me.LabelArtigoCodigo.TabIndex = 0
        Me.LabelArtigoCodigo.Text = "E00.000.00000"
        '
        'LabelArtigoDescricao
        '
        Me.LabelArtigoDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArtigoDescricao.Location = New System.Drawing.Point(6, 30)
        Me.LabelArtigoDescricao.Name = "LabelArtigoDescricao"
        Me.LabelArtigoDescricao.Size = New System.Drawing.Size(376, 17)
        Me.LabelArtigoDescricao.TabIndex = 1
        Me.LabelArtigoDescricao.Text = "Referência do cliente"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelPecaDescricao)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(190, 50)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "VERSÃO"
        '
        'LabelPecaDescricao
        '
        Me.LabelPecaDescricao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelPecaDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPecaDescricao.Name = "LabelPecaDescricao"
        Me.LabelPecaDescricao.TabIndex = 0
        Me.LabelPecaDescricao.Text = "0"
        Me.LabelPecaDescricao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelQtd)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(202, 82)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(90, 50)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "QTD"
        '
        'LabelQtd
        '
        Me.LabelQtd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQtd.Name = "LabelQtd"
        Me.LabelQtd.TabIndex = 0
        Me.LabelQtd.Text = "0"
        Me.LabelQtd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelLote)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(298, 82)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(96, 50)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "LOTE"
        '
        'LabelLote
        '
        Me.LabelLote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLote.Name = "LabelLote"
        Me.LabelLote.TabIndex = 0
        Me.LabelLote.Text = "Lote"
        Me.LabelLote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelData
        '
        Me.LabelData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelData.Location = New System.Drawing.Point(6, 136)
        Me.LabelData.Name = "LabelData"
        Me.LabelData.Size = New System.Drawing.Size(190, 18)
        Me.LabelData.TabIndex = 6
        Me.LabelData.Text = "yyyy-MM-dd"
        Me.LabelData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_SSCC_NUM
        '
        Me.Label_SSCC_NUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SSCC_NUM.Location = New System.Drawing.Point(200, 136)
        Me.Label_SSCC_NUM.Name = "Label_SSCC_NUM"
        Me.Label_SSCC_NUM.Size = New System.Drawing.Size(194, 18)
        Me.Label_SSCC_NUM.TabIndex = 7
        Me.Label_SSCC_NUM.Text = "0000000000000000"
        Me.Label_SSCC_NUM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(388, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "AMOSTRA"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BarcodeProfessional2
        '
        Me.BarcodeProfessional2.BackColor = System.Drawing.Color.White
        Me.BarcodeProfessional2.BarHeight = 0.5R
        Me.BarcodeProfessional2.BarWidth = 0.010416666666666666R
        Me.BarcodeProfessional2.BarcodePadding = New Neodynamic.WinControls.BarcodeProfessional.Margin(0R, 0R, 0R, 0R)
        Me.BarcodeProfessional2.Code = "(00)000000000000000000"
        Me.BarcodeProfessional2.DisplayCode = True
        Me.BarcodeProfessional2.Location = New System.Drawing.Point(6, 180)
        Me.BarcodeProfessional2.Name = "BarcodeProfessional2"
        Me.BarcodeProfessional2.QuietZoneWidth = 0.1R
        Me.BarcodeProfessional2.Size = New System.Drawing.Size(388, 70)
        Me.BarcodeProfessional2.Symbology = CType(85, Neodynamic.WinControls.BarcodeProfessional.Symbology)
        Me.BarcodeProfessional2.TabIndex = 9
        Me.BarcodeProfessional2.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrintFileName = Nothing
        '
        'FormRst9EtiquetaAmostrasCydaro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 256)
        Me.BackColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Controls.Add(Me.BarcodeProfessional2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_SSCC_NUM)
        Me.Controls.Add(Me.LabelData)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabelClienteCod)
        Me.Controls.Add(Me.LabelNomeCliente)
        Me.Name = "FormRst9EtiquetaAmostrasCydaro"
        Me.Text = "FormRst9EtiquetaAmostrasCydaro"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelNomeCliente As System.Windows.Forms.Label
    Friend WithEvents LabelClienteCod As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelArtigoCodigo As System.Windows.Forms.Label
    Friend WithEvents LabelArtigoDescricao As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelPecaDescricao As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelQtd As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelLote As System.Windows.Forms.Label
    Friend WithEvents LabelData As System.Windows.Forms.Label
    Friend WithEvents Label_SSCC_NUM As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BarcodeProfessional2 As Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEtiqueta1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEtiqueta1))
        Me.LabelRstNomeLicença = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelRstQtd = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelRstLote = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabelRstEncomenda = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabelRstRequezição = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LabelRstCodArtigo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelRstArmazem = New System.Windows.Forms.Label()
        Me.LabelRstDataSSCC = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblNaoConforme = New System.Windows.Forms.Label()
        Me.LabelRstDescritivo = New System.Windows.Forms.Label()
        Me.LabelRstEstadoSSCC = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelRstCodBarSSCC = New System.Windows.Forms.Label()
        Me.BarcodeProfessional1 = New Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelRstNomeLicença
        '
        Me.LabelRstNomeLicença.BackColor = System.Drawing.Color.Transparent
        Me.LabelRstNomeLicença.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstNomeLicença.Location = New System.Drawing.Point(6, 11)
        Me.LabelRstNomeLicença.Name = "LabelRstNomeLicença"
        Me.LabelRstNomeLicença.Size = New System.Drawing.Size(292, 18)
        Me.LabelRstNomeLicença.TabIndex = 0
        Me.LabelRstNomeLicença.Text = "Demonstrativo"
        Me.LabelRstNomeLicença.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(360, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "QTD"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRstQtd
        '
        Me.LabelRstQtd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstQtd.BackColor = System.Drawing.Color.Black
        Me.LabelRstQtd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelRstQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstQtd.ForeColor = System.Drawing.Color.White
        Me.LabelRstQtd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelRstQtd.Location = New System.Drawing.Point(360, 26)
        Me.LabelRstQtd.Name = "LabelRstQtd"
        Me.LabelRstQtd.Size = New System.Drawing.Size(45, 28)
        Me.LabelRstQtd.TabIndex = 1
        Me.LabelRstQtd.Text = "999"
        Me.LabelRstQtd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(52, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 15)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "LOTE:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRstLote
        '
        Me.LabelRstLote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstLote.Location = New System.Drawing.Point(99, 23)
        Me.LabelRstLote.Name = "LabelRstLote"
        Me.LabelRstLote.Size = New System.Drawing.Size(257, 20)
        Me.LabelRstLote.TabIndex = 1
        Me.LabelRstLote.Text = "L12345678"
        Me.LabelRstLote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(206, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "ORD. PROD.:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelRstEncomenda
        '
        Me.LabelRstEncomenda.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstEncomenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstEncomenda.Location = New System.Drawing.Point(301, 8)
        Me.LabelRstEncomenda.Name = "LabelRstEncomenda"
        Me.LabelRstEncomenda.Size = New System.Drawing.Size(97, 16)
        Me.LabelRstEncomenda.TabIndex = 1
        Me.LabelRstEncomenda.Text = "21012563"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(5, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "UTILIZADOR:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRstRequezição
        '
        Me.LabelRstRequezição.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstRequezição.Location = New System.Drawing.Point(103, 8)
        Me.LabelRstRequezição.Name = "LabelRstRequezição"
        Me.LabelRstRequezição.Size = New System.Drawing.Size(79, 16)
        Me.LabelRstRequezição.TabIndex = 1
        Me.LabelRstRequezição.Text = "0000"
        Me.LabelRstRequezição.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 15)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "COD. ARTIGO:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRstCodArtigo
        '
        Me.LabelRstCodArtigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstCodArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstCodArtigo.Location = New System.Drawing.Point(99, 9)
        Me.LabelRstCodArtigo.Name = "LabelRstCodArtigo"
        Me.LabelRstCodArtigo.Size = New System.Drawing.Size(269, 18)
        Me.LabelRstCodArtigo.TabIndex = 1
        Me.LabelRstCodArtigo.Text = "452365891"
        Me.LabelRstCodArtigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelRstDataSSCC)
        Me.GroupBox1.Controls.Add(Me.LabelRstArmazem)
        Me.GroupBox1.Controls.Add(Me.LabelRstNomeLicença)
        Me.GroupBox1.Location = New System.Drawing.Point(2, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 35)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'LabelRstArmazem
        '
        Me.LabelRstArmazem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstArmazem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstArmazem.Location = New System.Drawing.Point(304, 7)
        Me.LabelRstArmazem.Name = "LabelRstArmazem"
        Me.LabelRstArmazem.Size = New System.Drawing.Size(94, 13)
        Me.LabelRstArmazem.TabIndex = 1
        Me.LabelRstArmazem.Text = "-Arm-"
        Me.LabelRstArmazem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRstDataSSCC
        '
        Me.LabelRstDataSSCC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstDataSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstDataSSCC.Location = New System.Drawing.Point(304, 19)
        Me.LabelRstDataSSCC.Name = "LabelRstDataSSCC"
        Me.LabelRstDataSSCC.Size = New System.Drawing.Size(94, 13)
        Me.LabelRstDataSSCC.TabIndex = 1
        Me.LabelRstDataSSCC.Text = "15-06-2007"
        Me.LabelRstDataSSCC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.LabelRstQtd)
        Me.GroupBox2.Controls.Add(Me.LabelRstCodArtigo)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.LabelRstLote)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.lblNaoConforme)
        Me.GroupBox2.Controls.Add(Me.LabelRstDescritivo)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 97)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(407, 82)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'lblNaoConforme
        '
        Me.lblNaoConforme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNaoConforme.BackColor = System.Drawing.Color.Transparent
        Me.lblNaoConforme.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNaoConforme.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNaoConforme.Location = New System.Drawing.Point(2, 38)
        Me.lblNaoConforme.Name = "lblNaoConforme"
        Me.lblNaoConforme.Size = New System.Drawing.Size(405, 18)
        Me.lblNaoConforme.TabIndex = 4
        Me.lblNaoConforme.Text = "NÃO CONFORME"
        Me.lblNaoConforme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNaoConforme.Visible = False
        '
        'LabelRstDescritivo
        '
        Me.LabelRstDescritivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstDescritivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstDescritivo.Location = New System.Drawing.Point(0, 58)
        Me.LabelRstDescritivo.Name = "LabelRstDescritivo"
        Me.LabelRstDescritivo.Size = New System.Drawing.Size(402, 20)
        Me.LabelRstDescritivo.TabIndex = 1
        Me.LabelRstDescritivo.Text = " "
        Me.LabelRstDescritivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelRstEstadoSSCC
        '
        Me.LabelRstEstadoSSCC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstEstadoSSCC.BackColor = System.Drawing.Color.Transparent
        Me.LabelRstEstadoSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstEstadoSSCC.Location = New System.Drawing.Point(8, 11)
        Me.LabelRstEstadoSSCC.Name = "LabelRstEstadoSSCC"
        Me.LabelRstEstadoSSCC.Size = New System.Drawing.Size(394, 38)
        Me.LabelRstEstadoSSCC.TabIndex = 3
        Me.LabelRstEstadoSSCC.Text = "ELIMINADO"
        Me.LabelRstEstadoSSCC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelRstEstadoSSCC.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelRstEstadoSSCC)
        Me.GroupBox4.Controls.Add(Me.LabelRstCodBarSSCC)
        Me.GroupBox4.Controls.Add(Me.BarcodeProfessional1)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 26)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(408, 78)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'LabelRstCodBarSSCC
        '
        Me.LabelRstCodBarSSCC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstCodBarSSCC.BackColor = System.Drawing.Color.Transparent
        Me.LabelRstCodBarSSCC.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstCodBarSSCC.Location = New System.Drawing.Point(6, 56)
        Me.LabelRstCodBarSSCC.Name = "LabelRstCodBarSSCC"
        Me.LabelRstCodBarSSCC.Size = New System.Drawing.Size(396, 15)
        Me.LabelRstCodBarSSCC.TabIndex = 1
        Me.LabelRstCodBarSSCC.Text = " 0000"
        Me.LabelRstCodBarSSCC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BarcodeProfessional1
        '
        Me.BarcodeProfessional1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BarcodeProfessional1.AutoSize = False
        Me.BarcodeProfessional1.BackColor = System.Drawing.Color.White
        Me.BarcodeProfessional1.BarcodePadding = New Neodynamic.WinControls.BarcodeProfessional.Margin(0.0R, 0.0R, 0.0R, 0.0R)
        Me.BarcodeProfessional1.BarHeight = 0.7R
        Me.BarcodeProfessional1.BarRatio = 4.0R
        Me.BarcodeProfessional1.BarWidth = 0.010416666666676665R
        Me.BarcodeProfessional1.BarWidthAdjustment = 0.0R
        Me.BarcodeProfessional1.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me.BarcodeProfessional1.BorderWidth = 0.0R
        Me.BarcodeProfessional1.Code = "00356015170007326516"
        Me.BarcodeProfessional1.DisplayCode = False
        Me.BarcodeProfessional1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarcodeProfessional1.GuardBarHeight = 0.25R
        Me.BarcodeProfessional1.IsbnSupplementCode = "0"
        Me.BarcodeProfessional1.Location = New System.Drawing.Point(6, 11)
        Me.BarcodeProfessional1.Name = "BarcodeProfessional1"
        Me.BarcodeProfessional1.Pdf417AspectRatio = 0.0R
        Me.BarcodeProfessional1.PlanetHeightShortBar = 0.1R
        Me.BarcodeProfessional1.PlanetHeightTallBar = 0.2R
        Me.BarcodeProfessional1.PostnetHeightShortBar = 0.1R
        Me.BarcodeProfessional1.PostnetHeightTallBar = 0.2R
        Me.BarcodeProfessional1.QuietZoneWidth = 0.105R
        Me.BarcodeProfessional1.Size = New System.Drawing.Size(396, 39)
        Me.BarcodeProfessional1.Symbology = CType(85, Neodynamic.WinControls.BarcodeProfessional.Symbology)
        Me.BarcodeProfessional1.TabIndex = 2
        Me.BarcodeProfessional1.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarcodeProfessional1.TextForeColor = System.Drawing.Color.Black
        Me.BarcodeProfessional1.TiffCompression = CType(1, Neodynamic.WinControls.BarcodeProfessional.TiffCompression)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.LabelRstRequezição)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.LabelRstEncomenda)
        Me.GroupBox5.Location = New System.Drawing.Point(1, 27)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(407, 30)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Visible = False
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'FormEtiqueta1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(412, 181)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormEtiqueta1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormEtiqueta1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelRstNomeLicença As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LabelRstQtd As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents LabelRstLote As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents LabelRstEncomenda As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents LabelRstRequezição As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents LabelRstCodArtigo As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents LabelRstDescritivo As Label
    Friend WithEvents LabelRstDataSSCC As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents LabelRstCodBarSSCC As Label
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents LabelRstEstadoSSCC As Label
    Friend WithEvents LabelRstArmazem As Label
    Friend WithEvents BarcodeProfessional1 As Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents lblNaoConforme As Label
End Class

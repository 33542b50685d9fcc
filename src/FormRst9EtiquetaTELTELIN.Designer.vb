<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst9EtiquetaTELTELIN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst9EtiquetaTELTELIN))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelArtigoDescricao = New System.Windows.Forms.Label()
        Me.LabelArtigoCodigo = New System.Windows.Forms.Label()
        Me.LabelTam = New System.Windows.Forms.Label()
        Me.LabelQtd = New System.Windows.Forms.Label()
        Me.PrintForm2 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BarcodeProfessional2 = New Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.LabelArtigoDescricao)
        Me.GroupBox2.Controls.Add(Me.LabelArtigoCodigo)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 50)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ARTIGO"
        '
        'LabelArtigoDescricao
        '
        Me.LabelArtigoDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArtigoDescricao.Location = New System.Drawing.Point(6, 28)
        Me.LabelArtigoDescricao.Name = "LabelArtigoDescricao"
        Me.LabelArtigoDescricao.Size = New System.Drawing.Size(283, 20)
        Me.LabelArtigoDescricao.TabIndex = 0
        Me.LabelArtigoDescricao.Text = "Descrição do Artigo"
        Me.LabelArtigoDescricao.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelArtigoCodigo
        '
        Me.LabelArtigoCodigo.BackColor = System.Drawing.Color.Transparent
        Me.LabelArtigoCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelArtigoCodigo.Location = New System.Drawing.Point(6, 9)
        Me.LabelArtigoCodigo.Name = "LabelArtigoCodigo"
        Me.LabelArtigoCodigo.Size = New System.Drawing.Size(276, 19)
        Me.LabelArtigoCodigo.TabIndex = 0
        Me.LabelArtigoCodigo.Text = "CódigoArtigo"
        Me.LabelArtigoCodigo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelTam
        '
        Me.LabelTam.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTam.Location = New System.Drawing.Point(4, 16)
        Me.LabelTam.Name = "LabelTam"
        Me.LabelTam.Size = New System.Drawing.Size(108, 37)
        Me.LabelTam.TabIndex = 0
        Me.LabelTam.Text = "XXXL"
        Me.LabelTam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelQtd
        '
        Me.LabelQtd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQtd.Location = New System.Drawing.Point(3, 16)
        Me.LabelQtd.Name = "LabelQtd"
        Me.LabelQtd.Size = New System.Drawing.Size(77, 56)
        Me.LabelQtd.TabIndex = 0
        Me.LabelQtd.Text = "777"
        Me.LabelQtd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintForm2
        '
        Me.PrintForm2.DocumentName = ""
        Me.PrintForm2.Form = Me
        Me.PrintForm2.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm2.PrinterSettings = CType(resources.GetObject("PrintForm2.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm2.PrintFileName = Nothing
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.LabelTam)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 166)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(122, 75)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "TAM / COR:"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.LabelQtd)
        Me.GroupBox4.Location = New System.Drawing.Point(137, 166)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(83, 75)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "QTD:"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(227, 166)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox5.Size = New System.Drawing.Size(78, 75)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "BERNARDO"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(-2, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(322, 36)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "PENCL123-1"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 56)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "11"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(-5, -1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(325, 29)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "TELTELIN"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BarcodeProfessional2
        '
        Me.BarcodeProfessional2.AutoSize = False
        Me.BarcodeProfessional2.BackColor = System.Drawing.Color.White
        Me.BarcodeProfessional2.BarcodePadding = New Neodynamic.WinControls.BarcodeProfessional.Margin(0R, 0R, 0R, 0R)
        Me.BarcodeProfessional2.BarHeight = 0.6R
        Me.BarcodeProfessional2.BarRatio = 4.0R
        Me.BarcodeProfessional2.BarWidth = 0.010416666666666666R
        Me.BarcodeProfessional2.BarWidthAdjustment = 0.0R
        Me.BarcodeProfessional2.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me.BarcodeProfessional2.BorderWidth = 0.0R
        Me.BarcodeProfessional2.Code = "(00)3560000000000000999"
        Me.BarcodeProfessional2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarcodeProfessional2.GuardBarHeight = 0.25R
        Me.BarcodeProfessional2.IsbnSupplementCode = "0"
        Me.BarcodeProfessional2.Location = New System.Drawing.Point(19, 2)
        Me.BarcodeProfessional2.Name = "BarcodeProfessional2"
        Me.BarcodeProfessional2.Pdf417AspectRatio = 0.0R
        Me.BarcodeProfessional2.PlanetHeightShortBar = 0.1R
        Me.BarcodeProfessional2.PlanetHeightTallBar = 0.2R
        Me.BarcodeProfessional2.PostnetHeightShortBar = 0.1R
        Me.BarcodeProfessional2.PostnetHeightTallBar = 0.2R
        Me.BarcodeProfessional2.QuietZoneWidth = 0.1R
        Me.BarcodeProfessional2.Size = New System.Drawing.Size(276, 72)
        Me.BarcodeProfessional2.Symbology = CType(85, Neodynamic.WinControls.BarcodeProfessional.Symbology)
        Me.BarcodeProfessional2.TabIndex = 7
        Me.BarcodeProfessional2.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarcodeProfessional2.TextForeColor = System.Drawing.Color.Black
        Me.BarcodeProfessional2.TiffCompression = CType(1, Neodynamic.WinControls.BarcodeProfessional.TiffCompression)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-1, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "VERMELHO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormRst9EtiquetaTELTELIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(315, 250)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BarcodeProfessional2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormRst9EtiquetaTELTELIN"
        Me.Text = "FormRst9EtiquetaTELTELIN"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents LabelArtigoCodigo As Label
    Friend WithEvents LabelArtigoDescricao As Label
    Friend WithEvents LabelQtd As Label
    Friend WithEvents LabelTam As Label
    Friend WithEvents PrintForm2 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BarcodeProfessional2 As Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormRst9EtiquetaTELTELIN_Packs
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst9EtiquetaTELTELIN_Packs))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelEquipamento = New System.Windows.Forms.Label()
        Me.txtTamItem1 = New System.Windows.Forms.Label()
        Me.LabelQtd = New System.Windows.Forms.Label()
        Me.PrintForm2 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblItem4 = New System.Windows.Forms.Label()
        Me.lblItem3 = New System.Windows.Forms.Label()
        Me.lblItem2 = New System.Windows.Forms.Label()
        Me.lblItem1 = New System.Windows.Forms.Label()
        Me.txtTamItem4 = New System.Windows.Forms.Label()
        Me.txtTamItem3 = New System.Windows.Forms.Label()
        Me.txtTamItem2 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblEncomenda = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BarcodeProfessional2 = New Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.LabelEquipamento)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 36)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "EQUIPAMENTO"
        '
        'LabelEquipamento
        '
        Me.LabelEquipamento.BackColor = System.Drawing.Color.Transparent
        Me.LabelEquipamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEquipamento.Location = New System.Drawing.Point(6, 9)
        Me.LabelEquipamento.Name = "LabelEquipamento"
        Me.LabelEquipamento.Size = New System.Drawing.Size(276, 26)
        Me.LabelEquipamento.TabIndex = 0
        Me.LabelEquipamento.Text = "DescricaoEquipamento"
        Me.LabelEquipamento.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTamItem1
        '
        Me.txtTamItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTamItem1.Location = New System.Drawing.Point(58, 16)
        Me.txtTamItem1.Name = "txtTamItem1"
        Me.txtTamItem1.Size = New System.Drawing.Size(59, 18)
        Me.txtTamItem1.TabIndex = 0
        Me.txtTamItem1.Text = "XXXL"
        Me.txtTamItem1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtTamItem1.Visible = False
        '
        'LabelQtd
        '
        Me.LabelQtd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQtd.Location = New System.Drawing.Point(3, 16)
        Me.LabelQtd.Name = "LabelQtd"
        Me.LabelQtd.Size = New System.Drawing.Size(77, 67)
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
        Me.GroupBox3.Controls.Add(Me.lblItem4)
        Me.GroupBox3.Controls.Add(Me.lblItem3)
        Me.GroupBox3.Controls.Add(Me.lblItem2)
        Me.GroupBox3.Controls.Add(Me.lblItem1)
        Me.GroupBox3.Controls.Add(Me.txtTamItem4)
        Me.GroupBox3.Controls.Add(Me.txtTamItem3)
        Me.GroupBox3.Controls.Add(Me.txtTamItem2)
        Me.GroupBox3.Controls.Add(Me.txtTamItem1)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 155)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(122, 86)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "TAMANHOS:"
        '
        'lblItem4
        '
        Me.lblItem4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItem4.Location = New System.Drawing.Point(3, 65)
        Me.lblItem4.Name = "lblItem4"
        Me.lblItem4.Size = New System.Drawing.Size(59, 18)
        Me.lblItem4.TabIndex = 7
        Me.lblItem4.Text = "Luva:"
        Me.lblItem4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblItem4.Visible = False
        '
        'lblItem3
        '
        Me.lblItem3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItem3.Location = New System.Drawing.Point(3, 48)
        Me.lblItem3.Name = "lblItem3"
        Me.lblItem3.Size = New System.Drawing.Size(59, 18)
        Me.lblItem3.TabIndex = 6
        Me.lblItem3.Text = "Meia:"
        Me.lblItem3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblItem3.Visible = False
        '
        'lblItem2
        '
        Me.lblItem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItem2.Location = New System.Drawing.Point(3, 32)
        Me.lblItem2.Name = "lblItem2"
        Me.lblItem2.Size = New System.Drawing.Size(59, 18)
        Me.lblItem2.TabIndex = 5
        Me.lblItem2.Text = "Calc:"
        Me.lblItem2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblItem2.Visible = False
        '
        'lblItem1
        '
        Me.lblItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItem1.Location = New System.Drawing.Point(3, 16)
        Me.lblItem1.Name = "lblItem1"
        Me.lblItem1.Size = New System.Drawing.Size(59, 18)
        Me.lblItem1.TabIndex = 4
        Me.lblItem1.Text = "Cami:"
        Me.lblItem1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblItem1.Visible = False
        '
        'txtTamItem4
        '
        Me.txtTamItem4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTamItem4.Location = New System.Drawing.Point(56, 65)
        Me.txtTamItem4.Name = "txtTamItem4"
        Me.txtTamItem4.Size = New System.Drawing.Size(59, 18)
        Me.txtTamItem4.TabIndex = 3
        Me.txtTamItem4.Text = "XXXL"
        Me.txtTamItem4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtTamItem4.Visible = False
        '
        'txtTamItem3
        '
        Me.txtTamItem3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTamItem3.Location = New System.Drawing.Point(57, 48)
        Me.txtTamItem3.Name = "txtTamItem3"
        Me.txtTamItem3.Size = New System.Drawing.Size(59, 18)
        Me.txtTamItem3.TabIndex = 2
        Me.txtTamItem3.Text = "XXXL"
        Me.txtTamItem3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtTamItem3.Visible = False
        '
        'txtTamItem2
        '
        Me.txtTamItem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTamItem2.Location = New System.Drawing.Point(57, 32)
        Me.txtTamItem2.Name = "txtTamItem2"
        Me.txtTamItem2.Size = New System.Drawing.Size(59, 18)
        Me.txtTamItem2.TabIndex = 1
        Me.txtTamItem2.Text = "XXXL"
        Me.txtTamItem2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtTamItem2.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.LabelQtd)
        Me.GroupBox4.Location = New System.Drawing.Point(137, 155)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(83, 86)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "QTD:"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(227, 155)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox5.Size = New System.Drawing.Size(78, 86)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "RUI"
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 67)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "99999"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEncomenda
        '
        Me.lblEncomenda.BackColor = System.Drawing.Color.Black
        Me.lblEncomenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncomenda.ForeColor = System.Drawing.Color.White
        Me.lblEncomenda.Location = New System.Drawing.Point(-2, 76)
        Me.lblEncomenda.Name = "lblEncomenda"
        Me.lblEncomenda.Size = New System.Drawing.Size(322, 36)
        Me.lblEncomenda.TabIndex = 0
        Me.lblEncomenda.Text = "PENCL123-1"
        Me.lblEncomenda.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        'FormRst9EtiquetaTELTELIN_Packs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(315, 250)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblEncomenda)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BarcodeProfessional2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormRst9EtiquetaTELTELIN_Packs"
        Me.Text = "FormRst9EtiquetaTELTELIN_Packs"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents LabelEquipamento As Label
    Friend WithEvents LabelQtd As Label
    Friend WithEvents txtTamItem1 As Label
    Friend WithEvents PrintForm2 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents Label5 As Label
    Friend WithEvents lblEncomenda As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents BarcodeProfessional2 As Neodynamic.WinControls.BarcodeProfessional.BarcodeProfessional
    Friend WithEvents lblItem4 As Label
    Friend WithEvents lblItem3 As Label
    Friend WithEvents lblItem2 As Label
    Friend WithEvents lblItem1 As Label
    Friend WithEvents txtTamItem4 As Label
    Friend WithEvents txtTamItem3 As Label
    Friend WithEvents txtTamItem2 As Label
End Class

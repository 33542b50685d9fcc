<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3QuadrosVersao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst3QuadrosVersao))
        Me.GroupBoxInfo = New System.Windows.Forms.GroupBox()
        Me.GroupBoxVersao = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblLarguraVersao = New System.Windows.Forms.Label()
        Me.LblAlturaVersao = New System.Windows.Forms.Label()
        Me.LblCodVersao = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBoxDesenho = New System.Windows.Forms.GroupBox()
        Me.LblObsDesenho = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblDescDesenho = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblCodDesenho = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBoxCliente = New System.Windows.Forms.GroupBox()
        Me.LblNomeCliente = New System.Windows.Forms.Label()
        Me.LblCodCliente = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxRstAngulo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxRstNumLinhas = New System.Windows.Forms.TextBox()
        Me.LblLargVersao = New System.Windows.Forms.Label()
        Me.LblAltVersao = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelRstQuadro = New System.Windows.Forms.Label()
        Me.ComboBoxRstTipoQuadro = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxRstLargura = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxRstAltura = New System.Windows.Forms.TextBox()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnGravar = New System.Windows.Forms.Button()
        Me.GroupBoxInfo.SuspendLayout()
        Me.GroupBoxVersao.SuspendLayout()
        Me.GroupBoxDesenho.SuspendLayout()
        Me.GroupBoxCliente.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxInfo
        '
        Me.GroupBoxInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxInfo.Controls.Add(Me.GroupBoxVersao)
        Me.GroupBoxInfo.Controls.Add(Me.GroupBoxDesenho)
        Me.GroupBoxInfo.Controls.Add(Me.GroupBoxCliente)
        Me.GroupBoxInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxInfo.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxInfo.Name = "GroupBoxInfo"
        Me.GroupBoxInfo.Size = New System.Drawing.Size(977, 256)
        Me.GroupBoxInfo.TabIndex = 0
        Me.GroupBoxInfo.TabStop = False
        Me.GroupBoxInfo.Text = "Informação"
        '
        'GroupBoxVersao
        '
        Me.GroupBoxVersao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxVersao.Controls.Add(Me.Label12)
        Me.GroupBoxVersao.Controls.Add(Me.Label11)
        Me.GroupBoxVersao.Controls.Add(Me.Label10)
        Me.GroupBoxVersao.Controls.Add(Me.LblLarguraVersao)
        Me.GroupBoxVersao.Controls.Add(Me.LblAlturaVersao)
        Me.GroupBoxVersao.Controls.Add(Me.LblCodVersao)
        Me.GroupBoxVersao.Controls.Add(Me.Label9)
        Me.GroupBoxVersao.Controls.Add(Me.Label8)
        Me.GroupBoxVersao.Controls.Add(Me.Label7)
        Me.GroupBoxVersao.Controls.Add(Me.Label6)
        Me.GroupBoxVersao.Location = New System.Drawing.Point(660, 24)
        Me.GroupBoxVersao.Name = "GroupBoxVersao"
        Me.GroupBoxVersao.Size = New System.Drawing.Size(311, 225)
        Me.GroupBoxVersao.TabIndex = 2
        Me.GroupBoxVersao.TabStop = False
        Me.GroupBoxVersao.Text = "Versão"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(149, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "(cm)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(149, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "(cm)"
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(91, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(214, 96)
        Me.Label10.TabIndex = 12
        '
        'LblLarguraVersao
        '
        Me.LblLarguraVersao.Location = New System.Drawing.Point(90, 93)
        Me.LblLarguraVersao.Name = "LblLarguraVersao"
        Me.LblLarguraVersao.Size = New System.Drawing.Size(62, 20)
        Me.LblLarguraVersao.TabIndex = 11
        Me.LblLarguraVersao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblAlturaVersao
        '
        Me.LblAlturaVersao.Location = New System.Drawing.Point(90, 61)
        Me.LblAlturaVersao.Name = "LblAlturaVersao"
        Me.LblAlturaVersao.Size = New System.Drawing.Size(62, 20)
        Me.LblAlturaVersao.TabIndex = 10
        Me.LblAlturaVersao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCodVersao
        '
        Me.LblCodVersao.AutoSize = True
        Me.LblCodVersao.Location = New System.Drawing.Point(90, 32)
        Me.LblCodVersao.Name = "LblCodVersao"
        Me.LblCodVersao.Size = New System.Drawing.Size(0, 20)
        Me.LblCodVersao.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(38, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 20)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Obs.:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 20)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Largura:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 20)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Altura:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Código:"
        '
        'GroupBoxDesenho
        '
        Me.GroupBoxDesenho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDesenho.Controls.Add(Me.LblObsDesenho)
        Me.GroupBoxDesenho.Controls.Add(Me.Label5)
        Me.GroupBoxDesenho.Controls.Add(Me.LblDescDesenho)
        Me.GroupBoxDesenho.Controls.Add(Me.Label4)
        Me.GroupBoxDesenho.Controls.Add(Me.LblCodDesenho)
        Me.GroupBoxDesenho.Controls.Add(Me.Label3)
        Me.GroupBoxDesenho.Location = New System.Drawing.Point(323, 24)
        Me.GroupBoxDesenho.Name = "GroupBoxDesenho"
        Me.GroupBoxDesenho.Size = New System.Drawing.Size(331, 225)
        Me.GroupBoxDesenho.TabIndex = 1
        Me.GroupBoxDesenho.TabStop = False
        Me.GroupBoxDesenho.Text = "Desenho"
        '
        'LblObsDesenho
        '
        Me.LblObsDesenho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblObsDesenho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblObsDesenho.Location = New System.Drawing.Point(88, 126)
        Me.LblObsDesenho.Name = "LblObsDesenho"
        Me.LblObsDesenho.Size = New System.Drawing.Size(237, 96)
        Me.LblObsDesenho.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Obs.:"
        '
        'LblDescDesenho
        '
        Me.LblDescDesenho.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDescDesenho.Location = New System.Drawing.Point(88, 73)
        Me.LblDescDesenho.Name = "LblDescDesenho"
        Me.LblDescDesenho.Size = New System.Drawing.Size(237, 44)
        Me.LblDescDesenho.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Desc.:"
        '
        'LblCodDesenho
        '
        Me.LblCodDesenho.AutoSize = True
        Me.LblCodDesenho.Location = New System.Drawing.Point(88, 37)
        Me.LblCodDesenho.Name = "LblCodDesenho"
        Me.LblCodDesenho.Size = New System.Drawing.Size(0, 20)
        Me.LblCodDesenho.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Código:"
        '
        'GroupBoxCliente
        '
        Me.GroupBoxCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCliente.Controls.Add(Me.LblNomeCliente)
        Me.GroupBoxCliente.Controls.Add(Me.LblCodCliente)
        Me.GroupBoxCliente.Controls.Add(Me.Label1)
        Me.GroupBoxCliente.Controls.Add(Me.Label2)
        Me.GroupBoxCliente.Location = New System.Drawing.Point(6, 24)
        Me.GroupBoxCliente.Name = "GroupBoxCliente"
        Me.GroupBoxCliente.Size = New System.Drawing.Size(311, 225)
        Me.GroupBoxCliente.TabIndex = 0
        Me.GroupBoxCliente.TabStop = False
        Me.GroupBoxCliente.Text = "Cliente"
        '
        'LblNomeCliente
        '
        Me.LblNomeCliente.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblNomeCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNomeCliente.Location = New System.Drawing.Point(75, 103)
        Me.LblNomeCliente.Name = "LblNomeCliente"
        Me.LblNomeCliente.Size = New System.Drawing.Size(230, 95)
        Me.LblNomeCliente.TabIndex = 3
        '
        'LblCodCliente
        '
        Me.LblCodCliente.AutoSize = True
        Me.LblCodCliente.Location = New System.Drawing.Point(75, 68)
        Me.LblCodCliente.Name = "LblCodCliente"
        Me.LblCodCliente.Size = New System.Drawing.Size(0, 20)
        Me.LblCodCliente.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Código:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Nome:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TextBoxRstAngulo)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.TextBoxRstNumLinhas)
        Me.GroupBox1.Controls.Add(Me.LblLargVersao)
        Me.GroupBox1.Controls.Add(Me.LblAltVersao)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.LabelRstQuadro)
        Me.GroupBox1.Controls.Add(Me.ComboBoxRstTipoQuadro)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TextBoxRstLargura)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TextBoxRstAltura)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 274)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(843, 220)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(29, 168)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 16)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Angulo"
        '
        'TextBoxRstAngulo
        '
        Me.TextBoxRstAngulo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRstAngulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBoxRstAngulo.Location = New System.Drawing.Point(126, 167)
        Me.TextBoxRstAngulo.MaxLength = 50
        Me.TextBoxRstAngulo.Name = "TextBoxRstAngulo"
        Me.TextBoxRstAngulo.Size = New System.Drawing.Size(128, 21)
        Me.TextBoxRstAngulo.TabIndex = 53
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(260, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "(graus)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(29, 135)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 16)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "Nº de Linhas"
        '
        'TextBoxRstNumLinhas
        '
        Me.TextBoxRstNumLinhas.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRstNumLinhas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBoxRstNumLinhas.Location = New System.Drawing.Point(126, 134)
        Me.TextBoxRstNumLinhas.MaxLength = 50
        Me.TextBoxRstNumLinhas.Name = "TextBoxRstNumLinhas"
        Me.TextBoxRstNumLinhas.Size = New System.Drawing.Size(128, 21)
        Me.TextBoxRstNumLinhas.TabIndex = 50
        '
        'LblLargVersao
        '
        Me.LblLargVersao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblLargVersao.BackColor = System.Drawing.Color.Transparent
        Me.LblLargVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLargVersao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.LblLargVersao.Location = New System.Drawing.Point(707, 169)
        Me.LblLargVersao.Name = "LblLargVersao"
        Me.LblLargVersao.Size = New System.Drawing.Size(54, 35)
        Me.LblLargVersao.TabIndex = 40
        Me.LblLargVersao.Text = "largura (cm)"
        '
        'LblAltVersao
        '
        Me.LblAltVersao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblAltVersao.BackColor = System.Drawing.Color.Transparent
        Me.LblAltVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAltVersao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.LblAltVersao.Location = New System.Drawing.Point(566, 74)
        Me.LblAltVersao.Name = "LblAltVersao"
        Me.LblAltVersao.Size = New System.Drawing.Size(45, 41)
        Me.LblAltVersao.TabIndex = 39
        Me.LblAltVersao.Text = "altura (cm)"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(638, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(174, 126)
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'LabelRstQuadro
        '
        Me.LabelRstQuadro.AutoSize = True
        Me.LabelRstQuadro.BackColor = System.Drawing.Color.Transparent
        Me.LabelRstQuadro.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstQuadro.Location = New System.Drawing.Point(59, 24)
        Me.LabelRstQuadro.Name = "LabelRstQuadro"
        Me.LabelRstQuadro.Size = New System.Drawing.Size(61, 16)
        Me.LabelRstQuadro.TabIndex = 23
        Me.LabelRstQuadro.Text = "Quadro:"
        '
        'ComboBoxRstTipoQuadro
        '
        Me.ComboBoxRstTipoQuadro.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxRstTipoQuadro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxRstTipoQuadro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRstTipoQuadro.FormattingEnabled = True
        Me.ComboBoxRstTipoQuadro.Location = New System.Drawing.Point(126, 21)
        Me.ComboBoxRstTipoQuadro.Name = "ComboBoxRstTipoQuadro"
        Me.ComboBoxRstTipoQuadro.Size = New System.Drawing.Size(262, 24)
        Me.ComboBoxRstTipoQuadro.TabIndex = 19
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(37, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 16)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Dimensões:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(183, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 16)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "altura (cm)"
        '
        'TextBoxRstLargura
        '
        Me.TextBoxRstLargura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRstLargura.Location = New System.Drawing.Point(260, 61)
        Me.TextBoxRstLargura.MaxLength = 50
        Me.TextBoxRstLargura.Name = "TextBoxRstLargura"
        Me.TextBoxRstLargura.Size = New System.Drawing.Size(128, 21)
        Me.TextBoxRstLargura.TabIndex = 20
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(309, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 16)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "largura (cm)"
        '
        'TextBoxRstAltura
        '
        Me.TextBoxRstAltura.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRstAltura.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextBoxRstAltura.Location = New System.Drawing.Point(126, 61)
        Me.TextBoxRstAltura.MaxLength = 50
        Me.TextBoxRstAltura.Name = "TextBoxRstAltura"
        Me.TextBoxRstAltura.Size = New System.Drawing.Size(128, 21)
        Me.TextBoxRstAltura.TabIndex = 21
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelar.FlatAppearance.BorderSize = 0
        Me.BtnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelar.Image = CType(resources.GetObject("BtnCancelar.Image"), System.Drawing.Image)
        Me.BtnCancelar.Location = New System.Drawing.Point(892, 370)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(74, 59)
        Me.BtnCancelar.TabIndex = 3
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'BtnGravar
        '
        Me.BtnGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGravar.FlatAppearance.BorderSize = 0
        Me.BtnGravar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGravar.Image = CType(resources.GetObject("BtnGravar.Image"), System.Drawing.Image)
        Me.BtnGravar.Location = New System.Drawing.Point(892, 435)
        Me.BtnGravar.Name = "BtnGravar"
        Me.BtnGravar.Size = New System.Drawing.Size(74, 59)
        Me.BtnGravar.TabIndex = 2
        Me.BtnGravar.UseVisualStyleBackColor = True
        '
        'FormRst3QuadrosVersao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 506)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnGravar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxInfo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormRst3QuadrosVersao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Atribui Quadros à Versão"
        Me.GroupBoxInfo.ResumeLayout(False)
        Me.GroupBoxVersao.ResumeLayout(False)
        Me.GroupBoxVersao.PerformLayout()
        Me.GroupBoxDesenho.ResumeLayout(False)
        Me.GroupBoxDesenho.PerformLayout()
        Me.GroupBoxCliente.ResumeLayout(False)
        Me.GroupBoxCliente.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxInfo As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxVersao As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblLarguraVersao As System.Windows.Forms.Label
    Friend WithEvents LblAlturaVersao As System.Windows.Forms.Label
    Friend WithEvents LblCodVersao As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDesenho As System.Windows.Forms.GroupBox
    Friend WithEvents LblObsDesenho As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblDescDesenho As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblCodDesenho As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxCliente As System.Windows.Forms.GroupBox
    Friend WithEvents LblNomeCliente As System.Windows.Forms.Label
    Friend WithEvents LblCodCliente As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelRstQuadro As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstTipoQuadro As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstLargura As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstAltura As System.Windows.Forms.TextBox
    Friend WithEvents LblLargVersao As System.Windows.Forms.Label
    Friend WithEvents LblAltVersao As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnGravar As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstAngulo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstNumLinhas As System.Windows.Forms.TextBox
End Class

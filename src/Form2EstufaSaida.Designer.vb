<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2EstufaSaida
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2EstufaSaida))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ButtonCarroOk2 = New System.Windows.Forms.Button()
        Me.ButtonCarroNC = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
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
        Me.TextBoxQtd = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelPeca2 = New System.Windows.Forms.Label()
        Me.LabelCodArtigo2 = New System.Windows.Forms.Label()
        Me.LabelDescArtigo2 = New System.Windows.Forms.Label()
        Me.LabelPeca = New System.Windows.Forms.Label()
        Me.LabelCodArtigo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelDescArtigo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelTamanho = New System.Windows.Forms.Label()
        Me.LabelLote = New System.Windows.Forms.Label()
        Me.TextBoxSSCC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxQTDEstampada = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBoxQtdNC = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ButtonCarroOk1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LabelCarro1QtdPecas = New System.Windows.Forms.Label()
        Me.LabelCarro1QtdLotes = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LabelCarroNCQtdPecasNC = New System.Windows.Forms.Label()
        Me.LabelCarroNCQtdPecasOk = New System.Windows.Forms.Label()
        Me.LabelCarroNCQtdLotes = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LabelCarro2QtdPecas = New System.Windows.Forms.Label()
        Me.LabelCarro2QtdLotes = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.LabelCodDesenho1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.LabelCodDesenho2 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LabelRstIdade = New System.Windows.Forms.Label()
        Me.TextBoxMaq1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxUser1 = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.LabelRstIdade2 = New System.Windows.Forms.Label()
        Me.TextBoxMaq2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxUser2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.LabelModo = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LabelRstCodMaq = New System.Windows.Forms.Label()
        Me.TextBoxNumPartida = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LabelRstCodArtigo = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.NumericUpDownSaliva = New System.Windows.Forms.NumericUpDown()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.NumericUpDownTranspiracao = New System.Windows.Forms.NumericUpDown()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.NumericUpDownFriccao = New System.Windows.Forms.NumericUpDown()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.NumericUpDownAgua = New System.Windows.Forms.NumericUpDown()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LabelIdade = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTpEstam = New System.Windows.Forms.TableLayoutPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LabelEstampado = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelResultado = New System.Windows.Forms.Panel()
        Me.LabelInfoResult = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.NumericUpDownSaliva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.NumericUpDownTranspiracao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        CType(Me.NumericUpDownFriccao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.NumericUpDownAgua, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TableLayoutPanelTpEstam.SuspendLayout()
        Me.PanelResultado.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExit.BackgroundImage = CType(resources.GetObject("ButtonExit.BackgroundImage"), System.Drawing.Image)
        Me.ButtonExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonExit.Location = New System.Drawing.Point(190, 482)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(83, 86)
        Me.ButtonExit.TabIndex = 29
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonCarroOk2
        '
        Me.ButtonCarroOk2.BackColor = System.Drawing.Color.LightGreen
        Me.ButtonCarroOk2.BackgroundImage = CType(resources.GetObject("ButtonCarroOk2.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCarroOk2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonCarroOk2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCarroOk2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCarroOk2.ForeColor = System.Drawing.Color.DarkGreen
        Me.ButtonCarroOk2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonCarroOk2.Location = New System.Drawing.Point(379, 3)
        Me.ButtonCarroOk2.Name = "ButtonCarroOk2"
        Me.ButtonCarroOk2.Size = New System.Drawing.Size(183, 60)
        Me.ButtonCarroOk2.TabIndex = 28
        Me.ButtonCarroOk2.Text = "0"
        Me.ButtonCarroOk2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCarroOk2.UseVisualStyleBackColor = False
        '
        'ButtonCarroNC
        '
        Me.ButtonCarroNC.BackColor = System.Drawing.Color.Salmon
        Me.ButtonCarroNC.BackgroundImage = CType(resources.GetObject("ButtonCarroNC.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCarroNC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonCarroNC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCarroNC.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCarroNC.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ButtonCarroNC.Location = New System.Drawing.Point(191, 3)
        Me.ButtonCarroNC.Name = "ButtonCarroNC"
        Me.ButtonCarroNC.Size = New System.Drawing.Size(182, 60)
        Me.ButtonCarroNC.TabIndex = 27
        Me.ButtonCarroNC.Text = "0"
        Me.ButtonCarroNC.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCarroNC.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel2.Location = New System.Drawing.Point(9, 275)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(269, 202)
        Me.Panel2.TabIndex = 26
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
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
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 6)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(262, 193)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Button29
        '
        Me.Button29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(177, 147)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(82, 43)
        Me.Button29.TabIndex = 11
        Me.Button29.Text = "<"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.Honeydew
        Me.Button28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(90, 147)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(81, 43)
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
        Me.Button27.Location = New System.Drawing.Point(3, 147)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(81, 43)
        Me.Button27.TabIndex = 9
        Me.Button27.Text = "C"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.Honeydew
        Me.Button26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(177, 99)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(82, 42)
        Me.Button26.TabIndex = 8
        Me.Button26.Text = "3"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.Honeydew
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(90, 99)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(81, 42)
        Me.Button25.TabIndex = 7
        Me.Button25.Text = "2"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Honeydew
        Me.Button24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(3, 99)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(81, 42)
        Me.Button24.TabIndex = 6
        Me.Button24.Text = "1"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Honeydew
        Me.Button23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(177, 51)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(82, 42)
        Me.Button23.TabIndex = 5
        Me.Button23.Text = "6"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Honeydew
        Me.Button22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(90, 51)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(81, 42)
        Me.Button22.TabIndex = 4
        Me.Button22.Text = "5"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Honeydew
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(3, 51)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(81, 42)
        Me.Button21.TabIndex = 3
        Me.Button21.Text = "4"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Honeydew
        Me.Button20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(177, 3)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(82, 42)
        Me.Button20.TabIndex = 2
        Me.Button20.Text = "9"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Honeydew
        Me.Button19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(90, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(81, 42)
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
        Me.Button18.Size = New System.Drawing.Size(81, 42)
        Me.Button18.TabIndex = 0
        Me.Button18.Text = "7"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxQtd.BackColor = System.Drawing.Color.PaleGreen
        Me.TextBoxQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.TextBoxQtd.Location = New System.Drawing.Point(14, 171)
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.Size = New System.Drawing.Size(127, 38)
        Me.TextBoxQtd.TabIndex = 25
        Me.TextBoxQtd.Text = "0"
        Me.TextBoxQtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label9.Location = New System.Drawing.Point(9, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(574, 40)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Saida da Estufa e Controlo de Qualidade"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPeca2
        '
        Me.LabelPeca2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPeca2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelPeca2.Location = New System.Drawing.Point(1, 107)
        Me.LabelPeca2.Name = "LabelPeca2"
        Me.LabelPeca2.Size = New System.Drawing.Size(226, 24)
        Me.LabelPeca2.TabIndex = 11
        Me.LabelPeca2.Text = "253.526.442.kilo"
        Me.LabelPeca2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodArtigo2
        '
        Me.LabelCodArtigo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodArtigo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodArtigo2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelCodArtigo2.Location = New System.Drawing.Point(3, 85)
        Me.LabelCodArtigo2.Name = "LabelCodArtigo2"
        Me.LabelCodArtigo2.Size = New System.Drawing.Size(269, 27)
        Me.LabelCodArtigo2.TabIndex = 9
        Me.LabelCodArtigo2.Text = "253.526.442.kilo"
        '
        'LabelDescArtigo2
        '
        Me.LabelDescArtigo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDescArtigo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescArtigo2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelDescArtigo2.Location = New System.Drawing.Point(3, 131)
        Me.LabelDescArtigo2.Name = "LabelDescArtigo2"
        Me.LabelDescArtigo2.Size = New System.Drawing.Size(269, 29)
        Me.LabelDescArtigo2.TabIndex = 10
        Me.LabelDescArtigo2.Text = "Descritivo"
        '
        'LabelPeca
        '
        Me.LabelPeca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPeca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPeca.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelPeca.Location = New System.Drawing.Point(3, 107)
        Me.LabelPeca.Name = "LabelPeca"
        Me.LabelPeca.Size = New System.Drawing.Size(272, 24)
        Me.LabelPeca.TabIndex = 8
        Me.LabelPeca.Text = "253.526.442.kilo"
        Me.LabelPeca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCodArtigo
        '
        Me.LabelCodArtigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodArtigo.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LabelCodArtigo.Location = New System.Drawing.Point(2, 85)
        Me.LabelCodArtigo.Name = "LabelCodArtigo"
        Me.LabelCodArtigo.Size = New System.Drawing.Size(271, 27)
        Me.LabelCodArtigo.TabIndex = 5
        Me.LabelCodArtigo.Text = "253.526.442.kilo"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Navy
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(4, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(269, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "ARTIGO"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDescArtigo
        '
        Me.LabelDescArtigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDescArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescArtigo.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelDescArtigo.Location = New System.Drawing.Point(2, 131)
        Me.LabelDescArtigo.Name = "LabelDescArtigo"
        Me.LabelDescArtigo.Size = New System.Drawing.Size(271, 29)
        Me.LabelDescArtigo.TabIndex = 7
        Me.LabelDescArtigo.Text = "Descritivo"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(187, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "TAMANHO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(6, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(178, 18)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "LOTE"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTamanho
        '
        Me.LabelTamanho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTamanho.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTamanho.Location = New System.Drawing.Point(187, 91)
        Me.LabelTamanho.Name = "LabelTamanho"
        Me.LabelTamanho.Size = New System.Drawing.Size(92, 29)
        Me.LabelTamanho.TabIndex = 3
        Me.LabelTamanho.Text = "XXL"
        Me.LabelTamanho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLote
        '
        Me.LabelLote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLote.Location = New System.Drawing.Point(9, 90)
        Me.LabelLote.Name = "LabelLote"
        Me.LabelLote.Size = New System.Drawing.Size(162, 30)
        Me.LabelLote.TabIndex = 8
        Me.LabelLote.Text = "LOTE"
        Me.LabelLote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSSCC
        '
        Me.TextBoxSSCC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSSCC.Location = New System.Drawing.Point(15, 32)
        Me.TextBoxSSCC.Name = "TextBoxSSCC"
        Me.TextBoxSSCC.Size = New System.Drawing.Size(209, 26)
        Me.TextBoxSSCC.TabIndex = 20
        Me.TextBoxSSCC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(4, 121)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(273, 24)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "QUANTIDADE LOTE"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Moccasin
        Me.GroupBox2.Controls.Add(Me.TextBoxQTDEstampada)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.TextBoxQtdNC)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ButtonExit)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.LabelLote)
        Me.GroupBox2.Controls.Add(Me.LabelTamanho)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.TextBoxQtd)
        Me.GroupBox2.Controls.Add(Me.TextBoxSSCC)
        Me.GroupBox2.Location = New System.Drawing.Point(589, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(285, 568)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        '
        'TextBoxQTDEstampada
        '
        Me.TextBoxQTDEstampada.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxQTDEstampada.BackColor = System.Drawing.Color.White
        Me.TextBoxQTDEstampada.Enabled = False
        Me.TextBoxQTDEstampada.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.TextBoxQTDEstampada.Location = New System.Drawing.Point(14, 240)
        Me.TextBoxQTDEstampada.Name = "TextBoxQTDEstampada"
        Me.TextBoxQTDEstampada.Size = New System.Drawing.Size(258, 32)
        Me.TextBoxQTDEstampada.TabIndex = 46
        Me.TextBoxQTDEstampada.Text = "0"
        Me.TextBoxQTDEstampada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(14, 213)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(258, 24)
        Me.Label30.TabIndex = 45
        Me.Label30.Text = "QUANTIDADE ESTAMPADA"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(144, 145)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(128, 22)
        Me.Label29.TabIndex = 44
        Me.Label29.Text = "QTD NÃO CONFORME"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.BackColor = System.Drawing.Color.PaleGreen
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(13, 145)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(128, 23)
        Me.Label28.TabIndex = 43
        Me.Label28.Text = "QTD CONFORME"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button9
        '
        Me.Button9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.BackColor = System.Drawing.Color.PaleGreen
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Button9.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button9.Location = New System.Drawing.Point(14, 530)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(157, 40)
        Me.Button9.TabIndex = 42
        Me.Button9.Text = "QUANTIDADES RECUPERADAS"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Location = New System.Drawing.Point(227, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 44)
        Me.Button1.TabIndex = 41
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBoxQtdNC
        '
        Me.TextBoxQtdNC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxQtdNC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBoxQtdNC.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.TextBoxQtdNC.Location = New System.Drawing.Point(144, 171)
        Me.TextBoxQtdNC.Name = "TextBoxQtdNC"
        Me.TextBoxQtdNC.Size = New System.Drawing.Size(128, 38)
        Me.TextBoxQtdNC.TabIndex = 40
        Me.TextBoxQtdNC.Text = "0"
        Me.TextBoxQtdNC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackColor = System.Drawing.Color.PaleGreen
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button6.Location = New System.Drawing.Point(123, 485)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(48, 41)
        Me.Button6.TabIndex = 39
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.Color.DarkSalmon
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.Location = New System.Drawing.Point(69, 485)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(48, 41)
        Me.Button5.TabIndex = 38
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.Color.PaleGreen
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button4.Location = New System.Drawing.Point(15, 485)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(48, 41)
        Me.Button4.TabIndex = 37
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(6, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(273, 18)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "SSCC"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonCarroOk1
        '
        Me.ButtonCarroOk1.BackColor = System.Drawing.Color.LightGreen
        Me.ButtonCarroOk1.BackgroundImage = CType(resources.GetObject("ButtonCarroOk1.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCarroOk1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonCarroOk1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCarroOk1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCarroOk1.Location = New System.Drawing.Point(3, 3)
        Me.ButtonCarroOk1.Name = "ButtonCarroOk1"
        Me.ButtonCarroOk1.Size = New System.Drawing.Size(182, 60)
        Me.ButtonCarroOk1.TabIndex = 34
        Me.ButtonCarroOk1.Text = "0"
        Me.ButtonCarroOk1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCarroOk1.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCarroOk1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCarroNC, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCarroOk2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 2, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 403)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(565, 129)
        Me.TableLayoutPanel1.TabIndex = 35
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Snow
        Me.Panel5.Controls.Add(Me.LabelCarro1QtdPecas)
        Me.Panel5.Controls.Add(Me.LabelCarro1QtdLotes)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 69)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(182, 57)
        Me.Panel5.TabIndex = 35
        '
        'LabelCarro1QtdPecas
        '
        Me.LabelCarro1QtdPecas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCarro1QtdPecas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCarro1QtdPecas.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelCarro1QtdPecas.Location = New System.Drawing.Point(60, 27)
        Me.LabelCarro1QtdPecas.Name = "LabelCarro1QtdPecas"
        Me.LabelCarro1QtdPecas.Size = New System.Drawing.Size(105, 26)
        Me.LabelCarro1QtdPecas.TabIndex = 11
        Me.LabelCarro1QtdPecas.Text = "0"
        Me.LabelCarro1QtdPecas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCarro1QtdLotes
        '
        Me.LabelCarro1QtdLotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCarro1QtdLotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCarro1QtdLotes.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelCarro1QtdLotes.Location = New System.Drawing.Point(60, 2)
        Me.LabelCarro1QtdLotes.Name = "LabelCarro1QtdLotes"
        Me.LabelCarro1QtdLotes.Size = New System.Drawing.Size(105, 27)
        Me.LabelCarro1QtdLotes.TabIndex = 10
        Me.LabelCarro1QtdLotes.Text = "0"
        Me.LabelCarro1QtdLotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label3.Location = New System.Drawing.Point(4, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Peças:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 18)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Lotes:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Snow
        Me.Panel6.Controls.Add(Me.LabelCarroNCQtdPecasNC)
        Me.Panel6.Controls.Add(Me.LabelCarroNCQtdPecasOk)
        Me.Panel6.Controls.Add(Me.LabelCarroNCQtdLotes)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(191, 69)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(182, 57)
        Me.Panel6.TabIndex = 36
        '
        'LabelCarroNCQtdPecasNC
        '
        Me.LabelCarroNCQtdPecasNC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCarroNCQtdPecasNC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCarroNCQtdPecasNC.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelCarroNCQtdPecasNC.Location = New System.Drawing.Point(52, 28)
        Me.LabelCarroNCQtdPecasNC.Name = "LabelCarroNCQtdPecasNC"
        Me.LabelCarroNCQtdPecasNC.Size = New System.Drawing.Size(73, 26)
        Me.LabelCarroNCQtdPecasNC.TabIndex = 16
        Me.LabelCarroNCQtdPecasNC.Text = "0"
        Me.LabelCarroNCQtdPecasNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCarroNCQtdPecasOk
        '
        Me.LabelCarroNCQtdPecasOk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCarroNCQtdPecasOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCarroNCQtdPecasOk.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelCarroNCQtdPecasOk.Location = New System.Drawing.Point(100, 28)
        Me.LabelCarroNCQtdPecasOk.Name = "LabelCarroNCQtdPecasOk"
        Me.LabelCarroNCQtdPecasOk.Size = New System.Drawing.Size(79, 26)
        Me.LabelCarroNCQtdPecasOk.TabIndex = 15
        Me.LabelCarroNCQtdPecasOk.Text = "0"
        Me.LabelCarroNCQtdPecasOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCarroNCQtdLotes
        '
        Me.LabelCarroNCQtdLotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCarroNCQtdLotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCarroNCQtdLotes.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelCarroNCQtdLotes.Location = New System.Drawing.Point(66, 3)
        Me.LabelCarroNCQtdLotes.Name = "LabelCarroNCQtdLotes"
        Me.LabelCarroNCQtdLotes.Size = New System.Drawing.Size(105, 27)
        Me.LabelCarroNCQtdLotes.TabIndex = 14
        Me.LabelCarroNCQtdLotes.Text = "0"
        Me.LabelCarroNCQtdLotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label15.Location = New System.Drawing.Point(3, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 18)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Peças:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label16.Location = New System.Drawing.Point(3, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 18)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Lotes:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Snow
        Me.Panel7.Controls.Add(Me.LabelCarro2QtdPecas)
        Me.Panel7.Controls.Add(Me.LabelCarro2QtdLotes)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.Label20)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(379, 69)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(183, 57)
        Me.Panel7.TabIndex = 37
        '
        'LabelCarro2QtdPecas
        '
        Me.LabelCarro2QtdPecas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCarro2QtdPecas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCarro2QtdPecas.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelCarro2QtdPecas.Location = New System.Drawing.Point(67, 28)
        Me.LabelCarro2QtdPecas.Name = "LabelCarro2QtdPecas"
        Me.LabelCarro2QtdPecas.Size = New System.Drawing.Size(104, 26)
        Me.LabelCarro2QtdPecas.TabIndex = 15
        Me.LabelCarro2QtdPecas.Text = "0"
        Me.LabelCarro2QtdPecas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCarro2QtdLotes
        '
        Me.LabelCarro2QtdLotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCarro2QtdLotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCarro2QtdLotes.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.LabelCarro2QtdLotes.Location = New System.Drawing.Point(67, 3)
        Me.LabelCarro2QtdLotes.Name = "LabelCarro2QtdLotes"
        Me.LabelCarro2QtdLotes.Size = New System.Drawing.Size(104, 27)
        Me.LabelCarro2QtdLotes.TabIndex = 14
        Me.LabelCarro2QtdLotes.Text = "0"
        Me.LabelCarro2QtdLotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label19.Location = New System.Drawing.Point(2, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 18)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Peças:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label20.Location = New System.Drawing.Point(2, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 18)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Lotes:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Location = New System.Drawing.Point(7, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(574, 535)
        Me.Panel1.TabIndex = 36
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel8, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel9, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(568, 397)
        Me.TableLayoutPanel2.TabIndex = 36
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FloralWhite
        Me.Panel4.Controls.Add(Me.Button11)
        Me.Panel4.Controls.Add(Me.LabelCodDesenho1)
        Me.Panel4.Controls.Add(Me.PictureBox1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 173)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(278, 221)
        Me.Panel4.TabIndex = 3
        '
        'Button11
        '
        Me.Button11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Button11.ForeColor = System.Drawing.SystemColors.Window
        Me.Button11.Location = New System.Drawing.Point(5, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(268, 32)
        Me.Button11.TabIndex = 33
        Me.Button11.Text = "TESTE SOLIDEZ DE COR"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'LabelCodDesenho1
        '
        Me.LabelCodDesenho1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodDesenho1.BackColor = System.Drawing.Color.Navy
        Me.LabelCodDesenho1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodDesenho1.ForeColor = System.Drawing.Color.White
        Me.LabelCodDesenho1.Location = New System.Drawing.Point(5, 38)
        Me.LabelCodDesenho1.Name = "LabelCodDesenho1"
        Me.LabelCodDesenho1.Size = New System.Drawing.Size(268, 19)
        Me.LabelCodDesenho1.TabIndex = 33
        Me.LabelCodDesenho1.Text = "Cod Desenho"
        Me.LabelCodDesenho1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(3, 59)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(272, 159)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FloralWhite
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.LabelCodDesenho2)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(287, 173)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(278, 221)
        Me.Panel3.TabIndex = 2
        '
        'Button12
        '
        Me.Button12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Button12.ForeColor = System.Drawing.SystemColors.Window
        Me.Button12.Location = New System.Drawing.Point(5, 2)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(269, 32)
        Me.Button12.TabIndex = 33
        Me.Button12.Text = "TESTE SOLIDEZ DE COR"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'LabelCodDesenho2
        '
        Me.LabelCodDesenho2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCodDesenho2.BackColor = System.Drawing.Color.Navy
        Me.LabelCodDesenho2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodDesenho2.ForeColor = System.Drawing.Color.White
        Me.LabelCodDesenho2.Location = New System.Drawing.Point(5, 38)
        Me.LabelCodDesenho2.Name = "LabelCodDesenho2"
        Me.LabelCodDesenho2.Size = New System.Drawing.Size(269, 19)
        Me.LabelCodDesenho2.TabIndex = 32
        Me.LabelCodDesenho2.Text = "Cod Desenho"
        Me.LabelCodDesenho2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(5, 59)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(269, 159)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.LabelRstIdade)
        Me.Panel8.Controls.Add(Me.TextBoxMaq1)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Controls.Add(Me.LabelDescArtigo)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Controls.Add(Me.LabelCodArtigo)
        Me.Panel8.Controls.Add(Me.TextBoxUser1)
        Me.Panel8.Controls.Add(Me.LabelPeca)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(278, 164)
        Me.Panel8.TabIndex = 4
        '
        'LabelRstIdade
        '
        Me.LabelRstIdade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstIdade.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstIdade.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelRstIdade.Location = New System.Drawing.Point(241, 88)
        Me.LabelRstIdade.Name = "LabelRstIdade"
        Me.LabelRstIdade.Size = New System.Drawing.Size(32, 24)
        Me.LabelRstIdade.TabIndex = 41
        Me.LabelRstIdade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRstIdade.Visible = False
        '
        'TextBoxMaq1
        '
        Me.TextBoxMaq1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMaq1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMaq1.Location = New System.Drawing.Point(191, 35)
        Me.TextBoxMaq1.Name = "TextBoxMaq1"
        Me.TextBoxMaq1.Size = New System.Drawing.Size(82, 29)
        Me.TextBoxMaq1.TabIndex = 40
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(49, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 25)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Maquina A:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(2, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 25)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Utilizador A:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxUser1
        '
        Me.TextBoxUser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxUser1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxUser1.Location = New System.Drawing.Point(115, 3)
        Me.TextBoxUser1.Name = "TextBoxUser1"
        Me.TextBoxUser1.Size = New System.Drawing.Size(158, 29)
        Me.TextBoxUser1.TabIndex = 37
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.LabelRstIdade2)
        Me.Panel9.Controls.Add(Me.TextBoxMaq2)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Controls.Add(Me.LabelPeca2)
        Me.Panel9.Controls.Add(Me.TextBoxUser2)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.LabelCodArtigo2)
        Me.Panel9.Controls.Add(Me.LabelDescArtigo2)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(287, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(278, 164)
        Me.Panel9.TabIndex = 5
        '
        'LabelRstIdade2
        '
        Me.LabelRstIdade2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRstIdade2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstIdade2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelRstIdade2.Location = New System.Drawing.Point(240, 88)
        Me.LabelRstIdade2.Name = "LabelRstIdade2"
        Me.LabelRstIdade2.Size = New System.Drawing.Size(32, 24)
        Me.LabelRstIdade2.TabIndex = 42
        Me.LabelRstIdade2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRstIdade2.Visible = False
        '
        'TextBoxMaq2
        '
        Me.TextBoxMaq2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMaq2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMaq2.Location = New System.Drawing.Point(195, 35)
        Me.TextBoxMaq2.Name = "TextBoxMaq2"
        Me.TextBoxMaq2.Size = New System.Drawing.Size(77, 29)
        Me.TextBoxMaq2.TabIndex = 42
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(49, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 25)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Maquina B:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(3, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 25)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Utilizador B:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxUser2
        '
        Me.TextBoxUser2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxUser2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxUser2.Location = New System.Drawing.Point(119, 3)
        Me.TextBoxUser2.Name = "TextBoxUser2"
        Me.TextBoxUser2.Size = New System.Drawing.Size(154, 29)
        Me.TextBoxUser2.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Navy
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(3, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(269, 18)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "ARTIGO"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.Moccasin
        Me.Panel10.Controls.Add(Me.LabelModo)
        Me.Panel10.Controls.Add(Me.Label27)
        Me.Panel10.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel10.Controls.Add(Me.Label26)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Controls.Add(Me.Label24)
        Me.Panel10.Controls.Add(Me.LabelRstCodMaq)
        Me.Panel10.Controls.Add(Me.TextBoxNumPartida)
        Me.Panel10.Controls.Add(Me.Label22)
        Me.Panel10.Controls.Add(Me.LabelRstCodArtigo)
        Me.Panel10.Controls.Add(Me.Button8)
        Me.Panel10.Controls.Add(Me.Button7)
        Me.Panel10.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel10.Controls.Add(Me.LabelIdade)
        Me.Panel10.Controls.Add(Me.TableLayoutPanelTpEstam)
        Me.Panel10.Controls.Add(Me.LabelEstampado)
        Me.Panel10.Controls.Add(Me.Label14)
        Me.Panel10.Location = New System.Drawing.Point(0, 7)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(879, 580)
        Me.Panel10.TabIndex = 37
        Me.Panel10.Visible = False
        '
        'LabelModo
        '
        Me.LabelModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelModo.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelModo.Location = New System.Drawing.Point(626, 17)
        Me.LabelModo.Name = "LabelModo"
        Me.LabelModo.Size = New System.Drawing.Size(142, 31)
        Me.LabelModo.TabIndex = 45
        Me.LabelModo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label27.Location = New System.Drawing.Point(607, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 16)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "-"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Button13, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button14, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(11, 342)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(227, 61)
        Me.TableLayoutPanel5.TabIndex = 43
        Me.TableLayoutPanel5.Visible = False
        '
        'Button13
        '
        Me.Button13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Button13.Location = New System.Drawing.Point(116, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(108, 55)
        Me.Button13.TabIndex = 2
        Me.Button13.Text = "Humido"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(3, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(107, 55)
        Me.Button14.TabIndex = 1
        Me.Button14.Text = "Seco"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label26.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label26.Location = New System.Drawing.Point(11, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(109, 20)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "Código Artigo:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label25.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label25.Location = New System.Drawing.Point(11, 127)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(74, 20)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "Máquina:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label24.Location = New System.Drawing.Point(494, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 16)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "-"
        '
        'LabelRstCodMaq
        '
        Me.LabelRstCodMaq.AutoSize = True
        Me.LabelRstCodMaq.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.LabelRstCodMaq.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelRstCodMaq.Location = New System.Drawing.Point(11, 151)
        Me.LabelRstCodMaq.Name = "LabelRstCodMaq"
        Me.LabelRstCodMaq.Size = New System.Drawing.Size(36, 20)
        Me.LabelRstCodMaq.TabIndex = 39
        Me.LabelRstCodMaq.Text = "100"
        '
        'TextBoxNumPartida
        '
        Me.TextBoxNumPartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumPartida.Location = New System.Drawing.Point(15, 207)
        Me.TextBoxNumPartida.Name = "TextBoxNumPartida"
        Me.TextBoxNumPartida.Size = New System.Drawing.Size(121, 22)
        Me.TextBoxNumPartida.TabIndex = 37
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(11, 188)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 16)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Num Partida:"
        '
        'LabelRstCodArtigo
        '
        Me.LabelRstCodArtigo.AutoSize = True
        Me.LabelRstCodArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.LabelRstCodArtigo.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelRstCodArtigo.Location = New System.Drawing.Point(11, 75)
        Me.LabelRstCodArtigo.Name = "LabelRstCodArtigo"
        Me.LabelRstCodArtigo.Size = New System.Drawing.Size(125, 20)
        Me.LabelRstCodArtigo.TabIndex = 35
        Me.LabelRstCodArtigo.Text = "253.526.442.kilo"
        '
        'Button8
        '
        Me.Button8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = CType(resources.GetObject("Button8.BackgroundImage"), System.Drawing.Image)
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Location = New System.Drawing.Point(492, 508)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 60)
        Me.Button8.TabIndex = 34
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(306, 508)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 60)
        Me.Button7.TabIndex = 33
        Me.Button7.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel18, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel17, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel16, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel15, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel14, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel13, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel12, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel11, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(247, 82)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(625, 391)
        Me.TableLayoutPanel3.TabIndex = 32
        Me.TableLayoutPanel3.Visible = False
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.NumericUpDownSaliva)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(503, 294)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(119, 94)
        Me.Panel18.TabIndex = 40
        '
        'NumericUpDownSaliva
        '
        Me.NumericUpDownSaliva.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDownSaliva.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.NumericUpDownSaliva.Location = New System.Drawing.Point(3, 28)
        Me.NumericUpDownSaliva.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownSaliva.Name = "NumericUpDownSaliva"
        Me.NumericUpDownSaliva.Size = New System.Drawing.Size(113, 47)
        Me.NumericUpDownSaliva.TabIndex = 44
        Me.NumericUpDownSaliva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.NumericUpDownTranspiracao)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(503, 197)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(119, 91)
        Me.Panel17.TabIndex = 39
        '
        'NumericUpDownTranspiracao
        '
        Me.NumericUpDownTranspiracao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDownTranspiracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.NumericUpDownTranspiracao.Location = New System.Drawing.Point(3, 28)
        Me.NumericUpDownTranspiracao.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownTranspiracao.Name = "NumericUpDownTranspiracao"
        Me.NumericUpDownTranspiracao.Size = New System.Drawing.Size(113, 47)
        Me.NumericUpDownTranspiracao.TabIndex = 43
        Me.NumericUpDownTranspiracao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.NumericUpDownFriccao)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(503, 3)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(119, 91)
        Me.Panel16.TabIndex = 38
        '
        'NumericUpDownFriccao
        '
        Me.NumericUpDownFriccao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDownFriccao.AutoSize = True
        Me.NumericUpDownFriccao.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownFriccao.Location = New System.Drawing.Point(3, 24)
        Me.NumericUpDownFriccao.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownFriccao.Name = "NumericUpDownFriccao"
        Me.NumericUpDownFriccao.Size = New System.Drawing.Size(113, 47)
        Me.NumericUpDownFriccao.TabIndex = 41
        Me.NumericUpDownFriccao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.NumericUpDownAgua)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(503, 100)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(119, 91)
        Me.Panel15.TabIndex = 35
        Me.Panel15.Visible = False
        '
        'NumericUpDownAgua
        '
        Me.NumericUpDownAgua.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDownAgua.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.NumericUpDownAgua.Location = New System.Drawing.Point(3, 28)
        Me.NumericUpDownAgua.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownAgua.Name = "NumericUpDownAgua"
        Me.NumericUpDownAgua.Size = New System.Drawing.Size(113, 47)
        Me.NumericUpDownAgua.TabIndex = 42
        Me.NumericUpDownAgua.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel14
        '
        Me.Panel14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel14.Controls.Add(Me.Label21)
        Me.Panel14.Location = New System.Drawing.Point(3, 294)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(494, 94)
        Me.Panel14.TabIndex = 36
        '
        'Label21
        '
        Me.Label21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.Window
        Me.Label21.Location = New System.Drawing.Point(0, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(494, 89)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Solidez da Cor à Saliva"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.Controls.Add(Me.Label18)
        Me.Panel13.Location = New System.Drawing.Point(3, 197)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(494, 91)
        Me.Panel13.TabIndex = 37
        Me.Panel13.Visible = False
        '
        'Label18
        '
        Me.Label18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label18.ForeColor = System.Drawing.SystemColors.Window
        Me.Label18.Location = New System.Drawing.Point(0, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(494, 87)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Solidez da Cor à Transpiração"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Location = New System.Drawing.Point(3, 100)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(494, 91)
        Me.Panel12.TabIndex = 36
        Me.Panel12.Visible = False
        '
        'Label23
        '
        Me.Label23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label23.ForeColor = System.Drawing.SystemColors.Window
        Me.Label23.Location = New System.Drawing.Point(0, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(494, 87)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Solidez da Cor à Água"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.Controls.Add(Me.Label17)
        Me.Panel11.Location = New System.Drawing.Point(3, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(494, 91)
        Me.Panel11.TabIndex = 35
        '
        'Label17
        '
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label17.ForeColor = System.Drawing.SystemColors.Window
        Me.Label17.Location = New System.Drawing.Point(0, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(494, 87)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Solidez da Cor à Fricção"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelIdade
        '
        Me.LabelIdade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIdade.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelIdade.Location = New System.Drawing.Point(513, 19)
        Me.LabelIdade.Name = "LabelIdade"
        Me.LabelIdade.Size = New System.Drawing.Size(88, 31)
        Me.LabelIdade.TabIndex = 31
        Me.LabelIdade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelTpEstam
        '
        Me.TableLayoutPanelTpEstam.ColumnCount = 2
        Me.TableLayoutPanelTpEstam.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelTpEstam.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelTpEstam.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanelTpEstam.Controls.Add(Me.Button3, 0, 0)
        Me.TableLayoutPanelTpEstam.Location = New System.Drawing.Point(13, 253)
        Me.TableLayoutPanelTpEstam.Name = "TableLayoutPanelTpEstam"
        Me.TableLayoutPanelTpEstam.RowCount = 1
        Me.TableLayoutPanelTpEstam.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTpEstam.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanelTpEstam.Size = New System.Drawing.Size(227, 62)
        Me.TableLayoutPanelTpEstam.TabIndex = 29
        '
        'Button2
        '
        Me.Button2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Button2.Location = New System.Drawing.Point(116, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(108, 56)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Estampado Florescente"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Button3.Location = New System.Drawing.Point(3, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(107, 56)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Estampado"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LabelEstampado
        '
        Me.LabelEstampado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEstampado.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelEstampado.Location = New System.Drawing.Point(282, 19)
        Me.LabelEstampado.Name = "LabelEstampado"
        Me.LabelEstampado.Size = New System.Drawing.Size(200, 31)
        Me.LabelEstampado.TabIndex = 28
        Me.LabelEstampado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label14.Location = New System.Drawing.Point(9, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(226, 40)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Solidez da Cor"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'PanelResultado
        '
        Me.PanelResultado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelResultado.BackColor = System.Drawing.Color.LimeGreen
        Me.PanelResultado.Controls.Add(Me.LabelInfoResult)
        Me.PanelResultado.Location = New System.Drawing.Point(91, 146)
        Me.PanelResultado.Name = "PanelResultado"
        Me.PanelResultado.Size = New System.Drawing.Size(695, 273)
        Me.PanelResultado.TabIndex = 46
        Me.PanelResultado.Visible = False
        '
        'LabelInfoResult
        '
        Me.LabelInfoResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelInfoResult.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfoResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 40.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoResult.Location = New System.Drawing.Point(73, 57)
        Me.LabelInfoResult.Name = "LabelInfoResult"
        Me.LabelInfoResult.Size = New System.Drawing.Size(568, 158)
        Me.LabelInfoResult.TabIndex = 0
        Me.LabelInfoResult.Text = "OK"
        Me.LabelInfoResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfoResult.Visible = False
        '
        'Form2EstufaSaida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSize = New System.Drawing.Size(879, 589)
        Me.Controls.Add(Me.PanelResultado)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel10)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2EstufaSaida"
        Me.Text = "Saida Estufa"
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        CType(Me.NumericUpDownSaliva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        CType(Me.NumericUpDownTranspiracao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.NumericUpDownFriccao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        CType(Me.NumericUpDownAgua, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TableLayoutPanelTpEstam.ResumeLayout(False)
        Me.PanelResultado.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

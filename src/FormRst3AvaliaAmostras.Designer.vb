<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3AvaliaAmostras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst3AvaliaAmostras))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonRstAddVersao = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBoxAvalia = New System.Windows.Forms.GroupBox()
        Me.GroupBoxCriarVersoes = New System.Windows.Forms.GroupBox()
        Me.TextBoxRstDescritivo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxRstRazao = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxRstObsVersao = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBoxRstTpAlteracao = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxRstLarg = New System.Windows.Forms.TextBox()
        Me.TextBoxRstAlt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelRstVersao = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonRejeitar = New System.Windows.Forms.Button()
        Me.ButtonAprovar = New System.Windows.Forms.Button()
        Me.GroupBoxVersoes = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelVersoes = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBoxDesenho = New System.Windows.Forms.GroupBox()
        Me.LabelRstIdCab = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBoxRstObs = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxRstDescDesenho = New System.Windows.Forms.TextBox()
        Me.ComboBoxRstCodDesenho = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBoxRstNomeCli = New System.Windows.Forms.ComboBox()
        Me.ComboBoxRstCodCli = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBoxAvalia.SuspendLayout()
        Me.GroupBoxCriarVersoes.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBoxVersoes.SuspendLayout()
        Me.GroupBoxDesenho.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(3, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(103, 60)
        Me.Button5.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.Button5, "Cria Nova Versão")
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(3, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 60)
        Me.Button1.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.Button1, "Definir como Versão Encomendada")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ButtonRstAddVersao
        '
        Me.ButtonRstAddVersao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRstAddVersao.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRstAddVersao.BackgroundImage = CType(resources.GetObject("ButtonRstAddVersao.BackgroundImage"), System.Drawing.Image)
        Me.ButtonRstAddVersao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonRstAddVersao.FlatAppearance.BorderSize = 0
        Me.ButtonRstAddVersao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRstAddVersao.Location = New System.Drawing.Point(724, 353)
        Me.ButtonRstAddVersao.Name = "ButtonRstAddVersao"
        Me.ButtonRstAddVersao.Size = New System.Drawing.Size(102, 56)
        Me.ButtonRstAddVersao.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.ButtonRstAddVersao, "Gravar Nova Versão")
        Me.ButtonRstAddVersao.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(3, 201)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 60)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "Cancelar Aprovação"
        Me.ToolTip1.SetToolTip(Me.Button3, "Cancelar versão encomendada")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxAvalia)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxVersoes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxDesenho)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1192, 673)
        Me.SplitContainer1.SplitterDistance = 1073
        Me.SplitContainer1.TabIndex = 1
        '
        'GroupBoxAvalia
        '
        Me.GroupBoxAvalia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAvalia.Controls.Add(Me.GroupBoxCriarVersoes)
        Me.GroupBoxAvalia.Controls.Add(Me.Panel2)
        Me.GroupBoxAvalia.Location = New System.Drawing.Point(224, 161)
        Me.GroupBoxAvalia.Name = "GroupBoxAvalia"
        Me.GroupBoxAvalia.Size = New System.Drawing.Size(846, 512)
        Me.GroupBoxAvalia.TabIndex = 5
        Me.GroupBoxAvalia.TabStop = False
        Me.GroupBoxAvalia.Text = "Avaliar Versão"
        '
        'GroupBoxCriarVersoes
        '
        Me.GroupBoxCriarVersoes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.TextBoxRstDescritivo)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label7)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.ComboBoxRstRazao)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label6)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.ButtonRstAddVersao)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.TextBoxRstObsVersao)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label25)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.ComboBoxRstTpAlteracao)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label20)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label15)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label13)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.TextBoxRstLarg)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.TextBoxRstAlt)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label10)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label9)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.LabelRstVersao)
        Me.GroupBoxCriarVersoes.Controls.Add(Me.Label1)
        Me.GroupBoxCriarVersoes.Location = New System.Drawing.Point(6, 88)
        Me.GroupBoxCriarVersoes.Name = "GroupBoxCriarVersoes"
        Me.GroupBoxCriarVersoes.Size = New System.Drawing.Size(836, 415)
        Me.GroupBoxCriarVersoes.TabIndex = 5
        Me.GroupBoxCriarVersoes.TabStop = False
        Me.GroupBoxCriarVersoes.Text = "Criar Versões"
        Me.GroupBoxCriarVersoes.Visible = False
        '
        'TextBoxRstDescritivo
        '
        Me.TextBoxRstDescritivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRstDescritivo.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxRstDescritivo.Location = New System.Drawing.Point(87, 255)
        Me.TextBoxRstDescritivo.Multiline = True
        Me.TextBoxRstDescritivo.Name = "TextBoxRstDescritivo"
        Me.TextBoxRstDescritivo.Size = New System.Drawing.Size(739, 60)
        Me.TextBoxRstDescritivo.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 258)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Descritivo:"
        '
        'ComboBoxRstRazao
        '
        Me.ComboBoxRstRazao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxRstRazao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxRstRazao.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRstRazao.FormattingEnabled = True
        Me.ComboBoxRstRazao.Items.AddRange(New Object() {"Pedido de cliente", "Pedido interno"})
        Me.ComboBoxRstRazao.Location = New System.Drawing.Point(87, 152)
        Me.ComboBoxRstRazao.Name = "ComboBoxRstRazao"
        Me.ComboBoxRstRazao.Size = New System.Drawing.Size(739, 24)
        Me.ComboBoxRstRazao.TabIndex = 46
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(14, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Razão:"
        '
        'TextBoxRstObsVersao
        '
        Me.TextBoxRstObsVersao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRstObsVersao.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxRstObsVersao.Location = New System.Drawing.Point(87, 186)
        Me.TextBoxRstObsVersao.Multiline = True
        Me.TextBoxRstObsVersao.Name = "TextBoxRstObsVersao"
        Me.TextBoxRstObsVersao.Size = New System.Drawing.Size(739, 60)
        Me.TextBoxRstObsVersao.TabIndex = 43
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(14, 189)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(86, 46)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Tecnica Estampado:"
        '
        'ComboBoxRstTpAlteracao
        '
        Me.ComboBoxRstTpAlteracao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxRstTpAlteracao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxRstTpAlteracao.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRstTpAlteracao.FormattingEnabled = True
        Me.ComboBoxRstTpAlteracao.Location = New System.Drawing.Point(86, 52)
        Me.ComboBoxRstTpAlteracao.Name = "ComboBoxRstTpAlteracao"
        Me.ComboBoxRstTpAlteracao.Size = New System.Drawing.Size(157, 24)
        Me.ComboBoxRstTpAlteracao.TabIndex = 40
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(14, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Alteração:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(259, 126)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "(cm)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(259, 94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "(cm)"
        '
        'TextBoxRstLarg
        '
        Me.TextBoxRstLarg.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxRstLarg.Location = New System.Drawing.Point(87, 120)
        Me.TextBoxRstLarg.Name = "TextBoxRstLarg"
        Me.TextBoxRstLarg.Size = New System.Drawing.Size(156, 20)
        Me.TextBoxRstLarg.TabIndex = 36
        '
        'TextBoxRstAlt
        '
        Me.TextBoxRstAlt.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxRstAlt.Location = New System.Drawing.Point(87, 88)
        Me.TextBoxRstAlt.Name = "TextBoxRstAlt"
        Me.TextBoxRstAlt.Size = New System.Drawing.Size(156, 20)
        Me.TextBoxRstAlt.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(14, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Largura:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(14, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Altura:"
        '
        'LabelRstVersao
        '
        Me.LabelRstVersao.AutoSize = True
        Me.LabelRstVersao.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelRstVersao.Location = New System.Drawing.Point(79, 24)
        Me.LabelRstVersao.Name = "LabelRstVersao"
        Me.LabelRstVersao.Size = New System.Drawing.Size(13, 13)
        Me.LabelRstVersao.TabIndex = 28
        Me.LabelRstVersao.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(14, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Versão:"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.ButtonRejeitar)
        Me.Panel2.Controls.Add(Me.ButtonAprovar)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(6, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(836, 63)
        Me.Panel2.TabIndex = 4
        Me.Panel2.Visible = False
        '
        'ButtonRejeitar
        '
        Me.ButtonRejeitar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonRejeitar.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonRejeitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRejeitar.Location = New System.Drawing.Point(461, 15)
        Me.ButtonRejeitar.Name = "ButtonRejeitar"
        Me.ButtonRejeitar.Size = New System.Drawing.Size(134, 42)
        Me.ButtonRejeitar.TabIndex = 3
        Me.ButtonRejeitar.Text = "Rejeitar Versão"
        Me.ButtonRejeitar.UseVisualStyleBackColor = False
        '
        'ButtonAprovar
        '
        Me.ButtonAprovar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonAprovar.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAprovar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAprovar.Location = New System.Drawing.Point(216, 15)
        Me.ButtonAprovar.Name = "ButtonAprovar"
        Me.ButtonAprovar.Size = New System.Drawing.Size(134, 42)
        Me.ButtonAprovar.TabIndex = 2
        Me.ButtonAprovar.Text = "Aprovar Versão"
        Me.ButtonAprovar.UseVisualStyleBackColor = False
        '
        'GroupBoxVersoes
        '
        Me.GroupBoxVersoes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxVersoes.Controls.Add(Me.FlowLayoutPanelVersoes)
        Me.GroupBoxVersoes.Location = New System.Drawing.Point(3, 161)
        Me.GroupBoxVersoes.Name = "GroupBoxVersoes"
        Me.GroupBoxVersoes.Size = New System.Drawing.Size(215, 512)
        Me.GroupBoxVersoes.TabIndex = 4
        Me.GroupBoxVersoes.TabStop = False
        Me.GroupBoxVersoes.Text = "Versões"
        '
        'FlowLayoutPanelVersoes
        '
        Me.FlowLayoutPanelVersoes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanelVersoes.AutoScroll = True
        Me.FlowLayoutPanelVersoes.Location = New System.Drawing.Point(6, 19)
        Me.FlowLayoutPanelVersoes.Name = "FlowLayoutPanelVersoes"
        Me.FlowLayoutPanelVersoes.Size = New System.Drawing.Size(200, 487)
        Me.FlowLayoutPanelVersoes.TabIndex = 0
        '
        'GroupBoxDesenho
        '
        Me.GroupBoxDesenho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDesenho.Controls.Add(Me.LabelRstIdCab)
        Me.GroupBoxDesenho.Controls.Add(Me.PictureBox1)
        Me.GroupBoxDesenho.Controls.Add(Me.TextBoxRstObs)
        Me.GroupBoxDesenho.Controls.Add(Me.Label5)
        Me.GroupBoxDesenho.Controls.Add(Me.Label4)
        Me.GroupBoxDesenho.Controls.Add(Me.TextBoxRstDescDesenho)
        Me.GroupBoxDesenho.Controls.Add(Me.ComboBoxRstCodDesenho)
        Me.GroupBoxDesenho.Controls.Add(Me.Label2)
        Me.GroupBoxDesenho.Controls.Add(Me.Label27)
        Me.GroupBoxDesenho.Controls.Add(Me.ComboBoxRstNomeCli)
        Me.GroupBoxDesenho.Controls.Add(Me.ComboBoxRstCodCli)
        Me.GroupBoxDesenho.Controls.Add(Me.Label3)
        Me.GroupBoxDesenho.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxDesenho.Name = "GroupBoxDesenho"
        Me.GroupBoxDesenho.Size = New System.Drawing.Size(1067, 155)
        Me.GroupBoxDesenho.TabIndex = 1
        Me.GroupBoxDesenho.TabStop = False
        Me.GroupBoxDesenho.Text = "Desenho"
        '
        'LabelRstIdCab
        '
        Me.LabelRstIdCab.AutoSize = True
        Me.LabelRstIdCab.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelRstIdCab.Location = New System.Drawing.Point(20, 129)
        Me.LabelRstIdCab.Name = "LabelRstIdCab"
        Me.LabelRstIdCab.Size = New System.Drawing.Size(13, 13)
        Me.LabelRstIdCab.TabIndex = 40
        Me.LabelRstIdCab.Text = "0"
        Me.LabelRstIdCab.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(887, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(174, 130)
        Me.PictureBox1.TabIndex = 39
        Me.PictureBox1.TabStop = False
        '
        'TextBoxRstObs
        '
        Me.TextBoxRstObs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRstObs.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.TextBoxRstObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRstObs.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRstObs.Location = New System.Drawing.Point(145, 84)
        Me.TextBoxRstObs.Multiline = True
        Me.TextBoxRstObs.Name = "TextBoxRstObs"
        Me.TextBoxRstObs.ReadOnly = True
        Me.TextBoxRstObs.Size = New System.Drawing.Size(721, 65)
        Me.TextBoxRstObs.TabIndex = 38
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 16)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Observações:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(303, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "-"
        '
        'TextBoxRstDescDesenho
        '
        Me.TextBoxRstDescDesenho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRstDescDesenho.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.TextBoxRstDescDesenho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRstDescDesenho.Enabled = False
        Me.TextBoxRstDescDesenho.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRstDescDesenho.Location = New System.Drawing.Point(321, 53)
        Me.TextBoxRstDescDesenho.Name = "TextBoxRstDescDesenho"
        Me.TextBoxRstDescDesenho.Size = New System.Drawing.Size(544, 23)
        Me.TextBoxRstDescDesenho.TabIndex = 35
        '
        'ComboBoxRstCodDesenho
        '
        Me.ComboBoxRstCodDesenho.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxRstCodDesenho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRstCodDesenho.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxRstCodDesenho.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRstCodDesenho.FormattingEnabled = True
        Me.ComboBoxRstCodDesenho.Location = New System.Drawing.Point(144, 52)
        Me.ComboBoxRstCodDesenho.Name = "ComboBoxRstCodDesenho"
        Me.ComboBoxRstCodDesenho.Size = New System.Drawing.Size(153, 24)
        Me.ComboBoxRstCodDesenho.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 16)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Código desenho:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(185, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(10, 13)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "-"
        '
        'ComboBoxRstNomeCli
        '
        Me.ComboBoxRstNomeCli.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxRstNomeCli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboBoxRstNomeCli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxRstNomeCli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxRstNomeCli.FormattingEnabled = True
        Me.ComboBoxRstNomeCli.Location = New System.Drawing.Point(206, 20)
        Me.ComboBoxRstNomeCli.Name = "ComboBoxRstNomeCli"
        Me.ComboBoxRstNomeCli.Size = New System.Drawing.Size(659, 21)
        Me.ComboBoxRstNomeCli.TabIndex = 31
        '
        'ComboBoxRstCodCli
        '
        Me.ComboBoxRstCodCli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboBoxRstCodCli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxRstCodCli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxRstCodCli.FormattingEnabled = True
        Me.ComboBoxRstCodCli.Location = New System.Drawing.Point(85, 20)
        Me.ComboBoxRstCodCli.Name = "ComboBoxRstCodCli"
        Me.ComboBoxRstCodCli.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxRstCodCli.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Cliente:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button10, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9, 0, 8)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(109, 667)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button10.BackColor = System.Drawing.SystemColors.Control
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(3, 597)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(103, 67)
        Me.Button10.TabIndex = 34
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(3, 135)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 60)
        Me.Button2.TabIndex = 27
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(3, 267)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(103, 60)
        Me.Button4.TabIndex = 29
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button6
        '
        Me.Button6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(3, 333)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(103, 60)
        Me.Button6.TabIndex = 30
        Me.Button6.Text = "Fechar Desenho"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(3, 399)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(103, 60)
        Me.Button7.TabIndex = 31
        Me.Button7.Text = "Disponibilizar Versão Aprovada"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(3, 465)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(103, 60)
        Me.Button8.TabIndex = 32
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button9.BackColor = System.Drawing.SystemColors.Control
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(3, 531)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(103, 60)
        Me.Button9.TabIndex = 33
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'FormRst3AvaliaAmostras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1192, 673)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 600)
        Me.Name = "FormRst3AvaliaAmostras"
        Me.Text = "Avalia Amostras"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBoxAvalia.ResumeLayout(False)
        Me.GroupBoxCriarVersoes.ResumeLayout(False)
        Me.GroupBoxCriarVersoes.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBoxVersoes.ResumeLayout(False)
        Me.GroupBoxDesenho.ResumeLayout(False)
        Me.GroupBoxDesenho.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDesenho As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxRstObs As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstDescDesenho As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxRstCodDesenho As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstNomeCli As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRstCodCli As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxVersoes As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanelVersoes As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBoxAvalia As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxCriarVersoes As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonRstAddVersao As System.Windows.Forms.Button
    Friend WithEvents TextBoxRstObsVersao As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstTpAlteracao As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstLarg As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRstAlt As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelRstVersao As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelRstIdCab As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstRazao As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxRstDescritivo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonAprovar As System.Windows.Forms.Button
    Friend WithEvents ButtonRejeitar As System.Windows.Forms.Button
End Class

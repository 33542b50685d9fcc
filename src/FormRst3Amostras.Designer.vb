<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3Amostras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst3Amostras))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonAddCola = New System.Windows.Forms.Button()
        Me.ButtonAddSecador = New System.Windows.Forms.Button()
        Me.ButtonGravarOrdem = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBoxVersoes = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelVersoes = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBoxDetalhes = New System.Windows.Forms.GroupBox()
        Me.PanelDetalhes = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxObs = New System.Windows.Forms.TextBox()
        Me.LabelQuadro = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelCamada = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBoxTabuleiro = New System.Windows.Forms.GroupBox()
        Me.TextBoxQtdRecladas = New System.Windows.Forms.TextBox()
        Me.LabelRst3 = New System.Windows.Forms.Label()
        Me.ComboBoxTpRegua = New System.Windows.Forms.ComboBox()
        Me.LabelRst2 = New System.Windows.Forms.Label()
        Me.TextBoxNumOrdem = New System.Windows.Forms.TextBox()
        Me.LabelRst1 = New System.Windows.Forms.Label()
        Me.GroupBoxCamadas = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanelCamadas = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBoxDescMaq = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBoxMaq = New System.Windows.Forms.ComboBox()
        Me.GroupBoxDesenho = New System.Windows.Forms.GroupBox()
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
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBoxVersoes.SuspendLayout()
        Me.GroupBoxDetalhes.SuspendLayout()
        Me.PanelDetalhes.SuspendLayout()
        Me.GroupBoxTabuleiro.SuspendLayout()
        Me.GroupBoxCamadas.SuspendLayout()
        Me.GroupBoxDesenho.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ButtonDelete.FlatAppearance.BorderSize = 0
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDelete.Image = CType(resources.GetObject("ButtonDelete.Image"), System.Drawing.Image)
        Me.ButtonDelete.Location = New System.Drawing.Point(85, 178)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(28, 28)
        Me.ButtonDelete.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonDelete, "Adicionar Cola")
        Me.ButtonDelete.UseVisualStyleBackColor = False
        Me.ButtonDelete.Visible = False
        '
        'ButtonAddCola
        '
        Me.ButtonAddCola.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddCola.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ButtonAddCola.FlatAppearance.BorderSize = 0
        Me.ButtonAddCola.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddCola.Image = CType(resources.GetObject("ButtonAddCola.Image"), System.Drawing.Image)
        Me.ButtonAddCola.Location = New System.Drawing.Point(85, 178)
        Me.ButtonAddCola.Name = "ButtonAddCola"
        Me.ButtonAddCola.Size = New System.Drawing.Size(28, 28)
        Me.ButtonAddCola.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.ButtonAddCola, "Adicionar Cola")
        Me.ButtonAddCola.UseVisualStyleBackColor = False
        Me.ButtonAddCola.Visible = False
        '
        'ButtonAddSecador
        '
        Me.ButtonAddSecador.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddSecador.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ButtonAddSecador.FlatAppearance.BorderSize = 0
        Me.ButtonAddSecador.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddSecador.Image = CType(resources.GetObject("ButtonAddSecador.Image"), System.Drawing.Image)
        Me.ButtonAddSecador.Location = New System.Drawing.Point(140, 178)
        Me.ButtonAddSecador.Name = "ButtonAddSecador"
        Me.ButtonAddSecador.Size = New System.Drawing.Size(28, 28)
        Me.ButtonAddSecador.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.ButtonAddSecador, "Adicionar Secador")
        Me.ButtonAddSecador.UseVisualStyleBackColor = False
        Me.ButtonAddSecador.Visible = False
        '
        'ButtonGravarOrdem
        '
        Me.ButtonGravarOrdem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGravarOrdem.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ButtonGravarOrdem.FlatAppearance.BorderSize = 0
        Me.ButtonGravarOrdem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGravarOrdem.Image = CType(resources.GetObject("ButtonGravarOrdem.Image"), System.Drawing.Image)
        Me.ButtonGravarOrdem.Location = New System.Drawing.Point(140, 178)
        Me.ButtonGravarOrdem.Name = "ButtonGravarOrdem"
        Me.ButtonGravarOrdem.Size = New System.Drawing.Size(28, 28)
        Me.ButtonGravarOrdem.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ButtonGravarOrdem, "Gravar Posição no Tabuleiro")
        Me.ButtonGravarOrdem.UseVisualStyleBackColor = False
        Me.ButtonGravarOrdem.Visible = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(3, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(103, 60)
        Me.Button5.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.Button5, "Limpa")
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(3, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 60)
        Me.Button1.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.Button1, "Finaliza Versão")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxVersoes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxDetalhes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxCamadas)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxDesenho)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1190, 669)
        Me.SplitContainer1.SplitterDistance = 1071
        Me.SplitContainer1.TabIndex = 1
        '
        'GroupBoxVersoes
        '
        Me.GroupBoxVersoes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxVersoes.Controls.Add(Me.FlowLayoutPanelVersoes)
        Me.GroupBoxVersoes.Location = New System.Drawing.Point(3, 164)
        Me.GroupBoxVersoes.Name = "GroupBoxVersoes"
        Me.GroupBoxVersoes.Size = New System.Drawing.Size(215, 499)
        Me.GroupBoxVersoes.TabIndex = 3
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
        Me.FlowLayoutPanelVersoes.Size = New System.Drawing.Size(200, 474)
        Me.FlowLayoutPanelVersoes.TabIndex = 0
        '
        'GroupBoxDetalhes
        '
        Me.GroupBoxDetalhes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDetalhes.Controls.Add(Me.PanelDetalhes)
        Me.GroupBoxDetalhes.Controls.Add(Me.GroupBoxTabuleiro)
        Me.GroupBoxDetalhes.Location = New System.Drawing.Point(224, 433)
        Me.GroupBoxDetalhes.Name = "GroupBoxDetalhes"
        Me.GroupBoxDetalhes.Size = New System.Drawing.Size(844, 230)
        Me.GroupBoxDetalhes.TabIndex = 2
        Me.GroupBoxDetalhes.TabStop = False
        Me.GroupBoxDetalhes.Text = "Detalhes"
        '
        'PanelDetalhes
        '
        Me.PanelDetalhes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelDetalhes.Controls.Add(Me.Label1)
        Me.PanelDetalhes.Controls.Add(Me.TextBoxObs)
        Me.PanelDetalhes.Controls.Add(Me.LabelQuadro)
        Me.PanelDetalhes.Controls.Add(Me.Label7)
        Me.PanelDetalhes.Controls.Add(Me.LabelCamada)
        Me.PanelDetalhes.Controls.Add(Me.Label6)
        Me.PanelDetalhes.Location = New System.Drawing.Point(6, 19)
        Me.PanelDetalhes.Name = "PanelDetalhes"
        Me.PanelDetalhes.Size = New System.Drawing.Size(652, 205)
        Me.PanelDetalhes.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(212, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Observações:"
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxObs.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxObs.Location = New System.Drawing.Point(215, 24)
        Me.TextBoxObs.Multiline = True
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.ReadOnly = True
        Me.TextBoxObs.Size = New System.Drawing.Size(422, 175)
        Me.TextBoxObs.TabIndex = 4
        '
        'LabelQuadro
        '
        Me.LabelQuadro.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelQuadro.Location = New System.Drawing.Point(14, 121)
        Me.LabelQuadro.Name = "LabelQuadro"
        Me.LabelQuadro.Size = New System.Drawing.Size(195, 67)
        Me.LabelQuadro.TabIndex = 3
        Me.LabelQuadro.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(14, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Quadro:"
        '
        'LabelCamada
        '
        Me.LabelCamada.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelCamada.Location = New System.Drawing.Point(14, 37)
        Me.LabelCamada.Name = "LabelCamada"
        Me.LabelCamada.Size = New System.Drawing.Size(195, 51)
        Me.LabelCamada.TabIndex = 1
        Me.LabelCamada.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(14, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Camada:"
        '
        'GroupBoxTabuleiro
        '
        Me.GroupBoxTabuleiro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxTabuleiro.Controls.Add(Me.ButtonDelete)
        Me.GroupBoxTabuleiro.Controls.Add(Me.ButtonAddCola)
        Me.GroupBoxTabuleiro.Controls.Add(Me.TextBoxQtdRecladas)
        Me.GroupBoxTabuleiro.Controls.Add(Me.LabelRst3)
        Me.GroupBoxTabuleiro.Controls.Add(Me.ComboBoxTpRegua)
        Me.GroupBoxTabuleiro.Controls.Add(Me.LabelRst2)
        Me.GroupBoxTabuleiro.Controls.Add(Me.ButtonAddSecador)
        Me.GroupBoxTabuleiro.Controls.Add(Me.ButtonGravarOrdem)
        Me.GroupBoxTabuleiro.Controls.Add(Me.TextBoxNumOrdem)
        Me.GroupBoxTabuleiro.Controls.Add(Me.LabelRst1)
        Me.GroupBoxTabuleiro.Location = New System.Drawing.Point(664, 12)
        Me.GroupBoxTabuleiro.Name = "GroupBoxTabuleiro"
        Me.GroupBoxTabuleiro.Size = New System.Drawing.Size(174, 212)
        Me.GroupBoxTabuleiro.TabIndex = 0
        Me.GroupBoxTabuleiro.TabStop = False
        Me.GroupBoxTabuleiro.Text = "Tabuleiro"
        '
        'TextBoxQtdRecladas
        '
        Me.TextBoxQtdRecladas.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxQtdRecladas.Location = New System.Drawing.Point(6, 148)
        Me.TextBoxQtdRecladas.Name = "TextBoxQtdRecladas"
        Me.TextBoxQtdRecladas.Size = New System.Drawing.Size(162, 20)
        Me.TextBoxQtdRecladas.TabIndex = 33
        '
        'LabelRst3
        '
        Me.LabelRst3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRst3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelRst3.Location = New System.Drawing.Point(6, 128)
        Me.LabelRst3.Name = "LabelRst3"
        Me.LabelRst3.Size = New System.Drawing.Size(162, 18)
        Me.LabelRst3.TabIndex = 32
        Me.LabelRst3.Text = "Quantidade Recladas:"
        Me.LabelRst3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxTpRegua
        '
        Me.ComboBoxTpRegua.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxTpRegua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTpRegua.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxTpRegua.FormattingEnabled = True
        Me.ComboBoxTpRegua.Location = New System.Drawing.Point(6, 96)
        Me.ComboBoxTpRegua.Name = "ComboBoxTpRegua"
        Me.ComboBoxTpRegua.Size = New System.Drawing.Size(162, 21)
        Me.ComboBoxTpRegua.TabIndex = 31
        '
        'LabelRst2
        '
        Me.LabelRst2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRst2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelRst2.Location = New System.Drawing.Point(6, 77)
        Me.LabelRst2.Name = "LabelRst2"
        Me.LabelRst2.Size = New System.Drawing.Size(162, 18)
        Me.LabelRst2.TabIndex = 4
        Me.LabelRst2.Text = "Tipo de Régua:"
        Me.LabelRst2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxNumOrdem
        '
        Me.TextBoxNumOrdem.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TextBoxNumOrdem.Location = New System.Drawing.Point(6, 44)
        Me.TextBoxNumOrdem.Name = "TextBoxNumOrdem"
        Me.TextBoxNumOrdem.Size = New System.Drawing.Size(162, 20)
        Me.TextBoxNumOrdem.TabIndex = 1
        Me.TextBoxNumOrdem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelRst1
        '
        Me.LabelRst1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRst1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelRst1.Location = New System.Drawing.Point(6, 24)
        Me.LabelRst1.Name = "LabelRst1"
        Me.LabelRst1.Size = New System.Drawing.Size(162, 18)
        Me.LabelRst1.TabIndex = 0
        Me.LabelRst1.Text = "Número:"
        Me.LabelRst1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxCamadas
        '
        Me.GroupBoxCamadas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCamadas.Controls.Add(Me.Button12)
        Me.GroupBoxCamadas.Controls.Add(Me.Button11)
        Me.GroupBoxCamadas.Controls.Add(Me.FlowLayoutPanelCamadas)
        Me.GroupBoxCamadas.Controls.Add(Me.TextBoxDescMaq)
        Me.GroupBoxCamadas.Controls.Add(Me.Label9)
        Me.GroupBoxCamadas.Controls.Add(Me.ComboBoxMaq)
        Me.GroupBoxCamadas.Location = New System.Drawing.Point(224, 164)
        Me.GroupBoxCamadas.Name = "GroupBoxCamadas"
        Me.GroupBoxCamadas.Size = New System.Drawing.Size(844, 263)
        Me.GroupBoxCamadas.TabIndex = 1
        Me.GroupBoxCamadas.TabStop = False
        Me.GroupBoxCamadas.Text = "Camadas"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(114, 111)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(83, 55)
        Me.Button12.TabIndex = 39
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(23, 111)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(83, 55)
        Me.Button11.TabIndex = 38
        Me.Button11.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanelCamadas
        '
        Me.FlowLayoutPanelCamadas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanelCamadas.AutoScroll = True
        Me.FlowLayoutPanelCamadas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanelCamadas.Location = New System.Drawing.Point(221, 14)
        Me.FlowLayoutPanelCamadas.Name = "FlowLayoutPanelCamadas"
        Me.FlowLayoutPanelCamadas.Size = New System.Drawing.Size(617, 237)
        Me.FlowLayoutPanelCamadas.TabIndex = 0
        '
        'TextBoxDescMaq
        '
        Me.TextBoxDescMaq.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.TextBoxDescMaq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDescMaq.Enabled = False
        Me.TextBoxDescMaq.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDescMaq.Location = New System.Drawing.Point(23, 66)
        Me.TextBoxDescMaq.Name = "TextBoxDescMaq"
        Me.TextBoxDescMaq.Size = New System.Drawing.Size(174, 23)
        Me.TextBoxDescMaq.TabIndex = 37
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 16)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Máquina:"
        '
        'ComboBoxMaq
        '
        Me.ComboBoxMaq.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxMaq.FormattingEnabled = True
        Me.ComboBoxMaq.Location = New System.Drawing.Point(94, 29)
        Me.ComboBoxMaq.Name = "ComboBoxMaq"
        Me.ComboBoxMaq.Size = New System.Drawing.Size(103, 21)
        Me.ComboBoxMaq.TabIndex = 31
        '
        'GroupBoxDesenho
        '
        Me.GroupBoxDesenho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.GroupBoxDesenho.Size = New System.Drawing.Size(1065, 155)
        Me.GroupBoxDesenho.TabIndex = 0
        Me.GroupBoxDesenho.TabStop = False
        Me.GroupBoxDesenho.Text = "Desenho"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(885, 19)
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
        Me.TextBoxRstObs.Size = New System.Drawing.Size(719, 65)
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
        Me.TextBoxRstDescDesenho.Size = New System.Drawing.Size(542, 23)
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
        Me.ComboBoxRstNomeCli.Size = New System.Drawing.Size(657, 21)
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(109, 663)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.BackColor = System.Drawing.SystemColors.Control
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(3, 597)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(103, 63)
        Me.Button10.TabIndex = 34
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(3, 135)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 60)
        Me.Button2.TabIndex = 27
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(3, 201)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 60)
        Me.Button3.TabIndex = 28
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Button6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(3, 333)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(103, 60)
        Me.Button6.TabIndex = 30
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(3, 399)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(103, 60)
        Me.Button7.TabIndex = 31
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Button9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.BackColor = System.Drawing.SystemColors.Control
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(3, 531)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(103, 60)
        Me.Button9.TabIndex = 33
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'FormRst3Amostras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1192, 673)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 600)
        Me.Name = "FormRst3Amostras"
        Me.Text = "Produção Amostra"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBoxVersoes.ResumeLayout(False)
        Me.GroupBoxDetalhes.ResumeLayout(False)
        Me.PanelDetalhes.ResumeLayout(False)
        Me.PanelDetalhes.PerformLayout()
        Me.GroupBoxTabuleiro.ResumeLayout(False)
        Me.GroupBoxTabuleiro.PerformLayout()
        Me.GroupBoxCamadas.ResumeLayout(False)
        Me.GroupBoxCamadas.PerformLayout()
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
    Friend WithEvents GroupBoxCamadas As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanelCamadas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstNomeCli As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRstCodCli As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstDescDesenho As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxRstCodDesenho As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstObs As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBoxMaq As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescMaq As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxDetalhes As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxVersoes As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanelVersoes As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBoxTabuleiro As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRst1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNumOrdem As System.Windows.Forms.TextBox
    Friend WithEvents ButtonGravarOrdem As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonAddSecador As System.Windows.Forms.Button
    Friend WithEvents PanelDetalhes As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelCamada As System.Windows.Forms.Label
    Friend WithEvents TextBoxQtdRecladas As System.Windows.Forms.TextBox
    Friend WithEvents LabelRst3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTpRegua As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRst2 As System.Windows.Forms.Label
    Friend WithEvents LabelQuadro As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxObs As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAddCola As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
End Class

Partial Class FormRst3Pecas

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.DataGridViewTamanhos = New System.Windows.Forms.DataGridView()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.ComboBoxCorFundo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxDescDesenho = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxTpTamanhos = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_ArtigoEliminado = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_ArtigoCodigo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelCodCliente = New System.Windows.Forms.Label()
        Me.TextBox_SubArtigoDescricao = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelIdPeca = New System.Windows.Forms.Label()
        Me.TextBox_SubArtigoObs = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_ArtigoConcluido = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ArtigoActivo = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxSubArtigoMaterial = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxObsDesenho = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxQtdPecasHora = New System.Windows.Forms.TextBox()
        Me.DataGridViewVariantes = New System.Windows.Forms.DataGridView()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ButtonCheck = New System.Windows.Forms.Button()
        Me.ButtonUncheck = New System.Windows.Forms.Button()
        Me.LabelRstCodDesenho = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.ComboBoxCodDesenho = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBoxDesenho = New System.Windows.Forms.PictureBox()
        Me.LabelCodPeca = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxVelocidadeEstufa = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxTempEstufa = New System.Windows.Forms.TextBox()
        Me.ComboBoxRefCli = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelDesenhosCliente = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelDesenhosArtigo = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DataGridViewDelTamanhos = New System.Windows.Forms.DataGridView()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodERP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tamanho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBoxLarguraAmo = New TextBox()
        Me.TextBoxAlturaAmo = New TextBox()
        Me.Label18 = New Label()
        Me.Label19 = New Label()
        Me.Label13 = New Label()
        Me.Cb_Ano = New ComboBox()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainer1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel1)
        '
        'Button5
        '
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "5"
        Me.Button5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button5)
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "1"
        Me.Button1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button1)
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "2"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button2)
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "3"
        Me.Button3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button3)
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "4"
        Me.Button4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button4)
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "6"
        Me.Button6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button6)
        '
        'Button7
        '
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "7"
        Me.Button7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button7)
        '
        'Button8
        '
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "8"
        Me.Button8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button8)
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "9"
        Me.Button9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button9)
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "10"
        Me.Button10.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button10)
        '
        'DataGridViewTamanhos
        '
        Me.DataGridViewTamanhos.Name = "DataGridViewTamanhos"
        Me.DataGridViewTamanhos.Size = New System.Drawing.Size(640, 260)
        Me.DataGridViewTamanhos.AllowUserToAddRows = False
        PainelEcra.Controls.Add(Me.DataGridViewTamanhos)
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "11"
        Me.Button11.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button11)
        '
        'ComboBoxCorFundo
        '
        Me.ComboBoxCorFundo.Name = "ComboBoxCorFundo"
        Me.ComboBoxCorFundo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxCorFundo)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "3"
        Me.Label3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label3)
        '
        'TextBoxDescDesenho
        '
        Me.TextBoxDescDesenho.Name = "TextBoxDescDesenho"
        Me.TextBoxDescDesenho.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxDescDesenho)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'ComboBoxTpTamanhos
        '
        Me.ComboBoxTpTamanhos.Name = "ComboBoxTpTamanhos"
        Me.ComboBoxTpTamanhos.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxTpTamanhos)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "4"
        Me.Label4.AutoSize = True
        PainelEcra.Controls.Add(Me.Label4)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "8"
        Me.Label8.AutoSize = True
        PainelEcra.Controls.Add(Me.Label8)
        '
        'Label_ArtigoEliminado
        '
        Me.Label_ArtigoEliminado.Name = "Label_ArtigoEliminado"
        Me.Label_ArtigoEliminado.Text = "Artigo Eliminado"
        Me.Label_ArtigoEliminado.AutoSize = True
        PainelEcra.Controls.Add(Me.Label_ArtigoEliminado)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox1)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
        '
        'ComboBox_ArtigoCodigo
        '
        Me.ComboBox_ArtigoCodigo.Name = "ComboBox_ArtigoCodigo"
        Me.ComboBox_ArtigoCodigo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBox_ArtigoCodigo)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
        '
        'LabelCodCliente
        '
        Me.LabelCodCliente.Name = "LabelCodCliente"
        Me.LabelCodCliente.Text = "Cod Cliente"
        Me.LabelCodCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCodCliente)
        '
        'TextBox_SubArtigoDescricao
        '
        Me.TextBox_SubArtigoDescricao.Name = "TextBox_SubArtigoDescricao"
        Me.TextBox_SubArtigoDescricao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBox_SubArtigoDescricao)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'LabelIdPeca
        '
        Me.LabelIdPeca.Name = "LabelIdPeca"
        Me.LabelIdPeca.Text = "Id Peca"
        Me.LabelIdPeca.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelIdPeca)
        '
        'TextBox_SubArtigoObs
        '
        Me.TextBox_SubArtigoObs.Name = "TextBox_SubArtigoObs"
        Me.TextBox_SubArtigoObs.Size = New System.Drawing.Size(180, 22)
        Me.TextBox_SubArtigoObs.Multiline = True
        PainelEcra.Controls.Add(Me.TextBox_SubArtigoObs)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox2)
        '
        'CheckBox_ArtigoConcluido
        '
        Me.CheckBox_ArtigoConcluido.Name = "CheckBox_ArtigoConcluido"
        Me.CheckBox_ArtigoConcluido.Text = "Artigo Concluido"
        Me.CheckBox_ArtigoConcluido.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBox_ArtigoConcluido)
        '
        'CheckBox_ArtigoActivo
        '
        Me.CheckBox_ArtigoActivo.Name = "CheckBox_ArtigoActivo"
        Me.CheckBox_ArtigoActivo.Text = "Artigo Activo"
        Me.CheckBox_ArtigoActivo.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBox_ArtigoActivo)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "21"
        Me.Label21.AutoSize = True
        PainelEcra.Controls.Add(Me.Label21)
        '
        'TextBoxSubArtigoMaterial
        '
        Me.TextBoxSubArtigoMaterial.Name = "TextBoxSubArtigoMaterial"
        Me.TextBoxSubArtigoMaterial.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxSubArtigoMaterial)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "2"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage2)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 260)
        Me.Panel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel1)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "12"
        Me.Label12.AutoSize = True
        PainelEcra.Controls.Add(Me.Label12)
        '
        'TextBoxObsDesenho
        '
        Me.TextBoxObsDesenho.Name = "TextBoxObsDesenho"
        Me.TextBoxObsDesenho.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxObsDesenho.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxObsDesenho)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "14"
        Me.Label14.AutoSize = True
        PainelEcra.Controls.Add(Me.Label14)
        '
        'TextBoxQtdPecasHora
        '
        Me.TextBoxQtdPecasHora.Name = "TextBoxQtdPecasHora"
        Me.TextBoxQtdPecasHora.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtdPecasHora)
        '
        'DataGridViewVariantes
        '
        Me.DataGridViewVariantes.Name = "DataGridViewVariantes"
        Me.DataGridViewVariantes.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewVariantes)
        '
        'CheckBox1
        '
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "1"
        Me.CheckBox1.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBox1)
        '
        'ButtonCheck
        '
        Me.ButtonCheck.Name = "ButtonCheck"
        Me.ButtonCheck.Text = "Check"
        Me.ButtonCheck.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonCheck)
        '
        'ButtonUncheck
        '
        Me.ButtonUncheck.Name = "ButtonUncheck"
        Me.ButtonUncheck.Text = "Uncheck"
        Me.ButtonUncheck.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonUncheck)
        '
        'LabelRstCodDesenho
        '
        Me.LabelRstCodDesenho.Name = "LabelRstCodDesenho"
        Me.LabelRstCodDesenho.Text = "Rst Cod Desenho"
        Me.LabelRstCodDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCodDesenho)
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "12"
        Me.Button12.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button12)
        '
        'ComboBoxCodDesenho
        '
        Me.ComboBoxCodDesenho.Name = "ComboBoxCodDesenho"
        Me.ComboBoxCodDesenho.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxCodDesenho)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "16"
        Me.Label16.AutoSize = True
        PainelEcra.Controls.Add(Me.Label16)
        '
        'PictureBoxDesenho
        '
        Me.PictureBoxDesenho.Name = "PictureBoxDesenho"
        Me.PictureBoxDesenho.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBoxDesenho)
        '
        'LabelCodPeca
        '
        Me.LabelCodPeca.Name = "LabelCodPeca"
        Me.LabelCodPeca.Text = "Cod Peca"
        Me.LabelCodPeca.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCodPeca)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'TextBoxVelocidadeEstufa
        '
        Me.TextBoxVelocidadeEstufa.Name = "TextBoxVelocidadeEstufa"
        Me.TextBoxVelocidadeEstufa.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxVelocidadeEstufa)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'TextBoxTempEstufa
        '
        Me.TextBoxTempEstufa.Name = "TextBoxTempEstufa"
        Me.TextBoxTempEstufa.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxTempEstufa)
        '
        'ComboBoxRefCli
        '
        Me.ComboBoxRefCli.Name = "ComboBoxRefCli"
        Me.ComboBoxRefCli.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxRefCli)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "17"
        Me.Label17.AutoSize = True
        PainelEcra.Controls.Add(Me.Label17)
        '
        'CheckBox2
        '
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "2"
        Me.CheckBox2.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBox2)
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "3"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage3)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox4)
        '
        'FlowLayoutPanelDesenhosCliente
        '
        Me.FlowLayoutPanelDesenhosCliente.Name = "FlowLayoutPanelDesenhosCliente"
        Me.FlowLayoutPanelDesenhosCliente.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosCliente.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelDesenhosCliente)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox3)
        '
        'FlowLayoutPanelDesenhosArtigo
        '
        Me.FlowLayoutPanelDesenhosArtigo.Name = "FlowLayoutPanelDesenhosArtigo"
        Me.FlowLayoutPanelDesenhosArtigo.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosArtigo.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelDesenhosArtigo)
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "4"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage4)
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "5"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage5)
        '
        'DataGridViewDelTamanhos
        '
        Me.DataGridViewDelTamanhos.Name = "DataGridViewDelTamanhos"
        Me.DataGridViewDelTamanhos.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewDelTamanhos)
        '
        'Codigo
        '
        Me.Codigo.HeaderText = "Codigo"
        Me.Codigo.Name = "Codigo"
        Me.DataGridViewDelTamanhos.Columns.Add(Me.Codigo)
        '
        'CodERP
        '
        Me.CodERP.HeaderText = "Cod ERP"
        Me.CodERP.Name = "CodERP"
        Me.DataGridViewDelTamanhos.Columns.Add(Me.CodERP)
        '
        'Tamanho
        '
        Me.Tamanho.HeaderText = "Tamanho"
        Me.Tamanho.Name = "Tamanho"
        Me.DataGridViewDelTamanhos.Columns.Add(Me.Tamanho)
        '
        'Tipo
        '
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Name = "Tipo"
        Me.DataGridViewDelTamanhos.Columns.Add(Me.Tipo)
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 560)
        PainelEcra.Controls.Add(Me.TabControl1)
        '
        'TabControl2
        '
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(1000, 560)
        PainelEcra.Controls.Add(Me.TabControl2)
        '
        'CheckBox3
        '
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "3"
        Me.CheckBox3.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBox3)
        '
        'TextBoxLarguraAmo
        '
        Me.TextBoxLarguraAmo.Name = "TextBoxLarguraAmo"
        Me.TextBoxLarguraAmo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxLarguraAmo)
        '
        'TextBoxAlturaAmo
        '
        Me.TextBoxAlturaAmo.Name = "TextBoxAlturaAmo"
        Me.TextBoxAlturaAmo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxAlturaAmo)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "18"
        Me.Label18.AutoSize = True
        PainelEcra.Controls.Add(Me.Label18)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "19"
        Me.Label19.AutoSize = True
        PainelEcra.Controls.Add(Me.Label19)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "13"
        Me.Label13.AutoSize = True
        PainelEcra.Controls.Add(Me.Label13)
        '
        'Cb_Ano
        '
        Me.Cb_Ano.Name = "Cb_Ano"
        Me.Cb_Ano.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.Cb_Ano)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormRst3Pecas
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormRst3Pecas"
        Me.Text = "Pecas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

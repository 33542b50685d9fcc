Partial Class FormRst3Pecas

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoPeca As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoArtigo As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoSubArtigo As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoTamanhos As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoAno As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.SplitterDistance = 145
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.RowCount = 10
        '
        'Button5
        '
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Cancelar"
        Me.Button5.Size = New System.Drawing.Size(130, 45)
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Gravar Peça"
        Me.Button1.Size = New System.Drawing.Size(130, 45)
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = ""
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        Me.Button3.Text = ""
        Me.Button3.Size = New System.Drawing.Size(130, 45)
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        Me.Button4.Text = ""
        Me.Button4.Size = New System.Drawing.Size(130, 45)
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Imprimir Ficha"
        Me.Button6.Size = New System.Drawing.Size(130, 45)
        '
        'Button7
        '
        Me.Button7.Name = "Button7"
        Me.Button7.Text = ""
        Me.Button7.Size = New System.Drawing.Size(130, 45)
        '
        'Button8
        '
        Me.Button8.Name = "Button8"
        Me.Button8.Text = ""
        Me.Button8.Size = New System.Drawing.Size(130, 45)
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = ""
        Me.Button9.Size = New System.Drawing.Size(130, 45)
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Sair"
        Me.Button10.Size = New System.Drawing.Size(130, 45)
        '
        'DataGridViewTamanhos
        '
        Me.DataGridViewTamanhos.Name = "DataGridViewTamanhos"
        Me.DataGridViewTamanhos.Size = New System.Drawing.Size(640, 260)
        Me.DataGridViewTamanhos.AllowUserToAddRows = False
        Me.DataGridViewTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Confirmar Tamanhos"
        Me.Button11.Size = New System.Drawing.Size(180, 45)
        '
        'ComboBoxCorFundo
        '
        Me.ComboBoxCorFundo.Name = "ComboBoxCorFundo"
        Me.ComboBoxCorFundo.Size = New System.Drawing.Size(180, 22)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Cor de Fundo:"
        Me.Label1.AutoSize = True
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Descrição:"
        Me.Label3.AutoSize = True
        '
        'TextBoxDescDesenho
        '
        Me.TextBoxDescDesenho.Name = "TextBoxDescDesenho"
        Me.TextBoxDescDesenho.Size = New System.Drawing.Size(400, 22)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Tipo de Tamanhos:"
        Me.Label2.AutoSize = True
        '
        'ComboBoxTpTamanhos
        '
        Me.ComboBoxTpTamanhos.Name = "ComboBoxTpTamanhos"
        Me.ComboBoxTpTamanhos.Size = New System.Drawing.Size(180, 22)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Código Peça:"
        Me.Label4.AutoSize = True
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Peça gravada: escolha o desenho."
        Me.Label8.AutoSize = True
        '
        'Label_ArtigoEliminado
        '
        Me.Label_ArtigoEliminado.Name = "Label_ArtigoEliminado"
        Me.Label_ArtigoEliminado.Text = "Artigo Eliminado"
        Me.Label_ArtigoEliminado.AutoSize = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Artigo"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 200)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Artigo:"
        Me.Label5.AutoSize = True
        '
        'ComboBox_ArtigoCodigo
        '
        Me.ComboBox_ArtigoCodigo.Name = "ComboBox_ArtigoCodigo"
        Me.ComboBox_ArtigoCodigo.Size = New System.Drawing.Size(180, 22)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Cliente:"
        Me.Label7.AutoSize = True
        '
        'LabelCodCliente
        '
        Me.LabelCodCliente.Name = "LabelCodCliente"
        Me.LabelCodCliente.Text = ""
        Me.LabelCodCliente.AutoSize = True
        '
        'TextBox_SubArtigoDescricao
        '
        Me.TextBox_SubArtigoDescricao.Name = "TextBox_SubArtigoDescricao"
        Me.TextBox_SubArtigoDescricao.Size = New System.Drawing.Size(300, 22)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Descrição:"
        Me.Label9.AutoSize = True
        '
        'LabelIdPeca
        '
        Me.LabelIdPeca.Name = "LabelIdPeca"
        Me.LabelIdPeca.Text = "Id Peca"
        Me.LabelIdPeca.AutoSize = True
        '
        'TextBox_SubArtigoObs
        '
        Me.TextBox_SubArtigoObs.Name = "TextBox_SubArtigoObs"
        Me.TextBox_SubArtigoObs.Size = New System.Drawing.Size(300, 50)
        Me.TextBox_SubArtigoObs.Multiline = True
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Observações:"
        Me.Label10.AutoSize = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Peça"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 200)
        '
        'CheckBox_ArtigoConcluido
        '
        Me.CheckBox_ArtigoConcluido.Name = "CheckBox_ArtigoConcluido"
        Me.CheckBox_ArtigoConcluido.Text = "Concluído"
        Me.CheckBox_ArtigoConcluido.AutoSize = True
        '
        'CheckBox_ArtigoActivo
        '
        Me.CheckBox_ArtigoActivo.Name = "CheckBox_ArtigoActivo"
        Me.CheckBox_ArtigoActivo.Text = "Activo"
        Me.CheckBox_ArtigoActivo.AutoSize = True
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Material:"
        Me.Label21.AutoSize = True
        '
        'TextBoxSubArtigoMaterial
        '
        Me.TextBoxSubArtigoMaterial.Name = "TextBoxSubArtigoMaterial"
        Me.TextBoxSubArtigoMaterial.Size = New System.Drawing.Size(180, 22)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Peça"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Desenho"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 40)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Visible = False
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Observações:"
        Me.Label12.AutoSize = True
        '
        'TextBoxObsDesenho
        '
        Me.TextBoxObsDesenho.Name = "TextBoxObsDesenho"
        Me.TextBoxObsDesenho.Size = New System.Drawing.Size(400, 50)
        Me.TextBoxObsDesenho.Multiline = True
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Peças/Hora:"
        Me.Label14.AutoSize = True
        '
        'TextBoxQtdPecasHora
        '
        Me.TextBoxQtdPecasHora.Name = "TextBoxQtdPecasHora"
        Me.TextBoxQtdPecasHora.Size = New System.Drawing.Size(180, 22)
        '
        'DataGridViewVariantes
        '
        Me.DataGridViewVariantes.Name = "DataGridViewVariantes"
        Me.DataGridViewVariantes.Size = New System.Drawing.Size(1000, 300)
        '
        'CheckBox1
        '
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Peça Existente"
        Me.CheckBox1.AutoSize = True
        '
        'ButtonCheck
        '
        Me.ButtonCheck.Name = "ButtonCheck"
        Me.ButtonCheck.Text = "Marcar Todos"
        Me.ButtonCheck.Size = New System.Drawing.Size(130, 45)
        '
        'ButtonUncheck
        '
        Me.ButtonUncheck.Name = "ButtonUncheck"
        Me.ButtonUncheck.Text = "Desmarcar Todos"
        Me.ButtonUncheck.Size = New System.Drawing.Size(130, 45)
        '
        'LabelRstCodDesenho
        '
        Me.LabelRstCodDesenho.Name = "LabelRstCodDesenho"
        Me.LabelRstCodDesenho.Text = ""
        Me.LabelRstCodDesenho.AutoSize = True
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "Gravar Desenho"
        Me.Button12.Size = New System.Drawing.Size(180, 45)
        '
        'ComboBoxCodDesenho
        '
        Me.ComboBoxCodDesenho.Name = "ComboBoxCodDesenho"
        Me.ComboBoxCodDesenho.Size = New System.Drawing.Size(180, 22)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Desenho:"
        Me.Label16.AutoSize = True
        '
        'PictureBoxDesenho
        '
        Me.PictureBoxDesenho.Name = "PictureBoxDesenho"
        Me.PictureBoxDesenho.Size = New System.Drawing.Size(300, 260)
        Me.PictureBoxDesenho.Dock = System.Windows.Forms.DockStyle.Right
        '
        'LabelCodPeca
        '
        Me.LabelCodPeca.Name = "LabelCodPeca"
        Me.LabelCodPeca.Text = ""
        Me.LabelCodPeca.AutoSize = True
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Velocidade Estufa:"
        Me.Label11.AutoSize = True
        '
        'TextBoxVelocidadeEstufa
        '
        Me.TextBoxVelocidadeEstufa.Name = "TextBoxVelocidadeEstufa"
        Me.TextBoxVelocidadeEstufa.Size = New System.Drawing.Size(180, 22)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Temp. Estufa:"
        Me.Label6.AutoSize = True
        '
        'TextBoxTempEstufa
        '
        Me.TextBoxTempEstufa.Name = "TextBoxTempEstufa"
        Me.TextBoxTempEstufa.Size = New System.Drawing.Size(180, 22)
        '
        'ComboBoxRefCli
        '
        Me.ComboBoxRefCli.Name = "ComboBoxRefCli"
        Me.ComboBoxRefCli.Size = New System.Drawing.Size(180, 22)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Ref. Cliente:"
        Me.Label17.AutoSize = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Nova Referência"
        Me.CheckBox2.AutoSize = True
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Desenhos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Desenhos do Cliente"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 260)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'FlowLayoutPanelDesenhosCliente
        '
        Me.FlowLayoutPanelDesenhosCliente.Name = "FlowLayoutPanelDesenhosCliente"
        Me.FlowLayoutPanelDesenhosCliente.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosCliente.AutoScroll = True
        Me.FlowLayoutPanelDesenhosCliente.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Desenhos do Artigo"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        Me.GroupBox3.Height = 280
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'FlowLayoutPanelDesenhosArtigo
        '
        Me.FlowLayoutPanelDesenhosArtigo.Name = "FlowLayoutPanelDesenhosArtigo"
        Me.FlowLayoutPanelDesenhosArtigo.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosArtigo.AutoScroll = True
        Me.FlowLayoutPanelDesenhosArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Tamanhos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Tamanhos Criados"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'DataGridViewDelTamanhos
        '
        Me.DataGridViewDelTamanhos.Name = "DataGridViewDelTamanhos"
        Me.DataGridViewDelTamanhos.Size = New System.Drawing.Size(640, 260)
        Me.DataGridViewDelTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.TabPages.AddRange({Me.TabPage1, Me.TabPage2, Me.TabPage3})
        '
        'TabControl2
        '
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(1000, 560)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.TabPages.AddRange({Me.TabPage4, Me.TabPage5})
        '
        'CheckBox3
        '
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "Alterar Peças/Hora"
        Me.CheckBox3.AutoSize = True
        '
        'TextBoxLarguraAmo
        '
        Me.TextBoxLarguraAmo.Name = "TextBoxLarguraAmo"
        Me.TextBoxLarguraAmo.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxAlturaAmo
        '
        Me.TextBoxAlturaAmo.Name = "TextBoxAlturaAmo"
        Me.TextBoxAlturaAmo.Size = New System.Drawing.Size(180, 22)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Largura Amostra:"
        Me.Label18.AutoSize = True
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Altura Amostra:"
        Me.Label19.AutoSize = True
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Ano:"
        Me.Label13.AutoSize = True
        '
        'Cb_Ano
        '
        Me.Cb_Ano.Name = "Cb_Ano"
        Me.Cb_Ano.Size = New System.Drawing.Size(180, 22)
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.Button5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button10)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        '
        'FluxoPeca
        '
        FluxoPeca.AutoScroll = True
        FluxoPeca.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoPeca.Name = "FluxoPeca"
        Me.TabPage1.Controls.Add(FluxoPeca)
        FluxoPeca.Controls.Add(Me.GroupBox1)
        FluxoPeca.Controls.Add(Me.GroupBox2)
        FluxoPeca.SetFlowBreak(Me.GroupBox2, True)
        FluxoPeca.Controls.Add(Me.Panel1)
        FluxoPeca.SetFlowBreak(Me.Panel1, True)
        FluxoPeca.Controls.Add(Me.DataGridViewVariantes)
        '
        'FluxoArtigo
        '
        FluxoArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoArtigo.Name = "FluxoArtigo"
        Me.GroupBox1.Controls.Add(FluxoArtigo)
        FluxoArtigo.Controls.Add(Me.Label5)
        FluxoArtigo.Controls.Add(Me.ComboBox_ArtigoCodigo)
        FluxoArtigo.SetFlowBreak(Me.ComboBox_ArtigoCodigo, True)
        FluxoArtigo.Controls.Add(Me.Label7)
        FluxoArtigo.Controls.Add(Me.LabelCodCliente)
        FluxoArtigo.SetFlowBreak(Me.LabelCodCliente, True)
        FluxoArtigo.Controls.Add(Me.Label1)
        FluxoArtigo.Controls.Add(Me.ComboBoxCorFundo)
        FluxoArtigo.SetFlowBreak(Me.ComboBoxCorFundo, True)
        FluxoArtigo.Controls.Add(Me.Label4)
        FluxoArtigo.Controls.Add(Me.LabelCodPeca)
        FluxoArtigo.SetFlowBreak(Me.LabelCodPeca, True)
        FluxoArtigo.Controls.Add(Me.CheckBox1)
        FluxoArtigo.SetFlowBreak(Me.CheckBox1, True)
        '
        'FluxoSubArtigo
        '
        FluxoSubArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoSubArtigo.Name = "FluxoSubArtigo"
        Me.GroupBox2.Controls.Add(FluxoSubArtigo)
        FluxoSubArtigo.Controls.Add(Me.Label9)
        FluxoSubArtigo.Controls.Add(Me.TextBox_SubArtigoDescricao)
        FluxoSubArtigo.SetFlowBreak(Me.TextBox_SubArtigoDescricao, True)
        FluxoSubArtigo.Controls.Add(Me.Label10)
        FluxoSubArtigo.Controls.Add(Me.TextBox_SubArtigoObs)
        FluxoSubArtigo.SetFlowBreak(Me.TextBox_SubArtigoObs, True)
        FluxoSubArtigo.Controls.Add(Me.Label21)
        FluxoSubArtigo.Controls.Add(Me.TextBoxSubArtigoMaterial)
        FluxoSubArtigo.SetFlowBreak(Me.TextBoxSubArtigoMaterial, True)
        FluxoSubArtigo.Controls.Add(Me.Label2)
        FluxoSubArtigo.Controls.Add(Me.ComboBoxTpTamanhos)
        FluxoSubArtigo.SetFlowBreak(Me.ComboBoxTpTamanhos, True)
        FluxoSubArtigo.Controls.Add(Me.CheckBox_ArtigoConcluido)
        FluxoSubArtigo.Controls.Add(Me.CheckBox_ArtigoActivo)
        FluxoSubArtigo.SetFlowBreak(Me.CheckBox_ArtigoActivo, True)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label8)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Controls.Add(Me.PictureBoxDesenho)
        '
        'PainelEcra
        '
        PainelEcra.Controls.Add(Me.Label16)
        PainelEcra.Controls.Add(Me.ComboBoxCodDesenho)
        PainelEcra.Controls.Add(Me.LabelRstCodDesenho)
        PainelEcra.SetFlowBreak(Me.LabelRstCodDesenho, True)
        PainelEcra.Controls.Add(Me.Label17)
        PainelEcra.Controls.Add(Me.ComboBoxRefCli)
        PainelEcra.Controls.Add(Me.CheckBox2)
        PainelEcra.SetFlowBreak(Me.CheckBox2, True)
        PainelEcra.Controls.Add(Me.Label3)
        PainelEcra.Controls.Add(Me.TextBoxDescDesenho)
        PainelEcra.SetFlowBreak(Me.TextBoxDescDesenho, True)
        PainelEcra.Controls.Add(Me.Label12)
        PainelEcra.Controls.Add(Me.TextBoxObsDesenho)
        PainelEcra.SetFlowBreak(Me.TextBoxObsDesenho, True)
        PainelEcra.Controls.Add(Me.Label14)
        PainelEcra.Controls.Add(Me.TextBoxQtdPecasHora)
        PainelEcra.Controls.Add(Me.CheckBox3)
        PainelEcra.SetFlowBreak(Me.CheckBox3, True)
        PainelEcra.Controls.Add(Me.Label6)
        PainelEcra.Controls.Add(Me.TextBoxTempEstufa)
        PainelEcra.Controls.Add(Me.Label11)
        PainelEcra.Controls.Add(Me.TextBoxVelocidadeEstufa)
        PainelEcra.SetFlowBreak(Me.TextBoxVelocidadeEstufa, True)
        PainelEcra.Controls.Add(Me.Label18)
        PainelEcra.Controls.Add(Me.TextBoxLarguraAmo)
        PainelEcra.Controls.Add(Me.Label19)
        PainelEcra.Controls.Add(Me.TextBoxAlturaAmo)
        PainelEcra.SetFlowBreak(Me.TextBoxAlturaAmo, True)
        PainelEcra.Controls.Add(Me.Button12)
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.DataGridViewTamanhos)
        '
        'FluxoTamanhos
        '
        FluxoTamanhos.Dock = System.Windows.Forms.DockStyle.Bottom
        FluxoTamanhos.Height = 55
        FluxoTamanhos.Name = "FluxoTamanhos"
        Me.TabPage4.Controls.Add(FluxoTamanhos)
        FluxoTamanhos.Controls.Add(Me.ButtonCheck)
        FluxoTamanhos.Controls.Add(Me.ButtonUncheck)
        FluxoTamanhos.Controls.Add(Me.Button11)
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DataGridViewDelTamanhos)
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanelDesenhosCliente)
        '
        'FluxoAno
        '
        FluxoAno.Dock = System.Windows.Forms.DockStyle.Top
        FluxoAno.Height = 32
        FluxoAno.Name = "FluxoAno"
        Me.GroupBox4.Controls.Add(FluxoAno)
        FluxoAno.Controls.Add(Me.Label13)
        FluxoAno.Controls.Add(Me.Cb_Ano)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanelDesenhosArtigo)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Top
        PainelEcra.Height = 270
        PainelEcra.Name = "PainelEcra"
        Me.TabPage2.Controls.Add(PainelEcra)
        '
        'FormRst3Pecas
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FormRst3Pecas"
        Me.Text = "Pecas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

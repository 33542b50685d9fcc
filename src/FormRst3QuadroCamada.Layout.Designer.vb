Partial Class FormRst3QuadroCamada

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.BtnAdicionarQuadro = New System.Windows.Forms.Button()
        Me.BtnEliminarQuadro = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.LabelCamadaNome = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanelRstCamadas = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelRstCamadaInfo = New System.Windows.Forms.Label()
        Me.LabelRstQuadro = New System.Windows.Forms.Label()
        Me.GroupBoxCabecalho = New System.Windows.Forms.GroupBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.ComboBoxRstTipoQuadro = New System.Windows.Forms.ComboBox()
        Me.TextBoxRstAltura = New System.Windows.Forms.TextBox()
        Me.TextBoxRstLargura = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxRstObservacoes = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBoxDetalhes = New System.Windows.Forms.GroupBox()
        Me.GroupBoxCamadas = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelRstUserCamada = New System.Windows.Forms.Label()
        Me.GroupBoxVersoes = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelRstVersoes = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBoxRstNomeCli = New System.Windows.Forms.ComboBox()
        Me.ComboBoxRstCodCli = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxRstDescDesenho = New System.Windows.Forms.TextBox()
        Me.ComboBoxRstCodDesenho = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxRstObs = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelRstLargDesenho = New System.Windows.Forms.Label()
        Me.LabelRstAltDesenho = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LabelVersaoDuplicada = New System.Windows.Forms.Label()
        Me.CheckBoxDuplicadoGravura = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxRstAngulo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxRstNumLinhas = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanelDesenhosPercentagem = New System.Windows.Forms.FlowLayoutPanel()
        Me.ComboBoxDesenhoPrincipal = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBoxQuadros = New System.Windows.Forms.GroupBox()
        Me.gcQuadros = New DevExpress.XtraGrid.GridControl()
        Me.gvQuadros = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gvQuadro_intId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_intIdProcesso = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_intIdTpQuadro = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_fltAlturaQuadro = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_fltLarguraQuadro = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_intNumLinhas = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_StrAngulo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_StrObsQuadro = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_StrUserRegisto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_DtmDataRegisto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_StrUserEliminado = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_DtmDataEliminado = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_BitEliminado = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcQuadrosMotivos = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gvQuadrosMotivos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcQuadrosMotivos_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcQuadrosMotivos_Motivo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcQuadrosMotivos_Inativo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gvQuadro_strMotivo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_IntIdMotivo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gvQuadro_StrCodTpQuadro = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxQuadrosObservacoes = New System.Windows.Forms.TextBox()
        Me.gvQuadro_StrObservacoes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1280, 745)
        Me.SplitContainer1.SplitterDistance = 620
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxCamadas)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxVersoes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxCabecalho)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBoxQuadros)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBoxDetalhes)
        '
        'GroupBoxCamadas
        '
        Me.GroupBoxCamadas.Name = "GroupBoxCamadas"
        Me.GroupBoxCamadas.Text = "Camadas"
        Me.GroupBoxCamadas.Size = New System.Drawing.Size(620, 335)
        Me.GroupBoxCamadas.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Height = 55
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button10, 7, 0)
        '
        'Button5
        '
        Me.Button5.Name = "Button5"
        Me.Button5.Text = ""
        Me.Button5.Size = New System.Drawing.Size(130, 45)
        Me.Button5.Visible = False
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Gravar Quadro"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Eliminar Camada"
        Me.Button3.Size = New System.Drawing.Size(130, 45)
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        Me.Button4.Text = ""
        Me.Button4.Size = New System.Drawing.Size(130, 45)
        Me.Button4.Visible = False
        '
        'BtnAdicionarQuadro
        '
        Me.BtnAdicionarQuadro.Name = "BtnAdicionarQuadro"
        Me.BtnAdicionarQuadro.Text = "Adicionar Quadro"
        Me.BtnAdicionarQuadro.Location = New System.Drawing.Point(10, 54)
        Me.BtnAdicionarQuadro.Size = New System.Drawing.Size(130, 32)
        Me.GroupBoxQuadros.Controls.Add(Me.BtnAdicionarQuadro)
        '
        'BtnEliminarQuadro
        '
        Me.BtnEliminarQuadro.Name = "BtnEliminarQuadro"
        Me.BtnEliminarQuadro.Text = "Eliminar Quadro"
        Me.BtnEliminarQuadro.Location = New System.Drawing.Point(150, 54)
        Me.BtnEliminarQuadro.Size = New System.Drawing.Size(130, 32)
        Me.GroupBoxQuadros.Controls.Add(Me.BtnEliminarQuadro)
        '
        'Button8
        '
        Me.Button8.Name = "Button8"
        Me.Button8.Text = ""
        Me.Button8.Size = New System.Drawing.Size(130, 45)
        Me.Button8.Visible = False
        '
        'LabelCamadaNome
        '
        Me.LabelCamadaNome.Name = "LabelCamadaNome"
        Me.LabelCamadaNome.Text = "Camada"
        Me.LabelCamadaNome.Location = New System.Drawing.Point(10, 22)
        Me.LabelCamadaNome.Size = New System.Drawing.Size(90, 28)
        Me.LabelCamadaNome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelCamadaNome.TabStop = False
        Me.GroupBoxDetalhes.Controls.Add(Me.LabelCamadaNome)
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Sair"
        Me.Button10.Size = New System.Drawing.Size(130, 45)
        '
        'FlowLayoutPanelRstCamadas
        '
        Me.FlowLayoutPanelRstCamadas.Name = "FlowLayoutPanelRstCamadas"
        Me.FlowLayoutPanelRstCamadas.AutoScroll = True
        Me.FlowLayoutPanelRstCamadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxCamadas.Controls.Add(Me.FlowLayoutPanelRstCamadas)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Utilizador"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 246)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label2)
        '
        'LabelRstCamadaInfo
        '
        Me.LabelRstCamadaInfo.Name = "LabelRstCamadaInfo"
        Me.LabelRstCamadaInfo.Text = ""
        Me.LabelRstCamadaInfo.AutoSize = True
        Me.LabelRstCamadaInfo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelRstCamadaInfo.Location = New System.Drawing.Point(110, 28)
        Me.GroupBoxDetalhes.Controls.Add(Me.LabelRstCamadaInfo)
        '
        'LabelRstQuadro
        '
        Me.LabelRstQuadro.Name = "LabelRstQuadro"
        Me.LabelRstQuadro.Text = ""
        Me.LabelRstQuadro.AutoSize = True
        Me.LabelRstQuadro.Location = New System.Drawing.Point(370, 62)
        Me.GroupBoxDetalhes.Controls.Add(Me.LabelRstQuadro)
        '
        'GroupBoxCabecalho
        '
        Me.GroupBoxCabecalho.Name = "GroupBoxCabecalho"
        Me.GroupBoxCabecalho.Text = "Cabeçalho"
        Me.GroupBoxCabecalho.Height = 260
        Me.GroupBoxCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Duplicar Camada"
        Me.Button9.Size = New System.Drawing.Size(130, 45)
        '
        'ComboBoxRstTipoQuadro
        '
        Me.ComboBoxRstTipoQuadro.Name = "ComboBoxRstTipoQuadro"
        Me.ComboBoxRstTipoQuadro.Location = New System.Drawing.Point(110, 59)
        Me.ComboBoxRstTipoQuadro.Size = New System.Drawing.Size(250, 22)
        Me.GroupBoxDetalhes.Controls.Add(Me.ComboBoxRstTipoQuadro)
        '
        'TextBoxRstAltura
        '
        Me.TextBoxRstAltura.Name = "TextBoxRstAltura"
        Me.TextBoxRstAltura.Location = New System.Drawing.Point(110, 89)
        Me.TextBoxRstAltura.Size = New System.Drawing.Size(80, 22)
        Me.GroupBoxDetalhes.Controls.Add(Me.TextBoxRstAltura)
        '
        'TextBoxRstLargura
        '
        Me.TextBoxRstLargura.Name = "TextBoxRstLargura"
        Me.TextBoxRstLargura.Location = New System.Drawing.Point(290, 89)
        Me.TextBoxRstLargura.Size = New System.Drawing.Size(80, 22)
        Me.GroupBoxDetalhes.Controls.Add(Me.TextBoxRstLargura)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Tipo de Quadro"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 62)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label1)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Altura (cm)"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 92)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label7)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Largura (cm)"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(200, 92)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label8)
        '
        'TextBoxRstObservacoes
        '
        Me.TextBoxRstObservacoes.Name = "TextBoxRstObservacoes"
        Me.TextBoxRstObservacoes.Location = New System.Drawing.Point(110, 149)
        Me.TextBoxRstObservacoes.Size = New System.Drawing.Size(260, 60)
        Me.TextBoxRstObservacoes.Multiline = True
        Me.GroupBoxDetalhes.Controls.Add(Me.TextBoxRstObservacoes)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Observações"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 152)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label9)
        '
        'GroupBoxDetalhes
        '
        Me.GroupBoxDetalhes.Name = "GroupBoxDetalhes"
        Me.GroupBoxDetalhes.Text = "Detalhes da Camada"
        Me.GroupBoxDetalhes.Height = 330
        Me.GroupBoxDetalhes.Dock = System.Windows.Forms.DockStyle.Top
        '
        'ToolTip1
        '
        '
        'LabelRstUserCamada
        '
        Me.LabelRstUserCamada.Name = "LabelRstUserCamada"
        Me.LabelRstUserCamada.Text = ""
        Me.LabelRstUserCamada.AutoSize = True
        Me.LabelRstUserCamada.Location = New System.Drawing.Point(110, 246)
        Me.GroupBoxDetalhes.Controls.Add(Me.LabelRstUserCamada)
        '
        'GroupBoxVersoes
        '
        Me.GroupBoxVersoes.Name = "GroupBoxVersoes"
        Me.GroupBoxVersoes.Text = "Versões"
        Me.GroupBoxVersoes.Height = 150
        Me.GroupBoxVersoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxVersoes.Controls.Add(Me.FlowLayoutPanelRstVersoes)
        '
        'FlowLayoutPanelRstVersoes
        '
        Me.FlowLayoutPanelRstVersoes.Name = "FlowLayoutPanelRstVersoes"
        Me.FlowLayoutPanelRstVersoes.AutoScroll = True
        Me.FlowLayoutPanelRstVersoes.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Cliente"
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 27)
        Me.GroupBoxCabecalho.Controls.Add(Me.Label27)
        '
        'ComboBoxRstNomeCli
        '
        Me.ComboBoxRstNomeCli.Name = "ComboBoxRstNomeCli"
        Me.ComboBoxRstNomeCli.Location = New System.Drawing.Point(215, 24)
        Me.ComboBoxRstNomeCli.Size = New System.Drawing.Size(380, 22)
        Me.GroupBoxCabecalho.Controls.Add(Me.ComboBoxRstNomeCli)
        '
        'ComboBoxRstCodCli
        '
        Me.ComboBoxRstCodCli.Name = "ComboBoxRstCodCli"
        Me.ComboBoxRstCodCli.Location = New System.Drawing.Point(110, 24)
        Me.ComboBoxRstCodCli.Size = New System.Drawing.Size(100, 22)
        Me.GroupBoxCabecalho.Controls.Add(Me.ComboBoxRstCodCli)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Desenho"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 57)
        Me.GroupBoxCabecalho.Controls.Add(Me.Label3)
        '
        'TextBoxRstDescDesenho
        '
        Me.TextBoxRstDescDesenho.Name = "TextBoxRstDescDesenho"
        Me.TextBoxRstDescDesenho.Location = New System.Drawing.Point(110, 84)
        Me.TextBoxRstDescDesenho.Size = New System.Drawing.Size(330, 22)
        Me.GroupBoxCabecalho.Controls.Add(Me.TextBoxRstDescDesenho)
        '
        'ComboBoxRstCodDesenho
        '
        Me.ComboBoxRstCodDesenho.Name = "ComboBoxRstCodDesenho"
        Me.ComboBoxRstCodDesenho.Location = New System.Drawing.Point(110, 54)
        Me.ComboBoxRstCodDesenho.Size = New System.Drawing.Size(150, 22)
        Me.GroupBoxCabecalho.Controls.Add(Me.ComboBoxRstCodDesenho)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Descrição"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 87)
        Me.GroupBoxCabecalho.Controls.Add(Me.Label4)
        '
        'TextBoxRstObs
        '
        Me.TextBoxRstObs.Name = "TextBoxRstObs"
        Me.TextBoxRstObs.Location = New System.Drawing.Point(110, 114)
        Me.TextBoxRstObs.Size = New System.Drawing.Size(330, 50)
        Me.TextBoxRstObs.Multiline = True
        Me.GroupBoxCabecalho.Controls.Add(Me.TextBoxRstObs)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Observações"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 117)
        Me.GroupBoxCabecalho.Controls.Add(Me.Label5)
        '
        'PictureBox1
        '
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Location = New System.Drawing.Point(450, 54)
        Me.PictureBox1.Size = New System.Drawing.Size(160, 160)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBoxCabecalho.Controls.Add(Me.PictureBox1)
        '
        'LabelRstLargDesenho
        '
        Me.LabelRstLargDesenho.Name = "LabelRstLargDesenho"
        Me.LabelRstLargDesenho.Text = "0 (cm)"
        Me.LabelRstLargDesenho.AutoSize = True
        Me.LabelRstLargDesenho.Location = New System.Drawing.Point(460, 245)
        Me.GroupBoxDetalhes.Controls.Add(Me.LabelRstLargDesenho)
        '
        'LabelRstAltDesenho
        '
        Me.LabelRstAltDesenho.Name = "LabelRstAltDesenho"
        Me.LabelRstAltDesenho.Text = "0 (cm)"
        Me.LabelRstAltDesenho.AutoSize = True
        Me.LabelRstAltDesenho.Location = New System.Drawing.Point(585, 130)
        Me.GroupBoxDetalhes.Controls.Add(Me.LabelRstAltDesenho)
        '
        'PictureBox2
        '
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Location = New System.Drawing.Point(400, 59)
        Me.PictureBox2.Size = New System.Drawing.Size(180, 180)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBoxDetalhes.Controls.Add(Me.PictureBox2)
        '
        'LabelVersaoDuplicada
        '
        Me.LabelVersaoDuplicada.Name = "LabelVersaoDuplicada"
        Me.LabelVersaoDuplicada.Text = "Versão Duplicada"
        Me.LabelVersaoDuplicada.AutoSize = True
        Me.LabelVersaoDuplicada.ForeColor = System.Drawing.Color.Red
        Me.LabelVersaoDuplicada.Visible = False
        Me.LabelVersaoDuplicada.Location = New System.Drawing.Point(300, 28)
        Me.GroupBoxDetalhes.Controls.Add(Me.LabelVersaoDuplicada)
        '
        'CheckBoxDuplicadoGravura
        '
        Me.CheckBoxDuplicadoGravura.Name = "CheckBoxDuplicadoGravura"
        Me.CheckBoxDuplicadoGravura.Text = "Duplicada na Gravura"
        Me.CheckBoxDuplicadoGravura.AutoSize = True
        Me.CheckBoxDuplicadoGravura.Location = New System.Drawing.Point(110, 216)
        Me.GroupBoxDetalhes.Controls.Add(Me.CheckBoxDuplicadoGravura)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Ângulo"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(200, 122)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label11)
        '
        'TextBoxRstAngulo
        '
        Me.TextBoxRstAngulo.Name = "TextBoxRstAngulo"
        Me.TextBoxRstAngulo.Location = New System.Drawing.Point(290, 119)
        Me.TextBoxRstAngulo.Size = New System.Drawing.Size(80, 22)
        Me.GroupBoxDetalhes.Controls.Add(Me.TextBoxRstAngulo)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Desenho"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(400, 40)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label10)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Nº Linhas"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 122)
        Me.GroupBoxDetalhes.Controls.Add(Me.Label6)
        '
        'TextBoxRstNumLinhas
        '
        Me.TextBoxRstNumLinhas.Name = "TextBoxRstNumLinhas"
        Me.TextBoxRstNumLinhas.Location = New System.Drawing.Point(110, 119)
        Me.TextBoxRstNumLinhas.Size = New System.Drawing.Size(80, 22)
        Me.GroupBoxDetalhes.Controls.Add(Me.TextBoxRstNumLinhas)
        '
        'FlowLayoutPanelDesenhosPercentagem
        '
        Me.FlowLayoutPanelDesenhosPercentagem.Name = "FlowLayoutPanelDesenhosPercentagem"
        Me.FlowLayoutPanelDesenhosPercentagem.Location = New System.Drawing.Point(10, 202)
        Me.FlowLayoutPanelDesenhosPercentagem.Size = New System.Drawing.Size(430, 52)
        Me.FlowLayoutPanelDesenhosPercentagem.AutoScroll = True
        Me.GroupBoxCabecalho.Controls.Add(Me.FlowLayoutPanelDesenhosPercentagem)
        '
        'ComboBoxDesenhoPrincipal
        '
        Me.ComboBoxDesenhoPrincipal.Name = "ComboBoxDesenhoPrincipal"
        Me.ComboBoxDesenhoPrincipal.Location = New System.Drawing.Point(110, 174)
        Me.ComboBoxDesenhoPrincipal.Size = New System.Drawing.Size(150, 22)
        Me.GroupBoxCabecalho.Controls.Add(Me.ComboBoxDesenhoPrincipal)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Desenho Principal"
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 177)
        Me.GroupBoxCabecalho.Controls.Add(Me.Label12)
        '
        'GroupBoxQuadros
        '
        Me.GroupBoxQuadros.Name = "GroupBoxQuadros"
        Me.GroupBoxQuadros.Text = "Quadros"
        Me.GroupBoxQuadros.Size = New System.Drawing.Size(656, 415)
        Me.GroupBoxQuadros.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'gcQuadros
        '
        Me.gcQuadros.Name = "gcQuadros"
        Me.gcQuadros.Location = New System.Drawing.Point(10, 92)
        Me.gcQuadros.Size = New System.Drawing.Size(636, 313)
        Me.gcQuadros.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxQuadros.Controls.Add(Me.gcQuadros)
        '
        'gvQuadros
        '
        Me.gvQuadros.Name = "gvQuadros"
        Me.gvQuadros.GridControl = Me.gcQuadros
        Me.gcQuadros.MainView = Me.gvQuadros
        '
        'gvQuadro_intId
        '
        Me.gvQuadro_intId.Caption = "Id"
        Me.gvQuadro_intId.FieldName = "IntId"
        Me.gvQuadro_intId.Name = "gvQuadro_intId"
        Me.gvQuadro_intId.Visible = False
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intId)
        '
        'gvQuadro_intIdProcesso
        '
        Me.gvQuadro_intIdProcesso.Caption = "Processo"
        Me.gvQuadro_intIdProcesso.FieldName = "IntIdProcesso"
        Me.gvQuadro_intIdProcesso.Name = "gvQuadro_intIdProcesso"
        Me.gvQuadro_intIdProcesso.Visible = False
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intIdProcesso)
        '
        'gvQuadro_intIdTpQuadro
        '
        Me.gvQuadro_intIdTpQuadro.Caption = "Id Tipo"
        Me.gvQuadro_intIdTpQuadro.FieldName = "IntIdTpQuadro"
        Me.gvQuadro_intIdTpQuadro.Name = "gvQuadro_intIdTpQuadro"
        Me.gvQuadro_intIdTpQuadro.Visible = False
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intIdTpQuadro)
        '
        'gvQuadro_fltAlturaQuadro
        '
        Me.gvQuadro_fltAlturaQuadro.Caption = "Altura"
        Me.gvQuadro_fltAlturaQuadro.FieldName = "FltAlturaQuadro"
        Me.gvQuadro_fltAlturaQuadro.Name = "gvQuadro_fltAlturaQuadro"
        Me.gvQuadro_fltAlturaQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_fltAlturaQuadro)
        '
        'gvQuadro_fltLarguraQuadro
        '
        Me.gvQuadro_fltLarguraQuadro.Caption = "Largura"
        Me.gvQuadro_fltLarguraQuadro.FieldName = "FltLarguraQuadro"
        Me.gvQuadro_fltLarguraQuadro.Name = "gvQuadro_fltLarguraQuadro"
        Me.gvQuadro_fltLarguraQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_fltLarguraQuadro)
        '
        'gvQuadro_intNumLinhas
        '
        Me.gvQuadro_intNumLinhas.Caption = "Nº Linhas"
        Me.gvQuadro_intNumLinhas.FieldName = "IntNumLinhas"
        Me.gvQuadro_intNumLinhas.Name = "gvQuadro_intNumLinhas"
        Me.gvQuadro_intNumLinhas.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intNumLinhas)
        '
        'gvQuadro_StrAngulo
        '
        Me.gvQuadro_StrAngulo.Caption = "Ângulo"
        Me.gvQuadro_StrAngulo.FieldName = "StrAngulo"
        Me.gvQuadro_StrAngulo.Name = "gvQuadro_StrAngulo"
        Me.gvQuadro_StrAngulo.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrAngulo)
        '
        'gvQuadro_StrObsQuadro
        '
        Me.gvQuadro_StrObsQuadro.Caption = "Obs. Quadro"
        Me.gvQuadro_StrObsQuadro.FieldName = "StrObsQuadro"
        Me.gvQuadro_StrObsQuadro.Name = "gvQuadro_StrObsQuadro"
        Me.gvQuadro_StrObsQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrObsQuadro)
        '
        'gvQuadro_StrUserRegisto
        '
        Me.gvQuadro_StrUserRegisto.Caption = "Utilizador"
        Me.gvQuadro_StrUserRegisto.FieldName = "StrUserRegisto"
        Me.gvQuadro_StrUserRegisto.Name = "gvQuadro_StrUserRegisto"
        Me.gvQuadro_StrUserRegisto.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrUserRegisto)
        '
        'gvQuadro_DtmDataRegisto
        '
        Me.gvQuadro_DtmDataRegisto.Caption = "Data"
        Me.gvQuadro_DtmDataRegisto.FieldName = "DtmDataRegisto"
        Me.gvQuadro_DtmDataRegisto.Name = "gvQuadro_DtmDataRegisto"
        Me.gvQuadro_DtmDataRegisto.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_DtmDataRegisto)
        '
        'gvQuadro_StrUserEliminado
        '
        Me.gvQuadro_StrUserEliminado.Caption = "Eliminado por"
        Me.gvQuadro_StrUserEliminado.FieldName = "StrUserEliminado"
        Me.gvQuadro_StrUserEliminado.Name = "gvQuadro_StrUserEliminado"
        Me.gvQuadro_StrUserEliminado.Visible = False
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrUserEliminado)
        '
        'gvQuadro_DtmDataEliminado
        '
        Me.gvQuadro_DtmDataEliminado.Caption = "Data Eliminado"
        Me.gvQuadro_DtmDataEliminado.FieldName = "DtmDataEliminado"
        Me.gvQuadro_DtmDataEliminado.Name = "gvQuadro_DtmDataEliminado"
        Me.gvQuadro_DtmDataEliminado.Visible = False
        Me.gvQuadros.Columns.Add(Me.gvQuadro_DtmDataEliminado)
        '
        'gvQuadro_BitEliminado
        '
        Me.gvQuadro_BitEliminado.Caption = "Eliminado"
        Me.gvQuadro_BitEliminado.FieldName = "BitEliminado"
        Me.gvQuadro_BitEliminado.Name = "gvQuadro_BitEliminado"
        Me.gvQuadro_BitEliminado.Visible = False
        Me.gvQuadros.Columns.Add(Me.gvQuadro_BitEliminado)
        '
        'gcQuadrosMotivos
        '
        Me.gcQuadrosMotivos.Name = "gcQuadrosMotivos"
        Me.gcQuadrosMotivos.Location = New System.Drawing.Point(80, 24)
        Me.gcQuadrosMotivos.Size = New System.Drawing.Size(200, 22)
        Me.GroupBoxQuadros.Controls.Add(Me.gcQuadrosMotivos)
        '
        'gvQuadrosMotivos
        '
        Me.gvQuadrosMotivos.Name = "gvQuadrosMotivos"
        Me.gcQuadrosMotivos.Properties.View = Me.gvQuadrosMotivos
        '
        'gcQuadrosMotivos_Id
        '
        Me.gcQuadrosMotivos_Id.Caption = "Id"
        Me.gcQuadrosMotivos_Id.FieldName = "Id"
        Me.gcQuadrosMotivos_Id.Name = "gcQuadrosMotivos_Id"
        Me.gcQuadrosMotivos_Id.Visible = False
        Me.gvQuadrosMotivos.Columns.Add(Me.gcQuadrosMotivos_Id)
        '
        'gcQuadrosMotivos_Motivo
        '
        Me.gcQuadrosMotivos_Motivo.Caption = "Motivo"
        Me.gcQuadrosMotivos_Motivo.FieldName = "Motivo"
        Me.gcQuadrosMotivos_Motivo.Name = "gcQuadrosMotivos_Motivo"
        Me.gcQuadrosMotivos_Motivo.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gcQuadrosMotivos_Motivo)
        '
        'gcQuadrosMotivos_Inativo
        '
        Me.gcQuadrosMotivos_Inativo.Caption = "Inativo"
        Me.gcQuadrosMotivos_Inativo.FieldName = "Inativo"
        Me.gcQuadrosMotivos_Inativo.Name = "gcQuadrosMotivos_Inativo"
        Me.gcQuadrosMotivos_Inativo.Visible = False
        Me.gvQuadrosMotivos.Columns.Add(Me.gcQuadrosMotivos_Inativo)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Motivo"
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 27)
        Me.GroupBoxQuadros.Controls.Add(Me.Label13)
        '
        'gvQuadro_strMotivo
        '
        Me.gvQuadro_strMotivo.Caption = "Motivo"
        Me.gvQuadro_strMotivo.FieldName = "strMotivo"
        Me.gvQuadro_strMotivo.Name = "gvQuadro_strMotivo"
        Me.gvQuadro_strMotivo.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_strMotivo)
        '
        'gvQuadro_IntIdMotivo
        '
        Me.gvQuadro_IntIdMotivo.Caption = "Id Motivo"
        Me.gvQuadro_IntIdMotivo.FieldName = "IntIdMotivo"
        Me.gvQuadro_IntIdMotivo.Name = "gvQuadro_IntIdMotivo"
        Me.gvQuadro_IntIdMotivo.Visible = False
        Me.gvQuadros.Columns.Add(Me.gvQuadro_IntIdMotivo)
        '
        'gvQuadro_StrCodTpQuadro
        '
        Me.gvQuadro_StrCodTpQuadro.Caption = "Tipo"
        Me.gvQuadro_StrCodTpQuadro.FieldName = "StrCodTpQuadro"
        Me.gvQuadro_StrCodTpQuadro.Name = "gvQuadro_StrCodTpQuadro"
        Me.gvQuadro_StrCodTpQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrCodTpQuadro)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Observações"
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(290, 27)
        Me.GroupBoxQuadros.Controls.Add(Me.Label14)
        '
        'TextBoxQuadrosObservacoes
        '
        Me.TextBoxQuadrosObservacoes.Name = "TextBoxQuadrosObservacoes"
        Me.TextBoxQuadrosObservacoes.Location = New System.Drawing.Point(380, 24)
        Me.TextBoxQuadrosObservacoes.Size = New System.Drawing.Size(266, 22)
        Me.TextBoxQuadrosObservacoes.Multiline = True
        Me.TextBoxQuadrosObservacoes.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBoxQuadros.Controls.Add(Me.TextBoxQuadrosObservacoes)
        '
        'gvQuadro_StrObservacoes
        '
        Me.gvQuadro_StrObservacoes.Caption = "Observações"
        Me.gvQuadro_StrObservacoes.FieldName = "StrObservacoes"
        Me.gvQuadro_StrObservacoes.Name = "gvQuadro_StrObservacoes"
        Me.gvQuadro_StrObservacoes.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrObservacoes)
        '
        'FormRst3QuadroCamada
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FormRst3QuadroCamada"
        Me.Text = "Quadro Camada"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class FormRst3QuadroCamada

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        'BtnAdicionarQuadro
        '
        Me.BtnAdicionarQuadro.Name = "BtnAdicionarQuadro"
        Me.BtnAdicionarQuadro.Text = "Adicionar Quadro"
        Me.BtnAdicionarQuadro.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnAdicionarQuadro)
        '
        'BtnEliminarQuadro
        '
        Me.BtnEliminarQuadro.Name = "BtnEliminarQuadro"
        Me.BtnEliminarQuadro.Text = "Eliminar Quadro"
        Me.BtnEliminarQuadro.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnEliminarQuadro)
        '
        'Button8
        '
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "8"
        Me.Button8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button8)
        '
        'LabelCamadaNome
        '
        Me.LabelCamadaNome.Name = "LabelCamadaNome"
        Me.LabelCamadaNome.Text = "Camada Nome"
        Me.LabelCamadaNome.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.LabelCamadaNome)
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "10"
        Me.Button10.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button10)
        '
        'FlowLayoutPanelRstCamadas
        '
        Me.FlowLayoutPanelRstCamadas.Name = "FlowLayoutPanelRstCamadas"
        Me.FlowLayoutPanelRstCamadas.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelRstCamadas.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelRstCamadas)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'LabelRstCamadaInfo
        '
        Me.LabelRstCamadaInfo.Name = "LabelRstCamadaInfo"
        Me.LabelRstCamadaInfo.Text = "Rst Camada Info"
        Me.LabelRstCamadaInfo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCamadaInfo)
        '
        'LabelRstQuadro
        '
        Me.LabelRstQuadro.Name = "LabelRstQuadro"
        Me.LabelRstQuadro.Text = "Rst Quadro"
        Me.LabelRstQuadro.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQuadro)
        '
        'GroupBoxCabecalho
        '
        Me.GroupBoxCabecalho.Name = "GroupBoxCabecalho"
        Me.GroupBoxCabecalho.Text = "Cabecalho"
        Me.GroupBoxCabecalho.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxCabecalho)
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "9"
        Me.Button9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button9)
        '
        'ComboBoxRstTipoQuadro
        '
        Me.ComboBoxRstTipoQuadro.Name = "ComboBoxRstTipoQuadro"
        Me.ComboBoxRstTipoQuadro.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxRstTipoQuadro)
        '
        'TextBoxRstAltura
        '
        Me.TextBoxRstAltura.Name = "TextBoxRstAltura"
        Me.TextBoxRstAltura.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstAltura)
        '
        'TextBoxRstLargura
        '
        Me.TextBoxRstLargura.Name = "TextBoxRstLargura"
        Me.TextBoxRstLargura.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstLargura)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "8"
        Me.Label8.AutoSize = True
        PainelEcra.Controls.Add(Me.Label8)
        '
        'TextBoxRstObservacoes
        '
        Me.TextBoxRstObservacoes.Name = "TextBoxRstObservacoes"
        Me.TextBoxRstObservacoes.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxRstObservacoes.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxRstObservacoes)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'GroupBoxDetalhes
        '
        Me.GroupBoxDetalhes.Name = "GroupBoxDetalhes"
        Me.GroupBoxDetalhes.Text = "Detalhes"
        Me.GroupBoxDetalhes.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxDetalhes)
        '
        'GroupBoxCamadas
        '
        Me.GroupBoxCamadas.Name = "GroupBoxCamadas"
        Me.GroupBoxCamadas.Text = "Camadas"
        Me.GroupBoxCamadas.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxCamadas)
        '
        'ToolTip1
        '
        '
        'LabelRstUserCamada
        '
        Me.LabelRstUserCamada.Name = "LabelRstUserCamada"
        Me.LabelRstUserCamada.Text = "Rst User Camada"
        Me.LabelRstUserCamada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstUserCamada)
        '
        'GroupBoxVersoes
        '
        Me.GroupBoxVersoes.Name = "GroupBoxVersoes"
        Me.GroupBoxVersoes.Text = "Versoes"
        Me.GroupBoxVersoes.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxVersoes)
        '
        'FlowLayoutPanelRstVersoes
        '
        Me.FlowLayoutPanelRstVersoes.Name = "FlowLayoutPanelRstVersoes"
        Me.FlowLayoutPanelRstVersoes.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelRstVersoes.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelRstVersoes)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "27"
        Me.Label27.AutoSize = True
        PainelEcra.Controls.Add(Me.Label27)
        '
        'ComboBoxRstNomeCli
        '
        Me.ComboBoxRstNomeCli.Name = "ComboBoxRstNomeCli"
        Me.ComboBoxRstNomeCli.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxRstNomeCli)
        '
        'ComboBoxRstCodCli
        '
        Me.ComboBoxRstCodCli.Name = "ComboBoxRstCodCli"
        Me.ComboBoxRstCodCli.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxRstCodCli)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "3"
        Me.Label3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label3)
        '
        'TextBoxRstDescDesenho
        '
        Me.TextBoxRstDescDesenho.Name = "TextBoxRstDescDesenho"
        Me.TextBoxRstDescDesenho.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstDescDesenho)
        '
        'ComboBoxRstCodDesenho
        '
        Me.ComboBoxRstCodDesenho.Name = "ComboBoxRstCodDesenho"
        Me.ComboBoxRstCodDesenho.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxRstCodDesenho)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "4"
        Me.Label4.AutoSize = True
        PainelEcra.Controls.Add(Me.Label4)
        '
        'TextBoxRstObs
        '
        Me.TextBoxRstObs.Name = "TextBoxRstObs"
        Me.TextBoxRstObs.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxRstObs.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxRstObs)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
        '
        'PictureBox1
        '
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBox1)
        '
        'LabelRstLargDesenho
        '
        Me.LabelRstLargDesenho.Name = "LabelRstLargDesenho"
        Me.LabelRstLargDesenho.Text = "Rst Larg Desenho"
        Me.LabelRstLargDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstLargDesenho)
        '
        'LabelRstAltDesenho
        '
        Me.LabelRstAltDesenho.Name = "LabelRstAltDesenho"
        Me.LabelRstAltDesenho.Text = "Rst Alt Desenho"
        Me.LabelRstAltDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstAltDesenho)
        '
        'PictureBox2
        '
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBox2)
        '
        'LabelVersaoDuplicada
        '
        Me.LabelVersaoDuplicada.Name = "LabelVersaoDuplicada"
        Me.LabelVersaoDuplicada.Text = "Versao Duplicada"
        Me.LabelVersaoDuplicada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelVersaoDuplicada)
        '
        'CheckBoxDuplicadoGravura
        '
        Me.CheckBoxDuplicadoGravura.Name = "CheckBoxDuplicadoGravura"
        Me.CheckBoxDuplicadoGravura.Text = "Duplicado Gravura"
        Me.CheckBoxDuplicadoGravura.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBoxDuplicadoGravura)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'TextBoxRstAngulo
        '
        Me.TextBoxRstAngulo.Name = "TextBoxRstAngulo"
        Me.TextBoxRstAngulo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstAngulo)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'TextBoxRstNumLinhas
        '
        Me.TextBoxRstNumLinhas.Name = "TextBoxRstNumLinhas"
        Me.TextBoxRstNumLinhas.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstNumLinhas)
        '
        'FlowLayoutPanelDesenhosPercentagem
        '
        Me.FlowLayoutPanelDesenhosPercentagem.Name = "FlowLayoutPanelDesenhosPercentagem"
        Me.FlowLayoutPanelDesenhosPercentagem.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosPercentagem.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelDesenhosPercentagem)
        '
        'ComboBoxDesenhoPrincipal
        '
        Me.ComboBoxDesenhoPrincipal.Name = "ComboBoxDesenhoPrincipal"
        Me.ComboBoxDesenhoPrincipal.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxDesenhoPrincipal)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "12"
        Me.Label12.AutoSize = True
        PainelEcra.Controls.Add(Me.Label12)
        '
        'GroupBoxQuadros
        '
        Me.GroupBoxQuadros.Name = "GroupBoxQuadros"
        Me.GroupBoxQuadros.Text = "Quadros"
        Me.GroupBoxQuadros.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxQuadros)
        '
        'gcQuadros
        '
        Me.gcQuadros.Name = "gcQuadros"
        Me.gcQuadros.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.gcQuadros)
        '
        'gvQuadros
        '
        Me.gvQuadros.Name = "gvQuadros"
        Me.gvQuadros.GridControl = Me.gcQuadros
        Me.gcQuadros.MainView = Me.gvQuadros
        '
        'gvQuadro_intId
        '
        Me.gvQuadro_intId.Caption = "gv Quadro int Id"
        Me.gvQuadro_intId.Name = "gvQuadro_intId"
        Me.gvQuadro_intId.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intId)
        '
        'gvQuadro_intIdProcesso
        '
        Me.gvQuadro_intIdProcesso.Caption = "gv Quadro int Id Processo"
        Me.gvQuadro_intIdProcesso.Name = "gvQuadro_intIdProcesso"
        Me.gvQuadro_intIdProcesso.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intIdProcesso)
        '
        'gvQuadro_intIdTpQuadro
        '
        Me.gvQuadro_intIdTpQuadro.Caption = "gv Quadro int Id Tp Quadro"
        Me.gvQuadro_intIdTpQuadro.Name = "gvQuadro_intIdTpQuadro"
        Me.gvQuadro_intIdTpQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intIdTpQuadro)
        '
        'gvQuadro_fltAlturaQuadro
        '
        Me.gvQuadro_fltAlturaQuadro.Caption = "gv Quadro flt Altura Quadro"
        Me.gvQuadro_fltAlturaQuadro.Name = "gvQuadro_fltAlturaQuadro"
        Me.gvQuadro_fltAlturaQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_fltAlturaQuadro)
        '
        'gvQuadro_fltLarguraQuadro
        '
        Me.gvQuadro_fltLarguraQuadro.Caption = "gv Quadro flt Largura Quadro"
        Me.gvQuadro_fltLarguraQuadro.Name = "gvQuadro_fltLarguraQuadro"
        Me.gvQuadro_fltLarguraQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_fltLarguraQuadro)
        '
        'gvQuadro_intNumLinhas
        '
        Me.gvQuadro_intNumLinhas.Caption = "gv Quadro int Num Linhas"
        Me.gvQuadro_intNumLinhas.Name = "gvQuadro_intNumLinhas"
        Me.gvQuadro_intNumLinhas.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_intNumLinhas)
        '
        'gvQuadro_StrAngulo
        '
        Me.gvQuadro_StrAngulo.Caption = "gv Quadro Str Angulo"
        Me.gvQuadro_StrAngulo.Name = "gvQuadro_StrAngulo"
        Me.gvQuadro_StrAngulo.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrAngulo)
        '
        'gvQuadro_StrObsQuadro
        '
        Me.gvQuadro_StrObsQuadro.Caption = "gv Quadro Str Obs Quadro"
        Me.gvQuadro_StrObsQuadro.Name = "gvQuadro_StrObsQuadro"
        Me.gvQuadro_StrObsQuadro.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrObsQuadro)
        '
        'gvQuadro_StrUserRegisto
        '
        Me.gvQuadro_StrUserRegisto.Caption = "gv Quadro Str User Registo"
        Me.gvQuadro_StrUserRegisto.Name = "gvQuadro_StrUserRegisto"
        Me.gvQuadro_StrUserRegisto.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrUserRegisto)
        '
        'gvQuadro_DtmDataRegisto
        '
        Me.gvQuadro_DtmDataRegisto.Caption = "gv Quadro Dtm Data Registo"
        Me.gvQuadro_DtmDataRegisto.Name = "gvQuadro_DtmDataRegisto"
        Me.gvQuadro_DtmDataRegisto.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_DtmDataRegisto)
        '
        'gvQuadro_StrUserEliminado
        '
        Me.gvQuadro_StrUserEliminado.Caption = "gv Quadro Str User Eliminado"
        Me.gvQuadro_StrUserEliminado.Name = "gvQuadro_StrUserEliminado"
        Me.gvQuadro_StrUserEliminado.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_StrUserEliminado)
        '
        'gvQuadro_DtmDataEliminado
        '
        Me.gvQuadro_DtmDataEliminado.Caption = "gv Quadro Dtm Data Eliminado"
        Me.gvQuadro_DtmDataEliminado.Name = "gvQuadro_DtmDataEliminado"
        Me.gvQuadro_DtmDataEliminado.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_DtmDataEliminado)
        '
        'gvQuadro_BitEliminado
        '
        Me.gvQuadro_BitEliminado.Caption = "gv Quadro Bit Eliminado"
        Me.gvQuadro_BitEliminado.Name = "gvQuadro_BitEliminado"
        Me.gvQuadro_BitEliminado.Visible = True
        Me.gvQuadros.Columns.Add(Me.gvQuadro_BitEliminado)
        '
        'gcQuadrosMotivos
        '
        Me.gcQuadrosMotivos.Name = "gcQuadrosMotivos"
        Me.gcQuadrosMotivos.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.gcQuadrosMotivos)
        '
        'gvQuadrosMotivos
        '
        Me.gvQuadrosMotivos.Name = "gvQuadrosMotivos"
        Me.gvQuadrosMotivos.GridControl = Me.gcQuadros
        '
        'gcQuadrosMotivos_Id
        '
        Me.gcQuadrosMotivos_Id.Caption = "gc Quadros Motivos Id"
        Me.gcQuadrosMotivos_Id.Name = "gcQuadrosMotivos_Id"
        Me.gcQuadrosMotivos_Id.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gcQuadrosMotivos_Id)
        '
        'gcQuadrosMotivos_Motivo
        '
        Me.gcQuadrosMotivos_Motivo.Caption = "gc Quadros Motivos Motivo"
        Me.gcQuadrosMotivos_Motivo.Name = "gcQuadrosMotivos_Motivo"
        Me.gcQuadrosMotivos_Motivo.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gcQuadrosMotivos_Motivo)
        '
        'gcQuadrosMotivos_Inativo
        '
        Me.gcQuadrosMotivos_Inativo.Caption = "gc Quadros Motivos Inativo"
        Me.gcQuadrosMotivos_Inativo.Name = "gcQuadrosMotivos_Inativo"
        Me.gcQuadrosMotivos_Inativo.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gcQuadrosMotivos_Inativo)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "13"
        Me.Label13.AutoSize = True
        PainelEcra.Controls.Add(Me.Label13)
        '
        'gvQuadro_strMotivo
        '
        Me.gvQuadro_strMotivo.Caption = "gv Quadro str Motivo"
        Me.gvQuadro_strMotivo.Name = "gvQuadro_strMotivo"
        Me.gvQuadro_strMotivo.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gvQuadro_strMotivo)
        '
        'gvQuadro_IntIdMotivo
        '
        Me.gvQuadro_IntIdMotivo.Caption = "gv Quadro Int Id Motivo"
        Me.gvQuadro_IntIdMotivo.Name = "gvQuadro_IntIdMotivo"
        Me.gvQuadro_IntIdMotivo.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gvQuadro_IntIdMotivo)
        '
        'gvQuadro_StrCodTpQuadro
        '
        Me.gvQuadro_StrCodTpQuadro.Caption = "gv Quadro Str Cod Tp Quadro"
        Me.gvQuadro_StrCodTpQuadro.Name = "gvQuadro_StrCodTpQuadro"
        Me.gvQuadro_StrCodTpQuadro.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gvQuadro_StrCodTpQuadro)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "14"
        Me.Label14.AutoSize = True
        PainelEcra.Controls.Add(Me.Label14)
        '
        'TextBoxQuadrosObservacoes
        '
        Me.TextBoxQuadrosObservacoes.Name = "TextBoxQuadrosObservacoes"
        Me.TextBoxQuadrosObservacoes.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxQuadrosObservacoes.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxQuadrosObservacoes)
        '
        'gvQuadro_StrObservacoes
        '
        Me.gvQuadro_StrObservacoes.Caption = "gv Quadro Str Observacoes"
        Me.gvQuadro_StrObservacoes.Name = "gvQuadro_StrObservacoes"
        Me.gvQuadro_StrObservacoes.Visible = True
        Me.gvQuadrosMotivos.Columns.Add(Me.gvQuadro_StrObservacoes)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormRst3QuadroCamada
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormRst3QuadroCamada"
        Me.Text = "Quadro Camada"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class FormRst2EntradaForn

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FluxoEntrada As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoFornecedor As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoArtigo As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoEtiqueta As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoConformidades As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.ComboBoxRstLocalizacao = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxRstNumEnc = New System.Windows.Forms.TextBox()
        Me.LabelRstDataEntrega = New System.Windows.Forms.Label()
        Me.LabelDataEntrega = New System.Windows.Forms.Label()
        Me.LabelRstDocEntrada = New System.Windows.Forms.Label()
        Me.LabelRstNumEntrada = New System.Windows.Forms.Label()
        Me.ComboBoxRstTiposDocumento = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxRstDepartamento = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LabelRstSSCC = New System.Windows.Forms.Label()
        Me.LabelRstArtigoId = New System.Windows.Forms.Label()
        Me.LabelRstNat = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LabelRstDesc1 = New System.Windows.Forms.Label()
        Me.LabelRstDesc2 = New System.Windows.Forms.Label()
        Me.LabelRstArmazemEntrada = New System.Windows.Forms.Label()
        Me.LabelRstGTIN = New System.Windows.Forms.Label()
        Me.LabelRstDesc3 = New System.Windows.Forms.Label()
        Me.LabelRstCodTaxaIva = New System.Windows.Forms.Label()
        Me.LabelRstTaxaIva = New System.Windows.Forms.Label()
        Me.LabelRstIdLinEnc = New System.Windows.Forms.Label()
        Me.LabelRstPreçoUn = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LabelRstIdDepartamento = New System.Windows.Forms.Label()
        Me.LabelRstIdTipoDocumento = New System.Windows.Forms.Label()
        Me.LabelRstDescCab = New System.Windows.Forms.Label()
        Me.LabelRstCondPag = New System.Windows.Forms.Label()
        Me.LabelRstIdCab = New System.Windows.Forms.Label()
        Me.TimerEtiquetasMultiplas = New System.Windows.Forms.Timer(Me.components)
        Me.LabelRstNumFornecedor = New System.Windows.Forms.Label()
        Me.CrystalClearButton3 = New System.Windows.Forms.Button()
        Me.CrystalClearButton4 = New System.Windows.Forms.Button()
        Me.CrystalClearButton5 = New System.Windows.Forms.Button()
        Me.Panel_Conformidades = New System.Windows.Forms.Panel()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxP6 = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label_Parametro6 = New System.Windows.Forms.Label()
        Me.RadioButton6_sim = New System.Windows.Forms.RadioButton()
        Me.RadioButton6_nao = New System.Windows.Forms.RadioButton()
        Me.Label21 = New Label()
        Me.TextBoxObs = New TextBox()
        Me.GroupBoxP5 = New GroupBox()
        Me.RadioButton5_na = New RadioButton()
        Me.Label65 = New Label()
        Me.Label_Parametro5 = New Label()
        Me.RadioButton5_sim = New RadioButton()
        Me.RadioButton5_nao = New RadioButton()
        Me.GroupBoxP4 = New GroupBox()
        Me.RadioButton4_na = New RadioButton()
        Me.Label62 = New Label()
        Me.Label_Parametro4 = New Label()
        Me.RadioButton4_sim = New RadioButton()
        Me.RadioButton4_nao = New RadioButton()
        Me.GroupBoxP3 = New GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelDadosFor = New System.Windows.Forms.Panel()
        Me.LabelRstObs = New System.Windows.Forms.Label()
        Me.LabelObs = New System.Windows.Forms.Label()
        Me.LabelRstCodigoPostal = New System.Windows.Forms.Label()
        Me.LabelRstMoradaLin1 = New System.Windows.Forms.Label()
        Me.LabelRstNomeFornecedor = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelEncomendas = New System.Windows.Forms.FlowLayoutPanel()
        Me.DateTimePickerRstEntrega = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxRstNossaEncomenda = New System.Windows.Forms.GroupBox()
        Me.TextBoxRstFornecedor = New System.Windows.Forms.TextBox()
        Me.TextBoxRstNumDoc = New System.Windows.Forms.TextBox()
        Me.TextBoxRstMatricula = New System.Windows.Forms.TextBox()
        Me.LabelRstDescricao = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CrystalClearButton1 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelRstNumLinha = New System.Windows.Forms.Label()
        Me.TextBoxRstLoteForn = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabelRstLoteInterno = New System.Windows.Forms.Label()
        Me.LabelRstQtdPend = New System.Windows.Forms.Label()
        Me.LabelRstQtdSat = New System.Windows.Forms.Label()
        Me.LabelRstQtdEnc = New System.Windows.Forms.Label()
        Me.LabelRstCodigoArtigo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanelRstSSCCRececionados = New System.Windows.Forms.FlowLayoutPanel()
        Me.CrystalClearButton2 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanelRstLinhasEncomenda = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBoxQtdEtiq = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxRstQtdSSCC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DateTimePickerRstDataValidade = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelRstQtdAcumulado = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CrystalClearButton7 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxRstArmazemDestino = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label_Parametro3 = New System.Windows.Forms.Label()
        Me.RadioButton3_sim = New System.Windows.Forms.RadioButton()
        Me.RadioButton3_nao = New System.Windows.Forms.RadioButton()
        Me.GroupBoxP2 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label_Parametro2 = New System.Windows.Forms.Label()
        Me.RadioButton2_sim = New System.Windows.Forms.RadioButton()
        Me.RadioButton2_na = New System.Windows.Forms.RadioButton()
        Me.RadioButton2_nao2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2_nao1 = New System.Windows.Forms.RadioButton()
        Me.GroupBoxP1 = New System.Windows.Forms.GroupBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label_Parametro1 = New System.Windows.Forms.Label()
        Me.RadioButton1_sim = New System.Windows.Forms.RadioButton()
        Me.RadioButton1_nao = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CrystalClearCheckBoxCertificado = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox_Gots = New CheckBox()
        Me.SuspendLayout()
        '
        'ComboBoxRstLocalizacao
        '
        Me.ComboBoxRstLocalizacao.Name = "ComboBoxRstLocalizacao"
        Me.ComboBoxRstLocalizacao.Size = New System.Drawing.Size(180, 22)
        Me.ComboBoxRstLocalizacao.Enabled = False
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Matrícula"
        Me.Label19.AutoSize = True
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Nº Doc."
        Me.Label18.AutoSize = True
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Encomenda"
        Me.Label17.AutoSize = True
        '
        'TextBoxRstNumEnc
        '
        Me.TextBoxRstNumEnc.Name = "TextBoxRstNumEnc"
        Me.TextBoxRstNumEnc.Size = New System.Drawing.Size(180, 22)
        '
        'LabelRstDataEntrega
        '
        Me.LabelRstDataEntrega.Name = "LabelRstDataEntrega"
        Me.LabelRstDataEntrega.Text = "Rst Data Entrega"
        Me.LabelRstDataEntrega.AutoSize = True
        '
        'LabelDataEntrega
        '
        Me.LabelDataEntrega.Name = "LabelDataEntrega"
        Me.LabelDataEntrega.Text = "Data"
        Me.LabelDataEntrega.AutoSize = True
        '
        'LabelRstDocEntrada
        '
        Me.LabelRstDocEntrada.Name = "LabelRstDocEntrada"
        Me.LabelRstDocEntrada.Text = "Entrada"
        Me.LabelRstDocEntrada.AutoSize = True
        '
        'LabelRstNumEntrada
        '
        Me.LabelRstNumEntrada.Name = "LabelRstNumEntrada"
        Me.LabelRstNumEntrada.Text = "0"
        Me.LabelRstNumEntrada.AutoSize = True
        '
        'ComboBoxRstTiposDocumento
        '
        Me.ComboBoxRstTiposDocumento.Name = "ComboBoxRstTiposDocumento"
        Me.ComboBoxRstTiposDocumento.Size = New System.Drawing.Size(180, 22)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Tipo Doc."
        Me.Label20.AutoSize = True
        '
        'TextBoxRstDepartamento
        '
        Me.TextBoxRstDepartamento.Name = "TextBoxRstDepartamento"
        Me.TextBoxRstDepartamento.Tag = "0"
        Me.TextBoxRstDepartamento.Size = New System.Drawing.Size(180, 22)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "SSCC"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 260)
        '
        'LabelRstSSCC
        '
        Me.LabelRstSSCC.Name = "LabelRstSSCC"
        Me.LabelRstSSCC.Text = "Rst SSCC"
        Me.LabelRstSSCC.AutoSize = True
        '
        'LabelRstArtigoId
        '
        Me.LabelRstArtigoId.Name = "LabelRstArtigoId"
        Me.LabelRstArtigoId.Text = "Rst Artigo Id"
        Me.LabelRstArtigoId.AutoSize = True
        '
        'LabelRstNat
        '
        Me.LabelRstNat.Name = "LabelRstNat"
        Me.LabelRstNat.Text = "Rst Nat"
        Me.LabelRstNat.AutoSize = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "Linha"
        Me.GroupBox6.Size = New System.Drawing.Size(420, 260)
        '
        'LabelRstDesc1
        '
        Me.LabelRstDesc1.Name = "LabelRstDesc1"
        Me.LabelRstDesc1.Text = "Rst Desc 1"
        Me.LabelRstDesc1.AutoSize = True
        '
        'LabelRstDesc2
        '
        Me.LabelRstDesc2.Name = "LabelRstDesc2"
        Me.LabelRstDesc2.Text = "Rst Desc 2"
        Me.LabelRstDesc2.AutoSize = True
        '
        'LabelRstArmazemEntrada
        '
        Me.LabelRstArmazemEntrada.Name = "LabelRstArmazemEntrada"
        Me.LabelRstArmazemEntrada.Text = "Rst Armazem Entrada"
        Me.LabelRstArmazemEntrada.AutoSize = True
        '
        'LabelRstGTIN
        '
        Me.LabelRstGTIN.Name = "LabelRstGTIN"
        Me.LabelRstGTIN.Text = "Rst GTIN"
        Me.LabelRstGTIN.AutoSize = True
        '
        'LabelRstDesc3
        '
        Me.LabelRstDesc3.Name = "LabelRstDesc3"
        Me.LabelRstDesc3.Text = "Rst Desc 3"
        Me.LabelRstDesc3.AutoSize = True
        '
        'LabelRstCodTaxaIva
        '
        Me.LabelRstCodTaxaIva.Name = "LabelRstCodTaxaIva"
        Me.LabelRstCodTaxaIva.Text = "Rst Cod Taxa Iva"
        Me.LabelRstCodTaxaIva.AutoSize = True
        '
        'LabelRstTaxaIva
        '
        Me.LabelRstTaxaIva.Name = "LabelRstTaxaIva"
        Me.LabelRstTaxaIva.Text = "Rst Taxa Iva"
        Me.LabelRstTaxaIva.AutoSize = True
        '
        'LabelRstIdLinEnc
        '
        Me.LabelRstIdLinEnc.Name = "LabelRstIdLinEnc"
        Me.LabelRstIdLinEnc.Text = "0"
        Me.LabelRstIdLinEnc.AutoSize = True
        '
        'LabelRstPreçoUn
        '
        Me.LabelRstPreçoUn.Name = "LabelRstPreçoUn"
        Me.LabelRstPreçoUn.Text = "Rst Preço Un"
        Me.LabelRstPreçoUn.AutoSize = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "Cabeçalho"
        Me.GroupBox7.Size = New System.Drawing.Size(420, 260)
        '
        'LabelRstIdDepartamento
        '
        Me.LabelRstIdDepartamento.Name = "LabelRstIdDepartamento"
        Me.LabelRstIdDepartamento.Text = "Rst Id Departamento"
        Me.LabelRstIdDepartamento.AutoSize = True
        '
        'LabelRstIdTipoDocumento
        '
        Me.LabelRstIdTipoDocumento.Name = "LabelRstIdTipoDocumento"
        Me.LabelRstIdTipoDocumento.Text = ""
        Me.LabelRstIdTipoDocumento.AutoSize = True
        '
        'LabelRstDescCab
        '
        Me.LabelRstDescCab.Name = "LabelRstDescCab"
        Me.LabelRstDescCab.Text = "Rst Desc Cab"
        Me.LabelRstDescCab.AutoSize = True
        '
        'LabelRstCondPag
        '
        Me.LabelRstCondPag.Name = "LabelRstCondPag"
        Me.LabelRstCondPag.Text = "Rst Cond Pag"
        Me.LabelRstCondPag.AutoSize = True
        '
        'LabelRstIdCab
        '
        Me.LabelRstIdCab.Name = "LabelRstIdCab"
        Me.LabelRstIdCab.Text = ""
        Me.LabelRstIdCab.AutoSize = True
        '
        'TimerEtiquetasMultiplas
        '
        Me.TimerEtiquetasMultiplas.Interval = 1000
        '
        'LabelRstNumFornecedor
        '
        Me.LabelRstNumFornecedor.Name = "LabelRstNumFornecedor"
        Me.LabelRstNumFornecedor.Text = "Rst Num Fornecedor"
        Me.LabelRstNumFornecedor.AutoSize = True
        '
        'CrystalClearButton3
        '
        Me.CrystalClearButton3.Name = "CrystalClearButton3"
        Me.CrystalClearButton3.Text = ""
        Me.CrystalClearButton3.Size = New System.Drawing.Size(130, 45)
        Me.CrystalClearButton3.Visible = False
        '
        'CrystalClearButton4
        '
        Me.CrystalClearButton4.Name = "CrystalClearButton4"
        Me.CrystalClearButton4.Text = ""
        Me.CrystalClearButton4.Size = New System.Drawing.Size(130, 45)
        Me.CrystalClearButton4.Visible = False
        '
        'CrystalClearButton5
        '
        Me.CrystalClearButton5.Name = "CrystalClearButton5"
        Me.CrystalClearButton5.Text = ""
        Me.CrystalClearButton5.Size = New System.Drawing.Size(130, 45)
        Me.CrystalClearButton5.Visible = False
        '
        'Panel_Conformidades
        '
        Me.Panel_Conformidades.Name = "Panel_Conformidades"
        Me.Panel_Conformidades.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Conformidades.Visible = False
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Gravar"
        Me.Button11.Size = New System.Drawing.Size(130, 45)
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "Cancelar"
        Me.Button12.Size = New System.Drawing.Size(130, 45)
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Text = "Conformidade do Fornecedor"
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'GroupBoxP6
        '
        Me.GroupBoxP6.Name = "GroupBoxP6"
        Me.GroupBoxP6.Text = "P6"
        Me.GroupBoxP6.Size = New System.Drawing.Size(720, 70)
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Text = ""
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(10, 45)
        '
        'Label_Parametro6
        '
        Me.Label_Parametro6.Name = "Label_Parametro6"
        Me.Label_Parametro6.Text = "Parâmetro 6"
        Me.Label_Parametro6.AutoSize = True
        Me.Label_Parametro6.Location = New System.Drawing.Point(10, 25)
        '
        'RadioButton6_sim
        '
        Me.RadioButton6_sim.Name = "RadioButton6_sim"
        Me.RadioButton6_sim.Text = "Sim"
        Me.RadioButton6_sim.AutoSize = True
        Me.RadioButton6_sim.Location = New System.Drawing.Point(300, 22)
        '
        'RadioButton6_nao
        '
        Me.RadioButton6_nao.Name = "RadioButton6_nao"
        Me.RadioButton6_nao.Text = "Não"
        Me.RadioButton6_nao.AutoSize = True
        Me.RadioButton6_nao.Location = New System.Drawing.Point(410, 22)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Observações"
        Me.Label21.AutoSize = True
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.Size = New System.Drawing.Size(710, 60)
        Me.TextBoxObs.Multiline = True
        '
        'GroupBoxP5
        '
        Me.GroupBoxP5.Name = "GroupBoxP5"
        Me.GroupBoxP5.Text = "P5"
        Me.GroupBoxP5.Size = New System.Drawing.Size(720, 70)
        '
        'RadioButton5_na
        '
        Me.RadioButton5_na.Name = "RadioButton5_na"
        Me.RadioButton5_na.Text = "N/A"
        Me.RadioButton5_na.AutoSize = True
        Me.RadioButton5_na.Location = New System.Drawing.Point(520, 22)
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Text = ""
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(10, 45)
        '
        'Label_Parametro5
        '
        Me.Label_Parametro5.Name = "Label_Parametro5"
        Me.Label_Parametro5.Text = "Parâmetro 5"
        Me.Label_Parametro5.AutoSize = True
        Me.Label_Parametro5.Location = New System.Drawing.Point(10, 25)
        '
        'RadioButton5_sim
        '
        Me.RadioButton5_sim.Name = "RadioButton5_sim"
        Me.RadioButton5_sim.Text = "Sim"
        Me.RadioButton5_sim.AutoSize = True
        Me.RadioButton5_sim.Location = New System.Drawing.Point(300, 22)
        '
        'RadioButton5_nao
        '
        Me.RadioButton5_nao.Name = "RadioButton5_nao"
        Me.RadioButton5_nao.Text = "Não"
        Me.RadioButton5_nao.AutoSize = True
        Me.RadioButton5_nao.Location = New System.Drawing.Point(410, 22)
        '
        'GroupBoxP4
        '
        Me.GroupBoxP4.Name = "GroupBoxP4"
        Me.GroupBoxP4.Text = "P4"
        Me.GroupBoxP4.Size = New System.Drawing.Size(720, 70)
        '
        'RadioButton4_na
        '
        Me.RadioButton4_na.Name = "RadioButton4_na"
        Me.RadioButton4_na.Text = "N/A"
        Me.RadioButton4_na.AutoSize = True
        Me.RadioButton4_na.Location = New System.Drawing.Point(520, 22)
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Text = ""
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(10, 45)
        '
        'Label_Parametro4
        '
        Me.Label_Parametro4.Name = "Label_Parametro4"
        Me.Label_Parametro4.Text = "Parâmetro 4"
        Me.Label_Parametro4.AutoSize = True
        Me.Label_Parametro4.Location = New System.Drawing.Point(10, 25)
        '
        'RadioButton4_sim
        '
        Me.RadioButton4_sim.Name = "RadioButton4_sim"
        Me.RadioButton4_sim.Text = "Sim"
        Me.RadioButton4_sim.AutoSize = True
        Me.RadioButton4_sim.Location = New System.Drawing.Point(300, 22)
        '
        'RadioButton4_nao
        '
        Me.RadioButton4_nao.Name = "RadioButton4_nao"
        Me.RadioButton4_nao.Text = "Não"
        Me.RadioButton4_nao.AutoSize = True
        Me.RadioButton4_nao.Location = New System.Drawing.Point(410, 22)
        '
        'GroupBoxP3
        '
        Me.GroupBoxP3.Name = "GroupBoxP3"
        Me.GroupBoxP3.Text = "P3"
        Me.GroupBoxP3.Size = New System.Drawing.Size(720, 70)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1280, 720)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.SplitterDistance = 560
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 13
        Me.TableLayoutPanel1.RowCount = 1
        '
        'PanelDadosFor
        '
        Me.PanelDadosFor.Name = "PanelDadosFor"
        Me.PanelDadosFor.AutoScroll = True
        Me.PanelDadosFor.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'LabelRstObs
        '
        Me.LabelRstObs.Name = "LabelRstObs"
        Me.LabelRstObs.Text = "Rst Obs"
        Me.LabelRstObs.AutoSize = True
        '
        'LabelObs
        '
        Me.LabelObs.Name = "LabelObs"
        Me.LabelObs.Text = "Obs.:"
        Me.LabelObs.AutoSize = True
        '
        'LabelRstCodigoPostal
        '
        Me.LabelRstCodigoPostal.Name = "LabelRstCodigoPostal"
        Me.LabelRstCodigoPostal.Text = "Rst Codigo Postal"
        Me.LabelRstCodigoPostal.AutoSize = True
        '
        'LabelRstMoradaLin1
        '
        Me.LabelRstMoradaLin1.Name = "LabelRstMoradaLin1"
        Me.LabelRstMoradaLin1.Text = "Rst Morada Lin 1"
        Me.LabelRstMoradaLin1.AutoSize = True
        '
        'LabelRstNomeFornecedor
        '
        Me.LabelRstNomeFornecedor.Name = "LabelRstNomeFornecedor"
        Me.LabelRstNomeFornecedor.Text = "Rst Nome Fornecedor"
        Me.LabelRstNomeFornecedor.AutoSize = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Fornecedor"
        Me.GroupBox1.Height = 140
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Cód. Postal:"
        Me.Label5.AutoSize = True
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Morada:"
        Me.Label4.AutoSize = True
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Nome:"
        Me.Label3.AutoSize = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Encomendas"
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'FlowLayoutPanelEncomendas
        '
        Me.FlowLayoutPanelEncomendas.Name = "FlowLayoutPanelEncomendas"
        Me.FlowLayoutPanelEncomendas.AutoScroll = True
        Me.FlowLayoutPanelEncomendas.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DateTimePickerRstEntrega
        '
        Me.DateTimePickerRstEntrega.Name = "DateTimePickerRstEntrega"
        Me.DateTimePickerRstEntrega.Size = New System.Drawing.Size(180, 22)
        Me.DateTimePickerRstEntrega.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Data Entrega"
        Me.Label2.AutoSize = True
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Fornecedor"
        Me.Label1.AutoSize = True
        '
        'GroupBoxRstNossaEncomenda
        '
        Me.GroupBoxRstNossaEncomenda.Name = "GroupBoxRstNossaEncomenda"
        Me.GroupBoxRstNossaEncomenda.Text = "Entrada"
        Me.GroupBoxRstNossaEncomenda.Height = 250
        Me.GroupBoxRstNossaEncomenda.Dock = System.Windows.Forms.DockStyle.Top
        '
        'TextBoxRstFornecedor
        '
        Me.TextBoxRstFornecedor.Name = "TextBoxRstFornecedor"
        Me.TextBoxRstFornecedor.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxRstNumDoc
        '
        Me.TextBoxRstNumDoc.Name = "TextBoxRstNumDoc"
        Me.TextBoxRstNumDoc.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxRstMatricula
        '
        Me.TextBoxRstMatricula.Name = "TextBoxRstMatricula"
        Me.TextBoxRstMatricula.Size = New System.Drawing.Size(180, 22)
        '
        'LabelRstDescricao
        '
        Me.LabelRstDescricao.Name = "LabelRstDescricao"
        Me.LabelRstDescricao.Text = "Rst Descricao"
        Me.LabelRstDescricao.AutoSize = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Linha da Encomenda"
        Me.GroupBox4.Height = 110
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = ""
        Me.GroupBox3.Height = 70
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'CrystalClearButton1
        '
        Me.CrystalClearButton1.Name = "CrystalClearButton1"
        Me.CrystalClearButton1.Text = "Linhas da Encomenda"
        Me.CrystalClearButton1.Height = 30
        Me.CrystalClearButton1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CrystalClearButton1.TabStop = False
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Sair"
        Me.Button10.Size = New System.Drawing.Size(130, 45)
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = ""
        Me.Button9.Size = New System.Drawing.Size(130, 45)
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.Name = "Button8"
        Me.Button8.Text = ""
        Me.Button8.Size = New System.Drawing.Size(130, 45)
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Gravar"
        Me.Button7.Size = New System.Drawing.Size(130, 45)
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Eliminar SSCC"
        Me.Button6.Size = New System.Drawing.Size(130, 45)
        '
        'Button5
        '
        Me.Button5.Name = "Button5"
        Me.Button5.Text = ""
        Me.Button5.Size = New System.Drawing.Size(130, 45)
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Nova Entrada"
        Me.Button4.Size = New System.Drawing.Size(130, 45)
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Imprimir Etiquetas"
        Me.Button3.Size = New System.Drawing.Size(130, 45)
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Seguinte >"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "< Anterior"
        Me.Button1.Size = New System.Drawing.Size(130, 45)
        '
        'LabelRstNumLinha
        '
        Me.LabelRstNumLinha.Name = "LabelRstNumLinha"
        Me.LabelRstNumLinha.Text = "Rst Num Linha"
        Me.LabelRstNumLinha.AutoSize = True
        '
        'TextBoxRstLoteForn
        '
        Me.TextBoxRstLoteForn.Name = "TextBoxRstLoteForn"
        Me.TextBoxRstLoteForn.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxRstLoteForn.Enabled = False
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Lote Fornecedor"
        Me.Label10.AutoSize = True
        '
        'LabelRstLoteInterno
        '
        Me.LabelRstLoteInterno.Name = "LabelRstLoteInterno"
        Me.LabelRstLoteInterno.Text = "Rst Lote Interno"
        Me.LabelRstLoteInterno.AutoSize = True
        '
        'LabelRstQtdPend
        '
        Me.LabelRstQtdPend.Name = "LabelRstQtdPend"
        Me.LabelRstQtdPend.Text = "Rst Qtd Pend"
        Me.LabelRstQtdPend.AutoSize = True
        '
        'LabelRstQtdSat
        '
        Me.LabelRstQtdSat.Name = "LabelRstQtdSat"
        Me.LabelRstQtdSat.Text = "Rst Qtd Sat"
        Me.LabelRstQtdSat.AutoSize = True
        '
        'LabelRstQtdEnc
        '
        Me.LabelRstQtdEnc.Name = "LabelRstQtdEnc"
        Me.LabelRstQtdEnc.Text = "Rst Qtd Enc"
        Me.LabelRstQtdEnc.AutoSize = True
        '
        'LabelRstCodigoArtigo
        '
        Me.LabelRstCodigoArtigo.Name = "LabelRstCodigoArtigo"
        Me.LabelRstCodigoArtigo.Text = "Rst Codigo Artigo"
        Me.LabelRstCodigoArtigo.AutoSize = True
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Qtd Pend.:"
        Me.Label9.AutoSize = True
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Qtd Sat.:"
        Me.Label8.AutoSize = True
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Qtd Enc.:"
        Me.Label7.AutoSize = True
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Artigo:"
        Me.Label6.AutoSize = True
        '
        'FlowLayoutPanelRstSSCCRececionados
        '
        Me.FlowLayoutPanelRstSSCCRececionados.Name = "FlowLayoutPanelRstSSCCRececionados"
        Me.FlowLayoutPanelRstSSCCRececionados.AutoScroll = True
        Me.FlowLayoutPanelRstSSCCRececionados.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CrystalClearButton2
        '
        Me.CrystalClearButton2.Name = "CrystalClearButton2"
        Me.CrystalClearButton2.Text = "SSCC Rececionados"
        Me.CrystalClearButton2.Height = 30
        Me.CrystalClearButton2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CrystalClearButton2.TabStop = False
        '
        'FlowLayoutPanelRstLinhasEncomenda
        '
        Me.FlowLayoutPanelRstLinhasEncomenda.Name = "FlowLayoutPanelRstLinhasEncomenda"
        Me.FlowLayoutPanelRstLinhasEncomenda.AutoScroll = True
        Me.FlowLayoutPanelRstLinhasEncomenda.Height = 150
        Me.FlowLayoutPanelRstLinhasEncomenda.Dock = System.Windows.Forms.DockStyle.Top
        '
        'TextBoxQtdEtiq
        '
        Me.TextBoxQtdEtiq.Name = "TextBoxQtdEtiq"
        Me.TextBoxQtdEtiq.Size = New System.Drawing.Size(60, 22)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Nº Etiquetas"
        Me.Label14.AutoSize = True
        '
        'TextBoxRstQtdSSCC
        '
        Me.TextBoxRstQtdSSCC.Name = "TextBoxRstQtdSSCC"
        Me.TextBoxRstQtdSSCC.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxRstQtdSSCC.Enabled = False
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Qtd SSCC"
        Me.Label13.AutoSize = True
        '
        'DateTimePickerRstDataValidade
        '
        Me.DateTimePickerRstDataValidade.Name = "DateTimePickerRstDataValidade"
        Me.DateTimePickerRstDataValidade.Size = New System.Drawing.Size(180, 22)
        Me.DateTimePickerRstDataValidade.Enabled = False
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Validade"
        Me.Label12.AutoSize = True
        '
        'LabelRstQtdAcumulado
        '
        Me.LabelRstQtdAcumulado.Name = "LabelRstQtdAcumulado"
        Me.LabelRstQtdAcumulado.Text = "Rst Qtd Acumulado"
        Me.LabelRstQtdAcumulado.AutoSize = True
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Acumulado:"
        Me.Label11.AutoSize = True
        '
        'CrystalClearButton7
        '
        Me.CrystalClearButton7.Name = "CrystalClearButton7"
        Me.CrystalClearButton7.Text = "Etiqueta"
        Me.CrystalClearButton7.Height = 30
        Me.CrystalClearButton7.Dock = System.Windows.Forms.DockStyle.Top
        Me.CrystalClearButton7.TabStop = False
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Armazém"
        Me.Label16.AutoSize = True
        '
        'TextBoxRstArmazemDestino
        '
        Me.TextBoxRstArmazemDestino.Name = "TextBoxRstArmazemDestino"
        Me.TextBoxRstArmazemDestino.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxRstArmazemDestino.Enabled = False
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Localização"
        Me.Label15.AutoSize = True
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = ""
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(10, 45)
        '
        'Label_Parametro3
        '
        Me.Label_Parametro3.Name = "Label_Parametro3"
        Me.Label_Parametro3.Text = "Parâmetro 3"
        Me.Label_Parametro3.AutoSize = True
        Me.Label_Parametro3.Location = New System.Drawing.Point(10, 25)
        '
        'RadioButton3_sim
        '
        Me.RadioButton3_sim.Name = "RadioButton3_sim"
        Me.RadioButton3_sim.Text = "Sim"
        Me.RadioButton3_sim.AutoSize = True
        Me.RadioButton3_sim.Location = New System.Drawing.Point(300, 22)
        '
        'RadioButton3_nao
        '
        Me.RadioButton3_nao.Name = "RadioButton3_nao"
        Me.RadioButton3_nao.Text = "Não"
        Me.RadioButton3_nao.AutoSize = True
        Me.RadioButton3_nao.Location = New System.Drawing.Point(410, 22)
        '
        'GroupBoxP2
        '
        Me.GroupBoxP2.Name = "GroupBoxP2"
        Me.GroupBoxP2.Text = "P2"
        Me.GroupBoxP2.Size = New System.Drawing.Size(720, 70)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = ""
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 45)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = ""
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(200, 45)
        '
        'Label_Parametro2
        '
        Me.Label_Parametro2.Name = "Label_Parametro2"
        Me.Label_Parametro2.Text = "Parâmetro 2"
        Me.Label_Parametro2.AutoSize = True
        Me.Label_Parametro2.Location = New System.Drawing.Point(10, 25)
        '
        'RadioButton2_sim
        '
        Me.RadioButton2_sim.Name = "RadioButton2_sim"
        Me.RadioButton2_sim.Text = "Sim"
        Me.RadioButton2_sim.AutoSize = True
        Me.RadioButton2_sim.Location = New System.Drawing.Point(280, 22)
        '
        'RadioButton2_na
        '
        Me.RadioButton2_na.Name = "RadioButton2_na"
        Me.RadioButton2_na.Text = "N/A"
        Me.RadioButton2_na.AutoSize = True
        Me.RadioButton2_na.Location = New System.Drawing.Point(610, 22)
        '
        'RadioButton2_nao2
        '
        Me.RadioButton2_nao2.Name = "RadioButton2_nao2"
        Me.RadioButton2_nao2.Text = "Não (2)"
        Me.RadioButton2_nao2.AutoSize = True
        Me.RadioButton2_nao2.Location = New System.Drawing.Point(500, 22)
        '
        'RadioButton2_nao1
        '
        Me.RadioButton2_nao1.Name = "RadioButton2_nao1"
        Me.RadioButton2_nao1.Text = "Não (1)"
        Me.RadioButton2_nao1.AutoSize = True
        Me.RadioButton2_nao1.Location = New System.Drawing.Point(390, 22)
        '
        'GroupBoxP1
        '
        Me.GroupBoxP1.Name = "GroupBoxP1"
        Me.GroupBoxP1.Text = "P1"
        Me.GroupBoxP1.Size = New System.Drawing.Size(720, 70)
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Text = ""
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(10, 45)
        '
        'Label_Parametro1
        '
        Me.Label_Parametro1.Name = "Label_Parametro1"
        Me.Label_Parametro1.Text = "Parâmetro 1"
        Me.Label_Parametro1.AutoSize = True
        Me.Label_Parametro1.Location = New System.Drawing.Point(10, 25)
        '
        'RadioButton1_sim
        '
        Me.RadioButton1_sim.Name = "RadioButton1_sim"
        Me.RadioButton1_sim.Text = "Sim"
        Me.RadioButton1_sim.AutoSize = True
        Me.RadioButton1_sim.Location = New System.Drawing.Point(300, 22)
        '
        'RadioButton1_nao
        '
        Me.RadioButton1_nao.Name = "RadioButton1_nao"
        Me.RadioButton1_nao.Text = "Não"
        Me.RadioButton1_nao.AutoSize = True
        Me.RadioButton1_nao.Location = New System.Drawing.Point(410, 22)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Departamento"
        Me.Label24.AutoSize = True
        '
        'CrystalClearCheckBoxCertificado
        '
        Me.CrystalClearCheckBoxCertificado.Name = "CrystalClearCheckBoxCertificado"
        Me.CrystalClearCheckBoxCertificado.Text = "Certificado"
        Me.CrystalClearCheckBoxCertificado.AutoSize = True
        '
        'ToolTip1
        '
        '
        'CheckBox_Gots
        '
        Me.CheckBox_Gots.Name = "CheckBox_Gots"
        Me.CheckBox_Gots.Text = "GOTS"
        Me.CheckBox_Gots.AutoSize = True
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxRstNossaEncomenda)
        '
        'FluxoEntrada
        '
        FluxoEntrada.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoEntrada.Name = "FluxoEntrada"
        Me.GroupBoxRstNossaEncomenda.Controls.Add(FluxoEntrada)
        FluxoEntrada.Controls.Add(Me.Label1)
        FluxoEntrada.Controls.Add(Me.TextBoxRstFornecedor)
        FluxoEntrada.Controls.Add(Me.LabelRstNumFornecedor)
        FluxoEntrada.SetFlowBreak(Me.LabelRstNumFornecedor, True)
        FluxoEntrada.Controls.Add(Me.Label17)
        FluxoEntrada.Controls.Add(Me.TextBoxRstNumEnc)
        FluxoEntrada.SetFlowBreak(Me.TextBoxRstNumEnc, True)
        FluxoEntrada.Controls.Add(Me.LabelRstDocEntrada)
        FluxoEntrada.Controls.Add(Me.LabelRstNumEntrada)
        FluxoEntrada.Controls.Add(Me.LabelDataEntrega)
        FluxoEntrada.Controls.Add(Me.LabelRstDataEntrega)
        FluxoEntrada.SetFlowBreak(Me.LabelRstDataEntrega, True)
        FluxoEntrada.Controls.Add(Me.Label2)
        FluxoEntrada.Controls.Add(Me.DateTimePickerRstEntrega)
        FluxoEntrada.SetFlowBreak(Me.DateTimePickerRstEntrega, True)
        FluxoEntrada.Controls.Add(Me.Label20)
        FluxoEntrada.Controls.Add(Me.ComboBoxRstTiposDocumento)
        FluxoEntrada.SetFlowBreak(Me.ComboBoxRstTiposDocumento, True)
        FluxoEntrada.Controls.Add(Me.Label18)
        FluxoEntrada.Controls.Add(Me.TextBoxRstNumDoc)
        FluxoEntrada.SetFlowBreak(Me.TextBoxRstNumDoc, True)
        FluxoEntrada.Controls.Add(Me.Label19)
        FluxoEntrada.Controls.Add(Me.TextBoxRstMatricula)
        FluxoEntrada.SetFlowBreak(Me.TextBoxRstMatricula, True)
        FluxoEntrada.Controls.Add(Me.Label24)
        FluxoEntrada.Controls.Add(Me.TextBoxRstDepartamento)
        '
        'FluxoFornecedor
        '
        Me.GroupBox1.Controls.Add(Me.PanelDadosFor)
        FluxoFornecedor.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoFornecedor.Name = "FluxoFornecedor"
        Me.PanelDadosFor.Controls.Add(FluxoFornecedor)
        FluxoFornecedor.Controls.Add(Me.Label3)
        FluxoFornecedor.Controls.Add(Me.LabelRstNomeFornecedor)
        FluxoFornecedor.SetFlowBreak(Me.LabelRstNomeFornecedor, True)
        FluxoFornecedor.Controls.Add(Me.Label4)
        FluxoFornecedor.Controls.Add(Me.LabelRstMoradaLin1)
        FluxoFornecedor.SetFlowBreak(Me.LabelRstMoradaLin1, True)
        FluxoFornecedor.Controls.Add(Me.Label5)
        FluxoFornecedor.Controls.Add(Me.LabelRstCodigoPostal)
        FluxoFornecedor.SetFlowBreak(Me.LabelRstCodigoPostal, True)
        FluxoFornecedor.Controls.Add(Me.LabelObs)
        FluxoFornecedor.Controls.Add(Me.LabelRstObs)
        FluxoFornecedor.SetFlowBreak(Me.LabelRstObs, True)
        FluxoFornecedor.Controls.Add(Me.CrystalClearCheckBoxCertificado)
        FluxoFornecedor.Controls.Add(Me.CheckBox_Gots)
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanelEncomendas)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanelRstSSCCRececionados)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CrystalClearButton2)
        Me.SplitContainer1.Panel2.Controls.Add(FluxoEtiqueta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CrystalClearButton7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanelRstLinhasEncomenda)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CrystalClearButton1)
        '
        'FluxoArtigo
        '
        FluxoArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoArtigo.Name = "FluxoArtigo"
        Me.GroupBox4.Controls.Add(FluxoArtigo)
        FluxoArtigo.Controls.Add(Me.Label6)
        FluxoArtigo.Controls.Add(Me.LabelRstCodigoArtigo)
        FluxoArtigo.Controls.Add(Me.LabelRstDescricao)
        FluxoArtigo.SetFlowBreak(Me.LabelRstDescricao, True)
        FluxoArtigo.Controls.Add(Me.Label7)
        FluxoArtigo.Controls.Add(Me.LabelRstQtdEnc)
        FluxoArtigo.Controls.Add(Me.Label8)
        FluxoArtigo.Controls.Add(Me.LabelRstQtdSat)
        FluxoArtigo.Controls.Add(Me.Label9)
        FluxoArtigo.Controls.Add(Me.LabelRstQtdPend)
        FluxoArtigo.SetFlowBreak(Me.LabelRstQtdPend, True)
        FluxoArtigo.Controls.Add(Me.Label11)
        FluxoArtigo.Controls.Add(Me.LabelRstQtdAcumulado)
        '
        'FluxoEtiqueta
        '
        FluxoEtiqueta.Dock = System.Windows.Forms.DockStyle.Top
        FluxoEtiqueta.Height = 140
        FluxoEtiqueta.Name = "FluxoEtiqueta"
        FluxoEtiqueta.Controls.Add(Me.Label10)
        FluxoEtiqueta.Controls.Add(Me.TextBoxRstLoteForn)
        FluxoEtiqueta.Controls.Add(Me.LabelRstLoteInterno)
        FluxoEtiqueta.SetFlowBreak(Me.LabelRstLoteInterno, True)
        FluxoEtiqueta.Controls.Add(Me.Label12)
        FluxoEtiqueta.Controls.Add(Me.DateTimePickerRstDataValidade)
        FluxoEtiqueta.SetFlowBreak(Me.DateTimePickerRstDataValidade, True)
        FluxoEtiqueta.Controls.Add(Me.Label13)
        FluxoEtiqueta.Controls.Add(Me.TextBoxRstQtdSSCC)
        FluxoEtiqueta.Controls.Add(Me.Label14)
        FluxoEtiqueta.Controls.Add(Me.TextBoxQtdEtiq)
        FluxoEtiqueta.SetFlowBreak(Me.TextBoxQtdEtiq, True)
        FluxoEtiqueta.Controls.Add(Me.Label16)
        FluxoEtiqueta.Controls.Add(Me.TextBoxRstArmazemDestino)
        FluxoEtiqueta.Controls.Add(Me.Label15)
        FluxoEtiqueta.Controls.Add(Me.ComboBoxRstLocalizacao)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9)
        Me.TableLayoutPanel1.Controls.Add(Me.CrystalClearButton3)
        Me.TableLayoutPanel1.Controls.Add(Me.CrystalClearButton4)
        Me.TableLayoutPanel1.Controls.Add(Me.CrystalClearButton5)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.LabelRstSSCC)
        Me.GroupBox5.Controls.Add(Me.LabelRstArtigoId)
        Me.GroupBox5.Controls.Add(Me.LabelRstNat)
        Me.GroupBox6.Controls.Add(Me.LabelRstNumLinha)
        Me.GroupBox6.Controls.Add(Me.LabelRstIdLinEnc)
        Me.GroupBox6.Controls.Add(Me.LabelRstDesc1)
        Me.GroupBox6.Controls.Add(Me.LabelRstDesc2)
        Me.GroupBox6.Controls.Add(Me.LabelRstDesc3)
        Me.GroupBox6.Controls.Add(Me.LabelRstArmazemEntrada)
        Me.GroupBox6.Controls.Add(Me.LabelRstGTIN)
        Me.GroupBox6.Controls.Add(Me.LabelRstCodTaxaIva)
        Me.GroupBox6.Controls.Add(Me.LabelRstTaxaIva)
        Me.GroupBox6.Controls.Add(Me.LabelRstPreçoUn)
        Me.GroupBox7.Controls.Add(Me.LabelRstIdCab)
        Me.GroupBox7.Controls.Add(Me.LabelRstIdTipoDocumento)
        Me.GroupBox7.Controls.Add(Me.LabelRstIdDepartamento)
        Me.GroupBox7.Controls.Add(Me.LabelRstDescCab)
        Me.GroupBox7.Controls.Add(Me.LabelRstCondPag)
        '
        'Panel_Conformidades
        '
        Me.Panel_Conformidades.Controls.Add(Me.GroupBox8)
        FluxoConformidades.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoConformidades.AutoScroll = True
        FluxoConformidades.Name = "FluxoConformidades"
        Me.GroupBox8.Controls.Add(FluxoConformidades)
        FluxoConformidades.Controls.Add(Me.GroupBoxP1)
        FluxoConformidades.SetFlowBreak(Me.GroupBoxP1, True)
        FluxoConformidades.Controls.Add(Me.GroupBoxP2)
        FluxoConformidades.SetFlowBreak(Me.GroupBoxP2, True)
        FluxoConformidades.Controls.Add(Me.GroupBoxP3)
        FluxoConformidades.SetFlowBreak(Me.GroupBoxP3, True)
        FluxoConformidades.Controls.Add(Me.GroupBoxP4)
        FluxoConformidades.SetFlowBreak(Me.GroupBoxP4, True)
        FluxoConformidades.Controls.Add(Me.GroupBoxP5)
        FluxoConformidades.SetFlowBreak(Me.GroupBoxP5, True)
        FluxoConformidades.Controls.Add(Me.GroupBoxP6)
        FluxoConformidades.SetFlowBreak(Me.GroupBoxP6, True)
        FluxoConformidades.Controls.Add(Me.Label21)
        FluxoConformidades.SetFlowBreak(Me.Label21, True)
        FluxoConformidades.Controls.Add(Me.TextBoxObs)
        FluxoConformidades.SetFlowBreak(Me.TextBoxObs, True)
        FluxoConformidades.Controls.Add(Me.Button11)
        FluxoConformidades.Controls.Add(Me.Button12)
        Me.GroupBoxP1.Controls.Add(Me.Label_Parametro1)
        Me.GroupBoxP1.Controls.Add(Me.Label60)
        Me.GroupBoxP1.Controls.Add(Me.RadioButton1_sim)
        Me.GroupBoxP1.Controls.Add(Me.RadioButton1_nao)
        Me.GroupBoxP2.Controls.Add(Me.Label_Parametro2)
        Me.GroupBoxP2.Controls.Add(Me.Label22)
        Me.GroupBoxP2.Controls.Add(Me.Label23)
        Me.GroupBoxP2.Controls.Add(Me.RadioButton2_sim)
        Me.GroupBoxP2.Controls.Add(Me.RadioButton2_nao1)
        Me.GroupBoxP2.Controls.Add(Me.RadioButton2_nao2)
        Me.GroupBoxP2.Controls.Add(Me.RadioButton2_na)
        Me.GroupBoxP3.Controls.Add(Me.Label_Parametro3)
        Me.GroupBoxP3.Controls.Add(Me.Label59)
        Me.GroupBoxP3.Controls.Add(Me.RadioButton3_sim)
        Me.GroupBoxP3.Controls.Add(Me.RadioButton3_nao)
        Me.GroupBoxP4.Controls.Add(Me.Label_Parametro4)
        Me.GroupBoxP4.Controls.Add(Me.Label62)
        Me.GroupBoxP4.Controls.Add(Me.RadioButton4_sim)
        Me.GroupBoxP4.Controls.Add(Me.RadioButton4_nao)
        Me.GroupBoxP4.Controls.Add(Me.RadioButton4_na)
        Me.GroupBoxP5.Controls.Add(Me.Label_Parametro5)
        Me.GroupBoxP5.Controls.Add(Me.Label65)
        Me.GroupBoxP5.Controls.Add(Me.RadioButton5_sim)
        Me.GroupBoxP5.Controls.Add(Me.RadioButton5_nao)
        Me.GroupBoxP5.Controls.Add(Me.RadioButton5_na)
        Me.GroupBoxP6.Controls.Add(Me.Label_Parametro6)
        Me.GroupBoxP6.Controls.Add(Me.Label67)
        Me.GroupBoxP6.Controls.Add(Me.RadioButton6_sim)
        Me.GroupBoxP6.Controls.Add(Me.RadioButton6_nao)
        '
        'FormRst2EntradaForn
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.Panel_Conformidades)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "FormRst2EntradaForn"
        Me.Text = "Entrada de Fornecedor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

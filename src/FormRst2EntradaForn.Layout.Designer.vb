Partial Class FormRst2EntradaForn

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        PainelEcra.Controls.Add(Me.ComboBoxRstLocalizacao)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "19"
        Me.Label19.AutoSize = True
        PainelEcra.Controls.Add(Me.Label19)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "18"
        Me.Label18.AutoSize = True
        PainelEcra.Controls.Add(Me.Label18)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "17"
        Me.Label17.AutoSize = True
        PainelEcra.Controls.Add(Me.Label17)
        '
        'TextBoxRstNumEnc
        '
        Me.TextBoxRstNumEnc.Name = "TextBoxRstNumEnc"
        Me.TextBoxRstNumEnc.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstNumEnc)
        '
        'LabelRstDataEntrega
        '
        Me.LabelRstDataEntrega.Name = "LabelRstDataEntrega"
        Me.LabelRstDataEntrega.Text = "Rst Data Entrega"
        Me.LabelRstDataEntrega.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDataEntrega)
        '
        'LabelDataEntrega
        '
        Me.LabelDataEntrega.Name = "LabelDataEntrega"
        Me.LabelDataEntrega.Text = "Data Entrega"
        Me.LabelDataEntrega.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelDataEntrega)
        '
        'LabelRstDocEntrada
        '
        Me.LabelRstDocEntrada.Name = "LabelRstDocEntrada"
        Me.LabelRstDocEntrada.Text = "Rst Doc Entrada"
        Me.LabelRstDocEntrada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDocEntrada)
        '
        'LabelRstNumEntrada
        '
        Me.LabelRstNumEntrada.Name = "LabelRstNumEntrada"
        Me.LabelRstNumEntrada.Text = "0"
        Me.LabelRstNumEntrada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstNumEntrada)
        '
        'ComboBoxRstTiposDocumento
        '
        Me.ComboBoxRstTiposDocumento.Name = "ComboBoxRstTiposDocumento"
        Me.ComboBoxRstTiposDocumento.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxRstTiposDocumento)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "20"
        Me.Label20.AutoSize = True
        PainelEcra.Controls.Add(Me.Label20)
        '
        'TextBoxRstDepartamento
        '
        Me.TextBoxRstDepartamento.Name = "TextBoxRstDepartamento"
        Me.TextBoxRstDepartamento.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstDepartamento)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 260)
        Me.Panel2.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel2)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "5"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox5)
        '
        'LabelRstSSCC
        '
        Me.LabelRstSSCC.Name = "LabelRstSSCC"
        Me.LabelRstSSCC.Text = "Rst SSCC"
        Me.LabelRstSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstSSCC)
        '
        'LabelRstArtigoId
        '
        Me.LabelRstArtigoId.Name = "LabelRstArtigoId"
        Me.LabelRstArtigoId.Text = "Rst Artigo Id"
        Me.LabelRstArtigoId.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstArtigoId)
        '
        'LabelRstNat
        '
        Me.LabelRstNat.Name = "LabelRstNat"
        Me.LabelRstNat.Text = "Rst Nat"
        Me.LabelRstNat.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstNat)
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "6"
        Me.GroupBox6.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox6)
        '
        'LabelRstDesc1
        '
        Me.LabelRstDesc1.Name = "LabelRstDesc1"
        Me.LabelRstDesc1.Text = "Rst Desc 1"
        Me.LabelRstDesc1.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDesc1)
        '
        'LabelRstDesc2
        '
        Me.LabelRstDesc2.Name = "LabelRstDesc2"
        Me.LabelRstDesc2.Text = "Rst Desc 2"
        Me.LabelRstDesc2.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDesc2)
        '
        'LabelRstArmazemEntrada
        '
        Me.LabelRstArmazemEntrada.Name = "LabelRstArmazemEntrada"
        Me.LabelRstArmazemEntrada.Text = "Rst Armazem Entrada"
        Me.LabelRstArmazemEntrada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstArmazemEntrada)
        '
        'LabelRstGTIN
        '
        Me.LabelRstGTIN.Name = "LabelRstGTIN"
        Me.LabelRstGTIN.Text = "Rst GTIN"
        Me.LabelRstGTIN.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGTIN)
        '
        'LabelRstDesc3
        '
        Me.LabelRstDesc3.Name = "LabelRstDesc3"
        Me.LabelRstDesc3.Text = "Rst Desc 3"
        Me.LabelRstDesc3.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDesc3)
        '
        'LabelRstCodTaxaIva
        '
        Me.LabelRstCodTaxaIva.Name = "LabelRstCodTaxaIva"
        Me.LabelRstCodTaxaIva.Text = "Rst Cod Taxa Iva"
        Me.LabelRstCodTaxaIva.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCodTaxaIva)
        '
        'LabelRstTaxaIva
        '
        Me.LabelRstTaxaIva.Name = "LabelRstTaxaIva"
        Me.LabelRstTaxaIva.Text = "Rst Taxa Iva"
        Me.LabelRstTaxaIva.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstTaxaIva)
        '
        'LabelRstIdLinEnc
        '
        Me.LabelRstIdLinEnc.Name = "LabelRstIdLinEnc"
        Me.LabelRstIdLinEnc.Text = "0"
        Me.LabelRstIdLinEnc.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstIdLinEnc)
        '
        'LabelRstPreçoUn
        '
        Me.LabelRstPreçoUn.Name = "LabelRstPreçoUn"
        Me.LabelRstPreçoUn.Text = "Rst Preço Un"
        Me.LabelRstPreçoUn.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstPreçoUn)
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "7"
        Me.GroupBox7.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox7)
        '
        'LabelRstIdDepartamento
        '
        Me.LabelRstIdDepartamento.Name = "LabelRstIdDepartamento"
        Me.LabelRstIdDepartamento.Text = "Rst Id Departamento"
        Me.LabelRstIdDepartamento.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstIdDepartamento)
        '
        'LabelRstIdTipoDocumento
        '
        Me.LabelRstIdTipoDocumento.Name = "LabelRstIdTipoDocumento"
        Me.LabelRstIdTipoDocumento.Text = ""
        Me.LabelRstIdTipoDocumento.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstIdTipoDocumento)
        '
        'LabelRstDescCab
        '
        Me.LabelRstDescCab.Name = "LabelRstDescCab"
        Me.LabelRstDescCab.Text = "Rst Desc Cab"
        Me.LabelRstDescCab.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDescCab)
        '
        'LabelRstCondPag
        '
        Me.LabelRstCondPag.Name = "LabelRstCondPag"
        Me.LabelRstCondPag.Text = "Rst Cond Pag"
        Me.LabelRstCondPag.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCondPag)
        '
        'LabelRstIdCab
        '
        Me.LabelRstIdCab.Name = "LabelRstIdCab"
        Me.LabelRstIdCab.Text = ""
        Me.LabelRstIdCab.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstIdCab)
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
        PainelEcra.Controls.Add(Me.LabelRstNumFornecedor)
        '
        'CrystalClearButton3
        '
        Me.CrystalClearButton3.Name = "CrystalClearButton3"
        Me.CrystalClearButton3.Text = "Crystal Clear Button 3"
        Me.CrystalClearButton3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.CrystalClearButton3)
        '
        'CrystalClearButton4
        '
        Me.CrystalClearButton4.Name = "CrystalClearButton4"
        Me.CrystalClearButton4.Text = "Crystal Clear Button 4"
        Me.CrystalClearButton4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.CrystalClearButton4)
        '
        'CrystalClearButton5
        '
        Me.CrystalClearButton5.Name = "CrystalClearButton5"
        Me.CrystalClearButton5.Text = "Crystal Clear Button 5"
        Me.CrystalClearButton5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.CrystalClearButton5)
        '
        'Panel_Conformidades
        '
        Me.Panel_Conformidades.Name = "Panel_Conformidades"
        Me.Panel_Conformidades.Size = New System.Drawing.Size(420, 260)
        Me.Panel_Conformidades.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel_Conformidades)
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "11"
        Me.Button11.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button11)
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "12"
        Me.Button12.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button12)
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Text = "8"
        Me.GroupBox8.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox8)
        '
        'GroupBoxP6
        '
        Me.GroupBoxP6.Name = "GroupBoxP6"
        Me.GroupBoxP6.Text = "P6"
        Me.GroupBoxP6.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxP6)
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "67"
        Me.Label67.AutoSize = True
        PainelEcra.Controls.Add(Me.Label67)
        '
        'Label_Parametro6
        '
        Me.Label_Parametro6.Name = "Label_Parametro6"
        Me.Label_Parametro6.Text = "Parametro 6"
        Me.Label_Parametro6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label_Parametro6)
        '
        'RadioButton6_sim
        '
        Me.RadioButton6_sim.Name = "RadioButton6_sim"
        Me.RadioButton6_sim.Text = "6 sim"
        Me.RadioButton6_sim.AutoSize = True
        Me.GroupBox6.Controls.Add(Me.RadioButton6_sim)
        '
        'RadioButton6_nao
        '
        Me.RadioButton6_nao.Name = "RadioButton6_nao"
        Me.RadioButton6_nao.Text = "6 nao"
        Me.RadioButton6_nao.AutoSize = True
        Me.GroupBox6.Controls.Add(Me.RadioButton6_nao)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "21"
        Me.Label21.AutoSize = True
        PainelEcra.Controls.Add(Me.Label21)
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxObs.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxObs)
        '
        'GroupBoxP5
        '
        Me.GroupBoxP5.Name = "GroupBoxP5"
        Me.GroupBoxP5.Text = "P5"
        Me.GroupBoxP5.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxP5)
        '
        'RadioButton5_na
        '
        Me.RadioButton5_na.Name = "RadioButton5_na"
        Me.RadioButton5_na.Text = "5 na"
        Me.RadioButton5_na.AutoSize = True
        Me.GroupBox5.Controls.Add(Me.RadioButton5_na)
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "65"
        Me.Label65.AutoSize = True
        PainelEcra.Controls.Add(Me.Label65)
        '
        'Label_Parametro5
        '
        Me.Label_Parametro5.Name = "Label_Parametro5"
        Me.Label_Parametro5.Text = "Parametro 5"
        Me.Label_Parametro5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label_Parametro5)
        '
        'RadioButton5_sim
        '
        Me.RadioButton5_sim.Name = "RadioButton5_sim"
        Me.RadioButton5_sim.Text = "5 sim"
        Me.RadioButton5_sim.AutoSize = True
        Me.GroupBox5.Controls.Add(Me.RadioButton5_sim)
        '
        'RadioButton5_nao
        '
        Me.RadioButton5_nao.Name = "RadioButton5_nao"
        Me.RadioButton5_nao.Text = "5 nao"
        Me.RadioButton5_nao.AutoSize = True
        Me.GroupBox5.Controls.Add(Me.RadioButton5_nao)
        '
        'GroupBoxP4
        '
        Me.GroupBoxP4.Name = "GroupBoxP4"
        Me.GroupBoxP4.Text = "P4"
        Me.GroupBoxP4.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxP4)
        '
        'RadioButton4_na
        '
        Me.RadioButton4_na.Name = "RadioButton4_na"
        Me.RadioButton4_na.Text = "4 na"
        Me.RadioButton4_na.AutoSize = True
        Me.GroupBoxP4.Controls.Add(Me.RadioButton4_na)
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "62"
        Me.Label62.AutoSize = True
        PainelEcra.Controls.Add(Me.Label62)
        '
        'Label_Parametro4
        '
        Me.Label_Parametro4.Name = "Label_Parametro4"
        Me.Label_Parametro4.Text = "Parametro 4"
        Me.Label_Parametro4.AutoSize = True
        PainelEcra.Controls.Add(Me.Label_Parametro4)
        '
        'RadioButton4_sim
        '
        Me.RadioButton4_sim.Name = "RadioButton4_sim"
        Me.RadioButton4_sim.Text = "4 sim"
        Me.RadioButton4_sim.AutoSize = True
        Me.GroupBoxP4.Controls.Add(Me.RadioButton4_sim)
        '
        'RadioButton4_nao
        '
        Me.RadioButton4_nao.Name = "RadioButton4_nao"
        Me.RadioButton4_nao.Text = "4 nao"
        Me.RadioButton4_nao.AutoSize = True
        Me.GroupBoxP4.Controls.Add(Me.RadioButton4_nao)
        '
        'GroupBoxP3
        '
        Me.GroupBoxP3.Name = "GroupBoxP3"
        Me.GroupBoxP3.Text = "P3"
        Me.GroupBoxP3.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxP3)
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
        'PanelDadosFor
        '
        Me.PanelDadosFor.Name = "PanelDadosFor"
        Me.PanelDadosFor.Size = New System.Drawing.Size(420, 260)
        Me.PanelDadosFor.AutoScroll = True
        PainelEcra.Controls.Add(Me.PanelDadosFor)
        '
        'LabelRstObs
        '
        Me.LabelRstObs.Name = "LabelRstObs"
        Me.LabelRstObs.Text = "Rst Obs"
        Me.LabelRstObs.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstObs)
        '
        'LabelObs
        '
        Me.LabelObs.Name = "LabelObs"
        Me.LabelObs.Text = "Obs"
        Me.LabelObs.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelObs)
        '
        'LabelRstCodigoPostal
        '
        Me.LabelRstCodigoPostal.Name = "LabelRstCodigoPostal"
        Me.LabelRstCodigoPostal.Text = "Rst Codigo Postal"
        Me.LabelRstCodigoPostal.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCodigoPostal)
        '
        'LabelRstMoradaLin1
        '
        Me.LabelRstMoradaLin1.Name = "LabelRstMoradaLin1"
        Me.LabelRstMoradaLin1.Text = "Rst Morada Lin 1"
        Me.LabelRstMoradaLin1.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstMoradaLin1)
        '
        'LabelRstNomeFornecedor
        '
        Me.LabelRstNomeFornecedor.Name = "LabelRstNomeFornecedor"
        Me.LabelRstNomeFornecedor.Text = "Rst Nome Fornecedor"
        Me.LabelRstNomeFornecedor.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstNomeFornecedor)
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
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "4"
        Me.Label4.AutoSize = True
        PainelEcra.Controls.Add(Me.Label4)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "3"
        Me.Label3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label3)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox2)
        '
        'FlowLayoutPanelEncomendas
        '
        Me.FlowLayoutPanelEncomendas.Name = "FlowLayoutPanelEncomendas"
        Me.FlowLayoutPanelEncomendas.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelEncomendas.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelEncomendas)
        '
        'DateTimePickerRstEntrega
        '
        Me.DateTimePickerRstEntrega.Name = "DateTimePickerRstEntrega"
        Me.DateTimePickerRstEntrega.Size = New System.Drawing.Size(180, 22)
        Me.DateTimePickerRstEntrega.Format = System.Windows.Forms.DateTimePickerFormat.Short
        PainelEcra.Controls.Add(Me.DateTimePickerRstEntrega)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'GroupBoxRstNossaEncomenda
        '
        Me.GroupBoxRstNossaEncomenda.Name = "GroupBoxRstNossaEncomenda"
        Me.GroupBoxRstNossaEncomenda.Text = "Rst Nossa Encomenda"
        Me.GroupBoxRstNossaEncomenda.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxRstNossaEncomenda)
        '
        'TextBoxRstFornecedor
        '
        Me.TextBoxRstFornecedor.Name = "TextBoxRstFornecedor"
        Me.TextBoxRstFornecedor.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstFornecedor)
        '
        'TextBoxRstNumDoc
        '
        Me.TextBoxRstNumDoc.Name = "TextBoxRstNumDoc"
        Me.TextBoxRstNumDoc.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstNumDoc)
        '
        'TextBoxRstMatricula
        '
        Me.TextBoxRstMatricula.Name = "TextBoxRstMatricula"
        Me.TextBoxRstMatricula.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstMatricula)
        '
        'LabelRstDescricao
        '
        Me.LabelRstDescricao.Name = "LabelRstDescricao"
        Me.LabelRstDescricao.Text = "Rst Descricao"
        Me.LabelRstDescricao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDescricao)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox4)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox3)
        '
        'CrystalClearButton1
        '
        Me.CrystalClearButton1.Name = "CrystalClearButton1"
        Me.CrystalClearButton1.Text = "Crystal Clear Button 1"
        Me.CrystalClearButton1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.CrystalClearButton1)
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "10"
        Me.Button10.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button10)
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "9"
        Me.Button9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button9)
        '
        'Button8
        '
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "8"
        Me.Button8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button8)
        '
        'Button7
        '
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "7"
        Me.Button7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button7)
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "6"
        Me.Button6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button6)
        '
        'Button5
        '
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "5"
        Me.Button5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button5)
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "4"
        Me.Button4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button4)
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "3"
        Me.Button3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button3)
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "2"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button2)
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "1"
        Me.Button1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button1)
        '
        'LabelRstNumLinha
        '
        Me.LabelRstNumLinha.Name = "LabelRstNumLinha"
        Me.LabelRstNumLinha.Text = "Rst Num Linha"
        Me.LabelRstNumLinha.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstNumLinha)
        '
        'TextBoxRstLoteForn
        '
        Me.TextBoxRstLoteForn.Name = "TextBoxRstLoteForn"
        Me.TextBoxRstLoteForn.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstLoteForn)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
        '
        'LabelRstLoteInterno
        '
        Me.LabelRstLoteInterno.Name = "LabelRstLoteInterno"
        Me.LabelRstLoteInterno.Text = "Rst Lote Interno"
        Me.LabelRstLoteInterno.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstLoteInterno)
        '
        'LabelRstQtdPend
        '
        Me.LabelRstQtdPend.Name = "LabelRstQtdPend"
        Me.LabelRstQtdPend.Text = "Rst Qtd Pend"
        Me.LabelRstQtdPend.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdPend)
        '
        'LabelRstQtdSat
        '
        Me.LabelRstQtdSat.Name = "LabelRstQtdSat"
        Me.LabelRstQtdSat.Text = "Rst Qtd Sat"
        Me.LabelRstQtdSat.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdSat)
        '
        'LabelRstQtdEnc
        '
        Me.LabelRstQtdEnc.Name = "LabelRstQtdEnc"
        Me.LabelRstQtdEnc.Text = "Rst Qtd Enc"
        Me.LabelRstQtdEnc.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdEnc)
        '
        'LabelRstCodigoArtigo
        '
        Me.LabelRstCodigoArtigo.Name = "LabelRstCodigoArtigo"
        Me.LabelRstCodigoArtigo.Text = "Rst Codigo Artigo"
        Me.LabelRstCodigoArtigo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCodigoArtigo)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "8"
        Me.Label8.AutoSize = True
        PainelEcra.Controls.Add(Me.Label8)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'FlowLayoutPanelRstSSCCRececionados
        '
        Me.FlowLayoutPanelRstSSCCRececionados.Name = "FlowLayoutPanelRstSSCCRececionados"
        Me.FlowLayoutPanelRstSSCCRececionados.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelRstSSCCRececionados.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelRstSSCCRececionados)
        '
        'CrystalClearButton2
        '
        Me.CrystalClearButton2.Name = "CrystalClearButton2"
        Me.CrystalClearButton2.Text = "Crystal Clear Button 2"
        Me.CrystalClearButton2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.CrystalClearButton2)
        '
        'FlowLayoutPanelRstLinhasEncomenda
        '
        Me.FlowLayoutPanelRstLinhasEncomenda.Name = "FlowLayoutPanelRstLinhasEncomenda"
        Me.FlowLayoutPanelRstLinhasEncomenda.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelRstLinhasEncomenda.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelRstLinhasEncomenda)
        '
        'TextBoxQtdEtiq
        '
        Me.TextBoxQtdEtiq.Name = "TextBoxQtdEtiq"
        Me.TextBoxQtdEtiq.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtdEtiq)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "14"
        Me.Label14.AutoSize = True
        PainelEcra.Controls.Add(Me.Label14)
        '
        'TextBoxRstQtdSSCC
        '
        Me.TextBoxRstQtdSSCC.Name = "TextBoxRstQtdSSCC"
        Me.TextBoxRstQtdSSCC.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstQtdSSCC)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "13"
        Me.Label13.AutoSize = True
        PainelEcra.Controls.Add(Me.Label13)
        '
        'DateTimePickerRstDataValidade
        '
        Me.DateTimePickerRstDataValidade.Name = "DateTimePickerRstDataValidade"
        Me.DateTimePickerRstDataValidade.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.DateTimePickerRstDataValidade)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "12"
        Me.Label12.AutoSize = True
        PainelEcra.Controls.Add(Me.Label12)
        '
        'LabelRstQtdAcumulado
        '
        Me.LabelRstQtdAcumulado.Name = "LabelRstQtdAcumulado"
        Me.LabelRstQtdAcumulado.Text = "Rst Qtd Acumulado"
        Me.LabelRstQtdAcumulado.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdAcumulado)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'CrystalClearButton7
        '
        Me.CrystalClearButton7.Name = "CrystalClearButton7"
        Me.CrystalClearButton7.Text = "Crystal Clear Button 7"
        Me.CrystalClearButton7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.CrystalClearButton7)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "16"
        Me.Label16.AutoSize = True
        PainelEcra.Controls.Add(Me.Label16)
        '
        'TextBoxRstArmazemDestino
        '
        Me.TextBoxRstArmazemDestino.Name = "TextBoxRstArmazemDestino"
        Me.TextBoxRstArmazemDestino.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstArmazemDestino)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "15"
        Me.Label15.AutoSize = True
        PainelEcra.Controls.Add(Me.Label15)
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "59"
        Me.Label59.AutoSize = True
        PainelEcra.Controls.Add(Me.Label59)
        '
        'Label_Parametro3
        '
        Me.Label_Parametro3.Name = "Label_Parametro3"
        Me.Label_Parametro3.Text = "Parametro 3"
        Me.Label_Parametro3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label_Parametro3)
        '
        'RadioButton3_sim
        '
        Me.RadioButton3_sim.Name = "RadioButton3_sim"
        Me.RadioButton3_sim.Text = "3 sim"
        Me.RadioButton3_sim.AutoSize = True
        Me.GroupBoxP3.Controls.Add(Me.RadioButton3_sim)
        '
        'RadioButton3_nao
        '
        Me.RadioButton3_nao.Name = "RadioButton3_nao"
        Me.RadioButton3_nao.Text = "3 nao"
        Me.RadioButton3_nao.AutoSize = True
        Me.GroupBoxP3.Controls.Add(Me.RadioButton3_nao)
        '
        'GroupBoxP2
        '
        Me.GroupBoxP2.Name = "GroupBoxP2"
        Me.GroupBoxP2.Text = "P2"
        Me.GroupBoxP2.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxP2)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "22"
        Me.Label22.AutoSize = True
        PainelEcra.Controls.Add(Me.Label22)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "23"
        Me.Label23.AutoSize = True
        PainelEcra.Controls.Add(Me.Label23)
        '
        'Label_Parametro2
        '
        Me.Label_Parametro2.Name = "Label_Parametro2"
        Me.Label_Parametro2.Text = "Parametro 2"
        Me.Label_Parametro2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label_Parametro2)
        '
        'RadioButton2_sim
        '
        Me.RadioButton2_sim.Name = "RadioButton2_sim"
        Me.RadioButton2_sim.Text = "2 sim"
        Me.RadioButton2_sim.AutoSize = True
        Me.Panel2.Controls.Add(Me.RadioButton2_sim)
        '
        'RadioButton2_na
        '
        Me.RadioButton2_na.Name = "RadioButton2_na"
        Me.RadioButton2_na.Text = "2 na"
        Me.RadioButton2_na.AutoSize = True
        Me.Panel2.Controls.Add(Me.RadioButton2_na)
        '
        'RadioButton2_nao2
        '
        Me.RadioButton2_nao2.Name = "RadioButton2_nao2"
        Me.RadioButton2_nao2.Text = "2 nao 2"
        Me.RadioButton2_nao2.AutoSize = True
        Me.Panel2.Controls.Add(Me.RadioButton2_nao2)
        '
        'RadioButton2_nao1
        '
        Me.RadioButton2_nao1.Name = "RadioButton2_nao1"
        Me.RadioButton2_nao1.Text = "2 nao 1"
        Me.RadioButton2_nao1.AutoSize = True
        Me.Panel2.Controls.Add(Me.RadioButton2_nao1)
        '
        'GroupBoxP1
        '
        Me.GroupBoxP1.Name = "GroupBoxP1"
        Me.GroupBoxP1.Text = "P1"
        Me.GroupBoxP1.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxP1)
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "60"
        Me.Label60.AutoSize = True
        PainelEcra.Controls.Add(Me.Label60)
        '
        'Label_Parametro1
        '
        Me.Label_Parametro1.Name = "Label_Parametro1"
        Me.Label_Parametro1.Text = "Parametro 1"
        Me.Label_Parametro1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label_Parametro1)
        '
        'RadioButton1_sim
        '
        Me.RadioButton1_sim.Name = "RadioButton1_sim"
        Me.RadioButton1_sim.Text = "1 sim"
        Me.RadioButton1_sim.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.RadioButton1_sim)
        '
        'RadioButton1_nao
        '
        Me.RadioButton1_nao.Name = "RadioButton1_nao"
        Me.RadioButton1_nao.Text = "1 nao"
        Me.RadioButton1_nao.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.RadioButton1_nao)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "24"
        Me.Label24.AutoSize = True
        PainelEcra.Controls.Add(Me.Label24)
        '
        'CrystalClearCheckBoxCertificado
        '
        Me.CrystalClearCheckBoxCertificado.Name = "CrystalClearCheckBoxCertificado"
        Me.CrystalClearCheckBoxCertificado.Text = "Crystal Clear Check Box Certificado"
        Me.CrystalClearCheckBoxCertificado.AutoSize = True
        PainelEcra.Controls.Add(Me.CrystalClearCheckBoxCertificado)
        '
        'ToolTip1
        '
        '
        'CheckBox_Gots
        '
        Me.CheckBox_Gots.Name = "CheckBox_Gots"
        Me.CheckBox_Gots.Text = "Gots"
        Me.CheckBox_Gots.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBox_Gots)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormRst2EntradaForn
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormRst2EntradaForn"
        Me.Text = "Entrada Forn"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class FormRst3CozinhaCores

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.BtnP6 = New System.Windows.Forms.Button()
        Me.BtnP7 = New System.Windows.Forms.Button()
        Me.BtnP8 = New System.Windows.Forms.Button()
        Me.BtnP9 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BtnC1 = New System.Windows.Forms.Button()
        Me.BtnC2 = New System.Windows.Forms.Button()
        Me.BtnC3 = New System.Windows.Forms.Button()
        Me.BtnC4 = New System.Windows.Forms.Button()
        Me.BtnC5 = New System.Windows.Forms.Button()
        Me.BtnC6 = New System.Windows.Forms.Button()
        Me.BtnC7 = New System.Windows.Forms.Button()
        Me.BtnC8 = New System.Windows.Forms.Button()
        Me.BtnC9 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnE2 = New System.Windows.Forms.Button()
        Me.BtnX = New System.Windows.Forms.Button()
        Me.BtnDec = New System.Windows.Forms.Button()
        Me.Btn0 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn9 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.DataGridViewFormula = New DataGridView()
        Me.ButtonAdicionar = New Button()
        Me.TextBox2 = New TextBox()
        Me.Label19 = New Label()
        Me.TextBox1 = New TextBox()
        Me.Label8 = New Label()
        Me.ButtonBalde = New Button()
        Me.TextBoxCodArtigo = New TextBox()
        Me.Label20 = New Label()
        Me.LabelTotalBalanca = New Label()
        Me.LabelUltimaAdicao = New Label()
        Me.LabelRstPesoBalde = New Label()
        Me.Label12 = New Label()
        Me.Label13 = New Label()
        Me.Label16 = New Label()
        Me.Panel2 = New Panel()
        Me.GroupBox4 = New GroupBox()
        Me.FlowLayoutPanelBaldesEmAberto = New FlowLayoutPanel()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        Me.BtnEliminaSSCC = New Button()
        Me.BtnUp = New Button()
        Me.BtnDown = New Button()
        Me.ComboBoxArmazem = New ComboBox()
        Me.Label17 = New Label()
        Me.TimerBalanca = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.TabPage9 = New TabPage()
        Me.LabelFormula = New Label()
        Me.PanelRstPastas = New Panel()
        Me.GroupBoxArtigos = New GroupBox()
        Me.FlowLayoutPanelArtigos = New FlowLayoutPanel()
        Me.Panel10 = New Panel()
        Me.Label1 = New Label()
        Me.LabelTotalBalancaProd = New Label()
        Me.LabelUltimaAdicaoProd = New Label()
        Me.LabelPesoBaldeProd = New Label()
        Me.Label24 = New Label()
        Me.Label25 = New Label()
        Me.TableLayoutPadPanelProd = New TableLayoutPanel()
        Me.Button26 = New Button()
        Me.Button28 = New Button()
        Me.Button29 = New Button()
        Me.Button30 = New Button()
        Me.Button31 = New Button()
        Me.Button32 = New Button()
        Me.Button33 = New Button()
        Me.Button34 = New Button()
        Me.Button35 = New Button()
        Me.Button36 = New Button()
        Me.Button37 = New Button()
        Me.Button38 = New Button()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.btnPC1 = New Button()
        Me.btnPC2 = New Button()
        Me.btnPC3 = New Button()
        Me.btnPC4 = New Button()
        Me.btnPC5 = New Button()
        Me.btnPC6 = New Button()
        Me.btnPC7 = New Button()
        Me.btnPC8 = New Button()
        Me.btnPC9 = New Button()
        Me.btnPE0 = New Button()
        Me.DataGridViewProdInterna = New DataGridView()
        Me.ButtonGravaProd = New Button()
        Me.Label26 = New Label()
        Me.TextBoxCodArtigoProd = New TextBox()
        Me.ButtonBaldeProd = New Button()
        Me.ButtonAdicionarProd = New Button()
        Me.ComboBoxArmazemProd = New ComboBox()
        Me.Label27 = New Label()
        Me.LabelSSCCProd = New Label()
        Me.Label30 = New Label()
        Me.TableLayoutPanel5 = New TableLayoutPanel()
        Me.BtnEliminaSSCCProd = New Button()
        Me.BtnUpProd = New Button()
        Me.BtnDownProd = New Button()
        Me.btnPB0 = New Button()
        Me.LabelDocEti = New Label()
        Me.ArtigoProd = New DataGridViewTextBoxColumn()
        Me.SSCCProd = New DataGridViewTextBoxColumn()
        Me.QtdProd = New DataGridViewTextBoxColumn()
        Me.LabelRstQtdBalde = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBoxQtdNova = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LabelQtdARetirar = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.ComboBoxAno = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ButtonMostraMaisAmostras = New System.Windows.Forms.Button()
        Me.ComboBoxAnoAprov = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ButtonMostraMaisAprov = New System.Windows.Forms.Button()
        Me.FlowLayoutPanelDesenhosAprv = New System.Windows.Forms.FlowLayoutPanel()
        Me.Art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtdFalta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Percentagem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Obs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Artigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SSCC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qtd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.LabelArtigoProd = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ButtonImprimeTeste = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnEliminaSSCCTeste = New System.Windows.Forms.Button()
        Me.BtnUpTeste = New System.Windows.Forms.Button()
        Me.BtnDownTeste = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnTB0 = New System.Windows.Forms.Button()
        Me.BtnTP1 = New System.Windows.Forms.Button()
        Me.BtnTP2 = New System.Windows.Forms.Button()
        Me.BtnTP3 = New System.Windows.Forms.Button()
        Me.BtnTP4 = New System.Windows.Forms.Button()
        Me.BtnTP5 = New System.Windows.Forms.Button()
        Me.BtnTP6 = New System.Windows.Forms.Button()
        Me.BtnTP7 = New System.Windows.Forms.Button()
        Me.BtnTP8 = New System.Windows.Forms.Button()
        Me.BtnTP9 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.BtnTC1 = New System.Windows.Forms.Button()
        Me.BtnTC2 = New System.Windows.Forms.Button()
        Me.BtnTC3 = New System.Windows.Forms.Button()
        Me.BtnTC4 = New System.Windows.Forms.Button()
        Me.BtnTC5 = New System.Windows.Forms.Button()
        Me.BtnTC6 = New System.Windows.Forms.Button()
        Me.BtnTC7 = New System.Windows.Forms.Button()
        Me.BtnTC8 = New System.Windows.Forms.Button()
        Me.BtnTC9 = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.BtnTE0 = New System.Windows.Forms.Button()
        Me.LabelSSCCTeste = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ComboBoxArmazemTeste = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextBoxCodArtigoTeste = New System.Windows.Forms.TextBox()
        Me.ButtonBaldeTeste = New System.Windows.Forms.Button()
        Me.ButtonAdicionarTeste = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LabelTotalBalancaTeste = New System.Windows.Forms.Label()
        Me.LabelUltimaAdicaoTeste = New System.Windows.Forms.Label()
        Me.LabelPesoBaldeTeste = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TableLayoutPadPanelTeste = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnTX = New System.Windows.Forms.Button()
        Me.BtnTDec = New System.Windows.Forms.Button()
        Me.BtnT0 = New System.Windows.Forms.Button()
        Me.BtnT3 = New System.Windows.Forms.Button()
        Me.BtnT2 = New System.Windows.Forms.Button()
        Me.BtnT1 = New System.Windows.Forms.Button()
        Me.BtnT6 = New System.Windows.Forms.Button()
        Me.BtnT5 = New System.Windows.Forms.Button()
        Me.BtnT4 = New System.Windows.Forms.Button()
        Me.BtnT9 = New System.Windows.Forms.Button()
        Me.BtnT8 = New System.Windows.Forms.Button()
        Me.BtnT7 = New System.Windows.Forms.Button()
        Me.DataGridViewTeste = New System.Windows.Forms.DataGridView()
        Me.ButtonGravaTeste = New System.Windows.Forms.Button()
        Me.IdLin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckBoxTodosDesenhos = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTodosDesenhosAprov = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutDesenhosPercentagem = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LabelCodDesenhoPai = New System.Windows.Forms.Label()
        Me.LabelPesoDesperdicioMisturador = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.LabelPesoDesperdicioMisturadorProd = New Label()
        Me.Label51 = New Label()
        Me.LabelPesoDesperdicioMisturadorTeste = New Label()
        Me.Label55 = New Label()
        Me.ButtonAcertoMisturaProd = New Button()
        Me.ButtonAcertoMisturaProdInt = New Button()
        Me.ButtonAcertoMisturaTestes = New Button()
        Me.Label54 = New Label()
        Me.LabelCadernoEncargos = New Label()
        Me.LabelSSCCAssociado = New Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.ButtonAtivaBalanca = New System.Windows.Forms.Button()
        Me.ButtonCarregaBaldesAbertos = New System.Windows.Forms.Button()
        Me.ButtonGrava = New System.Windows.Forms.Button()
        Me.ButtonImprime = New System.Windows.Forms.Button()
        Me.ButtonDesassociarFormula = New System.Windows.Forms.Button()
        Me.ButtonEditarFormula = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ButtonAssociarFormula = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelPesoBalanca = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanelClientes = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBoxDesenho = New System.Windows.Forms.PictureBox()
        Me.LabelVersao = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelDescDesenho = New System.Windows.Forms.Label()
        Me.LabelCodDesenho = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelNomeCliente = New System.Windows.Forms.Label()
        Me.LabelCodCliente = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelAmostras = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelDesenhosProd = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelObsVersao = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanelVersoes = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanelCamadas = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelCamada = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LabelArtigo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabelSSCC = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanelPad = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.DataGridViewConsumos = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnE1 = New System.Windows.Forms.Button()
        Me.BtnP1 = New System.Windows.Forms.Button()
        Me.BtnP2 = New System.Windows.Forms.Button()
        Me.BtnP3 = New System.Windows.Forms.Button()
        Me.BtnP4 = New System.Windows.Forms.Button()
        Me.BtnP5 = New System.Windows.Forms.Button()
        Me.LoteProd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonImprimeProd = New System.Windows.Forms.Button()
        Me.PanelQtdPlaneada = New System.Windows.Forms.Panel()
        Me.ButtonValidaQtdPlaneada = New System.Windows.Forms.Button()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.TextBoxQtdPlaneada = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelQtdPlaneada = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ButtonCancelaQtdPlaneada = New System.Windows.Forms.Button()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextBoxSSCC = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ButtonQuebra = New System.Windows.Forms.Button()
        Me.ButtonConsumoProducao = New System.Windows.Forms.Button()
        Me.ButtonEliminaDesperdicio = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ButtonCancelaBaixa = New System.Windows.Forms.Button()
        Me.ButtonValidaBaixa = New System.Windows.Forms.Button()
        Me.LabelQtdAtual = New System.Windows.Forms.Label()
        Me.LabelQtdBalde = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PanelRstEtiqueta = New System.Windows.Forms.Panel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.LabelRstArmazem = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LabelRstCodArtigo = New System.Windows.Forms.Label()
        Me.LabelRstQtd = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LabelRstLote = New System.Windows.Forms.Label()
        Me.LabelRstRequezição = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LabelRstEncomenda = New System.Windows.Forms.Label()
        Me.LabelRstDataValidade = New System.Windows.Forms.Label()
        Me.LabelRstSSCC = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.LabelRstSSCCOld = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LabelRstDescritivo = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.LabelRstEliminado = New System.Windows.Forms.Label()
        Me.LabelRstCodBarSSCC = New System.Windows.Forms.Label()
        Me.LabelRstEtiNomeEmpresa = New System.Windows.Forms.Label()
        Me.ButtonAsocciar = New Button()
        Me.LabelPesoAssociado = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BtnP6
        '
        Me.BtnP6.Name = "BtnP6"
        Me.BtnP6.Text = "P6"
        Me.BtnP6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP6)
        '
        'BtnP7
        '
        Me.BtnP7.Name = "BtnP7"
        Me.BtnP7.Text = "P7"
        Me.BtnP7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP7)
        '
        'BtnP8
        '
        Me.BtnP8.Name = "BtnP8"
        Me.BtnP8.Text = "P8"
        Me.BtnP8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP8)
        '
        'BtnP9
        '
        Me.BtnP9.Name = "BtnP9"
        Me.BtnP9.Text = "P9"
        Me.BtnP9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP9)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "14"
        Me.Label14.AutoSize = True
        PainelEcra.Controls.Add(Me.Label14)
        '
        'BtnC1
        '
        Me.BtnC1.Name = "BtnC1"
        Me.BtnC1.Text = "C1"
        Me.BtnC1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC1)
        '
        'BtnC2
        '
        Me.BtnC2.Name = "BtnC2"
        Me.BtnC2.Text = "C2"
        Me.BtnC2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC2)
        '
        'BtnC3
        '
        Me.BtnC3.Name = "BtnC3"
        Me.BtnC3.Text = "C3"
        Me.BtnC3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC3)
        '
        'BtnC4
        '
        Me.BtnC4.Name = "BtnC4"
        Me.BtnC4.Text = "C4"
        Me.BtnC4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC4)
        '
        'BtnC5
        '
        Me.BtnC5.Name = "BtnC5"
        Me.BtnC5.Text = "C5"
        Me.BtnC5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC5)
        '
        'BtnC6
        '
        Me.BtnC6.Name = "BtnC6"
        Me.BtnC6.Text = "C6"
        Me.BtnC6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC6)
        '
        'BtnC7
        '
        Me.BtnC7.Name = "BtnC7"
        Me.BtnC7.Text = "C7"
        Me.BtnC7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC7)
        '
        'BtnC8
        '
        Me.BtnC8.Name = "BtnC8"
        Me.BtnC8.Text = "C8"
        Me.BtnC8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC8)
        '
        'BtnC9
        '
        Me.BtnC9.Name = "BtnC9"
        Me.BtnC9.Text = "C9"
        Me.BtnC9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnC9)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "15"
        Me.Label15.AutoSize = True
        PainelEcra.Controls.Add(Me.Label15)
        '
        'BtnE2
        '
        Me.BtnE2.Name = "BtnE2"
        Me.BtnE2.Text = "E2"
        Me.BtnE2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnE2)
        '
        'BtnX
        '
        Me.BtnX.Name = "BtnX"
        Me.BtnX.Text = "X"
        Me.BtnX.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnX)
        '
        'BtnDec
        '
        Me.BtnDec.Name = "BtnDec"
        Me.BtnDec.Text = "Dec"
        Me.BtnDec.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnDec)
        '
        'Btn0
        '
        Me.Btn0.Name = "Btn0"
        Me.Btn0.Text = "0"
        Me.Btn0.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn0)
        '
        'Btn3
        '
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Text = "3"
        Me.Btn3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn3)
        '
        'Btn2
        '
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Text = "2"
        Me.Btn2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn2)
        '
        'Btn1
        '
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Text = "1"
        Me.Btn1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn1)
        '
        'Btn6
        '
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Text = "6"
        Me.Btn6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn6)
        '
        'Btn5
        '
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Text = "5"
        Me.Btn5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn5)
        '
        'Btn4
        '
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Text = "4"
        Me.Btn4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn4)
        '
        'Btn9
        '
        Me.Btn9.Name = "Btn9"
        Me.Btn9.Text = "9"
        Me.Btn9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn9)
        '
        'Btn8
        '
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Text = "8"
        Me.Btn8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn8)
        '
        'Btn7
        '
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Text = "7"
        Me.Btn7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Btn7)
        '
        'DataGridViewFormula
        '
        Me.DataGridViewFormula.Name = "DataGridViewFormula"
        Me.DataGridViewFormula.AllowUserToAddRows = False
        Me.DataGridViewFormula.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewFormula)
        '
        'ButtonAdicionar
        '
        Me.ButtonAdicionar.Name = "ButtonAdicionar"
        Me.ButtonAdicionar.Text = "Adicionar"
        Me.ButtonAdicionar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAdicionar)
        '
        'TextBox2
        '
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBox2)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "19"
        Me.Label19.AutoSize = True
        PainelEcra.Controls.Add(Me.Label19)
        '
        'TextBox1
        '
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBox1)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "8"
        Me.Label8.AutoSize = True
        PainelEcra.Controls.Add(Me.Label8)
        '
        'ButtonBalde
        '
        Me.ButtonBalde.Name = "ButtonBalde"
        Me.ButtonBalde.Text = "Balde"
        Me.ButtonBalde.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonBalde)
        '
        'TextBoxCodArtigo
        '
        Me.TextBoxCodArtigo.Name = "TextBoxCodArtigo"
        Me.TextBoxCodArtigo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCodArtigo)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "20"
        Me.Label20.AutoSize = True
        PainelEcra.Controls.Add(Me.Label20)
        '
        'LabelTotalBalanca
        '
        Me.LabelTotalBalanca.Name = "LabelTotalBalanca"
        Me.LabelTotalBalanca.Text = "0"
        Me.LabelTotalBalanca.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelTotalBalanca)
        '
        'LabelUltimaAdicao
        '
        Me.LabelUltimaAdicao.Name = "LabelUltimaAdicao"
        Me.LabelUltimaAdicao.Text = "0"
        Me.LabelUltimaAdicao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelUltimaAdicao)
        '
        'LabelRstPesoBalde
        '
        Me.LabelRstPesoBalde.Name = "LabelRstPesoBalde"
        Me.LabelRstPesoBalde.Text = "0"
        Me.LabelRstPesoBalde.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstPesoBalde)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "12"
        Me.Label12.AutoSize = True
        PainelEcra.Controls.Add(Me.Label12)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "13"
        Me.Label13.AutoSize = True
        PainelEcra.Controls.Add(Me.Label13)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "16"
        Me.Label16.AutoSize = True
        PainelEcra.Controls.Add(Me.Label16)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 260)
        Me.Panel2.AutoScroll = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 260)
        '
        'FlowLayoutPanelBaldesEmAberto
        '
        Me.FlowLayoutPanelBaldesEmAberto.Name = "FlowLayoutPanelBaldesEmAberto"
        Me.FlowLayoutPanelBaldesEmAberto.AutoScroll = True
        Me.FlowLayoutPanelBaldesEmAberto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage11.Controls.Add(Me.FlowLayoutPanelBaldesEmAberto)
        Me.FlowLayoutPanelBaldesEmAberto.BringToFront()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel2.AutoScroll = True
        '
        'BtnEliminaSSCC
        '
        Me.BtnEliminaSSCC.Name = "BtnEliminaSSCC"
        Me.BtnEliminaSSCC.Text = "Elimina SSCC"
        Me.BtnEliminaSSCC.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnEliminaSSCC)
        '
        'BtnUp
        '
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Text = "Up"
        Me.BtnUp.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnUp)
        '
        'BtnDown
        '
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Text = "Down"
        Me.BtnDown.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnDown)
        '
        'ComboBoxArmazem
        '
        Me.ComboBoxArmazem.Name = "ComboBoxArmazem"
        Me.ComboBoxArmazem.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxArmazem)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "17"
        Me.Label17.AutoSize = True
        PainelEcra.Controls.Add(Me.Label17)
        '
        'TimerBalanca
        '
        Me.TimerBalanca.Interval = 500
        '
        'ToolTip1
        '
        '
        'TabPage9
        '
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Text = "Produção"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'LabelFormula
        '
        Me.LabelFormula.Name = "LabelFormula"
        Me.LabelFormula.Text = "Formula"
        Me.LabelFormula.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelFormula)
        '
        'PanelRstPastas
        '
        Me.PanelRstPastas.Name = "PanelRstPastas"
        Me.PanelRstPastas.Size = New System.Drawing.Size(420, 260)
        Me.PanelRstPastas.AutoScroll = True
        '
        'GroupBoxArtigos
        '
        Me.GroupBoxArtigos.Name = "GroupBoxArtigos"
        Me.GroupBoxArtigos.Text = "Artigos"
        Me.GroupBoxArtigos.Size = New System.Drawing.Size(420, 260)
        '
        'FlowLayoutPanelArtigos
        '
        Me.FlowLayoutPanelArtigos.Name = "FlowLayoutPanelArtigos"
        Me.FlowLayoutPanelArtigos.AutoScroll = True
        Me.FlowLayoutPanelArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage9.Controls.Add(Me.FlowLayoutPanelArtigos)
        Me.FlowLayoutPanelArtigos.BringToFront()
        '
        'Panel10
        '
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(420, 260)
        Me.Panel10.AutoScroll = True
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'LabelTotalBalancaProd
        '
        Me.LabelTotalBalancaProd.Name = "LabelTotalBalancaProd"
        Me.LabelTotalBalancaProd.Text = "0"
        Me.LabelTotalBalancaProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelTotalBalancaProd)
        '
        'LabelUltimaAdicaoProd
        '
        Me.LabelUltimaAdicaoProd.Name = "LabelUltimaAdicaoProd"
        Me.LabelUltimaAdicaoProd.Text = "0"
        Me.LabelUltimaAdicaoProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelUltimaAdicaoProd)
        '
        'LabelPesoBaldeProd
        '
        Me.LabelPesoBaldeProd.Name = "LabelPesoBaldeProd"
        Me.LabelPesoBaldeProd.Text = "0"
        Me.LabelPesoBaldeProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoBaldeProd)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "24"
        Me.Label24.AutoSize = True
        PainelEcra.Controls.Add(Me.Label24)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "25"
        Me.Label25.AutoSize = True
        PainelEcra.Controls.Add(Me.Label25)
        '
        'TableLayoutPadPanelProd
        '
        Me.TableLayoutPadPanelProd.Name = "TableLayoutPadPanelProd"
        Me.TableLayoutPadPanelProd.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPadPanelProd.AutoScroll = True
        '
        'Button26
        '
        Me.Button26.Name = "Button26"
        Me.Button26.Text = "26"
        Me.Button26.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button26)
        '
        'Button28
        '
        Me.Button28.Name = "Button28"
        Me.Button28.Text = "28"
        Me.Button28.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button28)
        '
        'Button29
        '
        Me.Button29.Name = "Button29"
        Me.Button29.Text = "29"
        Me.Button29.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button29)
        '
        'Button30
        '
        Me.Button30.Name = "Button30"
        Me.Button30.Text = "30"
        Me.Button30.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button30)
        '
        'Button31
        '
        Me.Button31.Name = "Button31"
        Me.Button31.Text = "31"
        Me.Button31.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button31)
        '
        'Button32
        '
        Me.Button32.Name = "Button32"
        Me.Button32.Text = "32"
        Me.Button32.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button32)
        '
        'Button33
        '
        Me.Button33.Name = "Button33"
        Me.Button33.Text = "33"
        Me.Button33.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button33)
        '
        'Button34
        '
        Me.Button34.Name = "Button34"
        Me.Button34.Text = "34"
        Me.Button34.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button34)
        '
        'Button35
        '
        Me.Button35.Name = "Button35"
        Me.Button35.Text = "35"
        Me.Button35.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button35)
        '
        'Button36
        '
        Me.Button36.Name = "Button36"
        Me.Button36.Text = "36"
        Me.Button36.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button36)
        '
        'Button37
        '
        Me.Button37.Name = "Button37"
        Me.Button37.Text = "37"
        Me.Button37.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button37)
        '
        'Button38
        '
        Me.Button38.Name = "Button38"
        Me.Button38.Text = "38"
        Me.Button38.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button38)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel3.AutoScroll = True
        '
        'btnPC1
        '
        Me.btnPC1.Name = "btnPC1"
        Me.btnPC1.Text = "PC1"
        Me.btnPC1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC1)
        '
        'btnPC2
        '
        Me.btnPC2.Name = "btnPC2"
        Me.btnPC2.Text = "PC2"
        Me.btnPC2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC2)
        '
        'btnPC3
        '
        Me.btnPC3.Name = "btnPC3"
        Me.btnPC3.Text = "PC3"
        Me.btnPC3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC3)
        '
        'btnPC4
        '
        Me.btnPC4.Name = "btnPC4"
        Me.btnPC4.Text = "PC4"
        Me.btnPC4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC4)
        '
        'btnPC5
        '
        Me.btnPC5.Name = "btnPC5"
        Me.btnPC5.Text = "PC5"
        Me.btnPC5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC5)
        '
        'btnPC6
        '
        Me.btnPC6.Name = "btnPC6"
        Me.btnPC6.Text = "PC6"
        Me.btnPC6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC6)
        '
        'btnPC7
        '
        Me.btnPC7.Name = "btnPC7"
        Me.btnPC7.Text = "PC7"
        Me.btnPC7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC7)
        '
        'btnPC8
        '
        Me.btnPC8.Name = "btnPC8"
        Me.btnPC8.Text = "PC8"
        Me.btnPC8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC8)
        '
        'btnPC9
        '
        Me.btnPC9.Name = "btnPC9"
        Me.btnPC9.Text = "PC9"
        Me.btnPC9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPC9)
        '
        'btnPE0
        '
        Me.btnPE0.Name = "btnPE0"
        Me.btnPE0.Text = "PE0"
        Me.btnPE0.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPE0)
        '
        'DataGridViewProdInterna
        '
        Me.DataGridViewProdInterna.Name = "DataGridViewProdInterna"
        Me.DataGridViewProdInterna.AllowUserToAddRows = False
        Me.DataGridViewProdInterna.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewProdInterna)
        '
        'ButtonGravaProd
        '
        Me.ButtonGravaProd.Name = "ButtonGravaProd"
        Me.ButtonGravaProd.Text = "Grava Prod"
        Me.ButtonGravaProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonGravaProd)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "26"
        Me.Label26.AutoSize = True
        PainelEcra.Controls.Add(Me.Label26)
        '
        'TextBoxCodArtigoProd
        '
        Me.TextBoxCodArtigoProd.Name = "TextBoxCodArtigoProd"
        Me.TextBoxCodArtigoProd.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCodArtigoProd)
        '
        'ButtonBaldeProd
        '
        Me.ButtonBaldeProd.Name = "ButtonBaldeProd"
        Me.ButtonBaldeProd.Text = "Balde Prod"
        Me.ButtonBaldeProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonBaldeProd)
        '
        'ButtonAdicionarProd
        '
        Me.ButtonAdicionarProd.Name = "ButtonAdicionarProd"
        Me.ButtonAdicionarProd.Text = "Adicionar Prod"
        Me.ButtonAdicionarProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAdicionarProd)
        '
        'ComboBoxArmazemProd
        '
        Me.ComboBoxArmazemProd.Name = "ComboBoxArmazemProd"
        Me.ComboBoxArmazemProd.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxArmazemProd)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "27"
        Me.Label27.AutoSize = True
        PainelEcra.Controls.Add(Me.Label27)
        '
        'LabelSSCCProd
        '
        Me.LabelSSCCProd.Name = "LabelSSCCProd"
        Me.LabelSSCCProd.Text = ""
        Me.LabelSSCCProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelSSCCProd)
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "30"
        Me.Label30.AutoSize = True
        PainelEcra.Controls.Add(Me.Label30)
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel5.AutoScroll = True
        '
        'BtnEliminaSSCCProd
        '
        Me.BtnEliminaSSCCProd.Name = "BtnEliminaSSCCProd"
        Me.BtnEliminaSSCCProd.Text = "Elimina SSCCProd"
        Me.BtnEliminaSSCCProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnEliminaSSCCProd)
        '
        'BtnUpProd
        '
        Me.BtnUpProd.Name = "BtnUpProd"
        Me.BtnUpProd.Text = "Up Prod"
        Me.BtnUpProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnUpProd)
        '
        'BtnDownProd
        '
        Me.BtnDownProd.Name = "BtnDownProd"
        Me.BtnDownProd.Text = "Down Prod"
        Me.BtnDownProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnDownProd)
        '
        'btnPB0
        '
        Me.btnPB0.Name = "btnPB0"
        Me.btnPB0.Text = "PB0"
        Me.btnPB0.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPB0)
        '
        'LabelDocEti
        '
        Me.LabelDocEti.Name = "LabelDocEti"
        Me.LabelDocEti.Text = "Doc Eti"
        Me.LabelDocEti.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelDocEti)
        '
        'ArtigoProd
        '
        Me.ArtigoProd.HeaderText = "Artigo Prod"
        Me.ArtigoProd.Name = "ArtigoProd"
        Me.DataGridViewProdInterna.Columns.Add(Me.ArtigoProd)
        '
        'SSCCProd
        '
        Me.SSCCProd.HeaderText = "SSCCProd"
        Me.SSCCProd.Name = "SSCCProd"
        Me.DataGridViewProdInterna.Columns.Add(Me.SSCCProd)
        '
        'QtdProd
        '
        Me.QtdProd.HeaderText = "Qtd Prod"
        Me.QtdProd.Name = "QtdProd"
        Me.DataGridViewProdInterna.Columns.Add(Me.QtdProd)
        '
        'LabelRstQtdBalde
        '
        Me.LabelRstQtdBalde.Name = "LabelRstQtdBalde"
        Me.LabelRstQtdBalde.Text = "Rst Qtd Balde"
        Me.LabelRstQtdBalde.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdBalde)
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "40"
        Me.Label40.AutoSize = True
        PainelEcra.Controls.Add(Me.Label40)
        '
        'TextBoxQtdNova
        '
        Me.TextBoxQtdNova.Name = "TextBoxQtdNova"
        Me.TextBoxQtdNova.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtdNova)
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "41"
        Me.Label41.AutoSize = True
        PainelEcra.Controls.Add(Me.Label41)
        '
        'LabelQtdARetirar
        '
        Me.LabelQtdARetirar.Name = "LabelQtdARetirar"
        Me.LabelQtdARetirar.Text = "Qtd ARetirar"
        Me.LabelQtdARetirar.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelQtdARetirar)
        '
        'TabPage11
        '
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Text = "Baldes em Aberto"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'ComboBoxAno
        '
        Me.ComboBoxAno.Name = "ComboBoxAno"
        Me.ComboBoxAno.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxAno)
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "31"
        Me.Label31.AutoSize = True
        PainelEcra.Controls.Add(Me.Label31)
        '
        'ButtonMostraMaisAmostras
        '
        Me.ButtonMostraMaisAmostras.Name = "ButtonMostraMaisAmostras"
        Me.ButtonMostraMaisAmostras.Text = "Mostra Mais Amostras"
        Me.ButtonMostraMaisAmostras.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonMostraMaisAmostras)
        '
        'ComboBoxAnoAprov
        '
        Me.ComboBoxAnoAprov.Name = "ComboBoxAnoAprov"
        Me.ComboBoxAnoAprov.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxAnoAprov)
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "35"
        Me.Label35.AutoSize = True
        PainelEcra.Controls.Add(Me.Label35)
        '
        'ButtonMostraMaisAprov
        '
        Me.ButtonMostraMaisAprov.Name = "ButtonMostraMaisAprov"
        Me.ButtonMostraMaisAprov.Text = "Mostra Mais Aprov"
        Me.ButtonMostraMaisAprov.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonMostraMaisAprov)
        '
        'FlowLayoutPanelDesenhosAprv
        '
        Me.FlowLayoutPanelDesenhosAprv.Name = "FlowLayoutPanelDesenhosAprv"
        Me.FlowLayoutPanelDesenhosAprv.AutoScroll = True
        Me.FlowLayoutPanelDesenhosAprv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanelDesenhosAprv)
        Me.FlowLayoutPanelDesenhosAprv.BringToFront()
        '
        'Art
        '
        Me.Art.HeaderText = "Art"
        Me.Art.Name = "Art"
        Me.DataGridViewFormula.Columns.Add(Me.Art)
        '
        'Descricao
        '
        Me.Descricao.HeaderText = "Descricao"
        Me.Descricao.Name = "Descricao"
        Me.DataGridViewFormula.Columns.Add(Me.Descricao)
        '
        'Quantidade
        '
        Me.Quantidade.HeaderText = "Quantidade"
        Me.Quantidade.Name = "Quantidade"
        Me.DataGridViewFormula.Columns.Add(Me.Quantidade)
        '
        'QtdFalta
        '
        Me.QtdFalta.HeaderText = "Qtd Falta"
        Me.QtdFalta.Name = "QtdFalta"
        Me.DataGridViewFormula.Columns.Add(Me.QtdFalta)
        '
        'Percentagem
        '
        Me.Percentagem.HeaderText = "Percentagem"
        Me.Percentagem.Name = "Percentagem"
        Me.DataGridViewFormula.Columns.Add(Me.Percentagem)
        '
        'Obs
        '
        Me.Obs.HeaderText = "Obs"
        Me.Obs.Name = "Obs"
        Me.DataGridViewFormula.Columns.Add(Me.Obs)
        '
        'Artigo
        '
        Me.Artigo.HeaderText = "Artigo"
        Me.Artigo.Name = "Artigo"
        Me.DataGridViewConsumos.Columns.Add(Me.Artigo)
        '
        'Desc
        '
        Me.Desc.HeaderText = "Desc"
        Me.Desc.Name = "Desc"
        Me.DataGridViewConsumos.Columns.Add(Me.Desc)
        '
        'SSCC
        '
        Me.SSCC.HeaderText = "SSCC"
        Me.SSCC.Name = "SSCC"
        Me.DataGridViewConsumos.Columns.Add(Me.SSCC)
        '
        'Qtd
        '
        Me.Qtd.HeaderText = "Qtd"
        Me.Qtd.Name = "Qtd"
        Me.DataGridViewConsumos.Columns.Add(Me.Qtd)
        '
        'Lote
        '
        Me.Lote.HeaderText = "Lote"
        Me.Lote.Name = "Lote"
        Me.DataGridViewConsumos.Columns.Add(Me.Lote)
        '
        'GroupBox12
        '
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Text = "12"
        Me.GroupBox12.Size = New System.Drawing.Size(420, 260)
        '
        'TabPage12
        '
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Text = "Testes"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'LabelArtigoProd
        '
        Me.LabelArtigoProd.Name = "LabelArtigoProd"
        Me.LabelArtigoProd.Text = "Artigo Prod"
        Me.LabelArtigoProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelArtigoProd)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "29"
        Me.Label29.AutoSize = True
        PainelEcra.Controls.Add(Me.Label29)
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 260)
        Me.Panel3.AutoScroll = True
        '
        'ButtonImprimeTeste
        '
        Me.ButtonImprimeTeste.Name = "ButtonImprimeTeste"
        Me.ButtonImprimeTeste.Text = "Imprime Teste"
        Me.ButtonImprimeTeste.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonImprimeTeste)
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel7.AutoScroll = True
        '
        'BtnEliminaSSCCTeste
        '
        Me.BtnEliminaSSCCTeste.Name = "BtnEliminaSSCCTeste"
        Me.BtnEliminaSSCCTeste.Text = "Elimina SSCCTeste"
        Me.BtnEliminaSSCCTeste.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnEliminaSSCCTeste)
        '
        'BtnUpTeste
        '
        Me.BtnUpTeste.Name = "BtnUpTeste"
        Me.BtnUpTeste.Text = "Up Teste"
        Me.BtnUpTeste.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnUpTeste)
        '
        'BtnDownTeste
        '
        Me.BtnDownTeste.Name = "BtnDownTeste"
        Me.BtnDownTeste.Text = "Down Teste"
        Me.BtnDownTeste.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnDownTeste)
        '
        'Panel4
        '
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(420, 260)
        Me.Panel4.AutoScroll = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel8.AutoScroll = True
        '
        'BtnTB0
        '
        Me.BtnTB0.Name = "BtnTB0"
        Me.BtnTB0.Text = "TB0"
        Me.BtnTB0.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTB0)
        '
        'BtnTP1
        '
        Me.BtnTP1.Name = "BtnTP1"
        Me.BtnTP1.Text = "TP1"
        Me.BtnTP1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP1)
        '
        'BtnTP2
        '
        Me.BtnTP2.Name = "BtnTP2"
        Me.BtnTP2.Text = "TP2"
        Me.BtnTP2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP2)
        '
        'BtnTP3
        '
        Me.BtnTP3.Name = "BtnTP3"
        Me.BtnTP3.Text = "TP3"
        Me.BtnTP3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP3)
        '
        'BtnTP4
        '
        Me.BtnTP4.Name = "BtnTP4"
        Me.BtnTP4.Text = "TP4"
        Me.BtnTP4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP4)
        '
        'BtnTP5
        '
        Me.BtnTP5.Name = "BtnTP5"
        Me.BtnTP5.Text = "TP5"
        Me.BtnTP5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP5)
        '
        'BtnTP6
        '
        Me.BtnTP6.Name = "BtnTP6"
        Me.BtnTP6.Text = "TP6"
        Me.BtnTP6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP6)
        '
        'BtnTP7
        '
        Me.BtnTP7.Name = "BtnTP7"
        Me.BtnTP7.Text = "TP7"
        Me.BtnTP7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP7)
        '
        'BtnTP8
        '
        Me.BtnTP8.Name = "BtnTP8"
        Me.BtnTP8.Text = "TP8"
        Me.BtnTP8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP8)
        '
        'BtnTP9
        '
        Me.BtnTP9.Name = "BtnTP9"
        Me.BtnTP9.Text = "TP9"
        Me.BtnTP9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTP9)
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "44"
        Me.Label44.AutoSize = True
        PainelEcra.Controls.Add(Me.Label44)
        '
        'BtnTC1
        '
        Me.BtnTC1.Name = "BtnTC1"
        Me.BtnTC1.Text = "TC1"
        Me.BtnTC1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC1)
        '
        'BtnTC2
        '
        Me.BtnTC2.Name = "BtnTC2"
        Me.BtnTC2.Text = "TC2"
        Me.BtnTC2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC2)
        '
        'BtnTC3
        '
        Me.BtnTC3.Name = "BtnTC3"
        Me.BtnTC3.Text = "TC3"
        Me.BtnTC3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC3)
        '
        'BtnTC4
        '
        Me.BtnTC4.Name = "BtnTC4"
        Me.BtnTC4.Text = "TC4"
        Me.BtnTC4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC4)
        '
        'BtnTC5
        '
        Me.BtnTC5.Name = "BtnTC5"
        Me.BtnTC5.Text = "TC5"
        Me.BtnTC5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC5)
        '
        'BtnTC6
        '
        Me.BtnTC6.Name = "BtnTC6"
        Me.BtnTC6.Text = "TC6"
        Me.BtnTC6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC6)
        '
        'BtnTC7
        '
        Me.BtnTC7.Name = "BtnTC7"
        Me.BtnTC7.Text = "TC7"
        Me.BtnTC7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC7)
        '
        'BtnTC8
        '
        Me.BtnTC8.Name = "BtnTC8"
        Me.BtnTC8.Text = "TC8"
        Me.BtnTC8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC8)
        '
        'BtnTC9
        '
        Me.BtnTC9.Name = "BtnTC9"
        Me.BtnTC9.Text = "TC9"
        Me.BtnTC9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTC9)
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "45"
        Me.Label45.AutoSize = True
        PainelEcra.Controls.Add(Me.Label45)
        '
        'BtnTE0
        '
        Me.BtnTE0.Name = "BtnTE0"
        Me.BtnTE0.Text = "TE0"
        Me.BtnTE0.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTE0)
        '
        'LabelSSCCTeste
        '
        Me.LabelSSCCTeste.Name = "LabelSSCCTeste"
        Me.LabelSSCCTeste.Text = ""
        Me.LabelSSCCTeste.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelSSCCTeste)
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "43"
        Me.Label43.AutoSize = True
        PainelEcra.Controls.Add(Me.Label43)
        '
        'ComboBoxArmazemTeste
        '
        Me.ComboBoxArmazemTeste.Name = "ComboBoxArmazemTeste"
        Me.ComboBoxArmazemTeste.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxArmazemTeste)
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "46"
        Me.Label46.AutoSize = True
        PainelEcra.Controls.Add(Me.Label46)
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "47"
        Me.Label47.AutoSize = True
        PainelEcra.Controls.Add(Me.Label47)
        '
        'TextBoxCodArtigoTeste
        '
        Me.TextBoxCodArtigoTeste.Name = "TextBoxCodArtigoTeste"
        Me.TextBoxCodArtigoTeste.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCodArtigoTeste)
        '
        'ButtonBaldeTeste
        '
        Me.ButtonBaldeTeste.Name = "ButtonBaldeTeste"
        Me.ButtonBaldeTeste.Text = "Balde Teste"
        Me.ButtonBaldeTeste.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonBaldeTeste)
        '
        'ButtonAdicionarTeste
        '
        Me.ButtonAdicionarTeste.Name = "ButtonAdicionarTeste"
        Me.ButtonAdicionarTeste.Text = "Adicionar Teste"
        Me.ButtonAdicionarTeste.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAdicionarTeste)
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "48"
        Me.Label48.AutoSize = True
        PainelEcra.Controls.Add(Me.Label48)
        '
        'LabelTotalBalancaTeste
        '
        Me.LabelTotalBalancaTeste.Name = "LabelTotalBalancaTeste"
        Me.LabelTotalBalancaTeste.Text = "0"
        Me.LabelTotalBalancaTeste.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelTotalBalancaTeste)
        '
        'LabelUltimaAdicaoTeste
        '
        Me.LabelUltimaAdicaoTeste.Name = "LabelUltimaAdicaoTeste"
        Me.LabelUltimaAdicaoTeste.Text = "0"
        Me.LabelUltimaAdicaoTeste.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelUltimaAdicaoTeste)
        '
        'LabelPesoBaldeTeste
        '
        Me.LabelPesoBaldeTeste.Name = "LabelPesoBaldeTeste"
        Me.LabelPesoBaldeTeste.Text = "0"
        Me.LabelPesoBaldeTeste.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoBaldeTeste)
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "52"
        Me.Label52.AutoSize = True
        PainelEcra.Controls.Add(Me.Label52)
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "53"
        Me.Label53.AutoSize = True
        PainelEcra.Controls.Add(Me.Label53)
        '
        'TableLayoutPadPanelTeste
        '
        Me.TableLayoutPadPanelTeste.Name = "TableLayoutPadPanelTeste"
        Me.TableLayoutPadPanelTeste.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPadPanelTeste.AutoScroll = True
        '
        'BtnTX
        '
        Me.BtnTX.Name = "BtnTX"
        Me.BtnTX.Text = "TX"
        Me.BtnTX.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTX)
        '
        'BtnTDec
        '
        Me.BtnTDec.Name = "BtnTDec"
        Me.BtnTDec.Text = "TDec"
        Me.BtnTDec.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTDec)
        '
        'BtnT0
        '
        Me.BtnT0.Name = "BtnT0"
        Me.BtnT0.Text = "T0"
        Me.BtnT0.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT0)
        '
        'BtnT3
        '
        Me.BtnT3.Name = "BtnT3"
        Me.BtnT3.Text = "T3"
        Me.BtnT3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT3)
        '
        'BtnT2
        '
        Me.BtnT2.Name = "BtnT2"
        Me.BtnT2.Text = "T2"
        Me.BtnT2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT2)
        '
        'BtnT1
        '
        Me.BtnT1.Name = "BtnT1"
        Me.BtnT1.Text = "T1"
        Me.BtnT1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT1)
        '
        'BtnT6
        '
        Me.BtnT6.Name = "BtnT6"
        Me.BtnT6.Text = "T6"
        Me.BtnT6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT6)
        '
        'BtnT5
        '
        Me.BtnT5.Name = "BtnT5"
        Me.BtnT5.Text = "T5"
        Me.BtnT5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT5)
        '
        'BtnT4
        '
        Me.BtnT4.Name = "BtnT4"
        Me.BtnT4.Text = "T4"
        Me.BtnT4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT4)
        '
        'BtnT9
        '
        Me.BtnT9.Name = "BtnT9"
        Me.BtnT9.Text = "T9"
        Me.BtnT9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT9)
        '
        'BtnT8
        '
        Me.BtnT8.Name = "BtnT8"
        Me.BtnT8.Text = "T8"
        Me.BtnT8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT8)
        '
        'BtnT7
        '
        Me.BtnT7.Name = "BtnT7"
        Me.BtnT7.Text = "T7"
        Me.BtnT7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnT7)
        '
        'DataGridViewTeste
        '
        Me.DataGridViewTeste.Name = "DataGridViewTeste"
        Me.DataGridViewTeste.AllowUserToAddRows = False
        Me.DataGridViewTeste.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewTeste)
        '
        'ButtonGravaTeste
        '
        Me.ButtonGravaTeste.Name = "ButtonGravaTeste"
        Me.ButtonGravaTeste.Text = "Grava Teste"
        Me.ButtonGravaTeste.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonGravaTeste)
        '
        'IdLin
        '
        Me.IdLin.HeaderText = "Id Lin"
        Me.IdLin.Name = "IdLin"
        Me.DataGridViewTeste.Columns.Add(Me.IdLin)
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Artigo"
        Me.DataGridViewTextBoxColumn1.Name = "Artigo"
        Me.DataGridViewTeste.Columns.Add(Me.DataGridViewTextBoxColumn1)
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "SSCC"
        Me.DataGridViewTextBoxColumn2.Name = "SSCC"
        Me.DataGridViewTeste.Columns.Add(Me.DataGridViewTextBoxColumn2)
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Quantidade"
        Me.DataGridViewTextBoxColumn3.Name = "Quantidade"
        Me.DataGridViewTeste.Columns.Add(Me.DataGridViewTextBoxColumn3)
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Lote"
        Me.DataGridViewTextBoxColumn4.Name = "Lote"
        Me.DataGridViewTeste.Columns.Add(Me.DataGridViewTextBoxColumn4)
        '
        'CheckBoxTodosDesenhos
        '
        Me.CheckBoxTodosDesenhos.Name = "CheckBoxTodosDesenhos"
        Me.CheckBoxTodosDesenhos.Text = "Todos Desenhos"
        Me.CheckBoxTodosDesenhos.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBoxTodosDesenhos)
        '
        'CheckBoxTodosDesenhosAprov
        '
        Me.CheckBoxTodosDesenhosAprov.Name = "CheckBoxTodosDesenhosAprov"
        Me.CheckBoxTodosDesenhosAprov.Text = "Todos Desenhos Aprov"
        Me.CheckBoxTodosDesenhosAprov.AutoSize = True
        PainelEcra.Controls.Add(Me.CheckBoxTodosDesenhosAprov)
        '
        'FlowLayoutDesenhosPercentagem
        '
        Me.FlowLayoutDesenhosPercentagem.Name = "FlowLayoutDesenhosPercentagem"
        Me.FlowLayoutDesenhosPercentagem.Height = 150
        Me.FlowLayoutDesenhosPercentagem.AutoScroll = True
        Me.FlowLayoutDesenhosPercentagem.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabPage3.Controls.Add(Me.FlowLayoutDesenhosPercentagem)
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage12.Controls.Add(Me.FlowLayoutPanel1)
        Me.FlowLayoutPanel1.BringToFront()
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "42"
        Me.Label42.AutoSize = True
        PainelEcra.Controls.Add(Me.Label42)
        '
        'LabelCodDesenhoPai
        '
        Me.LabelCodDesenhoPai.Name = "LabelCodDesenhoPai"
        Me.LabelCodDesenhoPai.Text = "Cod Desenho Pai"
        Me.LabelCodDesenhoPai.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCodDesenhoPai)
        '
        'LabelPesoDesperdicioMisturador
        '
        Me.LabelPesoDesperdicioMisturador.Name = "LabelPesoDesperdicioMisturador"
        Me.LabelPesoDesperdicioMisturador.Text = "Peso Desperdicio Misturador"
        Me.LabelPesoDesperdicioMisturador.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoDesperdicioMisturador)
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "50"
        Me.Label50.AutoSize = True
        PainelEcra.Controls.Add(Me.Label50)
        '
        'LabelPesoDesperdicioMisturadorProd
        '
        Me.LabelPesoDesperdicioMisturadorProd.Name = "LabelPesoDesperdicioMisturadorProd"
        Me.LabelPesoDesperdicioMisturadorProd.Text = "Peso Desperdicio Misturador Prod"
        Me.LabelPesoDesperdicioMisturadorProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoDesperdicioMisturadorProd)
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "51"
        Me.Label51.AutoSize = True
        PainelEcra.Controls.Add(Me.Label51)
        '
        'LabelPesoDesperdicioMisturadorTeste
        '
        Me.LabelPesoDesperdicioMisturadorTeste.Name = "LabelPesoDesperdicioMisturadorTeste"
        Me.LabelPesoDesperdicioMisturadorTeste.Text = "Peso Desperdicio Misturador Teste"
        Me.LabelPesoDesperdicioMisturadorTeste.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoDesperdicioMisturadorTeste)
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "55"
        Me.Label55.AutoSize = True
        PainelEcra.Controls.Add(Me.Label55)
        '
        'ButtonAcertoMisturaProd
        '
        Me.ButtonAcertoMisturaProd.Name = "ButtonAcertoMisturaProd"
        Me.ButtonAcertoMisturaProd.Text = "Acerto Mistura Prod"
        Me.ButtonAcertoMisturaProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAcertoMisturaProd)
        '
        'ButtonAcertoMisturaProdInt
        '
        Me.ButtonAcertoMisturaProdInt.Name = "ButtonAcertoMisturaProdInt"
        Me.ButtonAcertoMisturaProdInt.Text = "Acerto Mistura Prod Int"
        Me.ButtonAcertoMisturaProdInt.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAcertoMisturaProdInt)
        '
        'ButtonAcertoMisturaTestes
        '
        Me.ButtonAcertoMisturaTestes.Name = "ButtonAcertoMisturaTestes"
        Me.ButtonAcertoMisturaTestes.Text = "Acerto Mistura Testes"
        Me.ButtonAcertoMisturaTestes.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAcertoMisturaTestes)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "54"
        Me.Label54.AutoSize = True
        PainelEcra.Controls.Add(Me.Label54)
        '
        'LabelCadernoEncargos
        '
        Me.LabelCadernoEncargos.Name = "LabelCadernoEncargos"
        Me.LabelCadernoEncargos.Text = "Caderno Encargos"
        Me.LabelCadernoEncargos.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCadernoEncargos)
        '
        'LabelSSCCAssociado
        '
        Me.LabelSSCCAssociado.Name = "LabelSSCCAssociado"
        Me.LabelSSCCAssociado.Text = "SSCCAssociado"
        Me.LabelSSCCAssociado.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelSSCCAssociado)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(640, 300)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonExit)
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "9"
        Me.Button9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button9)
        '
        'ButtonAtivaBalanca
        '
        Me.ButtonAtivaBalanca.Name = "ButtonAtivaBalanca"
        Me.ButtonAtivaBalanca.Text = "Ativa Balanca"
        Me.ButtonAtivaBalanca.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAtivaBalanca)
        '
        'ButtonCarregaBaldesAbertos
        '
        Me.ButtonCarregaBaldesAbertos.Name = "ButtonCarregaBaldesAbertos"
        Me.ButtonCarregaBaldesAbertos.Text = "Carrega Baldes Abertos"
        Me.ButtonCarregaBaldesAbertos.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonCarregaBaldesAbertos)
        '
        'ButtonGrava
        '
        Me.ButtonGrava.Name = "ButtonGrava"
        Me.ButtonGrava.Text = "Grava"
        Me.ButtonGrava.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonGrava)
        '
        'ButtonImprime
        '
        Me.ButtonImprime.Name = "ButtonImprime"
        Me.ButtonImprime.Text = "Imprime"
        Me.ButtonImprime.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonImprime)
        '
        'ButtonDesassociarFormula
        '
        Me.ButtonDesassociarFormula.Name = "ButtonDesassociarFormula"
        Me.ButtonDesassociarFormula.Text = "Desassociar Formula"
        Me.ButtonDesassociarFormula.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonDesassociarFormula)
        '
        'ButtonEditarFormula
        '
        Me.ButtonEditarFormula.Name = "ButtonEditarFormula"
        Me.ButtonEditarFormula.Text = "Editar Formula"
        Me.ButtonEditarFormula.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonEditarFormula)
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "2"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button2)
        '
        'ButtonAssociarFormula
        '
        Me.ButtonAssociarFormula.Name = "ButtonAssociarFormula"
        Me.ButtonAssociarFormula.Text = "Associar Formula"
        Me.ButtonAssociarFormula.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAssociarFormula)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 260)
        Me.Panel1.AutoScroll = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 260)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 260)
        '
        'LabelPesoBalanca
        '
        Me.LabelPesoBalanca.Name = "LabelPesoBalanca"
        Me.LabelPesoBalanca.Text = "Peso Balanca"
        Me.LabelPesoBalanca.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoBalanca)
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.TabPages.AddRange({Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage9, Me.TabPage11, Me.TabPage12})
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Clientes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Desenhos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Versões"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Camadas / Fórmula"
        Me.TabPage4.UseVisualStyleBackColor = True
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
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'FlowLayoutPanelClientes
        '
        Me.FlowLayoutPanelClientes.Name = "FlowLayoutPanelClientes"
        Me.FlowLayoutPanelClientes.AutoScroll = True
        Me.FlowLayoutPanelClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanelClientes)
        Me.FlowLayoutPanelClientes.BringToFront()
        '
        'PictureBoxDesenho
        '
        Me.PictureBoxDesenho.Name = "PictureBoxDesenho"
        Me.PictureBoxDesenho.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBoxDesenho)
        '
        'LabelVersao
        '
        Me.LabelVersao.Name = "LabelVersao"
        Me.LabelVersao.Text = "Versao"
        Me.LabelVersao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelVersao)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'LabelDescDesenho
        '
        Me.LabelDescDesenho.Name = "LabelDescDesenho"
        Me.LabelDescDesenho.Text = "Desc Desenho"
        Me.LabelDescDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelDescDesenho)
        '
        'LabelCodDesenho
        '
        Me.LabelCodDesenho.Name = "LabelCodDesenho"
        Me.LabelCodDesenho.Text = "Cod Desenho"
        Me.LabelCodDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCodDesenho)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
        '
        'LabelNomeCliente
        '
        Me.LabelNomeCliente.Name = "LabelNomeCliente"
        Me.LabelNomeCliente.Text = "Nome Cliente"
        Me.LabelNomeCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelNomeCliente)
        '
        'LabelCodCliente
        '
        Me.LabelCodCliente.Name = "LabelCodCliente"
        Me.LabelCodCliente.Text = "Cod Cliente"
        Me.LabelCodCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCodCliente)
        '
        'TabControl2
        '
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(1000, 560)
        PainelEcra.Controls.Add(Me.TabControl2)
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "5"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabControl2.TabPages.Add(Me.TabPage5)
        '
        'FlowLayoutPanelAmostras
        '
        Me.FlowLayoutPanelAmostras.Name = "FlowLayoutPanelAmostras"
        Me.FlowLayoutPanelAmostras.Height = 150
        Me.FlowLayoutPanelAmostras.AutoScroll = True
        Me.FlowLayoutPanelAmostras.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanelAmostras)
        '
        'TabPage6
        '
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "6"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabControl2.TabPages.Add(Me.TabPage6)
        '
        'FlowLayoutPanelDesenhosProd
        '
        Me.FlowLayoutPanelDesenhosProd.Name = "FlowLayoutPanelDesenhosProd"
        Me.FlowLayoutPanelDesenhosProd.Height = 150
        Me.FlowLayoutPanelDesenhosProd.AutoScroll = True
        Me.FlowLayoutPanelDesenhosProd.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanelDesenhosProd)
        '
        'LabelObsVersao
        '
        Me.LabelObsVersao.Name = "LabelObsVersao"
        Me.LabelObsVersao.Text = "Obs Versao"
        Me.LabelObsVersao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelObsVersao)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
        '
        'FlowLayoutPanelVersoes
        '
        Me.FlowLayoutPanelVersoes.Name = "FlowLayoutPanelVersoes"
        Me.FlowLayoutPanelVersoes.AutoScroll = True
        Me.FlowLayoutPanelVersoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanelVersoes)
        Me.FlowLayoutPanelVersoes.BringToFront()
        '
        'FlowLayoutPanelCamadas
        '
        Me.FlowLayoutPanelCamadas.Name = "FlowLayoutPanelCamadas"
        Me.FlowLayoutPanelCamadas.AutoScroll = True
        Me.FlowLayoutPanelCamadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanelCamadas)
        Me.FlowLayoutPanelCamadas.BringToFront()
        '
        'LabelCamada
        '
        Me.LabelCamada.Name = "LabelCamada"
        Me.LabelCamada.Text = "Camada"
        Me.LabelCamada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCamada)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Text = "6"
        Me.GroupBox6.Size = New System.Drawing.Size(420, 260)
        '
        'LabelArtigo
        '
        Me.LabelArtigo.Name = "LabelArtigo"
        Me.LabelArtigo.Text = "Artigo"
        Me.LabelArtigo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelArtigo)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
        '
        'LabelSSCC
        '
        Me.LabelSSCC.Name = "LabelSSCC"
        Me.LabelSSCC.Text = "SSCC"
        Me.LabelSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelSSCC)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "5"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 260)
        '
        'TableLayoutPanelPad
        '
        Me.TableLayoutPanelPad.Name = "TableLayoutPanelPad"
        Me.TableLayoutPanelPad.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanelPad.AutoScroll = True
        '
        'TabControl3
        '
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.Size = New System.Drawing.Size(1000, 560)
        PainelEcra.Controls.Add(Me.TabControl3)
        '
        'TabPage7
        '
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "7"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.TabControl3.TabPages.Add(Me.TabPage7)
        '
        'TabPage8
        '
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Text = "8"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.TabControl3.TabPages.Add(Me.TabPage8)
        '
        'DataGridViewConsumos
        '
        Me.DataGridViewConsumos.Name = "DataGridViewConsumos"
        Me.DataGridViewConsumos.AllowUserToAddRows = False
        Me.DataGridViewConsumos.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewConsumos)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel4.AutoScroll = True
        '
        'BtnE1
        '
        Me.BtnE1.Name = "BtnE1"
        Me.BtnE1.Text = "E1"
        Me.BtnE1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnE1)
        '
        'BtnP1
        '
        Me.BtnP1.Name = "BtnP1"
        Me.BtnP1.Text = "P1"
        Me.BtnP1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP1)
        '
        'BtnP2
        '
        Me.BtnP2.Name = "BtnP2"
        Me.BtnP2.Text = "P2"
        Me.BtnP2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP2)
        '
        'BtnP3
        '
        Me.BtnP3.Name = "BtnP3"
        Me.BtnP3.Text = "P3"
        Me.BtnP3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP3)
        '
        'BtnP4
        '
        Me.BtnP4.Name = "BtnP4"
        Me.BtnP4.Text = "P4"
        Me.BtnP4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP4)
        '
        'BtnP5
        '
        Me.BtnP5.Name = "BtnP5"
        Me.BtnP5.Text = "P5"
        Me.BtnP5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnP5)
        '
        'LoteProd
        '
        Me.LoteProd.HeaderText = "Lote Prod"
        Me.LoteProd.Name = "LoteProd"
        Me.DataGridViewProdInterna.Columns.Add(Me.LoteProd)
        '
        'ButtonImprimeProd
        '
        Me.ButtonImprimeProd.Name = "ButtonImprimeProd"
        Me.ButtonImprimeProd.Text = "Imprime Prod"
        Me.ButtonImprimeProd.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonImprimeProd)
        '
        'PanelQtdPlaneada
        '
        Me.PanelQtdPlaneada.Name = "PanelQtdPlaneada"
        Me.PanelQtdPlaneada.Size = New System.Drawing.Size(420, 260)
        Me.PanelQtdPlaneada.AutoScroll = True
        '
        'ButtonValidaQtdPlaneada
        '
        Me.ButtonValidaQtdPlaneada.Name = "ButtonValidaQtdPlaneada"
        Me.ButtonValidaQtdPlaneada.Text = "Valida Qtd Planeada"
        Me.ButtonValidaQtdPlaneada.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonValidaQtdPlaneada)
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel6.AutoScroll = True
        '
        'Button40
        '
        Me.Button40.Name = "Button40"
        Me.Button40.Text = "40"
        Me.Button40.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button40)
        '
        'Button44
        '
        Me.Button44.Name = "Button44"
        Me.Button44.Text = "44"
        Me.Button44.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button44)
        '
        'Button45
        '
        Me.Button45.Name = "Button45"
        Me.Button45.Text = "45"
        Me.Button45.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button45)
        '
        'Button46
        '
        Me.Button46.Name = "Button46"
        Me.Button46.Text = "46"
        Me.Button46.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button46)
        '
        'Button47
        '
        Me.Button47.Name = "Button47"
        Me.Button47.Text = "47"
        Me.Button47.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button47)
        '
        'Button48
        '
        Me.Button48.Name = "Button48"
        Me.Button48.Text = "48"
        Me.Button48.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button48)
        '
        'Button49
        '
        Me.Button49.Name = "Button49"
        Me.Button49.Text = "49"
        Me.Button49.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button49)
        '
        'Button50
        '
        Me.Button50.Name = "Button50"
        Me.Button50.Text = "50"
        Me.Button50.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button50)
        '
        'Button51
        '
        Me.Button51.Name = "Button51"
        Me.Button51.Text = "51"
        Me.Button51.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button51)
        '
        'Button52
        '
        Me.Button52.Name = "Button52"
        Me.Button52.Text = "52"
        Me.Button52.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button52)
        '
        'Button53
        '
        Me.Button53.Name = "Button53"
        Me.Button53.Text = "53"
        Me.Button53.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button53)
        '
        'Button54
        '
        Me.Button54.Name = "Button54"
        Me.Button54.Text = "54"
        Me.Button54.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button54)
        '
        'TextBoxQtdPlaneada
        '
        Me.TextBoxQtdPlaneada.Name = "TextBoxQtdPlaneada"
        Me.TextBoxQtdPlaneada.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtdPlaneada)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "18"
        Me.Label18.AutoSize = True
        PainelEcra.Controls.Add(Me.Label18)
        '
        'LabelQtdPlaneada
        '
        Me.LabelQtdPlaneada.Name = "LabelQtdPlaneada"
        Me.LabelQtdPlaneada.Text = "0"
        Me.LabelQtdPlaneada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelQtdPlaneada)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "21"
        Me.Label21.AutoSize = True
        PainelEcra.Controls.Add(Me.Label21)
        '
        'ButtonCancelaQtdPlaneada
        '
        Me.ButtonCancelaQtdPlaneada.Name = "ButtonCancelaQtdPlaneada"
        Me.ButtonCancelaQtdPlaneada.Text = "Cancela Qtd Planeada"
        Me.ButtonCancelaQtdPlaneada.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonCancelaQtdPlaneada)
        '
        'TabPage10
        '
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Text = "10"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.TabControl3.TabPages.Add(Me.TabPage10)
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Text = "7"
        Me.GroupBox7.Size = New System.Drawing.Size(420, 260)
        '
        'TextBoxSSCC
        '
        Me.TextBoxSSCC.Name = "TextBoxSSCC"
        Me.TextBoxSSCC.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxSSCC)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "22"
        Me.Label22.AutoSize = True
        PainelEcra.Controls.Add(Me.Label22)
        '
        'ButtonQuebra
        '
        Me.ButtonQuebra.Name = "ButtonQuebra"
        Me.ButtonQuebra.Text = "Quebra"
        Me.ButtonQuebra.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonQuebra)
        '
        'ButtonConsumoProducao
        '
        Me.ButtonConsumoProducao.Name = "ButtonConsumoProducao"
        Me.ButtonConsumoProducao.Text = "Consumo Producao"
        Me.ButtonConsumoProducao.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonConsumoProducao)
        '
        'ButtonEliminaDesperdicio
        '
        Me.ButtonEliminaDesperdicio.Name = "ButtonEliminaDesperdicio"
        Me.ButtonEliminaDesperdicio.Text = "Elimina Desperdicio"
        Me.ButtonEliminaDesperdicio.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonEliminaDesperdicio)
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "28"
        Me.Label28.AutoSize = True
        PainelEcra.Controls.Add(Me.Label28)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "23"
        Me.Label23.AutoSize = True
        PainelEcra.Controls.Add(Me.Label23)
        '
        'ButtonCancelaBaixa
        '
        Me.ButtonCancelaBaixa.Name = "ButtonCancelaBaixa"
        Me.ButtonCancelaBaixa.Text = "Cancela Baixa"
        Me.ButtonCancelaBaixa.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonCancelaBaixa)
        '
        'ButtonValidaBaixa
        '
        Me.ButtonValidaBaixa.Name = "ButtonValidaBaixa"
        Me.ButtonValidaBaixa.Text = "Valida Baixa"
        Me.ButtonValidaBaixa.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonValidaBaixa)
        '
        'LabelQtdAtual
        '
        Me.LabelQtdAtual.Name = "LabelQtdAtual"
        Me.LabelQtdAtual.Text = "Qtd Atual"
        Me.LabelQtdAtual.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelQtdAtual)
        '
        'LabelQtdBalde
        '
        Me.LabelQtdBalde.Name = "LabelQtdBalde"
        Me.LabelQtdBalde.Text = "Qtd Balde"
        Me.LabelQtdBalde.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelQtdBalde)
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "32"
        Me.Label32.AutoSize = True
        PainelEcra.Controls.Add(Me.Label32)
        '
        'PanelRstEtiqueta
        '
        Me.PanelRstEtiqueta.Name = "PanelRstEtiqueta"
        Me.PanelRstEtiqueta.Size = New System.Drawing.Size(420, 260)
        Me.PanelRstEtiqueta.AutoScroll = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Text = "8"
        Me.GroupBox8.Size = New System.Drawing.Size(420, 260)
        '
        'LabelRstArmazem
        '
        Me.LabelRstArmazem.Name = "LabelRstArmazem"
        Me.LabelRstArmazem.Text = "Rst Armazem"
        Me.LabelRstArmazem.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstArmazem)
        '
        'GroupBox9
        '
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Text = "9"
        Me.GroupBox9.Size = New System.Drawing.Size(420, 260)
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "33"
        Me.Label33.AutoSize = True
        PainelEcra.Controls.Add(Me.Label33)
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "34"
        Me.Label34.AutoSize = True
        PainelEcra.Controls.Add(Me.Label34)
        '
        'LabelRstCodArtigo
        '
        Me.LabelRstCodArtigo.Name = "LabelRstCodArtigo"
        Me.LabelRstCodArtigo.Text = "Rst Cod Artigo"
        Me.LabelRstCodArtigo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCodArtigo)
        '
        'LabelRstQtd
        '
        Me.LabelRstQtd.Name = "LabelRstQtd"
        Me.LabelRstQtd.Text = "Rst Qtd"
        Me.LabelRstQtd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtd)
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "36"
        Me.Label36.AutoSize = True
        PainelEcra.Controls.Add(Me.Label36)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "37"
        Me.Label37.AutoSize = True
        PainelEcra.Controls.Add(Me.Label37)
        '
        'LabelRstLote
        '
        Me.LabelRstLote.Name = "LabelRstLote"
        Me.LabelRstLote.Text = "Rst Lote"
        Me.LabelRstLote.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstLote)
        '
        'LabelRstRequezição
        '
        Me.LabelRstRequezição.Name = "LabelRstRequezição"
        Me.LabelRstRequezição.Text = "Rst Requezição"
        Me.LabelRstRequezição.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstRequezição)
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "38"
        Me.Label38.AutoSize = True
        PainelEcra.Controls.Add(Me.Label38)
        '
        'LabelRstEncomenda
        '
        Me.LabelRstEncomenda.Name = "LabelRstEncomenda"
        Me.LabelRstEncomenda.Text = "Rst Encomenda"
        Me.LabelRstEncomenda.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstEncomenda)
        '
        'LabelRstDataValidade
        '
        Me.LabelRstDataValidade.Name = "LabelRstDataValidade"
        Me.LabelRstDataValidade.Text = "Rst Data Validade"
        Me.LabelRstDataValidade.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDataValidade)
        '
        'LabelRstSSCC
        '
        Me.LabelRstSSCC.Name = "LabelRstSSCC"
        Me.LabelRstSSCC.Text = "Rst SSCC"
        Me.LabelRstSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstSSCC)
        '
        'GroupBox10
        '
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "10"
        Me.GroupBox10.Size = New System.Drawing.Size(420, 260)
        '
        'LabelRstSSCCOld
        '
        Me.LabelRstSSCCOld.Name = "LabelRstSSCCOld"
        Me.LabelRstSSCCOld.Text = "Rst SSCCOld"
        Me.LabelRstSSCCOld.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstSSCCOld)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "39"
        Me.Label39.AutoSize = True
        PainelEcra.Controls.Add(Me.Label39)
        '
        'LabelRstDescritivo
        '
        Me.LabelRstDescritivo.Name = "LabelRstDescritivo"
        Me.LabelRstDescritivo.Text = "Rst Descritivo"
        Me.LabelRstDescritivo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDescritivo)
        '
        'GroupBox11
        '
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Text = "11"
        Me.GroupBox11.Size = New System.Drawing.Size(420, 260)
        '
        'LabelRstEliminado
        '
        Me.LabelRstEliminado.Name = "LabelRstEliminado"
        Me.LabelRstEliminado.Text = "Rst Eliminado"
        Me.LabelRstEliminado.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstEliminado)
        '
        'LabelRstCodBarSSCC
        '
        Me.LabelRstCodBarSSCC.Name = "LabelRstCodBarSSCC"
        Me.LabelRstCodBarSSCC.Text = "Rst Cod Bar SSCC"
        Me.LabelRstCodBarSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstCodBarSSCC)
        '
        'LabelRstEtiNomeEmpresa
        '
        Me.LabelRstEtiNomeEmpresa.Name = "LabelRstEtiNomeEmpresa"
        Me.LabelRstEtiNomeEmpresa.Text = "Rst Eti Nome Empresa"
        Me.LabelRstEtiNomeEmpresa.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstEtiNomeEmpresa)
        '
        'ButtonAsocciar
        '
        Me.ButtonAsocciar.Name = "ButtonAsocciar"
        Me.ButtonAsocciar.Text = "Asocciar"
        Me.ButtonAsocciar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonAsocciar)
        '
        'LabelPesoAssociado
        '
        Me.LabelPesoAssociado.Name = "LabelPesoAssociado"
        Me.LabelPesoAssociado.Text = "Peso Associado"
        Me.LabelPesoAssociado.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoAssociado)
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "56"
        Me.Label56.AutoSize = True
        PainelEcra.Controls.Add(Me.Label56)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Bottom
        PainelEcra.Height = 360
        PainelEcra.Name = "PainelEcra"
        '
        'FormRst3CozinhaCores
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(PainelEcra)
        Me.Name = "FormRst3CozinhaCores"
        Me.Text = "Cozinha Cores"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class Form2Entradas

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanelPecas = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanelTamanhos = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelPeça = New System.Windows.Forms.Label()
        Me.LabelObra = New System.Windows.Forms.Label()
        Me.LabelCliente = New System.Windows.Forms.Label()
        Me.TextBoxCodArtigo = New System.Windows.Forms.TextBox()
        Me.TextBoxNomeArtigo = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxLote = New System.Windows.Forms.TextBox()
        Me.TextBoxQtd = New System.Windows.Forms.TextBox()
        Me.TextBoxCarro = New System.Windows.Forms.TextBox()
        Me.TextBoxNomePeca = New System.Windows.Forms.TextBox()
        Me.TextBoxCodPeca = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TextBoxDocEntrada = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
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
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.ComboBoxNomeCliente = New System.Windows.Forms.ComboBox()
        Me.ComboBoxCodCliente = New System.Windows.Forms.ComboBox()
        Me.LabelTamanho = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelClientes = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridViewDesenhosTamanhos = New System.Windows.Forms.DataGridView()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonRstSair = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ButtonRstEliminaSSCC = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ButtonRstPrint = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxRstArmProd = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanelRst2Lotes = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LabelRstQtdConcluida = New System.Windows.Forms.Label()
        Me.LabelRstQtdEmFalta = New System.Windows.Forms.Label()
        Me.LabelRstQtdOrdemProd = New System.Windows.Forms.Label()
        Me.TextBoxRstLinha = New System.Windows.Forms.TextBox()
        Me.PanelRSTParametrosSSCC = New System.Windows.Forms.Panel()
        Me.LabelRstGeralPrecoCusto = New System.Windows.Forms.Label()
        Me.LabelRstGeralSSCCMisto = New System.Windows.Forms.Label()
        Me.LabelRstGeralNatureza = New System.Windows.Forms.Label()
        Me.LabelRstGeralEstadoSSCC = New System.Windows.Forms.Label()
        Me.LabelRstGeralTipoSSCC = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabelRstGeral04 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelRstGeral03 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LabelRstGeral17DataMaxValidade = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LabelRstGeral15DataMinValidade = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LabelRstGeral30Quantidade = New System.Windows.Forms.Label()
        Me.LabelRstGeral22HIBCC = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LabelRstGeral21NumeroSerie = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LabelRstGeral20VarianteProduto = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LabelRstGeral37QtdUnidades = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LabelRstGeralLinhaProducao = New System.Windows.Forms.Label()
        Me.LabelRstGeralContemLinhasSSCC = New System.Windows.Forms.Label()
        Me.LabelRstGeralUser = New System.Windows.Forms.Label()
        Me.LabelRstGeralDataRegisto = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.LabelRstGeralPeso = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.LabelRstGeralCodTipoMovimento = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.LabelRstGeralCodLocalArm = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LabelRstGeralQtdUnPorCaixa = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.LabelRstGeralQuantidadeEmUnidades = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.LabelRstGeralQuantidadeActual = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.LabelRstGeralQuantidadeReservada = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.LabelRstGeralQuantidadeInicial = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.LabelRstGeralModulo = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LabelRstGeral422PaisOrigem = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.LabelRstGeral403CodRota = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LabelRstGeral402NumEncomenda = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LabelRstGeral401NumConsignacao = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LabelRstGeral400NumRequesicao = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LabelRstGeral41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LabelRstGeral36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LabelRstGeral35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LabelRstGeral34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LabelRstGeral33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LabelRstGeral32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.LabelRstGeral31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LabelRstGeral19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LabelRstGeral18 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LabelRstGeral16 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LabelRstGeral14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LabelRstGeral13DataEmbalagem = New System.Windows.Forms.Label()
        Me.LabelRstGeral11DataProducao = New System.Windows.Forms.Label()
        Me.LabelRstGeral10Lote = New System.Windows.Forms.Label()
        Me.LabelRstGeral02EAN = New System.Windows.Forms.Label()
        Me.LabelRstGeral01GTIN = New System.Windows.Forms.Label()
        Me.LabelRstGeral00SSCC = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabelRstGeralArtigoId = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabelRstGeralDescrição = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelRstGeralCodigoArtigo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxRst2CodArmazem = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerRst2Validade = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxRst2Lote = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxRst2Qtd = New System.Windows.Forms.TextBox()
        Me.LabelRst2DescArtProd = New System.Windows.Forms.Label()
        Me.LabelRst2CodigoArtigoProduzido = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxRstNumOrdemProducao = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label67 = New Label()
        Me.Label68 = New Label()
        Me.ComboBoxNumEnc = New ComboBox()
        Me.ComboBoxExercicio = New ComboBox()
        Me.LabelIdCabEntrada = New Label()
        Me.Panel3 = New Panel()
        Me.FlowLayoutPanelEncomendas = New FlowLayoutPanel()
        Me.FlowLayoutPanelArtigos = New FlowLayoutPanel()
        Me.GroupBox5 = New GroupBox()
        Me.GroupBox4 = New GroupBox()
        Me.FlowLayoutPanelDesenhos = New FlowLayoutPanel()
        Me.FlowLayoutPanelPartidas = New FlowLayoutPanel()
        Me.TextBoxPartida = New TextBox()
        Me.Label69 = New Label()
        Me.Label71 = New Label()
        Me.Label70 = New Label()
        Me.Button32 = New Button()
        Me.TextBoxPeso = New TextBox()
        Me.LabelPeso = New Label()
        Me.TextBoxPesoRef = New TextBox()
        Me.LabelPesoRef = New Label()
        Me.btnPalete = New Button()
        Me.btnCarro = New Button()
        Me.LabelNecessarioPesagem = New Label()
        Me.TextBoxPesoBase = New TextBox()
        Me.LabelPesoBase = New Label()
        Me.TimerBalanca = New Timer(Me.components)
        Me.SuspendLayout()
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Encomendas / Artigos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Peças"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel3.AutoScroll = True
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "10"
        Me.Button10.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button10)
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
        Me.Button12.Text = "Criar SSCC / Imprimir"
        Me.Button12.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button12)
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "13"
        Me.Button13.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button13)
        '
        'Button14
        '
        Me.Button14.Name = "Button14"
        Me.Button14.Text = "Limpar Artigo"
        Me.Button14.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button14)
        '
        'Button15
        '
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "Limpar Resumo"
        Me.Button15.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button15)
        '
        'Button16
        '
        Me.Button16.Name = "Button16"
        Me.Button16.Text = ""
        Me.Button16.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button16)
        '
        'FlowLayoutPanelPecas
        '
        Me.FlowLayoutPanelPecas.Name = "FlowLayoutPanelPecas"
        Me.FlowLayoutPanelPecas.AutoScroll = True
        Me.FlowLayoutPanelPecas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanelPecas)
        '
        'FlowLayoutPanelTamanhos
        '
        Me.FlowLayoutPanelTamanhos.Name = "FlowLayoutPanelTamanhos"
        Me.FlowLayoutPanelTamanhos.AutoScroll = True
        Me.FlowLayoutPanelTamanhos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanelTamanhos)
        Me.FlowLayoutPanelTamanhos.BringToFront()
        '
        'LabelPeça
        '
        Me.LabelPeça.Name = "LabelPeça"
        Me.LabelPeça.Text = "Peça"
        Me.LabelPeça.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPeça)
        '
        'LabelObra
        '
        Me.LabelObra.Name = "LabelObra"
        Me.LabelObra.Text = "Obra"
        Me.LabelObra.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelObra)
        '
        'LabelCliente
        '
        Me.LabelCliente.Name = "LabelCliente"
        Me.LabelCliente.Text = "Cliente"
        Me.LabelCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCliente)
        '
        'TextBoxCodArtigo
        '
        Me.TextBoxCodArtigo.Name = "TextBoxCodArtigo"
        Me.TextBoxCodArtigo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCodArtigo)
        '
        'TextBoxNomeArtigo
        '
        Me.TextBoxNomeArtigo.Name = "TextBoxNomeArtigo"
        Me.TextBoxNomeArtigo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxNomeArtigo)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 260)
        '
        'TextBoxLote
        '
        Me.TextBoxLote.Name = "TextBoxLote"
        Me.TextBoxLote.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxLote)
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtd)
        '
        'TextBoxCarro
        '
        Me.TextBoxCarro.Name = "TextBoxCarro"
        Me.TextBoxCarro.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCarro)
        '
        'TextBoxNomePeca
        '
        Me.TextBoxNomePeca.Name = "TextBoxNomePeca"
        Me.TextBoxNomePeca.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxNomePeca)
        '
        'TextBoxCodPeca
        '
        Me.TextBoxCodPeca.Name = "TextBoxCodPeca"
        Me.TextBoxCodPeca.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCodPeca)
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "59"
        Me.Label59.AutoSize = True
        PainelEcra.Controls.Add(Me.Label59)
        '
        'TextBoxDocEntrada
        '
        Me.TextBoxDocEntrada.Name = "TextBoxDocEntrada"
        Me.TextBoxDocEntrada.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxDocEntrada)
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "64"
        Me.Label64.AutoSize = True
        PainelEcra.Controls.Add(Me.Label64)
        '
        'Label66
        '
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "66"
        Me.Label66.AutoSize = True
        PainelEcra.Controls.Add(Me.Label66)
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "65"
        Me.Label65.AutoSize = True
        PainelEcra.Controls.Add(Me.Label65)
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Tamanhos / Partidas"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 260)
        Me.Panel1.AutoScroll = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBox1)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 260)
        Me.Panel2.AutoScroll = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel4.AutoScroll = True
        '
        'Button29
        '
        Me.Button29.Name = "Button29"
        Me.Button29.Text = "<"
        Me.Button29.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button29)
        '
        'Button28
        '
        Me.Button28.Name = "Button28"
        Me.Button28.Text = "0"
        Me.Button28.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button28)
        '
        'Button27
        '
        Me.Button27.Name = "Button27"
        Me.Button27.Text = "C"
        Me.Button27.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button27)
        '
        'Button26
        '
        Me.Button26.Name = "Button26"
        Me.Button26.Text = "3"
        Me.Button26.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button26)
        '
        'Button25
        '
        Me.Button25.Name = "Button25"
        Me.Button25.Text = "2"
        Me.Button25.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button25)
        '
        'Button24
        '
        Me.Button24.Name = "Button24"
        Me.Button24.Text = "1"
        Me.Button24.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button24)
        '
        'Button23
        '
        Me.Button23.Name = "Button23"
        Me.Button23.Text = "6"
        Me.Button23.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button23)
        '
        'Button22
        '
        Me.Button22.Name = "Button22"
        Me.Button22.Text = "5"
        Me.Button22.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button22)
        '
        'Button21
        '
        Me.Button21.Name = "Button21"
        Me.Button21.Text = "4"
        Me.Button21.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button21)
        '
        'Button20
        '
        Me.Button20.Name = "Button20"
        Me.Button20.Text = "9"
        Me.Button20.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button20)
        '
        'Button19
        '
        Me.Button19.Name = "Button19"
        Me.Button19.Text = "8"
        Me.Button19.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button19)
        '
        'Button18
        '
        Me.Button18.Name = "Button18"
        Me.Button18.Text = "7"
        Me.Button18.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button18)
        '
        'DataGridView2
        '
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridView2)
        '
        'ComboBoxNomeCliente
        '
        Me.ComboBoxNomeCliente.Name = "ComboBoxNomeCliente"
        Me.ComboBoxNomeCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxNomeCliente)
        '
        'ComboBoxCodCliente
        '
        Me.ComboBoxCodCliente.Name = "ComboBoxCodCliente"
        Me.ComboBoxCodCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxCodCliente)
        '
        'LabelTamanho
        '
        Me.LabelTamanho.Name = "LabelTamanho"
        Me.LabelTamanho.Text = "Tamanho"
        Me.LabelTamanho.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelTamanho)
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel5.AutoScroll = True
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Fechar"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button2)
        '
        'Button17
        '
        Me.Button17.Name = "Button17"
        Me.Button17.Text = "17"
        Me.Button17.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button17)
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "6"
        Me.Button6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button6)
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanelClientes
        '
        Me.FlowLayoutPanelClientes.Name = "FlowLayoutPanelClientes"
        Me.FlowLayoutPanelClientes.AutoScroll = True
        Me.FlowLayoutPanelClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage1.Controls.Add(Me.FlowLayoutPanelClientes)
        '
        'DataGridViewDesenhosTamanhos
        '
        Me.DataGridViewDesenhosTamanhos.Name = "DataGridViewDesenhosTamanhos"
        Me.DataGridViewDesenhosTamanhos.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewDesenhosTamanhos)
        '
        'Button31
        '
        Me.Button31.Name = "Button31"
        Me.Button31.Text = "Eliminar Etiqueta"
        Me.Button31.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button31)
        '
        'Button30
        '
        Me.Button30.Name = "Button30"
        Me.Button30.Text = "Reimprimir"
        Me.Button30.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button30)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel2.AutoScroll = True
        '
        'ButtonRstSair
        '
        Me.ButtonRstSair.Name = "ButtonRstSair"
        Me.ButtonRstSair.Text = "Rst Sair"
        Me.ButtonRstSair.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonRstSair)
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
        'ButtonRstEliminaSSCC
        '
        Me.ButtonRstEliminaSSCC.Name = "ButtonRstEliminaSSCC"
        Me.ButtonRstEliminaSSCC.Text = "Rst Elimina SSCC"
        Me.ButtonRstEliminaSSCC.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonRstEliminaSSCC)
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
        'ButtonRstPrint
        '
        Me.ButtonRstPrint.Name = "ButtonRstPrint"
        Me.ButtonRstPrint.Text = "Rst Print"
        Me.ButtonRstPrint.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonRstPrint)
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "1"
        Me.Button1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button1)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'TextBoxRstArmProd
        '
        Me.TextBoxRstArmProd.Name = "TextBoxRstArmProd"
        Me.TextBoxRstArmProd.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstArmProd)
        '
        'FlowLayoutPanelRst2Lotes
        '
        Me.FlowLayoutPanelRst2Lotes.Name = "FlowLayoutPanelRst2Lotes"
        Me.FlowLayoutPanelRst2Lotes.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelRst2Lotes.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelRst2Lotes)
        '
        'DataGridView1
        '
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridView1)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 260)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "14"
        Me.Label14.AutoSize = True
        PainelEcra.Controls.Add(Me.Label14)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "15"
        Me.Label15.AutoSize = True
        PainelEcra.Controls.Add(Me.Label15)
        '
        'LabelRstQtdConcluida
        '
        Me.LabelRstQtdConcluida.Name = "LabelRstQtdConcluida"
        Me.LabelRstQtdConcluida.Text = "Rst Qtd Concluida"
        Me.LabelRstQtdConcluida.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdConcluida)
        '
        'LabelRstQtdEmFalta
        '
        Me.LabelRstQtdEmFalta.Name = "LabelRstQtdEmFalta"
        Me.LabelRstQtdEmFalta.Text = "Rst Qtd Em Falta"
        Me.LabelRstQtdEmFalta.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdEmFalta)
        '
        'LabelRstQtdOrdemProd
        '
        Me.LabelRstQtdOrdemProd.Name = "LabelRstQtdOrdemProd"
        Me.LabelRstQtdOrdemProd.Text = "Rst Qtd Ordem Prod"
        Me.LabelRstQtdOrdemProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstQtdOrdemProd)
        '
        'TextBoxRstLinha
        '
        Me.TextBoxRstLinha.Name = "TextBoxRstLinha"
        Me.TextBoxRstLinha.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstLinha)
        '
        'PanelRSTParametrosSSCC
        '
        Me.PanelRSTParametrosSSCC.Name = "PanelRSTParametrosSSCC"
        Me.PanelRSTParametrosSSCC.Size = New System.Drawing.Size(420, 260)
        Me.PanelRSTParametrosSSCC.AutoScroll = True
        '
        'LabelRstGeralPrecoCusto
        '
        Me.LabelRstGeralPrecoCusto.Name = "LabelRstGeralPrecoCusto"
        Me.LabelRstGeralPrecoCusto.Text = "Rst Geral Preco Custo"
        Me.LabelRstGeralPrecoCusto.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralPrecoCusto)
        '
        'LabelRstGeralSSCCMisto
        '
        Me.LabelRstGeralSSCCMisto.Name = "LabelRstGeralSSCCMisto"
        Me.LabelRstGeralSSCCMisto.Text = "Rst Geral SSCCMisto"
        Me.LabelRstGeralSSCCMisto.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralSSCCMisto)
        '
        'LabelRstGeralNatureza
        '
        Me.LabelRstGeralNatureza.Name = "LabelRstGeralNatureza"
        Me.LabelRstGeralNatureza.Text = "Rst Geral Natureza"
        Me.LabelRstGeralNatureza.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralNatureza)
        '
        'LabelRstGeralEstadoSSCC
        '
        Me.LabelRstGeralEstadoSSCC.Name = "LabelRstGeralEstadoSSCC"
        Me.LabelRstGeralEstadoSSCC.Text = "Rst Geral Estado SSCC"
        Me.LabelRstGeralEstadoSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralEstadoSSCC)
        '
        'LabelRstGeralTipoSSCC
        '
        Me.LabelRstGeralTipoSSCC.Name = "LabelRstGeralTipoSSCC"
        Me.LabelRstGeralTipoSSCC.Text = "Rst Geral Tipo SSCC"
        Me.LabelRstGeralTipoSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralTipoSSCC)
        '
        'Label63
        '
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "63"
        Me.Label63.AutoSize = True
        PainelEcra.Controls.Add(Me.Label63)
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "60"
        Me.Label60.AutoSize = True
        PainelEcra.Controls.Add(Me.Label60)
        '
        'Label61
        '
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "61"
        Me.Label61.AutoSize = True
        PainelEcra.Controls.Add(Me.Label61)
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "62"
        Me.Label62.AutoSize = True
        PainelEcra.Controls.Add(Me.Label62)
        '
        'Label58
        '
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "58"
        Me.Label58.AutoSize = True
        PainelEcra.Controls.Add(Me.Label58)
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
        'LabelRstGeral04
        '
        Me.LabelRstGeral04.Name = "LabelRstGeral04"
        Me.LabelRstGeral04.Text = "Rst Geral 04"
        Me.LabelRstGeral04.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral04)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "18"
        Me.Label18.AutoSize = True
        PainelEcra.Controls.Add(Me.Label18)
        '
        'LabelRstGeral03
        '
        Me.LabelRstGeral03.Name = "LabelRstGeral03"
        Me.LabelRstGeral03.Text = "Rst Geral 03"
        Me.LabelRstGeral03.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral03)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "17"
        Me.Label17.AutoSize = True
        PainelEcra.Controls.Add(Me.Label17)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "16"
        Me.Label16.AutoSize = True
        PainelEcra.Controls.Add(Me.Label16)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "19"
        Me.Label19.AutoSize = True
        PainelEcra.Controls.Add(Me.Label19)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "20"
        Me.Label20.AutoSize = True
        PainelEcra.Controls.Add(Me.Label20)
        '
        'LabelRstGeral17DataMaxValidade
        '
        Me.LabelRstGeral17DataMaxValidade.Name = "LabelRstGeral17DataMaxValidade"
        Me.LabelRstGeral17DataMaxValidade.Text = "Rst Geral 17Data Max Validade"
        Me.LabelRstGeral17DataMaxValidade.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral17DataMaxValidade)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "29"
        Me.Label29.AutoSize = True
        PainelEcra.Controls.Add(Me.Label29)
        '
        'LabelRstGeral15DataMinValidade
        '
        Me.LabelRstGeral15DataMinValidade.Name = "LabelRstGeral15DataMinValidade"
        Me.LabelRstGeral15DataMinValidade.Text = "Rst Geral 15Data Min Validade"
        Me.LabelRstGeral15DataMinValidade.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral15DataMinValidade)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "23"
        Me.Label23.AutoSize = True
        PainelEcra.Controls.Add(Me.Label23)
        '
        'LabelRstGeral30Quantidade
        '
        Me.LabelRstGeral30Quantidade.Name = "LabelRstGeral30Quantidade"
        Me.LabelRstGeral30Quantidade.Text = "Rst Geral 30Quantidade"
        Me.LabelRstGeral30Quantidade.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral30Quantidade)
        '
        'LabelRstGeral22HIBCC
        '
        Me.LabelRstGeral22HIBCC.Name = "LabelRstGeral22HIBCC"
        Me.LabelRstGeral22HIBCC.Text = "Rst Geral 22HIBCC"
        Me.LabelRstGeral22HIBCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral22HIBCC)
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "31"
        Me.Label31.AutoSize = True
        PainelEcra.Controls.Add(Me.Label31)
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "30"
        Me.Label30.AutoSize = True
        PainelEcra.Controls.Add(Me.Label30)
        '
        'LabelRstGeral21NumeroSerie
        '
        Me.LabelRstGeral21NumeroSerie.Name = "LabelRstGeral21NumeroSerie"
        Me.LabelRstGeral21NumeroSerie.Text = "Rst Geral 21Numero Serie"
        Me.LabelRstGeral21NumeroSerie.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral21NumeroSerie)
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "28"
        Me.Label28.AutoSize = True
        PainelEcra.Controls.Add(Me.Label28)
        '
        'LabelRstGeral20VarianteProduto
        '
        Me.LabelRstGeral20VarianteProduto.Name = "LabelRstGeral20VarianteProduto"
        Me.LabelRstGeral20VarianteProduto.Text = "Rst Geral 20Variante Produto"
        Me.LabelRstGeral20VarianteProduto.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral20VarianteProduto)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "26"
        Me.Label26.AutoSize = True
        PainelEcra.Controls.Add(Me.Label26)
        '
        'LabelRstGeral37QtdUnidades
        '
        Me.LabelRstGeral37QtdUnidades.Name = "LabelRstGeral37QtdUnidades"
        Me.LabelRstGeral37QtdUnidades.Text = "Rst Geral 37Qtd Unidades"
        Me.LabelRstGeral37QtdUnidades.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral37QtdUnidades)
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "38"
        Me.Label38.AutoSize = True
        PainelEcra.Controls.Add(Me.Label38)
        '
        'LabelRstGeralLinhaProducao
        '
        Me.LabelRstGeralLinhaProducao.Name = "LabelRstGeralLinhaProducao"
        Me.LabelRstGeralLinhaProducao.Text = "Rst Geral Linha Producao"
        Me.LabelRstGeralLinhaProducao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralLinhaProducao)
        '
        'LabelRstGeralContemLinhasSSCC
        '
        Me.LabelRstGeralContemLinhasSSCC.Name = "LabelRstGeralContemLinhasSSCC"
        Me.LabelRstGeralContemLinhasSSCC.Text = "Rst Geral Contem Linhas SSCC"
        Me.LabelRstGeralContemLinhasSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralContemLinhasSSCC)
        '
        'LabelRstGeralUser
        '
        Me.LabelRstGeralUser.Name = "LabelRstGeralUser"
        Me.LabelRstGeralUser.Text = "Rst Geral User"
        Me.LabelRstGeralUser.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralUser)
        '
        'LabelRstGeralDataRegisto
        '
        Me.LabelRstGeralDataRegisto.Name = "LabelRstGeralDataRegisto"
        Me.LabelRstGeralDataRegisto.Text = "Rst Geral Data Registo"
        Me.LabelRstGeralDataRegisto.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralDataRegisto)
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "57"
        Me.Label57.AutoSize = True
        PainelEcra.Controls.Add(Me.Label57)
        '
        'LabelRstGeralPeso
        '
        Me.LabelRstGeralPeso.Name = "LabelRstGeralPeso"
        Me.LabelRstGeralPeso.Text = "Rst Geral Peso"
        Me.LabelRstGeralPeso.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralPeso)
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "56"
        Me.Label56.AutoSize = True
        PainelEcra.Controls.Add(Me.Label56)
        '
        'LabelRstGeralCodTipoMovimento
        '
        Me.LabelRstGeralCodTipoMovimento.Name = "LabelRstGeralCodTipoMovimento"
        Me.LabelRstGeralCodTipoMovimento.Text = "Rst Geral Cod Tipo Movimento"
        Me.LabelRstGeralCodTipoMovimento.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralCodTipoMovimento)
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "55"
        Me.Label55.AutoSize = True
        PainelEcra.Controls.Add(Me.Label55)
        '
        'LabelRstGeralCodLocalArm
        '
        Me.LabelRstGeralCodLocalArm.Name = "LabelRstGeralCodLocalArm"
        Me.LabelRstGeralCodLocalArm.Text = "Rst Geral Cod Local Arm"
        Me.LabelRstGeralCodLocalArm.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralCodLocalArm)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "54"
        Me.Label54.AutoSize = True
        PainelEcra.Controls.Add(Me.Label54)
        '
        'LabelRstGeralQtdUnPorCaixa
        '
        Me.LabelRstGeralQtdUnPorCaixa.Name = "LabelRstGeralQtdUnPorCaixa"
        Me.LabelRstGeralQtdUnPorCaixa.Text = "Rst Geral Qtd Un Por Caixa"
        Me.LabelRstGeralQtdUnPorCaixa.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralQtdUnPorCaixa)
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "53"
        Me.Label53.AutoSize = True
        PainelEcra.Controls.Add(Me.Label53)
        '
        'LabelRstGeralQuantidadeEmUnidades
        '
        Me.LabelRstGeralQuantidadeEmUnidades.Name = "LabelRstGeralQuantidadeEmUnidades"
        Me.LabelRstGeralQuantidadeEmUnidades.Text = "Rst Geral Quantidade Em Unidades"
        Me.LabelRstGeralQuantidadeEmUnidades.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralQuantidadeEmUnidades)
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "52"
        Me.Label52.AutoSize = True
        PainelEcra.Controls.Add(Me.Label52)
        '
        'LabelRstGeralQuantidadeActual
        '
        Me.LabelRstGeralQuantidadeActual.Name = "LabelRstGeralQuantidadeActual"
        Me.LabelRstGeralQuantidadeActual.Text = "Rst Geral Quantidade Actual"
        Me.LabelRstGeralQuantidadeActual.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralQuantidadeActual)
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "51"
        Me.Label51.AutoSize = True
        PainelEcra.Controls.Add(Me.Label51)
        '
        'LabelRstGeralQuantidadeReservada
        '
        Me.LabelRstGeralQuantidadeReservada.Name = "LabelRstGeralQuantidadeReservada"
        Me.LabelRstGeralQuantidadeReservada.Text = "Rst Geral Quantidade Reservada"
        Me.LabelRstGeralQuantidadeReservada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralQuantidadeReservada)
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "50"
        Me.Label50.AutoSize = True
        PainelEcra.Controls.Add(Me.Label50)
        '
        'LabelRstGeralQuantidadeInicial
        '
        Me.LabelRstGeralQuantidadeInicial.Name = "LabelRstGeralQuantidadeInicial"
        Me.LabelRstGeralQuantidadeInicial.Text = "Rst Geral Quantidade Inicial"
        Me.LabelRstGeralQuantidadeInicial.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralQuantidadeInicial)
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "49"
        Me.Label49.AutoSize = True
        PainelEcra.Controls.Add(Me.Label49)
        '
        'LabelRstGeralModulo
        '
        Me.LabelRstGeralModulo.Name = "LabelRstGeralModulo"
        Me.LabelRstGeralModulo.Text = "Rst Geral Modulo"
        Me.LabelRstGeralModulo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralModulo)
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "48"
        Me.Label48.AutoSize = True
        PainelEcra.Controls.Add(Me.Label48)
        '
        'LabelRstGeral422PaisOrigem
        '
        Me.LabelRstGeral422PaisOrigem.Name = "LabelRstGeral422PaisOrigem"
        Me.LabelRstGeral422PaisOrigem.Text = "Rst Geral 422Pais Origem"
        Me.LabelRstGeral422PaisOrigem.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral422PaisOrigem)
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "47"
        Me.Label47.AutoSize = True
        PainelEcra.Controls.Add(Me.Label47)
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "46"
        Me.Label46.AutoSize = True
        PainelEcra.Controls.Add(Me.Label46)
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "45"
        Me.Label45.AutoSize = True
        PainelEcra.Controls.Add(Me.Label45)
        '
        'LabelRstGeral403CodRota
        '
        Me.LabelRstGeral403CodRota.Name = "LabelRstGeral403CodRota"
        Me.LabelRstGeral403CodRota.Text = "Rst Geral 403Cod Rota"
        Me.LabelRstGeral403CodRota.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral403CodRota)
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "44"
        Me.Label44.AutoSize = True
        PainelEcra.Controls.Add(Me.Label44)
        '
        'LabelRstGeral402NumEncomenda
        '
        Me.LabelRstGeral402NumEncomenda.Name = "LabelRstGeral402NumEncomenda"
        Me.LabelRstGeral402NumEncomenda.Text = "Rst Geral 402Num Encomenda"
        Me.LabelRstGeral402NumEncomenda.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral402NumEncomenda)
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "43"
        Me.Label43.AutoSize = True
        PainelEcra.Controls.Add(Me.Label43)
        '
        'LabelRstGeral401NumConsignacao
        '
        Me.LabelRstGeral401NumConsignacao.Name = "LabelRstGeral401NumConsignacao"
        Me.LabelRstGeral401NumConsignacao.Text = "Rst Geral 401Num Consignacao"
        Me.LabelRstGeral401NumConsignacao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral401NumConsignacao)
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "42"
        Me.Label42.AutoSize = True
        PainelEcra.Controls.Add(Me.Label42)
        '
        'LabelRstGeral400NumRequesicao
        '
        Me.LabelRstGeral400NumRequesicao.Name = "LabelRstGeral400NumRequesicao"
        Me.LabelRstGeral400NumRequesicao.Text = "Rst Geral 400Num Requesicao"
        Me.LabelRstGeral400NumRequesicao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral400NumRequesicao)
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "41"
        Me.Label41.AutoSize = True
        PainelEcra.Controls.Add(Me.Label41)
        '
        'LabelRstGeral41
        '
        Me.LabelRstGeral41.Name = "LabelRstGeral41"
        Me.LabelRstGeral41.Text = "Rst Geral 41"
        Me.LabelRstGeral41.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral41)
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "40"
        Me.Label40.AutoSize = True
        PainelEcra.Controls.Add(Me.Label40)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "39"
        Me.Label39.AutoSize = True
        PainelEcra.Controls.Add(Me.Label39)
        '
        'LabelRstGeral36
        '
        Me.LabelRstGeral36.Name = "LabelRstGeral36"
        Me.LabelRstGeral36.Text = "Rst Geral 36"
        Me.LabelRstGeral36.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral36)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "37"
        Me.Label37.AutoSize = True
        PainelEcra.Controls.Add(Me.Label37)
        '
        'LabelRstGeral35
        '
        Me.LabelRstGeral35.Name = "LabelRstGeral35"
        Me.LabelRstGeral35.Text = "Rst Geral 35"
        Me.LabelRstGeral35.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral35)
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "36"
        Me.Label36.AutoSize = True
        PainelEcra.Controls.Add(Me.Label36)
        '
        'LabelRstGeral34
        '
        Me.LabelRstGeral34.Name = "LabelRstGeral34"
        Me.LabelRstGeral34.Text = "Rst Geral 34"
        Me.LabelRstGeral34.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral34)
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "35"
        Me.Label35.AutoSize = True
        PainelEcra.Controls.Add(Me.Label35)
        '
        'LabelRstGeral33
        '
        Me.LabelRstGeral33.Name = "LabelRstGeral33"
        Me.LabelRstGeral33.Text = "Rst Geral 33"
        Me.LabelRstGeral33.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral33)
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "34"
        Me.Label34.AutoSize = True
        PainelEcra.Controls.Add(Me.Label34)
        '
        'LabelRstGeral32
        '
        Me.LabelRstGeral32.Name = "LabelRstGeral32"
        Me.LabelRstGeral32.Text = "Rst Geral 32"
        Me.LabelRstGeral32.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral32)
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "33"
        Me.Label33.AutoSize = True
        PainelEcra.Controls.Add(Me.Label33)
        '
        'LabelRstGeral31
        '
        Me.LabelRstGeral31.Name = "LabelRstGeral31"
        Me.LabelRstGeral31.Text = "Rst Geral 31"
        Me.LabelRstGeral31.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral31)
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "32"
        Me.Label32.AutoSize = True
        PainelEcra.Controls.Add(Me.Label32)
        '
        'LabelRstGeral19
        '
        Me.LabelRstGeral19.Name = "LabelRstGeral19"
        Me.LabelRstGeral19.Text = "Rst Geral 19"
        Me.LabelRstGeral19.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral19)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "25"
        Me.Label25.AutoSize = True
        PainelEcra.Controls.Add(Me.Label25)
        '
        'LabelRstGeral18
        '
        Me.LabelRstGeral18.Name = "LabelRstGeral18"
        Me.LabelRstGeral18.Text = "Rst Geral 18"
        Me.LabelRstGeral18.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral18)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "24"
        Me.Label24.AutoSize = True
        PainelEcra.Controls.Add(Me.Label24)
        '
        'LabelRstGeral16
        '
        Me.LabelRstGeral16.Name = "LabelRstGeral16"
        Me.LabelRstGeral16.Text = "Rst Geral 16"
        Me.LabelRstGeral16.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral16)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "27"
        Me.Label27.AutoSize = True
        PainelEcra.Controls.Add(Me.Label27)
        '
        'LabelRstGeral14
        '
        Me.LabelRstGeral14.Name = "LabelRstGeral14"
        Me.LabelRstGeral14.Text = "Rst Geral 14"
        Me.LabelRstGeral14.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral14)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "22"
        Me.Label22.AutoSize = True
        PainelEcra.Controls.Add(Me.Label22)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "21"
        Me.Label21.AutoSize = True
        PainelEcra.Controls.Add(Me.Label21)
        '
        'LabelRstGeral13DataEmbalagem
        '
        Me.LabelRstGeral13DataEmbalagem.Name = "LabelRstGeral13DataEmbalagem"
        Me.LabelRstGeral13DataEmbalagem.Text = "Rst Geral 13Data Embalagem"
        Me.LabelRstGeral13DataEmbalagem.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral13DataEmbalagem)
        '
        'LabelRstGeral11DataProducao
        '
        Me.LabelRstGeral11DataProducao.Name = "LabelRstGeral11DataProducao"
        Me.LabelRstGeral11DataProducao.Text = "Rst Geral 11Data Producao"
        Me.LabelRstGeral11DataProducao.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral11DataProducao)
        '
        'LabelRstGeral10Lote
        '
        Me.LabelRstGeral10Lote.Name = "LabelRstGeral10Lote"
        Me.LabelRstGeral10Lote.Text = "Rst Geral 10Lote"
        Me.LabelRstGeral10Lote.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral10Lote)
        '
        'LabelRstGeral02EAN
        '
        Me.LabelRstGeral02EAN.Name = "LabelRstGeral02EAN"
        Me.LabelRstGeral02EAN.Text = "Rst Geral 02EAN"
        Me.LabelRstGeral02EAN.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral02EAN)
        '
        'LabelRstGeral01GTIN
        '
        Me.LabelRstGeral01GTIN.Name = "LabelRstGeral01GTIN"
        Me.LabelRstGeral01GTIN.Text = "Rst Geral 01GTIN"
        Me.LabelRstGeral01GTIN.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral01GTIN)
        '
        'LabelRstGeral00SSCC
        '
        Me.LabelRstGeral00SSCC.Name = "LabelRstGeral00SSCC"
        Me.LabelRstGeral00SSCC.Text = "Rst Geral 00SSCC"
        Me.LabelRstGeral00SSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeral00SSCC)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'LabelRstGeralArtigoId
        '
        Me.LabelRstGeralArtigoId.Name = "LabelRstGeralArtigoId"
        Me.LabelRstGeralArtigoId.Text = "Rst Geral Artigo Id"
        Me.LabelRstGeralArtigoId.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralArtigoId)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
        '
        'LabelRstGeralDescrição
        '
        Me.LabelRstGeralDescrição.Name = "LabelRstGeralDescrição"
        Me.LabelRstGeralDescrição.Text = "Rst Geral Descrição"
        Me.LabelRstGeralDescrição.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralDescrição)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
        '
        'LabelRstGeralCodigoArtigo
        '
        Me.LabelRstGeralCodigoArtigo.Name = "LabelRstGeralCodigoArtigo"
        Me.LabelRstGeralCodigoArtigo.Text = "Rst Geral Codigo Artigo"
        Me.LabelRstGeralCodigoArtigo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGeralCodigoArtigo)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "8"
        Me.Label8.AutoSize = True
        PainelEcra.Controls.Add(Me.Label8)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
        '
        'TextBoxRst2CodArmazem
        '
        Me.TextBoxRst2CodArmazem.Name = "TextBoxRst2CodArmazem"
        Me.TextBoxRst2CodArmazem.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRst2CodArmazem)
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.DateTimePicker1)
        '
        'DateTimePickerRst2Validade
        '
        Me.DateTimePickerRst2Validade.Name = "DateTimePickerRst2Validade"
        Me.DateTimePickerRst2Validade.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.DateTimePickerRst2Validade)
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
        'TextBoxRst2Lote
        '
        Me.TextBoxRst2Lote.Name = "TextBoxRst2Lote"
        Me.TextBoxRst2Lote.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRst2Lote)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'TextBoxRst2Qtd
        '
        Me.TextBoxRst2Qtd.Name = "TextBoxRst2Qtd"
        Me.TextBoxRst2Qtd.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRst2Qtd)
        '
        'LabelRst2DescArtProd
        '
        Me.LabelRst2DescArtProd.Name = "LabelRst2DescArtProd"
        Me.LabelRst2DescArtProd.Text = "Rst 2Desc Art Prod"
        Me.LabelRst2DescArtProd.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRst2DescArtProd)
        '
        'LabelRst2CodigoArtigoProduzido
        '
        Me.LabelRst2CodigoArtigoProduzido.Name = "LabelRst2CodigoArtigoProduzido"
        Me.LabelRst2CodigoArtigoProduzido.Text = "Rst 2Codigo Artigo Produzido"
        Me.LabelRst2CodigoArtigoProduzido.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRst2CodigoArtigoProduzido)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'TextBoxRstNumOrdemProducao
        '
        Me.TextBoxRstNumOrdemProducao.Name = "TextBoxRstNumOrdemProducao"
        Me.TextBoxRstNumOrdemProducao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRstNumOrdemProducao)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(640, 300)
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Clientes"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.AddRange({Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4})
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "67"
        Me.Label67.AutoSize = True
        PainelEcra.Controls.Add(Me.Label67)
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Text = "68"
        Me.Label68.AutoSize = True
        PainelEcra.Controls.Add(Me.Label68)
        '
        'ComboBoxNumEnc
        '
        Me.ComboBoxNumEnc.Name = "ComboBoxNumEnc"
        Me.ComboBoxNumEnc.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxNumEnc)
        '
        'ComboBoxExercicio
        '
        Me.ComboBoxExercicio.Name = "ComboBoxExercicio"
        Me.ComboBoxExercicio.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxExercicio)
        '
        'LabelIdCabEntrada
        '
        Me.LabelIdCabEntrada.Name = "LabelIdCabEntrada"
        Me.LabelIdCabEntrada.Text = "Id Cab Entrada"
        Me.LabelIdCabEntrada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelIdCabEntrada)
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 260)
        Me.Panel3.AutoScroll = True
        '
        'FlowLayoutPanelEncomendas
        '
        Me.FlowLayoutPanelEncomendas.Name = "FlowLayoutPanelEncomendas"
        Me.FlowLayoutPanelEncomendas.Height = 140
        Me.FlowLayoutPanelEncomendas.AutoScroll = True
        Me.FlowLayoutPanelEncomendas.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanelEncomendas)
        '
        'FlowLayoutPanelArtigos
        '
        Me.FlowLayoutPanelArtigos.Name = "FlowLayoutPanelArtigos"
        Me.FlowLayoutPanelArtigos.AutoScroll = True
        Me.FlowLayoutPanelArtigos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanelArtigos)
        Me.FlowLayoutPanelArtigos.BringToFront()
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "5"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 260)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 260)
        '
        'FlowLayoutPanelDesenhos
        '
        Me.FlowLayoutPanelDesenhos.Name = "FlowLayoutPanelDesenhos"
        Me.FlowLayoutPanelDesenhos.Height = 140
        Me.FlowLayoutPanelDesenhos.AutoScroll = True
        Me.FlowLayoutPanelDesenhos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanelDesenhos)
        '
        'FlowLayoutPanelPartidas
        '
        Me.FlowLayoutPanelPartidas.Name = "FlowLayoutPanelPartidas"
        Me.FlowLayoutPanelPartidas.Height = 140
        Me.FlowLayoutPanelPartidas.AutoScroll = True
        Me.FlowLayoutPanelPartidas.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabPage4.Controls.Add(Me.FlowLayoutPanelPartidas)
        '
        'TextBoxPartida
        '
        Me.TextBoxPartida.Name = "TextBoxPartida"
        Me.TextBoxPartida.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPartida)
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Text = "69"
        Me.Label69.AutoSize = True
        PainelEcra.Controls.Add(Me.Label69)
        '
        'Label71
        '
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "71"
        Me.Label71.AutoSize = True
        PainelEcra.Controls.Add(Me.Label71)
        '
        'Label70
        '
        Me.Label70.Name = "Label70"
        Me.Label70.Text = "70"
        Me.Label70.AutoSize = True
        PainelEcra.Controls.Add(Me.Label70)
        '
        'Button32
        '
        Me.Button32.Name = "Button32"
        Me.Button32.Text = "Atualizar Partidas"
        Me.Button32.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button32)
        '
        'TextBoxPeso
        '
        Me.TextBoxPeso.Name = "TextBoxPeso"
        Me.TextBoxPeso.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPeso)
        '
        'LabelPeso
        '
        Me.LabelPeso.Name = "LabelPeso"
        Me.LabelPeso.Text = "Peso"
        Me.LabelPeso.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPeso)
        '
        'TextBoxPesoRef
        '
        Me.TextBoxPesoRef.Name = "TextBoxPesoRef"
        Me.TextBoxPesoRef.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPesoRef)
        '
        'LabelPesoRef
        '
        Me.LabelPesoRef.Name = "LabelPesoRef"
        Me.LabelPesoRef.Text = "Peso Ref"
        Me.LabelPesoRef.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoRef)
        '
        'btnPalete
        '
        Me.btnPalete.Name = "btnPalete"
        Me.btnPalete.Text = "Palete"
        Me.btnPalete.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPalete)
        '
        'btnCarro
        '
        Me.btnCarro.Name = "btnCarro"
        Me.btnCarro.Text = "Carro"
        Me.btnCarro.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnCarro)
        '
        'LabelNecessarioPesagem
        '
        Me.LabelNecessarioPesagem.Name = "LabelNecessarioPesagem"
        Me.LabelNecessarioPesagem.Text = "Necessario Pesagem"
        Me.LabelNecessarioPesagem.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelNecessarioPesagem)
        '
        'TextBoxPesoBase
        '
        Me.TextBoxPesoBase.Name = "TextBoxPesoBase"
        Me.TextBoxPesoBase.Text = "0"
        Me.TextBoxPesoBase.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPesoBase)
        '
        'LabelPesoBase
        '
        Me.LabelPesoBase.Name = "LabelPesoBase"
        Me.LabelPesoBase.Text = "Peso Base"
        Me.LabelPesoBase.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoBase)
        '
        'TimerBalanca
        '
        Me.TimerBalanca.Enabled = True
        Me.TimerBalanca.Interval = 500
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Bottom
        PainelEcra.Height = 360
        PainelEcra.Name = "PainelEcra"
        '
        'Form2Entradas
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(PainelEcra)
        Me.Name = "Form2Entradas"
        Me.Text = "Entradas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class FormProdAmostras

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.LabelIdCabEntrada = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxNomeCliente = New System.Windows.Forms.ComboBox()
        Me.ComboBoxCodCliente = New System.Windows.Forms.ComboBox()
        Me.LabelPecaAmostra = New System.Windows.Forms.Label()
        Me.TextBoxRefCliente = New System.Windows.Forms.TextBox()
        Me.LabelCliente = New System.Windows.Forms.Label()
        Me.TextBoxCodDesenho = New System.Windows.Forms.TextBox()
        Me.LabelObra = New System.Windows.Forms.Label()
        Me.TextBoxDocEntrada = New System.Windows.Forms.TextBox()
        Me.TextBoxLote = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelClientes = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBoxDesenho = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBoxDesenhosTam = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelDesenhosTam = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBoxDesenhosPai = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanelDesenhosPai = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelLotesAmostras = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelEmProducao = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.Button17 = New Button()
        Me.Button6 = New Button()
        Me.BtnSair = New Button()
        Me.btnEliminar = New Button()
        Me.btnReimprimir = New Button()
        Me.BtnImprimir = New Button()
        Me.Button13 = New Button()
        Me.BtnRefresh = New Button()
        Me.btnExportar = New Button()
        Me.BtnClear = New Button()
        Me.Label1 = New Label()
        Me.TextBoxSSCCAmostra = New TextBox()
        Me.Label6 = New Label()
        Me.TextBoxFim = New TextBox()
        Me.Label5 = New Label()
        Me.TextBoxInicio = New TextBox()
        Me.Label4 = New Label()
        Me.TextBoxRegisto = New TextBox()
        Me.Label3 = New Label()
        Me.Label2 = New Label()
        Me.TextBoxLoteAmostra = New TextBox()
        Me.Label7 = New Label()
        Me.TextBoxEntrega = New TextBox()
        Me.Label9 = New Label()
        Me.TextBoxCadernoEncargos = New TextBox()
        Me.Label8 = New Label()
        Me.TextBoxMarca = New TextBox()
        Me.Label11 = New Label()
        Me.TextBoxLocalizacao = New TextBox()
        Me.Label10 = New Label()
        Me.TextBoxPercentagem = New TextBox()
        Me.Label15 = New Label()
        Me.TextBoxNumCamadas = New TextBox()
        Me.GroupBox1 = New GroupBox()
        Me.Label13 = New Label()
        Me.TextBoxObsAmostra = New TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnTecladoDelete = New System.Windows.Forms.Button()
        Me.BtnTeclado0 = New System.Windows.Forms.Button()
        Me.BtnTecladoClear = New System.Windows.Forms.Button()
        Me.BtnTeclado3 = New System.Windows.Forms.Button()
        Me.BtnTeclado2 = New System.Windows.Forms.Button()
        Me.BtnTeclado1 = New System.Windows.Forms.Button()
        Me.BtnTeclado6 = New System.Windows.Forms.Button()
        Me.BtnTeclado5 = New System.Windows.Forms.Button()
        Me.BtnTeclado4 = New System.Windows.Forms.Button()
        Me.BtnTeclado9 = New System.Windows.Forms.Button()
        Me.BtnTeclado8 = New System.Windows.Forms.Button()
        Me.BtnTeclado7 = New System.Windows.Forms.Button()
        Me.TextBoxQtd = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBoxAno = New System.Windows.Forms.ComboBox()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TextBoxNomeDesenho = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxArtigo = New System.Windows.Forms.TextBox()
        Me.gcHistorico = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvHistorico = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ComboBoxVersao = New System.Windows.Forms.ComboBox()
        Me.PictureBoxDesenhoTH = New System.Windows.Forms.PictureBox()
        Me.GroupBoxDesenho = New System.Windows.Forms.GroupBox()
        Me.TextBoxDescricaoVersao = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxObsDesenho = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxNumOperadores = New System.Windows.Forms.TextBox()
        Me.rgInicio = New DevExpress.XtraEditors.RadioGroup()
        Me.rgFim = New DevExpress.XtraEditors.RadioGroup()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.Início = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Fim = New DevExpress.XtraLayout.LayoutControlItem()
        Me.deInicio = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciInicio = New DevExpress.XtraLayout.LayoutControlItem()
        Me.deFim = New DevExpress.XtraEditors.DateEdit()
        Me.lciFim = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btnVerMais = New DevExpress.XtraEditors.SimpleButton()
        Me.teVerMais = New DevExpress.XtraEditors.TextEdit()
        Me.Label22 = New Label()
        Me.TextBoxVersao = New TextBox()
        Me.Label21 = New Label()
        Me.Label20 = New Label()
        Me.TextBoxQtdEnt = New TextBox()
        Me.TextBoxQtdRec = New TextBox()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainer1)
        '
        'LabelIdCabEntrada
        '
        Me.LabelIdCabEntrada.Name = "LabelIdCabEntrada"
        Me.LabelIdCabEntrada.Text = "Id Cab Entrada"
        Me.LabelIdCabEntrada.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelIdCabEntrada)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox3)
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
        'LabelPecaAmostra
        '
        Me.LabelPecaAmostra.Name = "LabelPecaAmostra"
        Me.LabelPecaAmostra.Text = "Peca Amostra"
        Me.LabelPecaAmostra.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPecaAmostra)
        '
        'TextBoxRefCliente
        '
        Me.TextBoxRefCliente.Name = "TextBoxRefCliente"
        Me.TextBoxRefCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRefCliente)
        '
        'LabelCliente
        '
        Me.LabelCliente.Name = "LabelCliente"
        Me.LabelCliente.Text = "Cliente"
        Me.LabelCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCliente)
        '
        'TextBoxCodDesenho
        '
        Me.TextBoxCodDesenho.Name = "TextBoxCodDesenho"
        Me.TextBoxCodDesenho.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCodDesenho)
        '
        'LabelObra
        '
        Me.LabelObra.Name = "LabelObra"
        Me.LabelObra.Text = "Obra"
        Me.LabelObra.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelObra)
        '
        'TextBoxDocEntrada
        '
        Me.TextBoxDocEntrada.Name = "TextBoxDocEntrada"
        Me.TextBoxDocEntrada.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxDocEntrada)
        '
        'TextBoxLote
        '
        Me.TextBoxLote.Name = "TextBoxLote"
        Me.TextBoxLote.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxLote)
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 560)
        PainelEcra.Controls.Add(Me.TabControl1)
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "5"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage5)
        '
        'FlowLayoutPanelClientes
        '
        Me.FlowLayoutPanelClientes.Name = "FlowLayoutPanelClientes"
        Me.FlowLayoutPanelClientes.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelClientes.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelClientes)
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel5.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel5)
        '
        'PictureBoxDesenho
        '
        Me.PictureBoxDesenho.Name = "PictureBoxDesenho"
        Me.PictureBoxDesenho.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBoxDesenho)
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 260)
        Me.Panel3.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel3)
        '
        'GroupBoxDesenhosTam
        '
        Me.GroupBoxDesenhosTam.Name = "GroupBoxDesenhosTam"
        Me.GroupBoxDesenhosTam.Text = "Desenhos Tam"
        Me.GroupBoxDesenhosTam.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxDesenhosTam)
        '
        'FlowLayoutPanelDesenhosTam
        '
        Me.FlowLayoutPanelDesenhosTam.Name = "FlowLayoutPanelDesenhosTam"
        Me.FlowLayoutPanelDesenhosTam.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosTam.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelDesenhosTam)
        '
        'GroupBoxDesenhosPai
        '
        Me.GroupBoxDesenhosPai.Name = "GroupBoxDesenhosPai"
        Me.GroupBoxDesenhosPai.Text = "Desenhos Pai"
        Me.GroupBoxDesenhosPai.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxDesenhosPai)
        '
        'FlowLayoutPanelDesenhosPai
        '
        Me.FlowLayoutPanelDesenhosPai.Name = "FlowLayoutPanelDesenhosPai"
        Me.FlowLayoutPanelDesenhosPai.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosPai.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelDesenhosPai)
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "2"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage2)
        '
        'FlowLayoutPanelLotesAmostras
        '
        Me.FlowLayoutPanelLotesAmostras.Name = "FlowLayoutPanelLotesAmostras"
        Me.FlowLayoutPanelLotesAmostras.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelLotesAmostras.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelLotesAmostras)
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "3"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage3)
        '
        'FlowLayoutPanelEmProducao
        '
        Me.FlowLayoutPanelEmProducao.Name = "FlowLayoutPanelEmProducao"
        Me.FlowLayoutPanelEmProducao.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelEmProducao.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelEmProducao)
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "4"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage4)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel3.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel3)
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
        'BtnSair
        '
        Me.BtnSair.Name = "BtnSair"
        Me.BtnSair.Text = "Sair"
        Me.BtnSair.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnSair)
        '
        'btnEliminar
        '
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnEliminar)
        '
        'btnReimprimir
        '
        Me.btnReimprimir.Name = "btnReimprimir"
        Me.btnReimprimir.Text = "Reimprimir"
        Me.btnReimprimir.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnReimprimir)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnImprimir)
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "13"
        Me.Button13.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button13)
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Text = "Refresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnRefresh)
        '
        'btnExportar
        '
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnExportar)
        '
        'BtnClear
        '
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Text = "Clear"
        Me.BtnClear.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnClear)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'TextBoxSSCCAmostra
        '
        Me.TextBoxSSCCAmostra.Name = "TextBoxSSCCAmostra"
        Me.TextBoxSSCCAmostra.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxSSCCAmostra)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'TextBoxFim
        '
        Me.TextBoxFim.Name = "TextBoxFim"
        Me.TextBoxFim.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxFim)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
        '
        'TextBoxInicio
        '
        Me.TextBoxInicio.Name = "TextBoxInicio"
        Me.TextBoxInicio.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxInicio)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "4"
        Me.Label4.AutoSize = True
        PainelEcra.Controls.Add(Me.Label4)
        '
        'TextBoxRegisto
        '
        Me.TextBoxRegisto.Name = "TextBoxRegisto"
        Me.TextBoxRegisto.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxRegisto)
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
        'TextBoxLoteAmostra
        '
        Me.TextBoxLoteAmostra.Name = "TextBoxLoteAmostra"
        Me.TextBoxLoteAmostra.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxLoteAmostra)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
        '
        'TextBoxEntrega
        '
        Me.TextBoxEntrega.Name = "TextBoxEntrega"
        Me.TextBoxEntrega.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxEntrega)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'TextBoxCadernoEncargos
        '
        Me.TextBoxCadernoEncargos.Name = "TextBoxCadernoEncargos"
        Me.TextBoxCadernoEncargos.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCadernoEncargos)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "8"
        Me.Label8.AutoSize = True
        PainelEcra.Controls.Add(Me.Label8)
        '
        'TextBoxMarca
        '
        Me.TextBoxMarca.Name = "TextBoxMarca"
        Me.TextBoxMarca.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxMarca)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'TextBoxLocalizacao
        '
        Me.TextBoxLocalizacao.Name = "TextBoxLocalizacao"
        Me.TextBoxLocalizacao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxLocalizacao)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
        '
        'TextBoxPercentagem
        '
        Me.TextBoxPercentagem.Name = "TextBoxPercentagem"
        Me.TextBoxPercentagem.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPercentagem)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "15"
        Me.Label15.AutoSize = True
        PainelEcra.Controls.Add(Me.Label15)
        '
        'TextBoxNumCamadas
        '
        Me.TextBoxNumCamadas.Name = "TextBoxNumCamadas"
        Me.TextBoxNumCamadas.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxNumCamadas)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox1)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "13"
        Me.Label13.AutoSize = True
        PainelEcra.Controls.Add(Me.Label13)
        '
        'TextBoxObsAmostra
        '
        Me.TextBoxObsAmostra.Name = "TextBoxObsAmostra"
        Me.TextBoxObsAmostra.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxObsAmostra.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxObsAmostra)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 260)
        Me.Panel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel1)
        '
        'BtnTecladoDelete
        '
        Me.BtnTecladoDelete.Name = "BtnTecladoDelete"
        Me.BtnTecladoDelete.Text = "Teclado Delete"
        Me.BtnTecladoDelete.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTecladoDelete)
        '
        'BtnTeclado0
        '
        Me.BtnTeclado0.Name = "BtnTeclado0"
        Me.BtnTeclado0.Text = "Teclado 0"
        Me.BtnTeclado0.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado0)
        '
        'BtnTecladoClear
        '
        Me.BtnTecladoClear.Name = "BtnTecladoClear"
        Me.BtnTecladoClear.Text = "Teclado Clear"
        Me.BtnTecladoClear.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTecladoClear)
        '
        'BtnTeclado3
        '
        Me.BtnTeclado3.Name = "BtnTeclado3"
        Me.BtnTeclado3.Text = "Teclado 3"
        Me.BtnTeclado3.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado3)
        '
        'BtnTeclado2
        '
        Me.BtnTeclado2.Name = "BtnTeclado2"
        Me.BtnTeclado2.Text = "Teclado 2"
        Me.BtnTeclado2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado2)
        '
        'BtnTeclado1
        '
        Me.BtnTeclado1.Name = "BtnTeclado1"
        Me.BtnTeclado1.Text = "Teclado 1"
        Me.BtnTeclado1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado1)
        '
        'BtnTeclado6
        '
        Me.BtnTeclado6.Name = "BtnTeclado6"
        Me.BtnTeclado6.Text = "Teclado 6"
        Me.BtnTeclado6.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado6)
        '
        'BtnTeclado5
        '
        Me.BtnTeclado5.Name = "BtnTeclado5"
        Me.BtnTeclado5.Text = "Teclado 5"
        Me.BtnTeclado5.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado5)
        '
        'BtnTeclado4
        '
        Me.BtnTeclado4.Name = "BtnTeclado4"
        Me.BtnTeclado4.Text = "Teclado 4"
        Me.BtnTeclado4.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado4)
        '
        'BtnTeclado9
        '
        Me.BtnTeclado9.Name = "BtnTeclado9"
        Me.BtnTeclado9.Text = "Teclado 9"
        Me.BtnTeclado9.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado9)
        '
        'BtnTeclado8
        '
        Me.BtnTeclado8.Name = "BtnTeclado8"
        Me.BtnTeclado8.Text = "Teclado 8"
        Me.BtnTeclado8.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado8)
        '
        'BtnTeclado7
        '
        Me.BtnTeclado7.Name = "BtnTeclado7"
        Me.BtnTeclado7.Text = "Teclado 7"
        Me.BtnTeclado7.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnTeclado7)
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtd)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "12"
        Me.Label12.AutoSize = True
        PainelEcra.Controls.Add(Me.Label12)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "14"
        Me.Label14.AutoSize = True
        PainelEcra.Controls.Add(Me.Label14)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "16"
        Me.Label16.AutoSize = True
        PainelEcra.Controls.Add(Me.Label16)
        '
        'ComboBoxAno
        '
        Me.ComboBoxAno.Name = "ComboBoxAno"
        Me.ComboBoxAno.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxAno)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.LayoutControl1)
        '
        'Root
        '
        Me.Root.Name = "Root"
        '
        'TextBoxNomeDesenho
        '
        Me.TextBoxNomeDesenho.Name = "TextBoxNomeDesenho"
        Me.TextBoxNomeDesenho.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxNomeDesenho)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "17"
        Me.Label17.AutoSize = True
        PainelEcra.Controls.Add(Me.Label17)
        '
        'TextBoxArtigo
        '
        Me.TextBoxArtigo.Name = "TextBoxArtigo"
        Me.TextBoxArtigo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxArtigo)
        '
        'gcHistorico
        '
        Me.gcHistorico.Name = "gcHistorico"
        Me.gcHistorico.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.gcHistorico)
        '
        'gc_gvHistorico
        '
        Me.gc_gvHistorico.Name = "gc_gvHistorico"
        Me.gc_gvHistorico.GridControl = Me.gcHistorico
        Me.gcHistorico.MainView = Me.gc_gvHistorico
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        '
        'RadioGroup1
        '
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Size = New System.Drawing.Size(260, 60)
        PainelEcra.Controls.Add(Me.RadioGroup1)
        '
        'RadioButton1
        '
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "1"
        Me.RadioButton1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        '
        'RadioButton2
        '
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "2"
        Me.RadioButton2.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        '
        'ComboBoxVersao
        '
        Me.ComboBoxVersao.Name = "ComboBoxVersao"
        Me.ComboBoxVersao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxVersao)
        '
        'PictureBoxDesenhoTH
        '
        Me.PictureBoxDesenhoTH.Name = "PictureBoxDesenhoTH"
        Me.PictureBoxDesenhoTH.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBoxDesenhoTH)
        '
        'GroupBoxDesenho
        '
        Me.GroupBoxDesenho.Name = "GroupBoxDesenho"
        Me.GroupBoxDesenho.Text = "Desenho"
        Me.GroupBoxDesenho.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBoxDesenho)
        '
        'TextBoxDescricaoVersao
        '
        Me.TextBoxDescricaoVersao.Name = "TextBoxDescricaoVersao"
        Me.TextBoxDescricaoVersao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxDescricaoVersao)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "18"
        Me.Label18.AutoSize = True
        PainelEcra.Controls.Add(Me.Label18)
        '
        'TextBoxObsDesenho
        '
        Me.TextBoxObsDesenho.Name = "TextBoxObsDesenho"
        Me.TextBoxObsDesenho.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxObsDesenho.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxObsDesenho)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "19"
        Me.Label19.AutoSize = True
        PainelEcra.Controls.Add(Me.Label19)
        '
        'TextBoxNumOperadores
        '
        Me.TextBoxNumOperadores.Name = "TextBoxNumOperadores"
        Me.TextBoxNumOperadores.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxNumOperadores)
        '
        'rgInicio
        '
        Me.rgInicio.Name = "rgInicio"
        Me.rgInicio.Size = New System.Drawing.Size(260, 60)
        PainelEcra.Controls.Add(Me.rgInicio)
        '
        'rgFim
        '
        Me.rgFim.Name = "rgFim"
        Me.rgFim.Size = New System.Drawing.Size(260, 60)
        PainelEcra.Controls.Add(Me.rgFim)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        '
        'Início
        '
        Me.Início.Name = "Início"
        '
        'Fim
        '
        Me.Fim.Name = "Fim"
        '
        'deInicio
        '
        Me.deInicio.Name = "deInicio"
        Me.deInicio.Size = New System.Drawing.Size(160, 22)
        PainelEcra.Controls.Add(Me.deInicio)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        '
        'lciInicio
        '
        Me.lciInicio.Name = "lciInicio"
        '
        'deFim
        '
        Me.deFim.Name = "deFim"
        Me.deFim.Size = New System.Drawing.Size(160, 22)
        PainelEcra.Controls.Add(Me.deFim)
        '
        'lciFim
        '
        Me.lciFim.Name = "lciFim"
        '
        'btnVerMais
        '
        Me.btnVerMais.Name = "btnVerMais"
        Me.btnVerMais.Text = "Ver Mais"
        Me.btnVerMais.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnVerMais)
        '
        'teVerMais
        '
        Me.teVerMais.Name = "teVerMais"
        Me.teVerMais.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.teVerMais)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "22"
        Me.Label22.AutoSize = True
        PainelEcra.Controls.Add(Me.Label22)
        '
        'TextBoxVersao
        '
        Me.TextBoxVersao.Name = "TextBoxVersao"
        Me.TextBoxVersao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxVersao)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "21"
        Me.Label21.AutoSize = True
        PainelEcra.Controls.Add(Me.Label21)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "20"
        Me.Label20.AutoSize = True
        PainelEcra.Controls.Add(Me.Label20)
        '
        'TextBoxQtdEnt
        '
        Me.TextBoxQtdEnt.Name = "TextBoxQtdEnt"
        Me.TextBoxQtdEnt.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtdEnt)
        '
        'TextBoxQtdRec
        '
        Me.TextBoxQtdRec.Name = "TextBoxQtdRec"
        Me.TextBoxQtdRec.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtdRec)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormProdAmostras
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormProdAmostras"
        Me.Text = "Prod Amostras"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

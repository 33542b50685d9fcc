Partial Class FormProdAmostras

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoCliente As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoDesenho As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoAmostra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoQtd As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoVerMais As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoHistorico As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1280, 745)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.SplitterDistance = 750
        '
        'LabelIdCabEntrada
        '
        Me.LabelIdCabEntrada.Name = "LabelIdCabEntrada"
        Me.LabelIdCabEntrada.Text = "Id Cab Entrada"
        Me.LabelIdCabEntrada.AutoSize = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Cliente"
        Me.GroupBox3.Size = New System.Drawing.Size(490, 60)
        '
        'ComboBoxNomeCliente
        '
        Me.ComboBoxNomeCliente.Name = "ComboBoxNomeCliente"
        Me.ComboBoxNomeCliente.Size = New System.Drawing.Size(300, 22)
        '
        'ComboBoxCodCliente
        '
        Me.ComboBoxCodCliente.Name = "ComboBoxCodCliente"
        Me.ComboBoxCodCliente.Size = New System.Drawing.Size(90, 22)
        '
        'LabelPecaAmostra
        '
        Me.LabelPecaAmostra.Name = "LabelPecaAmostra"
        Me.LabelPecaAmostra.Text = "Desenho:"
        Me.LabelPecaAmostra.AutoSize = True
        '
        'TextBoxRefCliente
        '
        Me.TextBoxRefCliente.Name = "TextBoxRefCliente"
        Me.TextBoxRefCliente.Size = New System.Drawing.Size(180, 22)
        '
        'LabelCliente
        '
        Me.LabelCliente.Name = "LabelCliente"
        Me.LabelCliente.Text = "Cliente:"
        Me.LabelCliente.AutoSize = True
        '
        'TextBoxCodDesenho
        '
        Me.TextBoxCodDesenho.Name = "TextBoxCodDesenho"
        Me.TextBoxCodDesenho.Size = New System.Drawing.Size(180, 22)
        '
        'LabelObra
        '
        Me.LabelObra.Name = "LabelObra"
        Me.LabelObra.Text = "Ref. Cliente:"
        Me.LabelObra.AutoSize = True
        '
        'TextBoxDocEntrada
        '
        Me.TextBoxDocEntrada.Name = "TextBoxDocEntrada"
        Me.TextBoxDocEntrada.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxLote
        '
        Me.TextBoxLote.Name = "TextBoxLote"
        Me.TextBoxLote.Size = New System.Drawing.Size(180, 22)
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 560)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.TabPages.AddRange({Me.TabPage5, Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4})
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Clientes"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanelClientes
        '
        Me.FlowLayoutPanelClientes.Name = "FlowLayoutPanelClientes"
        Me.FlowLayoutPanelClientes.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelClientes.AutoScroll = True
        Me.FlowLayoutPanelClientes.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Desenhos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel5.AutoScroll = True
        '
        'PictureBoxDesenho
        '
        Me.PictureBoxDesenho.Name = "PictureBoxDesenho"
        Me.PictureBoxDesenho.Size = New System.Drawing.Size(140, 140)
        Me.PictureBoxDesenho.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBoxDesenho.Width = 260
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 260)
        Me.Panel3.AutoScroll = True
        '
        'GroupBoxDesenhosTam
        '
        Me.GroupBoxDesenhosTam.Name = "GroupBoxDesenhosTam"
        Me.GroupBoxDesenhosTam.Text = "Desenhos / Tamanhos"
        Me.GroupBoxDesenhosTam.Size = New System.Drawing.Size(420, 260)
        Me.GroupBoxDesenhosTam.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBoxDesenhosTam.Height = 200
        '
        'FlowLayoutPanelDesenhosTam
        '
        Me.FlowLayoutPanelDesenhosTam.Name = "FlowLayoutPanelDesenhosTam"
        Me.FlowLayoutPanelDesenhosTam.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosTam.AutoScroll = True
        Me.FlowLayoutPanelDesenhosTam.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'GroupBoxDesenhosPai
        '
        Me.GroupBoxDesenhosPai.Name = "GroupBoxDesenhosPai"
        Me.GroupBoxDesenhosPai.Text = "Desenhos do Cliente"
        Me.GroupBoxDesenhosPai.Size = New System.Drawing.Size(420, 260)
        Me.GroupBoxDesenhosPai.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'FlowLayoutPanelDesenhosPai
        '
        Me.FlowLayoutPanelDesenhosPai.Name = "FlowLayoutPanelDesenhosPai"
        Me.FlowLayoutPanelDesenhosPai.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelDesenhosPai.AutoScroll = True
        Me.FlowLayoutPanelDesenhosPai.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Entrega"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanelLotesAmostras
        '
        Me.FlowLayoutPanelLotesAmostras.Name = "FlowLayoutPanelLotesAmostras"
        Me.FlowLayoutPanelLotesAmostras.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelLotesAmostras.AutoScroll = True
        Me.FlowLayoutPanelLotesAmostras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanelLotesAmostras.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanelLotesAmostras.Height = 140
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Em Produção"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanelEmProducao
        '
        Me.FlowLayoutPanelEmProducao.Name = "FlowLayoutPanelEmProducao"
        Me.FlowLayoutPanelEmProducao.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelEmProducao.AutoScroll = True
        Me.FlowLayoutPanelEmProducao.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Histórico"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Height = 55
        Me.TableLayoutPanel3.ColumnCount = 10
        Me.TableLayoutPanel3.RowCount = 1
        '
        'Button17
        '
        Me.Button17.Name = "Button17"
        Me.Button17.Text = ""
        Me.Button17.Size = New System.Drawing.Size(120, 45)
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = ""
        Me.Button6.Size = New System.Drawing.Size(120, 45)
        '
        'BtnSair
        '
        Me.BtnSair.Name = "BtnSair"
        Me.BtnSair.Text = "Sair"
        Me.BtnSair.Size = New System.Drawing.Size(120, 45)
        '
        'btnEliminar
        '
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(120, 45)
        '
        'btnReimprimir
        '
        Me.btnReimprimir.Name = "btnReimprimir"
        Me.btnReimprimir.Text = "Reimprimir"
        Me.btnReimprimir.Size = New System.Drawing.Size(120, 45)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(120, 45)
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "Entregar"
        Me.Button13.Size = New System.Drawing.Size(120, 45)
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Text = "Atualizar"
        Me.BtnRefresh.Size = New System.Drawing.Size(120, 45)
        '
        'btnExportar
        '
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.Size = New System.Drawing.Size(120, 45)
        '
        'BtnClear
        '
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Text = "Limpar"
        Me.BtnClear.Size = New System.Drawing.Size(120, 45)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "SSCC:"
        Me.Label1.AutoSize = True
        '
        'TextBoxSSCCAmostra
        '
        Me.TextBoxSSCCAmostra.Name = "TextBoxSSCCAmostra"
        Me.TextBoxSSCCAmostra.Size = New System.Drawing.Size(180, 22)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Fim Produção:"
        Me.Label6.AutoSize = True
        '
        'TextBoxFim
        '
        Me.TextBoxFim.Name = "TextBoxFim"
        Me.TextBoxFim.Size = New System.Drawing.Size(180, 22)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Início Produção:"
        Me.Label5.AutoSize = True
        '
        'TextBoxInicio
        '
        Me.TextBoxInicio.Name = "TextBoxInicio"
        Me.TextBoxInicio.Size = New System.Drawing.Size(180, 22)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Registo:"
        Me.Label4.AutoSize = True
        '
        'TextBoxRegisto
        '
        Me.TextBoxRegisto.Name = "TextBoxRegisto"
        Me.TextBoxRegisto.Size = New System.Drawing.Size(180, 22)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Nome:"
        Me.Label3.AutoSize = True
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Lote:"
        Me.Label2.AutoSize = True
        '
        'TextBoxLoteAmostra
        '
        Me.TextBoxLoteAmostra.Name = "TextBoxLoteAmostra"
        Me.TextBoxLoteAmostra.Size = New System.Drawing.Size(180, 22)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Entrega:"
        Me.Label7.AutoSize = True
        '
        'TextBoxEntrega
        '
        Me.TextBoxEntrega.Name = "TextBoxEntrega"
        Me.TextBoxEntrega.Size = New System.Drawing.Size(180, 22)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Caderno Encargos:"
        Me.Label9.AutoSize = True
        '
        'TextBoxCadernoEncargos
        '
        Me.TextBoxCadernoEncargos.Name = "TextBoxCadernoEncargos"
        Me.TextBoxCadernoEncargos.Size = New System.Drawing.Size(180, 22)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Marca:"
        Me.Label8.AutoSize = True
        '
        'TextBoxMarca
        '
        Me.TextBoxMarca.Name = "TextBoxMarca"
        Me.TextBoxMarca.Size = New System.Drawing.Size(180, 22)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Localização:"
        Me.Label11.AutoSize = True
        '
        'TextBoxLocalizacao
        '
        Me.TextBoxLocalizacao.Name = "TextBoxLocalizacao"
        Me.TextBoxLocalizacao.Size = New System.Drawing.Size(180, 22)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Percentagem:"
        Me.Label10.AutoSize = True
        '
        'TextBoxPercentagem
        '
        Me.TextBoxPercentagem.Name = "TextBoxPercentagem"
        Me.TextBoxPercentagem.Size = New System.Drawing.Size(180, 22)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Nº Camadas:"
        Me.Label15.AutoSize = True
        '
        'TextBoxNumCamadas
        '
        Me.TextBoxNumCamadas.Name = "TextBoxNumCamadas"
        Me.TextBoxNumCamadas.Size = New System.Drawing.Size(180, 22)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Amostra"
        Me.GroupBox1.Size = New System.Drawing.Size(490, 310)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Observações:"
        Me.Label13.AutoSize = True
        '
        'TextBoxObsAmostra
        '
        Me.TextBoxObsAmostra.Name = "TextBoxObsAmostra"
        Me.TextBoxObsAmostra.Size = New System.Drawing.Size(300, 40)
        Me.TextBoxObsAmostra.Multiline = True
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(490, 250)
        Me.Panel1.AutoScroll = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.RowCount = 4
        '
        'BtnTecladoDelete
        '
        Me.BtnTecladoDelete.Name = "BtnTecladoDelete"
        Me.BtnTecladoDelete.Text = "<"
        Me.BtnTecladoDelete.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado0
        '
        Me.BtnTeclado0.Name = "BtnTeclado0"
        Me.BtnTeclado0.Text = "0"
        Me.BtnTeclado0.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTecladoClear
        '
        Me.BtnTecladoClear.Name = "BtnTecladoClear"
        Me.BtnTecladoClear.Text = "C"
        Me.BtnTecladoClear.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado3
        '
        Me.BtnTeclado3.Name = "BtnTeclado3"
        Me.BtnTeclado3.Text = "3"
        Me.BtnTeclado3.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado2
        '
        Me.BtnTeclado2.Name = "BtnTeclado2"
        Me.BtnTeclado2.Text = "2"
        Me.BtnTeclado2.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado1
        '
        Me.BtnTeclado1.Name = "BtnTeclado1"
        Me.BtnTeclado1.Text = "1"
        Me.BtnTeclado1.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado6
        '
        Me.BtnTeclado6.Name = "BtnTeclado6"
        Me.BtnTeclado6.Text = "6"
        Me.BtnTeclado6.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado5
        '
        Me.BtnTeclado5.Name = "BtnTeclado5"
        Me.BtnTeclado5.Text = "5"
        Me.BtnTeclado5.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado4
        '
        Me.BtnTeclado4.Name = "BtnTeclado4"
        Me.BtnTeclado4.Text = "4"
        Me.BtnTeclado4.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado9
        '
        Me.BtnTeclado9.Name = "BtnTeclado9"
        Me.BtnTeclado9.Text = "9"
        Me.BtnTeclado9.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado8
        '
        Me.BtnTeclado8.Name = "BtnTeclado8"
        Me.BtnTeclado8.Text = "8"
        Me.BtnTeclado8.Size = New System.Drawing.Size(130, 45)
        '
        'BtnTeclado7
        '
        Me.BtnTeclado7.Name = "BtnTeclado7"
        Me.BtnTeclado7.Text = "7"
        Me.BtnTeclado7.Size = New System.Drawing.Size(130, 45)
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.Size = New System.Drawing.Size(180, 22)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Quantidade:"
        Me.Label12.AutoSize = True
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Versão:"
        Me.Label14.AutoSize = True
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Ano:"
        Me.Label16.AutoSize = True
        '
        'ComboBoxAno
        '
        Me.ComboBoxAno.Name = "ComboBoxAno"
        Me.ComboBoxAno.Size = New System.Drawing.Size(180, 22)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Size = New System.Drawing.Size(640, 300)
        '
        'Root
        '
        Me.Root.Name = "Root"
        '
        'TextBoxNomeDesenho
        '
        Me.TextBoxNomeDesenho.Name = "TextBoxNomeDesenho"
        Me.TextBoxNomeDesenho.Size = New System.Drawing.Size(300, 22)
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Artigo:"
        Me.Label17.AutoSize = True
        '
        'TextBoxArtigo
        '
        Me.TextBoxArtigo.Name = "TextBoxArtigo"
        Me.TextBoxArtigo.Size = New System.Drawing.Size(180, 22)
        '
        'gcHistorico
        '
        Me.gcHistorico.Name = "gcHistorico"
        Me.gcHistorico.Size = New System.Drawing.Size(640, 300)
        Me.gcHistorico.Dock = System.Windows.Forms.DockStyle.Fill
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
        '
        'RadioButton1
        '
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "1"
        Me.RadioButton1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "2"
        Me.RadioButton2.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.RadioButton2.Visible = False
        '
        'ComboBoxVersao
        '
        Me.ComboBoxVersao.Name = "ComboBoxVersao"
        Me.ComboBoxVersao.Size = New System.Drawing.Size(80, 22)
        '
        'PictureBoxDesenhoTH
        '
        Me.PictureBoxDesenhoTH.Name = "PictureBoxDesenhoTH"
        Me.PictureBoxDesenhoTH.Size = New System.Drawing.Size(100, 80)
        '
        'GroupBoxDesenho
        '
        Me.GroupBoxDesenho.Name = "GroupBoxDesenho"
        Me.GroupBoxDesenho.Text = "Desenho"
        Me.GroupBoxDesenho.Size = New System.Drawing.Size(490, 380)
        '
        'TextBoxDescricaoVersao
        '
        Me.TextBoxDescricaoVersao.Name = "TextBoxDescricaoVersao"
        Me.TextBoxDescricaoVersao.Size = New System.Drawing.Size(300, 22)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Observações:"
        Me.Label18.AutoSize = True
        '
        'TextBoxObsDesenho
        '
        Me.TextBoxObsDesenho.Name = "TextBoxObsDesenho"
        Me.TextBoxObsDesenho.Size = New System.Drawing.Size(300, 40)
        Me.TextBoxObsDesenho.Multiline = True
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Nº Operadores:"
        Me.Label19.AutoSize = True
        '
        'TextBoxNumOperadores
        '
        Me.TextBoxNumOperadores.Name = "TextBoxNumOperadores"
        Me.TextBoxNumOperadores.Size = New System.Drawing.Size(180, 22)
        '
        'rgInicio
        '
        Me.rgInicio.Name = "rgInicio"
        Me.rgInicio.Size = New System.Drawing.Size(260, 60)
        '
        'rgFim
        '
        Me.rgFim.Name = "rgFim"
        Me.rgFim.Size = New System.Drawing.Size(260, 60)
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
        '
        'teVerMais
        '
        Me.teVerMais.Name = "teVerMais"
        Me.teVerMais.Size = New System.Drawing.Size(180, 22)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Descrição Versão:"
        Me.Label22.AutoSize = True
        '
        'TextBoxVersao
        '
        Me.TextBoxVersao.Name = "TextBoxVersao"
        Me.TextBoxVersao.Size = New System.Drawing.Size(60, 22)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Qtd. Estampada:"
        Me.Label21.AutoSize = True
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Qtd. Recebida:"
        Me.Label20.AutoSize = True
        '
        'TextBoxQtdEnt
        '
        Me.TextBoxQtdEnt.Name = "TextBoxQtdEnt"
        Me.TextBoxQtdEnt.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxQtdRec
        '
        Me.TextBoxQtdRec.Name = "TextBoxQtdRec"
        Me.TextBoxQtdRec.Size = New System.Drawing.Size(180, 22)
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.FlowLayoutPanelLotesAmostras)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Controls.Add(Me.BtnRefresh)
        Me.TableLayoutPanel3.Controls.Add(Me.BtnClear)
        Me.TableLayoutPanel3.Controls.Add(Me.BtnImprimir)
        Me.TableLayoutPanel3.Controls.Add(Me.btnReimprimir)
        Me.TableLayoutPanel3.Controls.Add(Me.Button13)
        Me.TableLayoutPanel3.Controls.Add(Me.btnEliminar)
        Me.TableLayoutPanel3.Controls.Add(Me.btnExportar)
        Me.TableLayoutPanel3.Controls.Add(Me.Button17)
        Me.TableLayoutPanel3.Controls.Add(Me.Button6)
        Me.TableLayoutPanel3.Controls.Add(Me.BtnSair)
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.FlowLayoutPanelClientes)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBoxDesenhosPai)
        Me.TabPage1.Controls.Add(Me.PictureBoxDesenho)
        Me.TabPage1.Controls.Add(Me.GroupBoxDesenhosTam)
        '
        'GroupBoxDesenhosPai
        '
        Me.GroupBoxDesenhosPai.Controls.Add(Me.FlowLayoutPanelDesenhosPai)
        '
        'FluxoVerMais
        '
        FluxoVerMais.Dock = System.Windows.Forms.DockStyle.Top
        FluxoVerMais.Height = 52
        FluxoVerMais.Name = "FluxoVerMais"
        Me.GroupBoxDesenhosPai.Controls.Add(FluxoVerMais)
        FluxoVerMais.Controls.Add(Me.Label16)
        FluxoVerMais.Controls.Add(Me.ComboBoxAno)
        FluxoVerMais.Controls.Add(Me.btnVerMais)
        FluxoVerMais.Controls.Add(Me.teVerMais)
        '
        'GroupBoxDesenhosTam
        '
        Me.GroupBoxDesenhosTam.Controls.Add(Me.FlowLayoutPanelDesenhosTam)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanelEmProducao)
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.gcHistorico)
        '
        'FluxoHistorico
        '
        FluxoHistorico.Dock = System.Windows.Forms.DockStyle.Top
        FluxoHistorico.Height = 70
        FluxoHistorico.Name = "FluxoHistorico"
        Me.TabPage4.Controls.Add(FluxoHistorico)
        FluxoHistorico.Controls.Add(Me.rgInicio)
        FluxoHistorico.Controls.Add(Me.deInicio)
        FluxoHistorico.Controls.Add(Me.rgFim)
        FluxoHistorico.Controls.Add(Me.deFim)
        '
        'PainelEcra
        '
        PainelEcra.Controls.Add(Me.GroupBox3)
        PainelEcra.Controls.Add(Me.GroupBoxDesenho)
        PainelEcra.Controls.Add(Me.Panel1)
        '
        'FluxoCliente
        '
        FluxoCliente.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoCliente.Name = "FluxoCliente"
        Me.GroupBox3.Controls.Add(FluxoCliente)
        FluxoCliente.Controls.Add(Me.LabelCliente)
        FluxoCliente.Controls.Add(Me.ComboBoxCodCliente)
        FluxoCliente.Controls.Add(Me.ComboBoxNomeCliente)
        '
        'FluxoDesenho
        '
        FluxoDesenho.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoDesenho.Name = "FluxoDesenho"
        Me.GroupBoxDesenho.Controls.Add(FluxoDesenho)
        FluxoDesenho.Controls.Add(Me.LabelPecaAmostra)
        FluxoDesenho.Controls.Add(Me.TextBoxCodDesenho)
        FluxoDesenho.SetFlowBreak(Me.TextBoxCodDesenho, True)
        FluxoDesenho.Controls.Add(Me.Label3)
        FluxoDesenho.Controls.Add(Me.TextBoxNomeDesenho)
        FluxoDesenho.SetFlowBreak(Me.TextBoxNomeDesenho, True)
        FluxoDesenho.Controls.Add(Me.LabelObra)
        FluxoDesenho.Controls.Add(Me.TextBoxRefCliente)
        FluxoDesenho.SetFlowBreak(Me.TextBoxRefCliente, True)
        FluxoDesenho.Controls.Add(Me.Label17)
        FluxoDesenho.Controls.Add(Me.TextBoxArtigo)
        FluxoDesenho.SetFlowBreak(Me.TextBoxArtigo, True)
        FluxoDesenho.Controls.Add(Me.Label10)
        FluxoDesenho.Controls.Add(Me.TextBoxPercentagem)
        FluxoDesenho.SetFlowBreak(Me.TextBoxPercentagem, True)
        FluxoDesenho.Controls.Add(Me.Label11)
        FluxoDesenho.Controls.Add(Me.TextBoxLocalizacao)
        FluxoDesenho.SetFlowBreak(Me.TextBoxLocalizacao, True)
        FluxoDesenho.Controls.Add(Me.Label8)
        FluxoDesenho.Controls.Add(Me.TextBoxMarca)
        FluxoDesenho.SetFlowBreak(Me.TextBoxMarca, True)
        FluxoDesenho.Controls.Add(Me.Label9)
        FluxoDesenho.Controls.Add(Me.TextBoxCadernoEncargos)
        FluxoDesenho.SetFlowBreak(Me.TextBoxCadernoEncargos, True)
        FluxoDesenho.Controls.Add(Me.Label14)
        FluxoDesenho.Controls.Add(Me.ComboBoxVersao)
        FluxoDesenho.Controls.Add(Me.TextBoxVersao)
        FluxoDesenho.SetFlowBreak(Me.TextBoxVersao, True)
        FluxoDesenho.Controls.Add(Me.Label22)
        FluxoDesenho.Controls.Add(Me.TextBoxDescricaoVersao)
        FluxoDesenho.SetFlowBreak(Me.TextBoxDescricaoVersao, True)
        FluxoDesenho.Controls.Add(Me.Label15)
        FluxoDesenho.Controls.Add(Me.TextBoxNumCamadas)
        FluxoDesenho.SetFlowBreak(Me.TextBoxNumCamadas, True)
        FluxoDesenho.Controls.Add(Me.Label18)
        FluxoDesenho.Controls.Add(Me.TextBoxObsDesenho)
        FluxoDesenho.SetFlowBreak(Me.TextBoxObsDesenho, True)
        FluxoDesenho.Controls.Add(Me.PictureBoxDesenhoTH)
        '
        'FluxoAmostra
        '
        FluxoAmostra.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoAmostra.Name = "FluxoAmostra"
        Me.GroupBox1.Controls.Add(FluxoAmostra)
        FluxoAmostra.Controls.Add(Me.Label1)
        FluxoAmostra.Controls.Add(Me.TextBoxSSCCAmostra)
        FluxoAmostra.SetFlowBreak(Me.TextBoxSSCCAmostra, True)
        FluxoAmostra.Controls.Add(Me.Label2)
        FluxoAmostra.Controls.Add(Me.TextBoxLoteAmostra)
        FluxoAmostra.SetFlowBreak(Me.TextBoxLoteAmostra, True)
        FluxoAmostra.Controls.Add(Me.Label4)
        FluxoAmostra.Controls.Add(Me.TextBoxRegisto)
        FluxoAmostra.SetFlowBreak(Me.TextBoxRegisto, True)
        FluxoAmostra.Controls.Add(Me.Label5)
        FluxoAmostra.Controls.Add(Me.TextBoxInicio)
        FluxoAmostra.SetFlowBreak(Me.TextBoxInicio, True)
        FluxoAmostra.Controls.Add(Me.Label6)
        FluxoAmostra.Controls.Add(Me.TextBoxFim)
        FluxoAmostra.SetFlowBreak(Me.TextBoxFim, True)
        FluxoAmostra.Controls.Add(Me.Label7)
        FluxoAmostra.Controls.Add(Me.TextBoxEntrega)
        FluxoAmostra.SetFlowBreak(Me.TextBoxEntrega, True)
        FluxoAmostra.Controls.Add(Me.Label19)
        FluxoAmostra.Controls.Add(Me.TextBoxNumOperadores)
        FluxoAmostra.SetFlowBreak(Me.TextBoxNumOperadores, True)
        FluxoAmostra.Controls.Add(Me.Label20)
        FluxoAmostra.Controls.Add(Me.TextBoxQtdRec)
        FluxoAmostra.SetFlowBreak(Me.TextBoxQtdRec, True)
        FluxoAmostra.Controls.Add(Me.Label21)
        FluxoAmostra.Controls.Add(Me.TextBoxQtdEnt)
        FluxoAmostra.SetFlowBreak(Me.TextBoxQtdEnt, True)
        FluxoAmostra.Controls.Add(Me.Label13)
        FluxoAmostra.Controls.Add(Me.TextBoxObsAmostra)
        FluxoAmostra.SetFlowBreak(Me.TextBoxObsAmostra, True)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'FluxoQtd
        '
        FluxoQtd.Dock = System.Windows.Forms.DockStyle.Top
        FluxoQtd.Height = 32
        FluxoQtd.Name = "FluxoQtd"
        Me.Panel1.Controls.Add(FluxoQtd)
        FluxoQtd.Controls.Add(Me.Label12)
        FluxoQtd.Controls.Add(Me.TextBoxQtd)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado7)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado8)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado9)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado4)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado5)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado6)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado3)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTecladoClear)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTeclado0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnTecladoDelete)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        Me.SplitContainer1.Panel2.Controls.Add(PainelEcra)
        '
        'FormProdAmostras
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Name = "FormProdAmostras"
        Me.Text = "Prod Amostras"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

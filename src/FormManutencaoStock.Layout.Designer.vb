Partial Class FormManutencaoStock

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FluxoSSCC As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoEtiqueta As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoEmpresa As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoArtigo As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoDescricao As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoCodBarras As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoStock As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoAcerto As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoNovoSSCC As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoDivisao As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoImportacao As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelRstEncomenda = New Label()
        Me.LabelRstDataValidade = New Label()
        Me.LabelRstGTIN = New Label()
        Me.LabelRstSSCC = New Label()
        Me.GroupBox4 = New GroupBox()
        Me.LabelRstSSCCOld = New Label()
        Me.Label18 = New Label()
        Me.LabelRstDescritivo = New Label()
        Me.GroupBox5 = New GroupBox()
        Me.LabelRstEliminado = New Label()
        Me.LabelRstCodBarSSCC = New Label()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.lblStockLote = New Label()
        Me.lblStockLoteERP = New Label()
        Me.lblStockLoteBE = New Label()
        Me.lblPrimavera = New Label()
        Me.lblBeTrace = New Label()
        Me.lblStockGeralERP = New Label()
        Me.lblStockGeralBE = New Label()
        Me.lblStockGeral = New Label()
        Me.tabPane = New DevExpress.XtraTab.XtraTabControl()
        Me.tnpAcerto = New DevExpress.XtraTab.XtraTabPage()
        Me.tnpNovoSSCC = New DevExpress.XtraTab.XtraTabPage()
        Me.tnpDivisaoSSCC = New DevExpress.XtraTab.XtraTabPage()
        Me.tnpEtiqueta = New DevExpress.XtraTab.XtraTabPage()
        Me.bwDicionario = New System.ComponentModel.BackgroundWorker()
        Me.btnIr = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImportacao = New DevExpress.XtraEditors.SimpleButton()
        Me.tnpImportacao = New DevExpress.XtraTab.XtraTabPage()
        Me.btnAbrirExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.txtFicheiro = New DevExpress.XtraEditors.TextEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnImportarExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.col_artigo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_qtd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_armazem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_lote = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_pcr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnAplicarDefaults = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLoteDefault = New DevExpress.XtraEditors.LabelControl()
        Me.glueLotes = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLotes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblArmazemDefault = New DevExpress.XtraEditors.LabelControl()
        Me.glueArmazens = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevArmazens = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblNotaImportacao = New Label()
        Me.pnlQtd = New Panel()
        Me.lblLocDefault = New DevExpress.XtraEditors.LabelControl()
        Me.glueLocalizacoes = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevLocalizacoes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_localizacao = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gbEstado = New DevExpress.XtraEditors.GroupControl()
        Me.btnParaEscolha = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNaoConf = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAbater = New DevExpress.XtraEditors.SimpleButton()
        Me.btnParaDevolucao = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConforme = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEntradaStock = New DevExpress.XtraEditors.SimpleButton()
        Me.btnFechar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDividirSSCC = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCriarSSCC = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImprimir = New DevExpress.XtraEditors.SimpleButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblSSCC = New DevExpress.XtraEditors.LabelControl()
        Me.txtSSCC = New DevExpress.XtraEditors.TextEdit()
        Me.pnlCorrecao = New System.Windows.Forms.Panel()
        Me.btnCancelarAcerto = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConfirmarAcerto = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQtdCorreta = New DevExpress.XtraEditors.CalcEdit()
        Me.lblAcerto = New System.Windows.Forms.Label()
        Me.lblQtdSSCC = New System.Windows.Forms.Label()
        Me.pnlNovoSSCC = New System.Windows.Forms.Panel()
        Me.btnCancelarNovoSSCC = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConfirmarNovoSSCC = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQtdSSCC = New DevExpress.XtraEditors.CalcEdit()
        Me.glueArtigos = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevArtigos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnArmazem = New System.Windows.Forms.Button()
        Me.txtPosicaoNivel = New System.Windows.Forms.TextBox()
        Me.txtEstante = New System.Windows.Forms.TextBox()
        Me.txtArmazem = New System.Windows.Forms.TextBox()
        Me.dtpValidade = New System.Windows.Forms.DateTimePicker()
        Me.lblLocal = New System.Windows.Forms.Label()
        Me.lblQtd = New System.Windows.Forms.Label()
        Me.lblValidade = New System.Windows.Forms.Label()
        Me.lblNovoSSCC = New System.Windows.Forms.Label()
        Me.txtLote = New System.Windows.Forms.TextBox()
        Me.lblLote = New System.Windows.Forms.Label()
        Me.lblArt = New System.Windows.Forms.Label()
        Me.pnlDivisao = New System.Windows.Forms.Panel()
        Me.btnConfirmarDivisao = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQtdDividir = New DevExpress.XtraEditors.CalcEdit()
        Me.lblDividirSSCC = New System.Windows.Forms.Label()
        Me.lblQtdDividir = New System.Windows.Forms.Label()
        Me.PanelRstEtiqueta = New Panel()
        Me.GroupBox2 = New GroupBox()
        Me.LabelRstEstado = New Label()
        Me.LabelRstEtiNomeEmpresa = New Label()
        Me.LabelRstArmazem = New Label()
        Me.LabelRstDataSSCC = New Label()
        Me.GroupBox3 = New GroupBox()
        Me.Label9 = New Label()
        Me.LabelSSCC = New Label()
        Me.Label5 = New Label()
        Me.LabelRstCodArtigo = New Label()
        Me.LabelRstQtd = New Label()
        Me.Label3 = New Label()
        Me.Label7 = New Label()
        Me.LabelRstLote = New Label()
        Me.LabelRstRequezição = New Label()
        Me.Label15 = New Label()
        Me.chkEtiquetasUnitarias = New DevExpress.XtraEditors.CheckEdit()
        Me.lblImprimirUnitario = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelRstEncomenda
        '
        Me.LabelRstEncomenda.Name = "LabelRstEncomenda"
        Me.LabelRstEncomenda.Text = ""
        Me.LabelRstEncomenda.AutoSize = True
        '
        'LabelRstDataValidade
        '
        Me.LabelRstDataValidade.Name = "LabelRstDataValidade"
        Me.LabelRstDataValidade.Text = ""
        Me.LabelRstDataValidade.AutoSize = True
        '
        'LabelRstGTIN
        '
        Me.LabelRstGTIN.Name = "LabelRstGTIN"
        Me.LabelRstGTIN.Text = ""
        Me.LabelRstGTIN.AutoSize = True
        '
        'LabelRstSSCC
        '
        Me.LabelRstSSCC.Name = "LabelRstSSCC"
        Me.LabelRstSSCC.Text = ""
        Me.LabelRstSSCC.AutoSize = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "Descrição"
        Me.GroupBox4.Height = 75
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        '
        'LabelRstSSCCOld
        '
        Me.LabelRstSSCCOld.Name = "LabelRstSSCCOld"
        Me.LabelRstSSCCOld.Text = ""
        Me.LabelRstSSCCOld.AutoSize = True
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "SSCC anterior:"
        Me.Label18.AutoSize = True
        '
        'LabelRstDescritivo
        '
        Me.LabelRstDescritivo.Name = "LabelRstDescritivo"
        Me.LabelRstDescritivo.Text = ""
        Me.LabelRstDescritivo.AutoSize = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "Código de barras"
        Me.GroupBox5.Height = 75
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        '
        'LabelRstEliminado
        '
        Me.LabelRstEliminado.Name = "LabelRstEliminado"
        Me.LabelRstEliminado.Text = "ELIMINADO"
        Me.LabelRstEliminado.AutoSize = True
        Me.LabelRstEliminado.ForeColor = System.Drawing.Color.Red
        Me.LabelRstEliminado.Visible = False
        '
        'LabelRstCodBarSSCC
        '
        Me.LabelRstCodBarSSCC.Name = "LabelRstCodBarSSCC"
        Me.LabelRstCodBarSSCC.Text = ""
        Me.LabelRstCodBarSSCC.AutoSize = True
        '
        'DefaultLookAndFeel1
        '
        '
        'lblStockLote
        '
        Me.lblStockLote.Name = "lblStockLote"
        Me.lblStockLote.Text = "Stock Lote"
        Me.lblStockLote.AutoSize = False
        Me.lblStockLote.Size = New System.Drawing.Size(100, 20)
        '
        'lblStockLoteERP
        '
        Me.lblStockLoteERP.Name = "lblStockLoteERP"
        Me.lblStockLoteERP.Text = "0"
        Me.lblStockLoteERP.AutoSize = False
        Me.lblStockLoteERP.Size = New System.Drawing.Size(100, 20)
        '
        'lblStockLoteBE
        '
        Me.lblStockLoteBE.Name = "lblStockLoteBE"
        Me.lblStockLoteBE.Text = "0"
        Me.lblStockLoteBE.AutoSize = False
        Me.lblStockLoteBE.Size = New System.Drawing.Size(100, 20)
        '
        'lblPrimavera
        '
        Me.lblPrimavera.Name = "lblPrimavera"
        Me.lblPrimavera.Text = "ERP"
        Me.lblPrimavera.AutoSize = False
        Me.lblPrimavera.Size = New System.Drawing.Size(100, 20)
        '
        'lblBeTrace
        '
        Me.lblBeTrace.Name = "lblBeTrace"
        Me.lblBeTrace.Text = "BeTrace"
        Me.lblBeTrace.AutoSize = False
        Me.lblBeTrace.Size = New System.Drawing.Size(100, 20)
        Me.lblBeTrace.Margin = New System.Windows.Forms.Padding(109, 3, 3, 3)
        '
        'lblStockGeralERP
        '
        Me.lblStockGeralERP.Name = "lblStockGeralERP"
        Me.lblStockGeralERP.Text = "0"
        Me.lblStockGeralERP.AutoSize = False
        Me.lblStockGeralERP.Size = New System.Drawing.Size(100, 20)
        '
        'lblStockGeralBE
        '
        Me.lblStockGeralBE.Name = "lblStockGeralBE"
        Me.lblStockGeralBE.Text = "0"
        Me.lblStockGeralBE.AutoSize = False
        Me.lblStockGeralBE.Size = New System.Drawing.Size(100, 20)
        '
        'lblStockGeral
        '
        Me.lblStockGeral.Name = "lblStockGeral"
        Me.lblStockGeral.Text = "Stock Geral"
        Me.lblStockGeral.AutoSize = False
        Me.lblStockGeral.Size = New System.Drawing.Size(100, 20)
        '
        'tabPane
        '
        Me.tabPane.Name = "tabPane"
        Me.tabPane.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tnpAcerto
        '
        Me.tnpAcerto.Name = "tnpAcerto"
        Me.tnpAcerto.Text = "Acerto"
        Me.tabPane.TabPages.Add(Me.tnpAcerto)
        '
        'tnpNovoSSCC
        '
        Me.tnpNovoSSCC.Name = "tnpNovoSSCC"
        Me.tnpNovoSSCC.Text = "Novo SSCC"
        Me.tabPane.TabPages.Add(Me.tnpNovoSSCC)
        '
        'tnpDivisaoSSCC
        '
        Me.tnpDivisaoSSCC.Name = "tnpDivisaoSSCC"
        Me.tnpDivisaoSSCC.Text = "Divisão SSCC"
        Me.tabPane.TabPages.Add(Me.tnpDivisaoSSCC)
        '
        'tnpEtiqueta
        '
        Me.tnpEtiqueta.Name = "tnpEtiqueta"
        Me.tnpEtiqueta.Text = "Etiqueta"
        Me.tabPane.TabPages.Add(Me.tnpEtiqueta)
        '
        'bwDicionario
        '
        '
        'btnIr
        '
        Me.btnIr.Name = "btnIr"
        Me.btnIr.Text = "Ir"
        Me.btnIr.Size = New System.Drawing.Size(130, 45)
        '
        'btnImportacao
        '
        Me.btnImportacao.Name = "btnImportacao"
        Me.btnImportacao.Text = "Importação"
        Me.btnImportacao.Size = New System.Drawing.Size(130, 45)
        '
        'tnpImportacao
        '
        Me.tnpImportacao.Name = "tnpImportacao"
        Me.tnpImportacao.Text = "Importação"
        Me.tabPane.TabPages.Add(Me.tnpImportacao)
        '
        'btnAbrirExcel
        '
        Me.btnAbrirExcel.Name = "btnAbrirExcel"
        Me.btnAbrirExcel.Text = "Abrir Excel"
        Me.btnAbrirExcel.Size = New System.Drawing.Size(130, 45)
        '
        'txtFicheiro
        '
        Me.txtFicheiro.Name = "txtFicheiro"
        Me.txtFicheiro.Size = New System.Drawing.Size(400, 22)
        '
        'GridControl1
        '
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridControl1.MainView = Me.GridView1
        '
        'btnImportarExcel
        '
        Me.btnImportarExcel.Name = "btnImportarExcel"
        Me.btnImportarExcel.Text = "Importar Excel"
        Me.btnImportarExcel.Size = New System.Drawing.Size(130, 45)
        '
        'col_artigo
        '
        Me.col_artigo.Caption = "Artigo"
        Me.col_artigo.Name = "col_artigo"
        Me.col_artigo.FieldName = "col_artigo"
        Me.col_artigo.Visible = True
        Me.GridView1.Columns.Add(Me.col_artigo)
        '
        'col_qtd
        '
        Me.col_qtd.Caption = "Qtd"
        Me.col_qtd.Name = "col_qtd"
        Me.col_qtd.FieldName = "col_qtd"
        Me.col_qtd.Visible = True
        Me.GridView1.Columns.Add(Me.col_qtd)
        '
        'col_armazem
        '
        Me.col_armazem.Caption = "Armazém"
        Me.col_armazem.Name = "col_armazem"
        Me.col_armazem.FieldName = "col_armazem"
        Me.col_armazem.Visible = True
        Me.GridView1.Columns.Add(Me.col_armazem)
        '
        'col_lote
        '
        Me.col_lote.Caption = "Lote"
        Me.col_lote.Name = "col_lote"
        Me.col_lote.FieldName = "col_lote"
        Me.col_lote.Visible = True
        Me.GridView1.Columns.Add(Me.col_lote)
        '
        'col_pcr
        '
        Me.col_pcr.Caption = "PCR"
        Me.col_pcr.Name = "col_pcr"
        Me.col_pcr.FieldName = "col_pcr"
        Me.col_pcr.Visible = True
        Me.GridView1.Columns.Add(Me.col_pcr)
        '
        'btnAplicarDefaults
        '
        Me.btnAplicarDefaults.Name = "btnAplicarDefaults"
        Me.btnAplicarDefaults.Text = "Aplicar Defaults"
        Me.btnAplicarDefaults.Size = New System.Drawing.Size(130, 45)
        '
        'lblLoteDefault
        '
        Me.lblLoteDefault.Name = "lblLoteDefault"
        Me.lblLoteDefault.Text = "Lote"
        Me.lblLoteDefault.AutoSize = True
        '
        'glueLotes
        '
        Me.glueLotes.Name = "glueLotes"
        Me.glueLotes.Size = New System.Drawing.Size(200, 22)
        '
        'gluevLotes
        '
        Me.gluevLotes.Name = "gluevLotes"
        Me.glueLotes.Properties.View = Me.gluevLotes
        '
        'lblArmazemDefault
        '
        Me.lblArmazemDefault.Name = "lblArmazemDefault"
        Me.lblArmazemDefault.Text = "Armazém"
        Me.lblArmazemDefault.AutoSize = True
        '
        'glueArmazens
        '
        Me.glueArmazens.Name = "glueArmazens"
        Me.glueArmazens.Size = New System.Drawing.Size(200, 22)
        '
        'gluevArmazens
        '
        Me.gluevArmazens.Name = "gluevArmazens"
        Me.glueArmazens.Properties.View = Me.gluevArmazens
        '
        'lblNotaImportacao
        '
        Me.lblNotaImportacao.Name = "lblNotaImportacao"
        Me.lblNotaImportacao.Text = "Colunas do ficheiro: artigo, quantidade, armazém, localização, lote, PCR"
        Me.lblNotaImportacao.AutoSize = True
        '
        'pnlQtd
        '
        Me.pnlQtd.Name = "pnlQtd"
        Me.pnlQtd.Size = New System.Drawing.Size(250, 30)
        '
        'lblLocDefault
        '
        Me.lblLocDefault.Name = "lblLocDefault"
        Me.lblLocDefault.Text = "Localização"
        Me.lblLocDefault.AutoSize = True
        '
        'glueLocalizacoes
        '
        Me.glueLocalizacoes.Name = "glueLocalizacoes"
        Me.glueLocalizacoes.Size = New System.Drawing.Size(200, 22)
        '
        'gluevLocalizacoes
        '
        Me.gluevLocalizacoes.Name = "gluevLocalizacoes"
        Me.glueLocalizacoes.Properties.View = Me.gluevLocalizacoes
        '
        'col_localizacao
        '
        Me.col_localizacao.Caption = "Localização"
        Me.col_localizacao.Name = "col_localizacao"
        Me.col_localizacao.FieldName = "col_localizacao"
        Me.col_localizacao.Visible = True
        Me.GridView1.Columns.Add(Me.col_localizacao)
        '
        'gbEstado
        '
        Me.gbEstado.Name = "gbEstado"
        Me.gbEstado.Text = "Estado"
        Me.gbEstado.Size = New System.Drawing.Size(200, 300)
        '
        'btnParaEscolha
        '
        Me.btnParaEscolha.Name = "btnParaEscolha"
        Me.btnParaEscolha.Text = "Para Escolha"
        Me.btnParaEscolha.Size = New System.Drawing.Size(130, 45)
        Me.btnParaEscolha.Tag = "5"
        Me.btnParaEscolha.Dock = System.Windows.Forms.DockStyle.Top
        '
        'btnNaoConf
        '
        Me.btnNaoConf.Name = "btnNaoConf"
        Me.btnNaoConf.Text = "Não Conforme"
        Me.btnNaoConf.Size = New System.Drawing.Size(130, 45)
        Me.btnNaoConf.Tag = "4"
        Me.btnNaoConf.Dock = System.Windows.Forms.DockStyle.Top
        '
        'btnAbater
        '
        Me.btnAbater.Name = "btnAbater"
        Me.btnAbater.Text = "A Abater"
        Me.btnAbater.Size = New System.Drawing.Size(130, 45)
        Me.btnAbater.Tag = "7"
        Me.btnAbater.Dock = System.Windows.Forms.DockStyle.Top
        '
        'btnParaDevolucao
        '
        Me.btnParaDevolucao.Name = "btnParaDevolucao"
        Me.btnParaDevolucao.Text = "Para Devolução"
        Me.btnParaDevolucao.Size = New System.Drawing.Size(130, 45)
        Me.btnParaDevolucao.Tag = "6"
        Me.btnParaDevolucao.Dock = System.Windows.Forms.DockStyle.Top
        '
        'btnConforme
        '
        Me.btnConforme.Name = "btnConforme"
        Me.btnConforme.Text = "Conforme"
        Me.btnConforme.Size = New System.Drawing.Size(130, 45)
        Me.btnConforme.Tag = "3"
        Me.btnConforme.Dock = System.Windows.Forms.DockStyle.Top
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Height = 55
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.RowCount = 1
        '
        'btnEntradaStock
        '
        Me.btnEntradaStock.Name = "btnEntradaStock"
        Me.btnEntradaStock.Text = "Entrada Stock"
        Me.btnEntradaStock.Size = New System.Drawing.Size(130, 45)
        '
        'btnFechar
        '
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Text = "Fechar"
        Me.btnFechar.Size = New System.Drawing.Size(130, 45)
        '
        'btnDividirSSCC
        '
        Me.btnDividirSSCC.Name = "btnDividirSSCC"
        Me.btnDividirSSCC.Text = "Dividir SSCC"
        Me.btnDividirSSCC.Size = New System.Drawing.Size(130, 45)
        '
        'btnCriarSSCC
        '
        Me.btnCriarSSCC.Name = "btnCriarSSCC"
        Me.btnCriarSSCC.Text = "Criar SSCC"
        Me.btnCriarSSCC.Size = New System.Drawing.Size(130, 45)
        '
        'btnImprimir
        '
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(130, 45)
        '
        'lblTitle
        '
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "Manutenção de Stock"
        Me.lblTitle.AutoSize = True
        '
        'lblSSCC
        '
        Me.lblSSCC.Name = "lblSSCC"
        Me.lblSSCC.Text = "SSCC"
        Me.lblSSCC.AutoSize = True
        '
        'txtSSCC
        '
        Me.txtSSCC.Name = "txtSSCC"
        Me.txtSSCC.Size = New System.Drawing.Size(180, 22)
        '
        'pnlCorrecao
        '
        Me.pnlCorrecao.Name = "pnlCorrecao"
        Me.pnlCorrecao.AutoScroll = True
        Me.pnlCorrecao.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'btnCancelarAcerto
        '
        Me.btnCancelarAcerto.Name = "btnCancelarAcerto"
        Me.btnCancelarAcerto.Text = "Cancelar"
        Me.btnCancelarAcerto.Size = New System.Drawing.Size(130, 45)
        '
        'btnConfirmarAcerto
        '
        Me.btnConfirmarAcerto.Name = "btnConfirmarAcerto"
        Me.btnConfirmarAcerto.Text = "Confirmar"
        Me.btnConfirmarAcerto.Size = New System.Drawing.Size(130, 45)
        '
        'txtQtdCorreta
        '
        Me.txtQtdCorreta.Name = "txtQtdCorreta"
        Me.txtQtdCorreta.Size = New System.Drawing.Size(140, 22)
        '
        'lblAcerto
        '
        Me.lblAcerto.Name = "lblAcerto"
        Me.lblAcerto.Text = "Acerto de stock do SSCC"
        Me.lblAcerto.AutoSize = True
        '
        'lblQtdSSCC
        '
        Me.lblQtdSSCC.Name = "lblQtdSSCC"
        Me.lblQtdSSCC.Text = "Qtd correta"
        Me.lblQtdSSCC.AutoSize = True
        '
        'pnlNovoSSCC
        '
        Me.pnlNovoSSCC.Name = "pnlNovoSSCC"
        Me.pnlNovoSSCC.AutoScroll = True
        Me.pnlNovoSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'btnCancelarNovoSSCC
        '
        Me.btnCancelarNovoSSCC.Name = "btnCancelarNovoSSCC"
        Me.btnCancelarNovoSSCC.Text = "Cancelar"
        Me.btnCancelarNovoSSCC.Size = New System.Drawing.Size(130, 45)
        '
        'btnConfirmarNovoSSCC
        '
        Me.btnConfirmarNovoSSCC.Name = "btnConfirmarNovoSSCC"
        Me.btnConfirmarNovoSSCC.Text = "Confirmar"
        Me.btnConfirmarNovoSSCC.Size = New System.Drawing.Size(130, 45)
        '
        'txtQtdSSCC
        '
        Me.txtQtdSSCC.Name = "txtQtdSSCC"
        Me.txtQtdSSCC.Size = New System.Drawing.Size(140, 22)
        '
        'glueArtigos
        '
        Me.glueArtigos.Name = "glueArtigos"
        Me.glueArtigos.Size = New System.Drawing.Size(200, 22)
        '
        'gluevArtigos
        '
        Me.gluevArtigos.Name = "gluevArtigos"
        Me.glueArtigos.Properties.View = Me.gluevArtigos
        '
        'btnArmazem
        '
        Me.btnArmazem.Name = "btnArmazem"
        Me.btnArmazem.Text = "Localização..."
        Me.btnArmazem.Size = New System.Drawing.Size(130, 45)
        '
        'txtPosicaoNivel
        '
        Me.txtPosicaoNivel.Name = "txtPosicaoNivel"
        Me.txtPosicaoNivel.Size = New System.Drawing.Size(60, 22)
        '
        'txtEstante
        '
        Me.txtEstante.Name = "txtEstante"
        Me.txtEstante.Size = New System.Drawing.Size(60, 22)
        '
        'txtArmazem
        '
        Me.txtArmazem.Name = "txtArmazem"
        Me.txtArmazem.Size = New System.Drawing.Size(60, 22)
        '
        'dtpValidade
        '
        Me.dtpValidade.Name = "dtpValidade"
        Me.dtpValidade.Size = New System.Drawing.Size(180, 22)
        '
        'lblLocal
        '
        Me.lblLocal.Name = "lblLocal"
        Me.lblLocal.Text = "Localização"
        Me.lblLocal.AutoSize = True
        '
        'lblQtd
        '
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Text = "Qtd"
        Me.lblQtd.AutoSize = True
        '
        'lblValidade
        '
        Me.lblValidade.Name = "lblValidade"
        Me.lblValidade.Text = "Validade"
        Me.lblValidade.AutoSize = True
        '
        'lblNovoSSCC
        '
        Me.lblNovoSSCC.Name = "lblNovoSSCC"
        Me.lblNovoSSCC.Text = "Novo SSCC"
        Me.lblNovoSSCC.AutoSize = True
        '
        'txtLote
        '
        Me.txtLote.Name = "txtLote"
        Me.txtLote.Size = New System.Drawing.Size(180, 22)
        '
        'lblLote
        '
        Me.lblLote.Name = "lblLote"
        Me.lblLote.Text = "Lote"
        Me.lblLote.AutoSize = True
        '
        'lblArt
        '
        Me.lblArt.Name = "lblArt"
        Me.lblArt.Text = "Artigo"
        Me.lblArt.AutoSize = True
        '
        'pnlDivisao
        '
        Me.pnlDivisao.Name = "pnlDivisao"
        Me.pnlDivisao.AutoScroll = True
        Me.pnlDivisao.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'btnConfirmarDivisao
        '
        Me.btnConfirmarDivisao.Name = "btnConfirmarDivisao"
        Me.btnConfirmarDivisao.Text = "Confirmar"
        Me.btnConfirmarDivisao.Size = New System.Drawing.Size(130, 45)
        '
        'txtQtdDividir
        '
        Me.txtQtdDividir.Name = "txtQtdDividir"
        Me.txtQtdDividir.Size = New System.Drawing.Size(140, 22)
        '
        'lblDividirSSCC
        '
        Me.lblDividirSSCC.Name = "lblDividirSSCC"
        Me.lblDividirSSCC.Text = "Dividir SSCC"
        Me.lblDividirSSCC.AutoSize = True
        '
        'lblQtdDividir
        '
        Me.lblQtdDividir.Name = "lblQtdDividir"
        Me.lblQtdDividir.Text = "Qtd do novo SSCC"
        Me.lblQtdDividir.AutoSize = True
        '
        'PanelRstEtiqueta
        '
        Me.PanelRstEtiqueta.Name = "PanelRstEtiqueta"
        Me.PanelRstEtiqueta.Size = New System.Drawing.Size(620, 430)
        Me.PanelRstEtiqueta.AutoScroll = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Etiqueta"
        Me.GroupBox2.Height = 75
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        '
        'LabelRstEstado
        '
        Me.LabelRstEstado.Name = "LabelRstEstado"
        Me.LabelRstEstado.Text = ""
        Me.LabelRstEstado.AutoSize = True
        '
        'LabelRstEtiNomeEmpresa
        '
        Me.LabelRstEtiNomeEmpresa.Name = "LabelRstEtiNomeEmpresa"
        Me.LabelRstEtiNomeEmpresa.Text = ""
        Me.LabelRstEtiNomeEmpresa.AutoSize = True
        '
        'LabelRstArmazem
        '
        Me.LabelRstArmazem.Name = "LabelRstArmazem"
        Me.LabelRstArmazem.Text = ""
        Me.LabelRstArmazem.AutoSize = True
        '
        'LabelRstDataSSCC
        '
        Me.LabelRstDataSSCC.Name = "LabelRstDataSSCC"
        Me.LabelRstDataSSCC.Text = ""
        Me.LabelRstDataSSCC.AutoSize = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Artigo"
        Me.GroupBox3.Height = 200
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Artigo:"
        Me.Label9.AutoSize = True
        '
        'LabelSSCC
        '
        Me.LabelSSCC.Name = "LabelSSCC"
        Me.LabelSSCC.Text = "SSCC:"
        Me.LabelSSCC.AutoSize = True
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Qtd:"
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        '
        'LabelRstCodArtigo
        '
        Me.LabelRstCodArtigo.Name = "LabelRstCodArtigo"
        Me.LabelRstCodArtigo.Text = ""
        Me.LabelRstCodArtigo.AutoSize = True
        '
        'LabelRstQtd
        '
        Me.LabelRstQtd.Name = "LabelRstQtd"
        Me.LabelRstQtd.Text = ""
        Me.LabelRstQtd.AutoSize = True
        Me.LabelRstQtd.Dock = System.Windows.Forms.DockStyle.Left
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Lote:"
        Me.Label3.AutoSize = True
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Validade:"
        Me.Label7.AutoSize = True
        '
        'LabelRstLote
        '
        Me.LabelRstLote.Name = "LabelRstLote"
        Me.LabelRstLote.Text = ""
        Me.LabelRstLote.AutoSize = True
        '
        'LabelRstRequezição
        '
        Me.LabelRstRequezição.Name = "LabelRstRequezição"
        Me.LabelRstRequezição.Text = ""
        Me.LabelRstRequezição.AutoSize = True
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Requisição:"
        Me.Label15.AutoSize = True
        '
        'chkEtiquetasUnitarias
        '
        Me.chkEtiquetasUnitarias.Name = "chkEtiquetasUnitarias"
        Me.chkEtiquetasUnitarias.Text = "Etiquetas unitárias"
        Me.chkEtiquetasUnitarias.AutoSize = False
        Me.chkEtiquetasUnitarias.Size = New System.Drawing.Size(180, 22)
        '
        'lblImprimirUnitario
        '
        Me.lblImprimirUnitario.Name = "lblImprimirUnitario"
        Me.lblImprimirUnitario.Text = "Imprimir"
        Me.lblImprimirUnitario.AutoSize = True
        '
        'FluxoSSCC
        '
        FluxoSSCC.Dock = System.Windows.Forms.DockStyle.Top
        FluxoSSCC.Height = 40
        FluxoSSCC.Name = "FluxoSSCC"
        FluxoSSCC.Controls.Add(Me.lblTitle)
        FluxoSSCC.Controls.Add(Me.lblSSCC)
        FluxoSSCC.Controls.Add(Me.txtSSCC)
        FluxoSSCC.Controls.Add(Me.btnIr)
        '
        'tnpAcerto
        '
        Me.tnpAcerto.Controls.Add(Me.pnlCorrecao)
        FluxoAcerto.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoAcerto.Name = "FluxoAcerto"
        Me.pnlCorrecao.Controls.Add(FluxoAcerto)
        FluxoAcerto.Controls.Add(Me.lblAcerto)
        FluxoAcerto.SetFlowBreak(Me.lblAcerto, True)
        FluxoAcerto.Controls.Add(Me.lblQtdSSCC)
        FluxoAcerto.Controls.Add(Me.txtQtdCorreta)
        FluxoAcerto.SetFlowBreak(Me.txtQtdCorreta, True)
        FluxoAcerto.Controls.Add(Me.btnConfirmarAcerto)
        FluxoAcerto.Controls.Add(Me.btnCancelarAcerto)
        '
        'tnpNovoSSCC
        '
        Me.tnpNovoSSCC.Controls.Add(Me.pnlNovoSSCC)
        FluxoNovoSSCC.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoNovoSSCC.Name = "FluxoNovoSSCC"
        Me.pnlNovoSSCC.Controls.Add(FluxoNovoSSCC)
        FluxoNovoSSCC.Controls.Add(Me.lblNovoSSCC)
        FluxoNovoSSCC.SetFlowBreak(Me.lblNovoSSCC, True)
        FluxoNovoSSCC.Controls.Add(Me.lblArt)
        FluxoNovoSSCC.Controls.Add(Me.glueArtigos)
        FluxoNovoSSCC.SetFlowBreak(Me.glueArtigos, True)
        FluxoNovoSSCC.Controls.Add(Me.lblLote)
        FluxoNovoSSCC.Controls.Add(Me.txtLote)
        FluxoNovoSSCC.SetFlowBreak(Me.txtLote, True)
        FluxoNovoSSCC.Controls.Add(Me.lblValidade)
        FluxoNovoSSCC.Controls.Add(Me.dtpValidade)
        FluxoNovoSSCC.SetFlowBreak(Me.dtpValidade, True)
        FluxoNovoSSCC.Controls.Add(Me.lblQtd)
        FluxoNovoSSCC.Controls.Add(Me.txtQtdSSCC)
        FluxoNovoSSCC.SetFlowBreak(Me.txtQtdSSCC, True)
        FluxoNovoSSCC.Controls.Add(Me.lblLocal)
        FluxoNovoSSCC.Controls.Add(Me.txtArmazem)
        FluxoNovoSSCC.Controls.Add(Me.txtEstante)
        FluxoNovoSSCC.Controls.Add(Me.txtPosicaoNivel)
        FluxoNovoSSCC.Controls.Add(Me.btnArmazem)
        FluxoNovoSSCC.SetFlowBreak(Me.btnArmazem, True)
        FluxoNovoSSCC.Controls.Add(Me.lblImprimirUnitario)
        FluxoNovoSSCC.Controls.Add(Me.chkEtiquetasUnitarias)
        FluxoNovoSSCC.SetFlowBreak(Me.chkEtiquetasUnitarias, True)
        FluxoNovoSSCC.Controls.Add(Me.btnConfirmarNovoSSCC)
        FluxoNovoSSCC.Controls.Add(Me.btnCancelarNovoSSCC)
        '
        'tnpDivisaoSSCC
        '
        Me.tnpDivisaoSSCC.Controls.Add(Me.pnlDivisao)
        FluxoDivisao.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoDivisao.Name = "FluxoDivisao"
        Me.pnlDivisao.Controls.Add(FluxoDivisao)
        FluxoDivisao.Controls.Add(Me.lblDividirSSCC)
        FluxoDivisao.SetFlowBreak(Me.lblDividirSSCC, True)
        FluxoDivisao.Controls.Add(Me.lblQtdDividir)
        FluxoDivisao.Controls.Add(Me.txtQtdDividir)
        FluxoDivisao.SetFlowBreak(Me.txtQtdDividir, True)
        FluxoDivisao.Controls.Add(Me.btnConfirmarDivisao)
        '
        'tnpEtiqueta
        '
        FluxoEtiqueta.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoEtiqueta.AutoScroll = True
        FluxoEtiqueta.Name = "FluxoEtiqueta"
        Me.tnpEtiqueta.Controls.Add(FluxoEtiqueta)
        FluxoEtiqueta.Controls.Add(Me.PanelRstEtiqueta)
        FluxoEtiqueta.Controls.Add(Me.gbEstado)
        FluxoStock.Name = "FluxoStock"
        FluxoStock.Size = New System.Drawing.Size(330, 90)
        FluxoEtiqueta.Controls.Add(FluxoStock)
        FluxoStock.Controls.Add(Me.lblBeTrace)
        FluxoStock.Controls.Add(Me.lblPrimavera)
        FluxoStock.SetFlowBreak(Me.lblPrimavera, True)
        FluxoStock.Controls.Add(Me.lblStockGeral)
        FluxoStock.Controls.Add(Me.lblStockGeralBE)
        FluxoStock.Controls.Add(Me.lblStockGeralERP)
        FluxoStock.SetFlowBreak(Me.lblStockGeralERP, True)
        FluxoStock.Controls.Add(Me.lblStockLote)
        FluxoStock.Controls.Add(Me.lblStockLoteBE)
        FluxoStock.Controls.Add(Me.lblStockLoteERP)
        '
        'gbEstado
        '
        Me.gbEstado.Controls.Add(Me.btnAbater)
        Me.gbEstado.Controls.Add(Me.btnParaDevolucao)
        Me.gbEstado.Controls.Add(Me.btnParaEscolha)
        Me.gbEstado.Controls.Add(Me.btnNaoConf)
        Me.gbEstado.Controls.Add(Me.btnConforme)
        '
        'PanelRstEtiqueta
        '
        Me.PanelRstEtiqueta.Controls.Add(Me.GroupBox5)
        Me.PanelRstEtiqueta.Controls.Add(Me.GroupBox4)
        Me.PanelRstEtiqueta.Controls.Add(Me.GroupBox3)
        Me.PanelRstEtiqueta.Controls.Add(Me.GroupBox2)
        FluxoEmpresa.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoEmpresa.Name = "FluxoEmpresa"
        Me.GroupBox2.Controls.Add(FluxoEmpresa)
        FluxoEmpresa.Controls.Add(Me.LabelRstEtiNomeEmpresa)
        FluxoEmpresa.SetFlowBreak(Me.LabelRstEtiNomeEmpresa, True)
        FluxoEmpresa.Controls.Add(Me.LabelRstDataSSCC)
        FluxoEmpresa.Controls.Add(Me.LabelRstArmazem)
        FluxoEmpresa.Controls.Add(Me.LabelRstEstado)
        FluxoArtigo.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoArtigo.Name = "FluxoArtigo"
        Me.GroupBox3.Controls.Add(FluxoArtigo)
        FluxoArtigo.Controls.Add(Me.LabelSSCC)
        FluxoArtigo.Controls.Add(Me.LabelRstSSCC)
        FluxoArtigo.SetFlowBreak(Me.LabelRstSSCC, True)
        FluxoArtigo.Controls.Add(Me.Label9)
        FluxoArtigo.Controls.Add(Me.LabelRstCodArtigo)
        FluxoArtigo.Controls.Add(Me.LabelRstGTIN)
        FluxoArtigo.SetFlowBreak(Me.LabelRstGTIN, True)
        FluxoArtigo.Controls.Add(Me.Label3)
        FluxoArtigo.Controls.Add(Me.LabelRstLote)
        FluxoArtigo.SetFlowBreak(Me.LabelRstLote, True)
        FluxoArtigo.Controls.Add(Me.Label7)
        FluxoArtigo.Controls.Add(Me.LabelRstDataValidade)
        FluxoArtigo.SetFlowBreak(Me.LabelRstDataValidade, True)
        FluxoArtigo.Controls.Add(Me.Label15)
        FluxoArtigo.Controls.Add(Me.LabelRstRequezição)
        FluxoArtigo.Controls.Add(Me.LabelRstEncomenda)
        FluxoArtigo.SetFlowBreak(Me.LabelRstEncomenda, True)
        FluxoArtigo.Controls.Add(Me.pnlQtd)
        Me.pnlQtd.Controls.Add(Me.LabelRstQtd)
        Me.pnlQtd.Controls.Add(Me.Label5)
        FluxoDescricao.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoDescricao.Name = "FluxoDescricao"
        Me.GroupBox4.Controls.Add(FluxoDescricao)
        FluxoDescricao.Controls.Add(Me.LabelRstDescritivo)
        FluxoDescricao.SetFlowBreak(Me.LabelRstDescritivo, True)
        FluxoDescricao.Controls.Add(Me.Label18)
        FluxoDescricao.Controls.Add(Me.LabelRstSSCCOld)
        FluxoCodBarras.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoCodBarras.Name = "FluxoCodBarras"
        Me.GroupBox5.Controls.Add(FluxoCodBarras)
        FluxoCodBarras.Controls.Add(Me.LabelRstCodBarSSCC)
        FluxoCodBarras.SetFlowBreak(Me.LabelRstCodBarSSCC, True)
        FluxoCodBarras.Controls.Add(Me.LabelRstEliminado)
        '
        'tnpImportacao
        '
        Me.tnpImportacao.Controls.Add(Me.GridControl1)
        FluxoImportacao.Dock = System.Windows.Forms.DockStyle.Top
        FluxoImportacao.Height = 100
        FluxoImportacao.Name = "FluxoImportacao"
        Me.tnpImportacao.Controls.Add(FluxoImportacao)
        FluxoImportacao.Controls.Add(Me.txtFicheiro)
        FluxoImportacao.SetFlowBreak(Me.txtFicheiro, True)
        FluxoImportacao.Controls.Add(Me.lblArmazemDefault)
        FluxoImportacao.Controls.Add(Me.glueArmazens)
        FluxoImportacao.Controls.Add(Me.lblLocDefault)
        FluxoImportacao.Controls.Add(Me.glueLocalizacoes)
        FluxoImportacao.Controls.Add(Me.lblLoteDefault)
        FluxoImportacao.Controls.Add(Me.glueLotes)
        FluxoImportacao.Controls.Add(Me.btnAplicarDefaults)
        FluxoImportacao.SetFlowBreak(Me.btnAplicarDefaults, True)
        FluxoImportacao.Controls.Add(Me.lblNotaImportacao)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.btnEntradaStock)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCriarSSCC)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDividirSSCC)
        Me.TableLayoutPanel1.Controls.Add(Me.btnImprimir)
        Me.TableLayoutPanel1.Controls.Add(Me.btnImportacao)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAbrirExcel)
        Me.TableLayoutPanel1.Controls.Add(Me.btnImportarExcel)
        Me.TableLayoutPanel1.Controls.Add(Me.btnFechar)
        '
        'FormManutencaoStock
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.tabPane)
        Me.Controls.Add(FluxoSSCC)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FormManutencaoStock"
        Me.Text = "Manutenção de Stock"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

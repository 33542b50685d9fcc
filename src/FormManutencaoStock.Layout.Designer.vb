Partial Class FormManutencaoStock

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        'LabelRstGTIN
        '
        Me.LabelRstGTIN.Name = "LabelRstGTIN"
        Me.LabelRstGTIN.Text = "Rst GTIN"
        Me.LabelRstGTIN.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstGTIN)
        '
        'LabelRstSSCC
        '
        Me.LabelRstSSCC.Name = "LabelRstSSCC"
        Me.LabelRstSSCC.Text = "Rst SSCC"
        Me.LabelRstSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstSSCC)
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Text = "4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox4)
        '
        'LabelRstSSCCOld
        '
        Me.LabelRstSSCCOld.Name = "LabelRstSSCCOld"
        Me.LabelRstSSCCOld.Text = "Rst SSCCOld"
        Me.LabelRstSSCCOld.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstSSCCOld)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "18"
        Me.Label18.AutoSize = True
        PainelEcra.Controls.Add(Me.Label18)
        '
        'LabelRstDescritivo
        '
        Me.LabelRstDescritivo.Name = "LabelRstDescritivo"
        Me.LabelRstDescritivo.Text = "Rst Descritivo"
        Me.LabelRstDescritivo.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDescritivo)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Text = "5"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox5)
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
        'DefaultLookAndFeel1
        '
        '
        'lblStockLote
        '
        Me.lblStockLote.Name = "lblStockLote"
        Me.lblStockLote.Text = "Stock Lote"
        Me.lblStockLote.AutoSize = True
        PainelEcra.Controls.Add(Me.lblStockLote)
        '
        'lblStockLoteERP
        '
        Me.lblStockLoteERP.Name = "lblStockLoteERP"
        Me.lblStockLoteERP.Text = "Stock Lote ERP"
        Me.lblStockLoteERP.AutoSize = True
        PainelEcra.Controls.Add(Me.lblStockLoteERP)
        '
        'lblStockLoteBE
        '
        Me.lblStockLoteBE.Name = "lblStockLoteBE"
        Me.lblStockLoteBE.Text = "Stock Lote BE"
        Me.lblStockLoteBE.AutoSize = True
        PainelEcra.Controls.Add(Me.lblStockLoteBE)
        '
        'lblPrimavera
        '
        Me.lblPrimavera.Name = "lblPrimavera"
        Me.lblPrimavera.Text = "Primavera"
        Me.lblPrimavera.AutoSize = True
        PainelEcra.Controls.Add(Me.lblPrimavera)
        '
        'lblBeTrace
        '
        Me.lblBeTrace.Name = "lblBeTrace"
        Me.lblBeTrace.Text = "Be Trace"
        Me.lblBeTrace.AutoSize = True
        PainelEcra.Controls.Add(Me.lblBeTrace)
        '
        'lblStockGeralERP
        '
        Me.lblStockGeralERP.Name = "lblStockGeralERP"
        Me.lblStockGeralERP.Text = "Stock Geral ERP"
        Me.lblStockGeralERP.AutoSize = True
        PainelEcra.Controls.Add(Me.lblStockGeralERP)
        '
        'lblStockGeralBE
        '
        Me.lblStockGeralBE.Name = "lblStockGeralBE"
        Me.lblStockGeralBE.Text = "Stock Geral BE"
        Me.lblStockGeralBE.AutoSize = True
        PainelEcra.Controls.Add(Me.lblStockGeralBE)
        '
        'lblStockGeral
        '
        Me.lblStockGeral.Name = "lblStockGeral"
        Me.lblStockGeral.Text = "Stock Geral"
        Me.lblStockGeral.AutoSize = True
        PainelEcra.Controls.Add(Me.lblStockGeral)
        '
        'tabPane
        '
        Me.tabPane.Name = "tabPane"
        Me.tabPane.Size = New System.Drawing.Size(1000, 560)
        PainelEcra.Controls.Add(Me.tabPane)
        '
        'tnpAcerto
        '
        Me.tnpAcerto.Name = "tnpAcerto"
        Me.tnpAcerto.Text = "tnp Acerto"
        Me.tabPane.TabPages.Add(Me.tnpAcerto)
        '
        'tnpNovoSSCC
        '
        Me.tnpNovoSSCC.Name = "tnpNovoSSCC"
        Me.tnpNovoSSCC.Text = "tnp Novo SSCC"
        Me.tabPane.TabPages.Add(Me.tnpNovoSSCC)
        '
        'tnpDivisaoSSCC
        '
        Me.tnpDivisaoSSCC.Name = "tnpDivisaoSSCC"
        Me.tnpDivisaoSSCC.Text = "tnp Divisao SSCC"
        Me.tabPane.TabPages.Add(Me.tnpDivisaoSSCC)
        '
        'tnpEtiqueta
        '
        Me.tnpEtiqueta.Name = "tnpEtiqueta"
        Me.tnpEtiqueta.Text = "tnp Etiqueta"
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
        PainelEcra.Controls.Add(Me.btnIr)
        '
        'btnImportacao
        '
        Me.btnImportacao.Name = "btnImportacao"
        Me.btnImportacao.Text = "Importacao"
        Me.btnImportacao.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnImportacao)
        '
        'tnpImportacao
        '
        Me.tnpImportacao.Name = "tnpImportacao"
        Me.tnpImportacao.Text = "tnp Importacao"
        Me.tabPane.TabPages.Add(Me.tnpImportacao)
        '
        'btnAbrirExcel
        '
        Me.btnAbrirExcel.Name = "btnAbrirExcel"
        Me.btnAbrirExcel.Text = "Abrir Excel"
        Me.btnAbrirExcel.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnAbrirExcel)
        '
        'txtFicheiro
        '
        Me.txtFicheiro.Name = "txtFicheiro"
        Me.txtFicheiro.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtFicheiro)
        '
        'GridControl1
        '
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.GridControl1)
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
        PainelEcra.Controls.Add(Me.btnImportarExcel)
        '
        'col_artigo
        '
        Me.col_artigo.Caption = "col artigo"
        Me.col_artigo.Name = "col_artigo"
        Me.col_artigo.FieldName = "col_artigo"
        Me.col_artigo.Visible = True
        Me.GridView1.Columns.Add(Me.col_artigo)
        '
        'col_qtd
        '
        Me.col_qtd.Caption = "col qtd"
        Me.col_qtd.Name = "col_qtd"
        Me.col_qtd.FieldName = "col_qtd"
        Me.col_qtd.Visible = True
        Me.GridView1.Columns.Add(Me.col_qtd)
        '
        'col_armazem
        '
        Me.col_armazem.Caption = "col armazem"
        Me.col_armazem.Name = "col_armazem"
        Me.col_armazem.FieldName = "col_armazem"
        Me.col_armazem.Visible = True
        Me.GridView1.Columns.Add(Me.col_armazem)
        '
        'col_lote
        '
        Me.col_lote.Caption = "col lote"
        Me.col_lote.Name = "col_lote"
        Me.col_lote.FieldName = "col_lote"
        Me.col_lote.Visible = True
        Me.GridView1.Columns.Add(Me.col_lote)
        '
        'col_pcr
        '
        Me.col_pcr.Caption = "col pcr"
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
        PainelEcra.Controls.Add(Me.btnAplicarDefaults)
        '
        'lblLoteDefault
        '
        Me.lblLoteDefault.Name = "lblLoteDefault"
        Me.lblLoteDefault.Text = "Lote Default"
        Me.lblLoteDefault.AutoSize = True
        PainelEcra.Controls.Add(Me.lblLoteDefault)
        '
        'glueLotes
        '
        Me.glueLotes.Name = "glueLotes"
        Me.glueLotes.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.glueLotes)
        '
        'gluevLotes
        '
        Me.gluevLotes.Name = "gluevLotes"
        Me.glueLotes.Properties.View = Me.gluevLotes
        '
        'lblArmazemDefault
        '
        Me.lblArmazemDefault.Name = "lblArmazemDefault"
        Me.lblArmazemDefault.Text = "Armazem Default"
        Me.lblArmazemDefault.AutoSize = True
        PainelEcra.Controls.Add(Me.lblArmazemDefault)
        '
        'glueArmazens
        '
        Me.glueArmazens.Name = "glueArmazens"
        Me.glueArmazens.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.glueArmazens)
        '
        'gluevArmazens
        '
        Me.gluevArmazens.Name = "gluevArmazens"
        Me.glueArmazens.Properties.View = Me.gluevArmazens
        '
        'lblNotaImportacao
        '
        Me.lblNotaImportacao.Name = "lblNotaImportacao"
        Me.lblNotaImportacao.Text = "Nota Importacao"
        Me.lblNotaImportacao.AutoSize = True
        PainelEcra.Controls.Add(Me.lblNotaImportacao)
        '
        'pnlQtd
        '
        Me.pnlQtd.Name = "pnlQtd"
        Me.pnlQtd.Size = New System.Drawing.Size(420, 260)
        Me.pnlQtd.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlQtd)
        '
        'lblLocDefault
        '
        Me.lblLocDefault.Name = "lblLocDefault"
        Me.lblLocDefault.Text = "Loc Default"
        Me.lblLocDefault.AutoSize = True
        PainelEcra.Controls.Add(Me.lblLocDefault)
        '
        'glueLocalizacoes
        '
        Me.glueLocalizacoes.Name = "glueLocalizacoes"
        Me.glueLocalizacoes.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.glueLocalizacoes)
        '
        'gluevLocalizacoes
        '
        Me.gluevLocalizacoes.Name = "gluevLocalizacoes"
        Me.glueLocalizacoes.Properties.View = Me.gluevLocalizacoes
        '
        'col_localizacao
        '
        Me.col_localizacao.Caption = "col localizacao"
        Me.col_localizacao.Name = "col_localizacao"
        Me.col_localizacao.FieldName = "col_localizacao"
        Me.col_localizacao.Visible = True
        Me.GridView1.Columns.Add(Me.col_localizacao)
        '
        'gbEstado
        '
        Me.gbEstado.Name = "gbEstado"
        Me.gbEstado.Text = "Estado"
        Me.gbEstado.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.gbEstado)
        '
        'btnParaEscolha
        '
        Me.btnParaEscolha.Name = "btnParaEscolha"
        Me.btnParaEscolha.Text = "Para Escolha"
        Me.btnParaEscolha.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnParaEscolha)
        '
        'btnNaoConf
        '
        Me.btnNaoConf.Name = "btnNaoConf"
        Me.btnNaoConf.Text = "Nao Conf"
        Me.btnNaoConf.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnNaoConf)
        '
        'btnAbater
        '
        Me.btnAbater.Name = "btnAbater"
        Me.btnAbater.Text = "Abater"
        Me.btnAbater.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnAbater)
        '
        'btnParaDevolucao
        '
        Me.btnParaDevolucao.Name = "btnParaDevolucao"
        Me.btnParaDevolucao.Text = "Para Devolucao"
        Me.btnParaDevolucao.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnParaDevolucao)
        '
        'btnConforme
        '
        Me.btnConforme.Name = "btnConforme"
        Me.btnConforme.Text = "Conforme"
        Me.btnConforme.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnConforme)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel1)
        '
        'btnEntradaStock
        '
        Me.btnEntradaStock.Name = "btnEntradaStock"
        Me.btnEntradaStock.Text = "Entrada Stock"
        Me.btnEntradaStock.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnEntradaStock)
        '
        'btnFechar
        '
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Text = "Fechar"
        Me.btnFechar.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnFechar)
        '
        'btnDividirSSCC
        '
        Me.btnDividirSSCC.Name = "btnDividirSSCC"
        Me.btnDividirSSCC.Text = "Dividir SSCC"
        Me.btnDividirSSCC.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnDividirSSCC)
        '
        'btnCriarSSCC
        '
        Me.btnCriarSSCC.Name = "btnCriarSSCC"
        Me.btnCriarSSCC.Text = "Criar SSCC"
        Me.btnCriarSSCC.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnCriarSSCC)
        '
        'btnImprimir
        '
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnImprimir)
        '
        'lblTitle
        '
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = "Title"
        Me.lblTitle.AutoSize = True
        PainelEcra.Controls.Add(Me.lblTitle)
        '
        'lblSSCC
        '
        Me.lblSSCC.Name = "lblSSCC"
        Me.lblSSCC.Text = "SSCC"
        Me.lblSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.lblSSCC)
        '
        'txtSSCC
        '
        Me.txtSSCC.Name = "txtSSCC"
        Me.txtSSCC.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtSSCC)
        '
        'pnlCorrecao
        '
        Me.pnlCorrecao.Name = "pnlCorrecao"
        Me.pnlCorrecao.Size = New System.Drawing.Size(420, 260)
        Me.pnlCorrecao.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlCorrecao)
        '
        'btnCancelarAcerto
        '
        Me.btnCancelarAcerto.Name = "btnCancelarAcerto"
        Me.btnCancelarAcerto.Text = "Cancelar Acerto"
        Me.btnCancelarAcerto.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnCancelarAcerto)
        '
        'btnConfirmarAcerto
        '
        Me.btnConfirmarAcerto.Name = "btnConfirmarAcerto"
        Me.btnConfirmarAcerto.Text = "Confirmar Acerto"
        Me.btnConfirmarAcerto.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnConfirmarAcerto)
        '
        'txtQtdCorreta
        '
        Me.txtQtdCorreta.Name = "txtQtdCorreta"
        Me.txtQtdCorreta.Size = New System.Drawing.Size(140, 22)
        PainelEcra.Controls.Add(Me.txtQtdCorreta)
        '
        'lblAcerto
        '
        Me.lblAcerto.Name = "lblAcerto"
        Me.lblAcerto.Text = "Acerto"
        Me.lblAcerto.AutoSize = True
        PainelEcra.Controls.Add(Me.lblAcerto)
        '
        'lblQtdSSCC
        '
        Me.lblQtdSSCC.Name = "lblQtdSSCC"
        Me.lblQtdSSCC.Text = "Qtd SSCC"
        Me.lblQtdSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.lblQtdSSCC)
        '
        'pnlNovoSSCC
        '
        Me.pnlNovoSSCC.Name = "pnlNovoSSCC"
        Me.pnlNovoSSCC.Size = New System.Drawing.Size(420, 260)
        Me.pnlNovoSSCC.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlNovoSSCC)
        '
        'btnCancelarNovoSSCC
        '
        Me.btnCancelarNovoSSCC.Name = "btnCancelarNovoSSCC"
        Me.btnCancelarNovoSSCC.Text = "Cancelar Novo SSCC"
        Me.btnCancelarNovoSSCC.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnCancelarNovoSSCC)
        '
        'btnConfirmarNovoSSCC
        '
        Me.btnConfirmarNovoSSCC.Name = "btnConfirmarNovoSSCC"
        Me.btnConfirmarNovoSSCC.Text = "Confirmar Novo SSCC"
        Me.btnConfirmarNovoSSCC.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnConfirmarNovoSSCC)
        '
        'txtQtdSSCC
        '
        Me.txtQtdSSCC.Name = "txtQtdSSCC"
        Me.txtQtdSSCC.Size = New System.Drawing.Size(140, 22)
        PainelEcra.Controls.Add(Me.txtQtdSSCC)
        '
        'glueArtigos
        '
        Me.glueArtigos.Name = "glueArtigos"
        Me.glueArtigos.Size = New System.Drawing.Size(200, 22)
        PainelEcra.Controls.Add(Me.glueArtigos)
        '
        'gluevArtigos
        '
        Me.gluevArtigos.Name = "gluevArtigos"
        Me.glueArtigos.Properties.View = Me.gluevArtigos
        '
        'btnArmazem
        '
        Me.btnArmazem.Name = "btnArmazem"
        Me.btnArmazem.Text = "Armazem"
        Me.btnArmazem.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnArmazem)
        '
        'txtPosicaoNivel
        '
        Me.txtPosicaoNivel.Name = "txtPosicaoNivel"
        Me.txtPosicaoNivel.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtPosicaoNivel)
        '
        'txtEstante
        '
        Me.txtEstante.Name = "txtEstante"
        Me.txtEstante.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtEstante)
        '
        'txtArmazem
        '
        Me.txtArmazem.Name = "txtArmazem"
        Me.txtArmazem.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtArmazem)
        '
        'dtpValidade
        '
        Me.dtpValidade.Name = "dtpValidade"
        Me.dtpValidade.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.dtpValidade)
        '
        'lblLocal
        '
        Me.lblLocal.Name = "lblLocal"
        Me.lblLocal.Text = "Local"
        Me.lblLocal.AutoSize = True
        PainelEcra.Controls.Add(Me.lblLocal)
        '
        'lblQtd
        '
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Text = "Qtd"
        Me.lblQtd.AutoSize = True
        PainelEcra.Controls.Add(Me.lblQtd)
        '
        'lblValidade
        '
        Me.lblValidade.Name = "lblValidade"
        Me.lblValidade.Text = "Validade"
        Me.lblValidade.AutoSize = True
        PainelEcra.Controls.Add(Me.lblValidade)
        '
        'lblNovoSSCC
        '
        Me.lblNovoSSCC.Name = "lblNovoSSCC"
        Me.lblNovoSSCC.Text = "Novo SSCC"
        Me.lblNovoSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.lblNovoSSCC)
        '
        'txtLote
        '
        Me.txtLote.Name = "txtLote"
        Me.txtLote.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtLote)
        '
        'lblLote
        '
        Me.lblLote.Name = "lblLote"
        Me.lblLote.Text = "Lote"
        Me.lblLote.AutoSize = True
        PainelEcra.Controls.Add(Me.lblLote)
        '
        'lblArt
        '
        Me.lblArt.Name = "lblArt"
        Me.lblArt.Text = "Art"
        Me.lblArt.AutoSize = True
        PainelEcra.Controls.Add(Me.lblArt)
        '
        'pnlDivisao
        '
        Me.pnlDivisao.Name = "pnlDivisao"
        Me.pnlDivisao.Size = New System.Drawing.Size(420, 260)
        Me.pnlDivisao.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlDivisao)
        '
        'btnConfirmarDivisao
        '
        Me.btnConfirmarDivisao.Name = "btnConfirmarDivisao"
        Me.btnConfirmarDivisao.Text = "Confirmar Divisao"
        Me.btnConfirmarDivisao.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnConfirmarDivisao)
        '
        'txtQtdDividir
        '
        Me.txtQtdDividir.Name = "txtQtdDividir"
        Me.txtQtdDividir.Size = New System.Drawing.Size(140, 22)
        PainelEcra.Controls.Add(Me.txtQtdDividir)
        '
        'lblDividirSSCC
        '
        Me.lblDividirSSCC.Name = "lblDividirSSCC"
        Me.lblDividirSSCC.Text = "Dividir SSCC"
        Me.lblDividirSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.lblDividirSSCC)
        '
        'lblQtdDividir
        '
        Me.lblQtdDividir.Name = "lblQtdDividir"
        Me.lblQtdDividir.Text = "Qtd Dividir"
        Me.lblQtdDividir.AutoSize = True
        PainelEcra.Controls.Add(Me.lblQtdDividir)
        '
        'PanelRstEtiqueta
        '
        Me.PanelRstEtiqueta.Name = "PanelRstEtiqueta"
        Me.PanelRstEtiqueta.Size = New System.Drawing.Size(420, 260)
        Me.PanelRstEtiqueta.AutoScroll = True
        PainelEcra.Controls.Add(Me.PanelRstEtiqueta)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox2)
        '
        'LabelRstEstado
        '
        Me.LabelRstEstado.Name = "LabelRstEstado"
        Me.LabelRstEstado.Text = "Rst Estado"
        Me.LabelRstEstado.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstEstado)
        '
        'LabelRstEtiNomeEmpresa
        '
        Me.LabelRstEtiNomeEmpresa.Name = "LabelRstEtiNomeEmpresa"
        Me.LabelRstEtiNomeEmpresa.Text = "Rst Eti Nome Empresa"
        Me.LabelRstEtiNomeEmpresa.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstEtiNomeEmpresa)
        '
        'LabelRstArmazem
        '
        Me.LabelRstArmazem.Name = "LabelRstArmazem"
        Me.LabelRstArmazem.Text = "Rst Armazem"
        Me.LabelRstArmazem.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstArmazem)
        '
        'LabelRstDataSSCC
        '
        Me.LabelRstDataSSCC.Name = "LabelRstDataSSCC"
        Me.LabelRstDataSSCC.Text = "Rst Data SSCC"
        Me.LabelRstDataSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelRstDataSSCC)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox3)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'LabelSSCC
        '
        Me.LabelSSCC.Name = "LabelSSCC"
        Me.LabelSSCC.Text = "SSCC"
        Me.LabelSSCC.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelSSCC)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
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
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "3"
        Me.Label3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label3)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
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
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "15"
        Me.Label15.AutoSize = True
        PainelEcra.Controls.Add(Me.Label15)
        '
        'chkEtiquetasUnitarias
        '
        Me.chkEtiquetasUnitarias.Name = "chkEtiquetasUnitarias"
        Me.chkEtiquetasUnitarias.Text = "Etiquetas Unitarias"
        Me.chkEtiquetasUnitarias.AutoSize = True
        PainelEcra.Controls.Add(Me.chkEtiquetasUnitarias)
        '
        'lblImprimirUnitario
        '
        Me.lblImprimirUnitario.Name = "lblImprimirUnitario"
        Me.lblImprimirUnitario.Text = "Imprimir Unitario"
        Me.lblImprimirUnitario.AutoSize = True
        PainelEcra.Controls.Add(Me.lblImprimirUnitario)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormManutencaoStock
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormManutencaoStock"
        Me.Text = "Manutencao Stock"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

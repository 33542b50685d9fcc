Partial Class FormSubAmostras

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FluxoDesenho As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoInfo As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoGbInfo As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoMateria As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoGpMateria As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoComposicao As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoParImp As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoGpParImp As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoColorBalance As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoColorReplacement As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoParSub As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoGpParSub As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoConsumos As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoConsTinta As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoConsCusto As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoConsSimulador As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoQtdEmb As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TbComposicaoOutro2 = New TextBox()
        Me.TbComposicaoTipoOutro2 = New TextBox()
        Me.LblComposicaoOutro2 = New Label()
        Me.TbComposicaoOutro1 = New TextBox()
        Me.TbComposicaoTipoOutro1 = New TextBox()
        Me.LblComposicaoOutro1 = New Label()
        Me.TbTotalComposicao = New TextBox()
        Me.TbElastane = New TextBox()
        Me.LblElastane = New Label()
        Me.TbCotton = New TextBox()
        Me.LblCotton = New Label()
        Me.TbPoliester = New TextBox()
        Me.LblPoliester = New Label()
        Me.TpParImp = New TabPage()
        Me.GpParImpObs = New GroupBox()
        Me.TbParImpObs = New TextBox()
        Me.GpParImp = New GroupBox()
        Me.TbParImpDesignacaoPerfil = New TextBox()
        Me.LblParImpDesignacaoPerfil = New Label()
        Me.TbParImpLarguraImpressao = New TextBox()
        Me.LblParImpLarguraImpressao = New Label()
        Me.GbParImpColorBalance = New GroupBox()
        Me.TbColorBalanceBlack = New TextBox()
        Me.LblColorBalanceBlack = New Label()
        Me.TbColorBalanceYellow = New TextBox()
        Me.LblColorBalanceYellow = New Label()
        Me.TbColorBalanceMagenta = New TextBox()
        Me.LblColorBalanceMagenta = New Label()
        Me.TbColorBalanceCyan = New TextBox()
        Me.LblColorBalanceCyan = New Label()
        Me.LblParImpMultiPass = New Label()
        Me.CbParImpMultiPass = New ComboBox()
        Me.LblParImpQualidade = New Label()
        Me.CbParImpQualidade = New ComboBox()
        Me.LblParImpPerfil = New Label()
        Me.CbParImpPerfil = New ComboBox()
        Me.LblParImpFornecedor2 = New Label()
        Me.CbParImpFornecedor2 = New ComboBox()
        Me.LblParImpFornecedor1 = New Label()
        Me.CbParImpFornecedor1 = New ComboBox()
        Me.LblParImpPapelImpressao = New Label()
        Me.CbParImpPapelImpressao = New ComboBox()
        Me.LblParImpTinta = New Label()
        Me.CbParImpTinta = New ComboBox()
        Me.LblParImpMaquina = New Label()
        Me.CbParImpMaquina = New ComboBox()
        Me.GpColorReplacement = New GroupBox()
        Me.TbColorReplace4 = New TextBox()
        Me.Label48 = New Label()
        Me.TbColorReplaceOut_K4 = New TextBox()
        Me.Label49 = New Label()
        Me.TbColorReplaceOut_Y4 = New TextBox()
        Me.Label50 = New Label()
        Me.TbColorReplaceOut_M4 = New TextBox()
        Me.Label51 = New Label()
        Me.Label52 = New Label()
        Me.Label53 = New Label()
        Me.TbColorReplaceOut_C4 = New TextBox()
        Me.Label54 = New Label()
        Me.TbColorReplace_G4 = New TextBox()
        Me.Label55 = New Label()
        Me.TbColorReplace_B4 = New TextBox()
        Me.Label56 = New Label()
        Me.TbColorReplace_R4 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TbColorReplace3 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_K3 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_Y3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_M3 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_C3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TbColorReplace_G3 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TbColorReplace_B3 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TbColorReplace_R3 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TbColorReplace2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_K2 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_Y2 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_M2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_C2 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TbColorReplace_G2 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TbColorReplace_B2 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TbColorReplace_R2 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TbColorReplace1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_K1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_Y1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_M1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TbColorReplaceOut_C1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TbColorReplace_G1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TbColorReplace_B1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TbColorReplace_R1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TpParSub = New System.Windows.Forms.TabPage()
        Me.GbParSubObs = New System.Windows.Forms.GroupBox()
        Me.TbParSubObs = New System.Windows.Forms.TextBox()
        Me.GpParSub = New System.Windows.Forms.GroupBox()
        Me.TbParSubPressao = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TbParSubTemperatura = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TbParSubVelocidade = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CbParSubMaquina = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GbConsSimulador = New System.Windows.Forms.GroupBox()
        Me.TbConsSimCapEmbCyan = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TbConsSimQtdEmbBlack = New System.Windows.Forms.TextBox()
        Me.Label77 = New Label()
        Me.Label79 = New Label()
        Me.TbConsSimQtdEmbYellow = New TextBox()
        Me.Label80 = New Label()
        Me.TbConsSimQtdEmbMagenta = New TextBox()
        Me.Label81 = New Label()
        Me.TbConsSimQtdEmbCyan = New TextBox()
        Me.Label82 = New Label()
        Me.TbConsSimQtdEnc = New TextBox()
        Me.Label76 = New Label()
        Me.GbConsCusto = New GroupBox()
        Me.TbConsCustoConsTotal = New TextBox()
        Me.Label63 = New Label()
        Me.TbConsCustoConsPapelProt = New TextBox()
        Me.Label69 = New Label()
        Me.TbConsCustoConsPapelImp = New TextBox()
        Me.Label70 = New Label()
        Me.TbConsCustoConsTinta = New TextBox()
        Me.Label71 = New Label()
        Me.GbConsTinta = New GroupBox()
        Me.TbConsTintaTotal = New TextBox()
        Me.Label62 = New Label()
        Me.TbConsTintaBlack = New TextBox()
        Me.Label65 = New Label()
        Me.TbConsTintaYellow = New TextBox()
        Me.Label66 = New Label()
        Me.TbConsTintaMagenta = New TextBox()
        Me.Label67 = New Label()
        Me.TbConsTintaCyan = New TextBox()
        Me.Label68 = New Label()
        Me.TbConsSimLarguraImp = New TextBox()
        Me.Label72 = New Label()
        Me.TbConsSimCapEmbBlack = New TextBox()
        Me.TbConsSimCapEmbYellow = New TextBox()
        Me.TbConsSimCapEmbMagenta = New TextBox()
        Me.LblVersoes = New Label()
        Me.FlpVersoes = New FlowLayoutPanel()
        Me.Label73 = New Label()
        Me.CbDesAnoFiltro = New ComboBox()
        Me.TbInfoFicheiroImpressao = New TextBox()
        Me.Label1 = New Label()
        Me.TbInfoSubContrato = New TextBox()
        Me.Label2 = New Label()
        Me.TbDesCadernoEncargos = New TextBox()
        Me.TbDesGrupoRegras = New TextBox()
        Me.TbDesTargetIdade = New TextBox()
        Me.TbDesMarca = New TextBox()
        Me.Label3 = New Label()
        Me.CbInfoMotivoAlteracao = New ComboBox()
        Me.SplitContainer1 = New SplitContainer()
        Me.btnNovaVersaoAmostra = New Button()
        Me.btnNovaVersaoProducao = New Button()
        Me.Label10 = New Label()
        Me.Label9 = New Label()
        Me.Label8 = New Label()
        Me.Label7 = New Label()
        Me.Label6 = New Label()
        Me.Label5 = New Label()
        Me.Label4 = New Label()
        Me.Label22 = New Label()
        Me.Label11 = New Label()
        Me.Label83 = New Label()
        Me.Label78 = New Label()
        Me.Label75 = New Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GbDesenho = New System.Windows.Forms.GroupBox()
        Me.LblCadEncargos = New System.Windows.Forms.Label()
        Me.LblGrupoRegras = New System.Windows.Forms.Label()
        Me.LblTargetIdade = New System.Windows.Forms.Label()
        Me.LblMarca = New System.Windows.Forms.Label()
        Me.TbDesRefCliente = New System.Windows.Forms.TextBox()
        Me.LblFicheiroImpressao = New System.Windows.Forms.Label()
        Me.TbRespCliente = New System.Windows.Forms.TextBox()
        Me.LblRespCliente = New System.Windows.Forms.Label()
        Me.LblCodDesenho = New System.Windows.Forms.Label()
        Me.CbCodDesenho = New System.Windows.Forms.ComboBox()
        Me.CbNomeCliente = New System.Windows.Forms.ComboBox()
        Me.Lbl_CodCliente = New System.Windows.Forms.Label()
        Me.CbCodCliente = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TcAmostasVersao = New System.Windows.Forms.TabControl()
        Me.TpInfo = New System.Windows.Forms.TabPage()
        Me.GpInfoObs = New System.Windows.Forms.GroupBox()
        Me.tbInfoObs = New System.Windows.Forms.TextBox()
        Me.GbInfo = New System.Windows.Forms.GroupBox()
        Me.LblInfoDataEdicao = New System.Windows.Forms.Label()
        Me.LblInfoUserEdicao = New System.Windows.Forms.Label()
        Me.ChkInfoBloqueada = New System.Windows.Forms.CheckBox()
        Me.ChkInfoOcsRcs = New System.Windows.Forms.CheckBox()
        Me.TbInfoGuiasEntrada = New System.Windows.Forms.TextBox()
        Me.LblGuiasEntrada = New System.Windows.Forms.Label()
        Me.LblEstado = New System.Windows.Forms.Label()
        Me.CbInfoEstado = New System.Windows.Forms.ComboBox()
        Me.TbInfoArtigoEnc = New System.Windows.Forms.TextBox()
        Me.LblArtigoEnc = New System.Windows.Forms.Label()
        Me.LblTipoSub = New System.Windows.Forms.Label()
        Me.CbInfoTipoSub = New System.Windows.Forms.ComboBox()
        Me.DtpInfoData = New System.Windows.Forms.DateTimePicker()
        Me.LblData = New System.Windows.Forms.Label()
        Me.TbInfoOsPo = New System.Windows.Forms.TextBox()
        Me.LblOS_PO = New System.Windows.Forms.Label()
        Me.TbInfoVersaoNum = New System.Windows.Forms.TextBox()
        Me.LblVersaoNum = New System.Windows.Forms.Label()
        Me.TbInfoTipoVersao = New System.Windows.Forms.TextBox()
        Me.LblTipoVersao = New System.Windows.Forms.Label()
        Me.TpMateria = New System.Windows.Forms.TabPage()
        Me.GbMateriaObs = New System.Windows.Forms.GroupBox()
        Me.TbMateriaObs = New System.Windows.Forms.TextBox()
        Me.GpMateria = New System.Windows.Forms.GroupBox()
        Me.LblMateriaLadoSublimar = New System.Windows.Forms.Label()
        Me.CbLadoSublimar = New System.Windows.Forms.ComboBox()
        Me.TbLarguraMateria = New System.Windows.Forms.TextBox()
        Me.LblMateriaLarguraMaterial = New System.Windows.Forms.Label()
        Me.TbMateriaArtigoCliente = New System.Windows.Forms.TextBox()
        Me.LblMateriaArtigoCliente = New System.Windows.Forms.Label()
        Me.GbComposicao = New System.Windows.Forms.GroupBox()
        Me.TbComposicaoOutro3 = New System.Windows.Forms.TextBox()
        Me.TbComposicaoTipoOutro3 = New System.Windows.Forms.TextBox()
        Me.LblComposicaoOutro3 = New System.Windows.Forms.Label()
        Me.Label74 = New Label()
        Me.Label61 = New Label()
        Me.Label60 = New Label()
        Me.Label59 = New Label()
        Me.Label58 = New Label()
        Me.Label27 = New Label()
        Me.BtnImprimir = New Button()
        Me.Label84 = New Label()
        Me.CbInfoCertificacao = New ComboBox()
        Me.LblParImpPapelProtecao = New Label()
        Me.CbParImpPapelProtecao = New ComboBox()
        Me.SuspendLayout()
        '
        'TbComposicaoOutro2
        '
        Me.TbComposicaoOutro2.Name = "TbComposicaoOutro2"
        Me.TbComposicaoOutro2.Size = New System.Drawing.Size(60, 22)
        '
        'TbComposicaoTipoOutro2
        '
        Me.TbComposicaoTipoOutro2.Name = "TbComposicaoTipoOutro2"
        Me.TbComposicaoTipoOutro2.Size = New System.Drawing.Size(120, 22)
        '
        'LblComposicaoOutro2
        '
        Me.LblComposicaoOutro2.Name = "LblComposicaoOutro2"
        Me.LblComposicaoOutro2.Text = "Outro 2:"
        Me.LblComposicaoOutro2.AutoSize = True
        '
        'TbComposicaoOutro1
        '
        Me.TbComposicaoOutro1.Name = "TbComposicaoOutro1"
        Me.TbComposicaoOutro1.Size = New System.Drawing.Size(60, 22)
        '
        'TbComposicaoTipoOutro1
        '
        Me.TbComposicaoTipoOutro1.Name = "TbComposicaoTipoOutro1"
        Me.TbComposicaoTipoOutro1.Size = New System.Drawing.Size(120, 22)
        '
        'LblComposicaoOutro1
        '
        Me.LblComposicaoOutro1.Name = "LblComposicaoOutro1"
        Me.LblComposicaoOutro1.Text = "Outro 1:"
        Me.LblComposicaoOutro1.AutoSize = True
        '
        'TbTotalComposicao
        '
        Me.TbTotalComposicao.Name = "TbTotalComposicao"
        Me.TbTotalComposicao.Size = New System.Drawing.Size(180, 22)
        '
        'TbElastane
        '
        Me.TbElastane.Name = "TbElastane"
        Me.TbElastane.Size = New System.Drawing.Size(180, 22)
        '
        'LblElastane
        '
        Me.LblElastane.Name = "LblElastane"
        Me.LblElastane.Text = "Elastano:"
        Me.LblElastane.AutoSize = True
        '
        'TbCotton
        '
        Me.TbCotton.Name = "TbCotton"
        Me.TbCotton.Size = New System.Drawing.Size(180, 22)
        '
        'LblCotton
        '
        Me.LblCotton.Name = "LblCotton"
        Me.LblCotton.Text = "Algodão:"
        Me.LblCotton.AutoSize = True
        '
        'TbPoliester
        '
        Me.TbPoliester.Name = "TbPoliester"
        Me.TbPoliester.Size = New System.Drawing.Size(180, 22)
        '
        'LblPoliester
        '
        Me.LblPoliester.Name = "LblPoliester"
        Me.LblPoliester.Text = "Poliéster:"
        Me.LblPoliester.AutoSize = True
        '
        'TpParImp
        '
        Me.TpParImp.Name = "TpParImp"
        Me.TpParImp.Text = "Parâmetros Impressão"
        Me.TpParImp.UseVisualStyleBackColor = True
        '
        'GpParImpObs
        '
        Me.GpParImpObs.Name = "GpParImpObs"
        Me.GpParImpObs.Text = "Observações"
        Me.GpParImpObs.Size = New System.Drawing.Size(420, 160)
        '
        'TbParImpObs
        '
        Me.TbParImpObs.Name = "TbParImpObs"
        Me.TbParImpObs.Size = New System.Drawing.Size(400, 130)
        Me.TbParImpObs.Multiline = True
        Me.TbParImpObs.Location = New System.Drawing.Point(8, 20)
        '
        'GpParImp
        '
        Me.GpParImp.Name = "GpParImp"
        Me.GpParImp.Text = "Parâmetros Impressão"
        Me.GpParImp.Size = New System.Drawing.Size(440, 350)
        '
        'TbParImpDesignacaoPerfil
        '
        Me.TbParImpDesignacaoPerfil.Name = "TbParImpDesignacaoPerfil"
        Me.TbParImpDesignacaoPerfil.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpDesignacaoPerfil
        '
        Me.LblParImpDesignacaoPerfil.Name = "LblParImpDesignacaoPerfil"
        Me.LblParImpDesignacaoPerfil.Text = "Designação Perfil:"
        Me.LblParImpDesignacaoPerfil.AutoSize = True
        '
        'TbParImpLarguraImpressao
        '
        Me.TbParImpLarguraImpressao.Name = "TbParImpLarguraImpressao"
        Me.TbParImpLarguraImpressao.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpLarguraImpressao
        '
        Me.LblParImpLarguraImpressao.Name = "LblParImpLarguraImpressao"
        Me.LblParImpLarguraImpressao.Text = "Largura Impressão:"
        Me.LblParImpLarguraImpressao.AutoSize = True
        '
        'GbParImpColorBalance
        '
        Me.GbParImpColorBalance.Name = "GbParImpColorBalance"
        Me.GbParImpColorBalance.Text = "Color Balance"
        Me.GbParImpColorBalance.Size = New System.Drawing.Size(260, 160)
        '
        'TbColorBalanceBlack
        '
        Me.TbColorBalanceBlack.Name = "TbColorBalanceBlack"
        Me.TbColorBalanceBlack.Size = New System.Drawing.Size(180, 22)
        '
        'LblColorBalanceBlack
        '
        Me.LblColorBalanceBlack.Name = "LblColorBalanceBlack"
        Me.LblColorBalanceBlack.Text = "Black:"
        Me.LblColorBalanceBlack.AutoSize = True
        '
        'TbColorBalanceYellow
        '
        Me.TbColorBalanceYellow.Name = "TbColorBalanceYellow"
        Me.TbColorBalanceYellow.Size = New System.Drawing.Size(180, 22)
        '
        'LblColorBalanceYellow
        '
        Me.LblColorBalanceYellow.Name = "LblColorBalanceYellow"
        Me.LblColorBalanceYellow.Text = "Yellow:"
        Me.LblColorBalanceYellow.AutoSize = True
        '
        'TbColorBalanceMagenta
        '
        Me.TbColorBalanceMagenta.Name = "TbColorBalanceMagenta"
        Me.TbColorBalanceMagenta.Size = New System.Drawing.Size(180, 22)
        '
        'LblColorBalanceMagenta
        '
        Me.LblColorBalanceMagenta.Name = "LblColorBalanceMagenta"
        Me.LblColorBalanceMagenta.Text = "Magenta:"
        Me.LblColorBalanceMagenta.AutoSize = True
        '
        'TbColorBalanceCyan
        '
        Me.TbColorBalanceCyan.Name = "TbColorBalanceCyan"
        Me.TbColorBalanceCyan.Size = New System.Drawing.Size(180, 22)
        '
        'LblColorBalanceCyan
        '
        Me.LblColorBalanceCyan.Name = "LblColorBalanceCyan"
        Me.LblColorBalanceCyan.Text = "Cyan:"
        Me.LblColorBalanceCyan.AutoSize = True
        '
        'LblParImpMultiPass
        '
        Me.LblParImpMultiPass.Name = "LblParImpMultiPass"
        Me.LblParImpMultiPass.Text = "Multi Pass:"
        Me.LblParImpMultiPass.AutoSize = True
        '
        'CbParImpMultiPass
        '
        Me.CbParImpMultiPass.Name = "CbParImpMultiPass"
        Me.CbParImpMultiPass.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpQualidade
        '
        Me.LblParImpQualidade.Name = "LblParImpQualidade"
        Me.LblParImpQualidade.Text = "Qualidade:"
        Me.LblParImpQualidade.AutoSize = True
        '
        'CbParImpQualidade
        '
        Me.CbParImpQualidade.Name = "CbParImpQualidade"
        Me.CbParImpQualidade.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpPerfil
        '
        Me.LblParImpPerfil.Name = "LblParImpPerfil"
        Me.LblParImpPerfil.Text = "Perfil:"
        Me.LblParImpPerfil.AutoSize = True
        '
        'CbParImpPerfil
        '
        Me.CbParImpPerfil.Name = "CbParImpPerfil"
        Me.CbParImpPerfil.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpFornecedor2
        '
        Me.LblParImpFornecedor2.Name = "LblParImpFornecedor2"
        Me.LblParImpFornecedor2.Text = "Fornecedor 2:"
        Me.LblParImpFornecedor2.AutoSize = True
        '
        'CbParImpFornecedor2
        '
        Me.CbParImpFornecedor2.Name = "CbParImpFornecedor2"
        Me.CbParImpFornecedor2.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpFornecedor1
        '
        Me.LblParImpFornecedor1.Name = "LblParImpFornecedor1"
        Me.LblParImpFornecedor1.Text = "Fornecedor 1:"
        Me.LblParImpFornecedor1.AutoSize = True
        '
        'CbParImpFornecedor1
        '
        Me.CbParImpFornecedor1.Name = "CbParImpFornecedor1"
        Me.CbParImpFornecedor1.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpPapelImpressao
        '
        Me.LblParImpPapelImpressao.Name = "LblParImpPapelImpressao"
        Me.LblParImpPapelImpressao.Text = "Papel Impressão:"
        Me.LblParImpPapelImpressao.AutoSize = True
        '
        'CbParImpPapelImpressao
        '
        Me.CbParImpPapelImpressao.Name = "CbParImpPapelImpressao"
        Me.CbParImpPapelImpressao.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpTinta
        '
        Me.LblParImpTinta.Name = "LblParImpTinta"
        Me.LblParImpTinta.Text = "Tinta:"
        Me.LblParImpTinta.AutoSize = True
        '
        'CbParImpTinta
        '
        Me.CbParImpTinta.Name = "CbParImpTinta"
        Me.CbParImpTinta.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpMaquina
        '
        Me.LblParImpMaquina.Name = "LblParImpMaquina"
        Me.LblParImpMaquina.Text = "Máquina:"
        Me.LblParImpMaquina.AutoSize = True
        '
        'CbParImpMaquina
        '
        Me.CbParImpMaquina.Name = "CbParImpMaquina"
        Me.CbParImpMaquina.Size = New System.Drawing.Size(180, 22)
        '
        'GpColorReplacement
        '
        Me.GpColorReplacement.Name = "GpColorReplacement"
        Me.GpColorReplacement.Text = "Color Replacement"
        Me.GpColorReplacement.Size = New System.Drawing.Size(1000, 170)
        '
        'TbColorReplace4
        '
        Me.TbColorReplace4.Name = "TbColorReplace4"
        Me.TbColorReplace4.Size = New System.Drawing.Size(120, 22)
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Cor 4:"
        Me.Label48.AutoSize = True
        '
        'TbColorReplaceOut_K4
        '
        Me.TbColorReplaceOut_K4.Name = "TbColorReplaceOut_K4"
        Me.TbColorReplaceOut_K4.Size = New System.Drawing.Size(45, 22)
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "K"
        Me.Label49.AutoSize = True
        '
        'TbColorReplaceOut_Y4
        '
        Me.TbColorReplaceOut_Y4.Name = "TbColorReplaceOut_Y4"
        Me.TbColorReplaceOut_Y4.Size = New System.Drawing.Size(45, 22)
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Y"
        Me.Label50.AutoSize = True
        '
        'TbColorReplaceOut_M4
        '
        Me.TbColorReplaceOut_M4.Name = "TbColorReplaceOut_M4"
        Me.TbColorReplaceOut_M4.Size = New System.Drawing.Size(45, 22)
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "M"
        Me.Label51.AutoSize = True
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "→"
        Me.Label52.AutoSize = True
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "53"
        Me.Label53.AutoSize = True
        '
        'TbColorReplaceOut_C4
        '
        Me.TbColorReplaceOut_C4.Name = "TbColorReplaceOut_C4"
        Me.TbColorReplaceOut_C4.Size = New System.Drawing.Size(45, 22)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "C"
        Me.Label54.AutoSize = True
        '
        'TbColorReplace_G4
        '
        Me.TbColorReplace_G4.Name = "TbColorReplace_G4"
        Me.TbColorReplace_G4.Size = New System.Drawing.Size(45, 22)
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "B"
        Me.Label55.AutoSize = True
        '
        'TbColorReplace_B4
        '
        Me.TbColorReplace_B4.Name = "TbColorReplace_B4"
        Me.TbColorReplace_B4.Size = New System.Drawing.Size(45, 22)
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "G"
        Me.Label56.AutoSize = True
        '
        'TbColorReplace_R4
        '
        Me.TbColorReplace_R4.Name = "TbColorReplace_R4"
        Me.TbColorReplace_R4.Size = New System.Drawing.Size(45, 22)
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "R"
        Me.Label57.AutoSize = True
        '
        'TbColorReplace3
        '
        Me.TbColorReplace3.Name = "TbColorReplace3"
        Me.TbColorReplace3.Size = New System.Drawing.Size(120, 22)
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Cor 3:"
        Me.Label38.AutoSize = True
        '
        'TbColorReplaceOut_K3
        '
        Me.TbColorReplaceOut_K3.Name = "TbColorReplaceOut_K3"
        Me.TbColorReplaceOut_K3.Size = New System.Drawing.Size(45, 22)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "K"
        Me.Label39.AutoSize = True
        '
        'TbColorReplaceOut_Y3
        '
        Me.TbColorReplaceOut_Y3.Name = "TbColorReplaceOut_Y3"
        Me.TbColorReplaceOut_Y3.Size = New System.Drawing.Size(45, 22)
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Y"
        Me.Label40.AutoSize = True
        '
        'TbColorReplaceOut_M3
        '
        Me.TbColorReplaceOut_M3.Name = "TbColorReplaceOut_M3"
        Me.TbColorReplaceOut_M3.Size = New System.Drawing.Size(45, 22)
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "M"
        Me.Label41.AutoSize = True
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "→"
        Me.Label42.AutoSize = True
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "43"
        Me.Label43.AutoSize = True
        '
        'TbColorReplaceOut_C3
        '
        Me.TbColorReplaceOut_C3.Name = "TbColorReplaceOut_C3"
        Me.TbColorReplaceOut_C3.Size = New System.Drawing.Size(45, 22)
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "C"
        Me.Label44.AutoSize = True
        '
        'TbColorReplace_G3
        '
        Me.TbColorReplace_G3.Name = "TbColorReplace_G3"
        Me.TbColorReplace_G3.Size = New System.Drawing.Size(45, 22)
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "B"
        Me.Label45.AutoSize = True
        '
        'TbColorReplace_B3
        '
        Me.TbColorReplace_B3.Name = "TbColorReplace_B3"
        Me.TbColorReplace_B3.Size = New System.Drawing.Size(45, 22)
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "G"
        Me.Label46.AutoSize = True
        '
        'TbColorReplace_R3
        '
        Me.TbColorReplace_R3.Name = "TbColorReplace_R3"
        Me.TbColorReplace_R3.Size = New System.Drawing.Size(45, 22)
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "R"
        Me.Label47.AutoSize = True
        '
        'TbColorReplace2
        '
        Me.TbColorReplace2.Name = "TbColorReplace2"
        Me.TbColorReplace2.Size = New System.Drawing.Size(120, 22)
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Cor 2:"
        Me.Label28.AutoSize = True
        '
        'TbColorReplaceOut_K2
        '
        Me.TbColorReplaceOut_K2.Name = "TbColorReplaceOut_K2"
        Me.TbColorReplaceOut_K2.Size = New System.Drawing.Size(45, 22)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "K"
        Me.Label29.AutoSize = True
        '
        'TbColorReplaceOut_Y2
        '
        Me.TbColorReplaceOut_Y2.Name = "TbColorReplaceOut_Y2"
        Me.TbColorReplaceOut_Y2.Size = New System.Drawing.Size(45, 22)
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Y"
        Me.Label30.AutoSize = True
        '
        'TbColorReplaceOut_M2
        '
        Me.TbColorReplaceOut_M2.Name = "TbColorReplaceOut_M2"
        Me.TbColorReplaceOut_M2.Size = New System.Drawing.Size(45, 22)
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "M"
        Me.Label31.AutoSize = True
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "→"
        Me.Label32.AutoSize = True
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "33"
        Me.Label33.AutoSize = True
        '
        'TbColorReplaceOut_C2
        '
        Me.TbColorReplaceOut_C2.Name = "TbColorReplaceOut_C2"
        Me.TbColorReplaceOut_C2.Size = New System.Drawing.Size(45, 22)
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "C"
        Me.Label34.AutoSize = True
        '
        'TbColorReplace_G2
        '
        Me.TbColorReplace_G2.Name = "TbColorReplace_G2"
        Me.TbColorReplace_G2.Size = New System.Drawing.Size(45, 22)
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "B"
        Me.Label35.AutoSize = True
        '
        'TbColorReplace_B2
        '
        Me.TbColorReplace_B2.Name = "TbColorReplace_B2"
        Me.TbColorReplace_B2.Size = New System.Drawing.Size(45, 22)
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "G"
        Me.Label36.AutoSize = True
        '
        'TbColorReplace_R2
        '
        Me.TbColorReplace_R2.Name = "TbColorReplace_R2"
        Me.TbColorReplace_R2.Size = New System.Drawing.Size(45, 22)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "R"
        Me.Label37.AutoSize = True
        '
        'TbColorReplace1
        '
        Me.TbColorReplace1.Name = "TbColorReplace1"
        Me.TbColorReplace1.Size = New System.Drawing.Size(120, 22)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Cor 1:"
        Me.Label21.AutoSize = True
        '
        'TbColorReplaceOut_K1
        '
        Me.TbColorReplaceOut_K1.Name = "TbColorReplaceOut_K1"
        Me.TbColorReplaceOut_K1.Size = New System.Drawing.Size(45, 22)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "K"
        Me.Label20.AutoSize = True
        '
        'TbColorReplaceOut_Y1
        '
        Me.TbColorReplaceOut_Y1.Name = "TbColorReplaceOut_Y1"
        Me.TbColorReplaceOut_Y1.Size = New System.Drawing.Size(45, 22)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Y"
        Me.Label19.AutoSize = True
        '
        'TbColorReplaceOut_M1
        '
        Me.TbColorReplaceOut_M1.Name = "TbColorReplaceOut_M1"
        Me.TbColorReplaceOut_M1.Size = New System.Drawing.Size(45, 22)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "M"
        Me.Label18.AutoSize = True
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "→"
        Me.Label17.AutoSize = True
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "12"
        Me.Label12.AutoSize = True
        '
        'TbColorReplaceOut_C1
        '
        Me.TbColorReplaceOut_C1.Name = "TbColorReplaceOut_C1"
        Me.TbColorReplaceOut_C1.Size = New System.Drawing.Size(45, 22)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "C"
        Me.Label13.AutoSize = True
        '
        'TbColorReplace_G1
        '
        Me.TbColorReplace_G1.Name = "TbColorReplace_G1"
        Me.TbColorReplace_G1.Size = New System.Drawing.Size(45, 22)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "B"
        Me.Label14.AutoSize = True
        '
        'TbColorReplace_B1
        '
        Me.TbColorReplace_B1.Name = "TbColorReplace_B1"
        Me.TbColorReplace_B1.Size = New System.Drawing.Size(45, 22)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "G"
        Me.Label15.AutoSize = True
        '
        'TbColorReplace_R1
        '
        Me.TbColorReplace_R1.Name = "TbColorReplace_R1"
        Me.TbColorReplace_R1.Size = New System.Drawing.Size(45, 22)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "R"
        Me.Label16.AutoSize = True
        '
        'TpParSub
        '
        Me.TpParSub.Name = "TpParSub"
        Me.TpParSub.Text = "Parâmetros Sublimação"
        Me.TpParSub.UseVisualStyleBackColor = True
        '
        'GbParSubObs
        '
        Me.GbParSubObs.Name = "GbParSubObs"
        Me.GbParSubObs.Text = "Observações"
        Me.GbParSubObs.Size = New System.Drawing.Size(420, 160)
        '
        'TbParSubObs
        '
        Me.TbParSubObs.Name = "TbParSubObs"
        Me.TbParSubObs.Size = New System.Drawing.Size(400, 130)
        Me.TbParSubObs.Multiline = True
        Me.TbParSubObs.Location = New System.Drawing.Point(8, 20)
        '
        'GpParSub
        '
        Me.GpParSub.Name = "GpParSub"
        Me.GpParSub.Text = "Parâmetros Sublimação"
        Me.GpParSub.Size = New System.Drawing.Size(420, 160)
        '
        'TbParSubPressao
        '
        Me.TbParSubPressao.Name = "TbParSubPressao"
        Me.TbParSubPressao.Size = New System.Drawing.Size(180, 22)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Pressão:"
        Me.Label26.AutoSize = True
        '
        'TbParSubTemperatura
        '
        Me.TbParSubTemperatura.Name = "TbParSubTemperatura"
        Me.TbParSubTemperatura.Size = New System.Drawing.Size(180, 22)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Temperatura:"
        Me.Label25.AutoSize = True
        '
        'TbParSubVelocidade
        '
        Me.TbParSubVelocidade.Name = "TbParSubVelocidade"
        Me.TbParSubVelocidade.Size = New System.Drawing.Size(180, 22)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Velocidade:"
        Me.Label24.AutoSize = True
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Máquina:"
        Me.Label23.AutoSize = True
        '
        'CbParSubMaquina
        '
        Me.CbParSubMaquina.Name = "CbParSubMaquina"
        Me.CbParSubMaquina.Size = New System.Drawing.Size(180, 22)
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Consumos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GbConsSimulador
        '
        Me.GbConsSimulador.Name = "GbConsSimulador"
        Me.GbConsSimulador.Text = "Simulador"
        Me.GbConsSimulador.Size = New System.Drawing.Size(560, 300)
        '
        'TbConsSimCapEmbCyan
        '
        Me.TbConsSimCapEmbCyan.Name = "TbConsSimCapEmbCyan"
        Me.TbConsSimCapEmbCyan.Size = New System.Drawing.Size(60, 22)
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "Cap. Embalagem (C/M/Y/K):"
        Me.Label64.AutoSize = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "Qtd. Embalagens"
        Me.GroupBox10.Size = New System.Drawing.Size(260, 150)
        '
        'TbConsSimQtdEmbBlack
        '
        Me.TbConsSimQtdEmbBlack.Name = "TbConsSimQtdEmbBlack"
        Me.TbConsSimQtdEmbBlack.Size = New System.Drawing.Size(180, 22)
        '
        'Label77
        '
        Me.Label77.Name = "Label77"
        Me.Label77.Text = "Black:"
        Me.Label77.AutoSize = True
        '
        'Label79
        '
        Me.Label79.Name = "Label79"
        Me.Label79.Text = "79"
        Me.Label79.AutoSize = True
        '
        'TbConsSimQtdEmbYellow
        '
        Me.TbConsSimQtdEmbYellow.Name = "TbConsSimQtdEmbYellow"
        Me.TbConsSimQtdEmbYellow.Size = New System.Drawing.Size(180, 22)
        '
        'Label80
        '
        Me.Label80.Name = "Label80"
        Me.Label80.Text = "Yellow:"
        Me.Label80.AutoSize = True
        '
        'TbConsSimQtdEmbMagenta
        '
        Me.TbConsSimQtdEmbMagenta.Name = "TbConsSimQtdEmbMagenta"
        Me.TbConsSimQtdEmbMagenta.Size = New System.Drawing.Size(180, 22)
        '
        'Label81
        '
        Me.Label81.Name = "Label81"
        Me.Label81.Text = "Magenta:"
        Me.Label81.AutoSize = True
        '
        'TbConsSimQtdEmbCyan
        '
        Me.TbConsSimQtdEmbCyan.Name = "TbConsSimQtdEmbCyan"
        Me.TbConsSimQtdEmbCyan.Size = New System.Drawing.Size(180, 22)
        '
        'Label82
        '
        Me.Label82.Name = "Label82"
        Me.Label82.Text = "Cyan:"
        Me.Label82.AutoSize = True
        '
        'TbConsSimQtdEnc
        '
        Me.TbConsSimQtdEnc.Name = "TbConsSimQtdEnc"
        Me.TbConsSimQtdEnc.Size = New System.Drawing.Size(180, 22)
        '
        'Label76
        '
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "Qtd. Encomenda:"
        Me.Label76.AutoSize = True
        '
        'GbConsCusto
        '
        Me.GbConsCusto.Name = "GbConsCusto"
        Me.GbConsCusto.Text = "Custo"
        Me.GbConsCusto.Size = New System.Drawing.Size(300, 180)
        '
        'TbConsCustoConsTotal
        '
        Me.TbConsCustoConsTotal.Name = "TbConsCustoConsTotal"
        Me.TbConsCustoConsTotal.Size = New System.Drawing.Size(180, 22)
        '
        'Label63
        '
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "Total:"
        Me.Label63.AutoSize = True
        '
        'TbConsCustoConsPapelProt
        '
        Me.TbConsCustoConsPapelProt.Name = "TbConsCustoConsPapelProt"
        Me.TbConsCustoConsPapelProt.Size = New System.Drawing.Size(180, 22)
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Text = "Papel Proteção:"
        Me.Label69.AutoSize = True
        '
        'TbConsCustoConsPapelImp
        '
        Me.TbConsCustoConsPapelImp.Name = "TbConsCustoConsPapelImp"
        Me.TbConsCustoConsPapelImp.Size = New System.Drawing.Size(180, 22)
        '
        'Label70
        '
        Me.Label70.Name = "Label70"
        Me.Label70.Text = "Papel Impressão:"
        Me.Label70.AutoSize = True
        '
        'TbConsCustoConsTinta
        '
        Me.TbConsCustoConsTinta.Name = "TbConsCustoConsTinta"
        Me.TbConsCustoConsTinta.Size = New System.Drawing.Size(180, 22)
        '
        'Label71
        '
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "Tinta:"
        Me.Label71.AutoSize = True
        '
        'GbConsTinta
        '
        Me.GbConsTinta.Name = "GbConsTinta"
        Me.GbConsTinta.Text = "Consumo Tinta"
        Me.GbConsTinta.Size = New System.Drawing.Size(260, 180)
        '
        'TbConsTintaTotal
        '
        Me.TbConsTintaTotal.Name = "TbConsTintaTotal"
        Me.TbConsTintaTotal.Size = New System.Drawing.Size(180, 22)
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "Total:"
        Me.Label62.AutoSize = True
        '
        'TbConsTintaBlack
        '
        Me.TbConsTintaBlack.Name = "TbConsTintaBlack"
        Me.TbConsTintaBlack.Size = New System.Drawing.Size(180, 22)
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "Black:"
        Me.Label65.AutoSize = True
        '
        'TbConsTintaYellow
        '
        Me.TbConsTintaYellow.Name = "TbConsTintaYellow"
        Me.TbConsTintaYellow.Size = New System.Drawing.Size(180, 22)
        '
        'Label66
        '
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "Yellow:"
        Me.Label66.AutoSize = True
        '
        'TbConsTintaMagenta
        '
        Me.TbConsTintaMagenta.Name = "TbConsTintaMagenta"
        Me.TbConsTintaMagenta.Size = New System.Drawing.Size(180, 22)
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "Magenta:"
        Me.Label67.AutoSize = True
        '
        'TbConsTintaCyan
        '
        Me.TbConsTintaCyan.Name = "TbConsTintaCyan"
        Me.TbConsTintaCyan.Size = New System.Drawing.Size(180, 22)
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Text = "Cyan:"
        Me.Label68.AutoSize = True
        '
        'TbConsSimLarguraImp
        '
        Me.TbConsSimLarguraImp.Name = "TbConsSimLarguraImp"
        Me.TbConsSimLarguraImp.Size = New System.Drawing.Size(180, 22)
        '
        'Label72
        '
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "Largura Impressão:"
        Me.Label72.AutoSize = True
        '
        'TbConsSimCapEmbBlack
        '
        Me.TbConsSimCapEmbBlack.Name = "TbConsSimCapEmbBlack"
        Me.TbConsSimCapEmbBlack.Size = New System.Drawing.Size(60, 22)
        '
        'TbConsSimCapEmbYellow
        '
        Me.TbConsSimCapEmbYellow.Name = "TbConsSimCapEmbYellow"
        Me.TbConsSimCapEmbYellow.Size = New System.Drawing.Size(60, 22)
        '
        'TbConsSimCapEmbMagenta
        '
        Me.TbConsSimCapEmbMagenta.Name = "TbConsSimCapEmbMagenta"
        Me.TbConsSimCapEmbMagenta.Size = New System.Drawing.Size(60, 22)
        '
        'LblVersoes
        '
        Me.LblVersoes.Name = "LblVersoes"
        Me.LblVersoes.Text = "Versões"
        Me.LblVersoes.AutoSize = True
        Me.LblVersoes.Dock = System.Windows.Forms.DockStyle.Top
        '
        'FlpVersoes
        '
        Me.FlpVersoes.Name = "FlpVersoes"
        Me.FlpVersoes.Size = New System.Drawing.Size(640, 300)
        Me.FlpVersoes.AutoScroll = True
        Me.FlpVersoes.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Label73
        '
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "Ano:"
        Me.Label73.AutoSize = True
        '
        'CbDesAnoFiltro
        '
        Me.CbDesAnoFiltro.Name = "CbDesAnoFiltro"
        Me.CbDesAnoFiltro.Size = New System.Drawing.Size(70, 22)
        '
        'TbInfoFicheiroImpressao
        '
        Me.TbInfoFicheiroImpressao.Name = "TbInfoFicheiroImpressao"
        Me.TbInfoFicheiroImpressao.Size = New System.Drawing.Size(180, 22)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Ficheiro Impressão:"
        Me.Label1.AutoSize = True
        '
        'TbInfoSubContrato
        '
        Me.TbInfoSubContrato.Name = "TbInfoSubContrato"
        Me.TbInfoSubContrato.Size = New System.Drawing.Size(180, 22)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Subcontrato:"
        Me.Label2.AutoSize = True
        '
        'TbDesCadernoEncargos
        '
        Me.TbDesCadernoEncargos.Name = "TbDesCadernoEncargos"
        Me.TbDesCadernoEncargos.Size = New System.Drawing.Size(180, 22)
        '
        'TbDesGrupoRegras
        '
        Me.TbDesGrupoRegras.Name = "TbDesGrupoRegras"
        Me.TbDesGrupoRegras.Size = New System.Drawing.Size(180, 22)
        '
        'TbDesTargetIdade
        '
        Me.TbDesTargetIdade.Name = "TbDesTargetIdade"
        Me.TbDesTargetIdade.Size = New System.Drawing.Size(180, 22)
        '
        'TbDesMarca
        '
        Me.TbDesMarca.Name = "TbDesMarca"
        Me.TbDesMarca.Size = New System.Drawing.Size(180, 22)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Motivo Alteração:"
        Me.Label3.AutoSize = True
        '
        'CbInfoMotivoAlteracao
        '
        Me.CbInfoMotivoAlteracao.Name = "CbInfoMotivoAlteracao"
        Me.CbInfoMotivoAlteracao.Size = New System.Drawing.Size(180, 22)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1280, 800)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.SplitterDistance = 145
        '
        'btnNovaVersaoAmostra
        '
        Me.btnNovaVersaoAmostra.Name = "btnNovaVersaoAmostra"
        Me.btnNovaVersaoAmostra.Text = "Nova Versão Amostra"
        Me.btnNovaVersaoAmostra.Size = New System.Drawing.Size(130, 45)
        '
        'btnNovaVersaoProducao
        '
        Me.btnNovaVersaoProducao.Name = "btnNovaVersaoProducao"
        Me.btnNovaVersaoProducao.Text = "Nova Versão Produção"
        Me.btnNovaVersaoProducao.Size = New System.Drawing.Size(130, 45)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "8"
        Me.Label8.AutoSize = True
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "4"
        Me.Label4.AutoSize = True
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "22"
        Me.Label22.AutoSize = True
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        '
        'Label83
        '
        Me.Label83.Name = "Label83"
        Me.Label83.Text = "83"
        Me.Label83.AutoSize = True
        '
        'Label78
        '
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "78"
        Me.Label78.AutoSize = True
        '
        'Label75
        '
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "75"
        Me.Label75.AutoSize = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.RowCount = 12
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
        '
        'Button8
        '
        Me.Button8.Name = "Button8"
        Me.Button8.Text = ""
        Me.Button8.Size = New System.Drawing.Size(130, 45)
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
        Me.Button6.Text = "Eliminar"
        Me.Button6.Size = New System.Drawing.Size(130, 45)
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Limpar"
        Me.Button4.Size = New System.Drawing.Size(130, 45)
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        Me.Button3.Text = ""
        Me.Button3.Size = New System.Drawing.Size(130, 45)
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = ""
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = ""
        Me.Button1.Size = New System.Drawing.Size(130, 45)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Size = New System.Drawing.Size(640, 300)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.SplitterDistance = 215
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel2.AutoScroll = True
        '
        'GbDesenho
        '
        Me.GbDesenho.Name = "GbDesenho"
        Me.GbDesenho.Text = "Desenho"
        Me.GbDesenho.Size = New System.Drawing.Size(720, 215)
        Me.GbDesenho.Dock = System.Windows.Forms.DockStyle.Left
        '
        'LblCadEncargos
        '
        Me.LblCadEncargos.Name = "LblCadEncargos"
        Me.LblCadEncargos.Text = "Caderno Encargos:"
        Me.LblCadEncargos.AutoSize = True
        '
        'LblGrupoRegras
        '
        Me.LblGrupoRegras.Name = "LblGrupoRegras"
        Me.LblGrupoRegras.Text = "Grupo Regras:"
        Me.LblGrupoRegras.AutoSize = True
        '
        'LblTargetIdade
        '
        Me.LblTargetIdade.Name = "LblTargetIdade"
        Me.LblTargetIdade.Text = "Target Idade:"
        Me.LblTargetIdade.AutoSize = True
        '
        'LblMarca
        '
        Me.LblMarca.Name = "LblMarca"
        Me.LblMarca.Text = "Marca:"
        Me.LblMarca.AutoSize = True
        '
        'TbDesRefCliente
        '
        Me.TbDesRefCliente.Name = "TbDesRefCliente"
        Me.TbDesRefCliente.Size = New System.Drawing.Size(180, 22)
        '
        'LblFicheiroImpressao
        '
        Me.LblFicheiroImpressao.Name = "LblFicheiroImpressao"
        Me.LblFicheiroImpressao.Text = "Ref. Cliente:"
        Me.LblFicheiroImpressao.AutoSize = True
        '
        'TbRespCliente
        '
        Me.TbRespCliente.Name = "TbRespCliente"
        Me.TbRespCliente.Size = New System.Drawing.Size(180, 22)
        '
        'LblRespCliente
        '
        Me.LblRespCliente.Name = "LblRespCliente"
        Me.LblRespCliente.Text = "Resp. Cliente:"
        Me.LblRespCliente.AutoSize = True
        '
        'LblCodDesenho
        '
        Me.LblCodDesenho.Name = "LblCodDesenho"
        Me.LblCodDesenho.Text = "Desenho:"
        Me.LblCodDesenho.AutoSize = True
        '
        'CbCodDesenho
        '
        Me.CbCodDesenho.Name = "CbCodDesenho"
        Me.CbCodDesenho.Size = New System.Drawing.Size(180, 22)
        '
        'CbNomeCliente
        '
        Me.CbNomeCliente.Name = "CbNomeCliente"
        Me.CbNomeCliente.Size = New System.Drawing.Size(360, 22)
        '
        'Lbl_CodCliente
        '
        Me.Lbl_CodCliente.Name = "Lbl_CodCliente"
        Me.Lbl_CodCliente.Text = "Cliente:"
        Me.Lbl_CodCliente.AutoSize = True
        '
        'CbCodCliente
        '
        Me.CbCodCliente.Name = "CbCodCliente"
        Me.CbCodCliente.Size = New System.Drawing.Size(90, 22)
        '
        'PictureBox1
        '
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'TcAmostasVersao
        '
        Me.TcAmostasVersao.Name = "TcAmostasVersao"
        Me.TcAmostasVersao.Size = New System.Drawing.Size(1000, 560)
        Me.TcAmostasVersao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TcAmostasVersao.TabPages.AddRange({Me.TpInfo, Me.TpMateria, Me.TpParImp, Me.TpParSub, Me.TabPage3})
        '
        'TpInfo
        '
        Me.TpInfo.Name = "TpInfo"
        Me.TpInfo.Text = "Informação"
        Me.TpInfo.UseVisualStyleBackColor = True
        '
        'GpInfoObs
        '
        Me.GpInfoObs.Name = "GpInfoObs"
        Me.GpInfoObs.Text = "Observações"
        Me.GpInfoObs.Size = New System.Drawing.Size(420, 300)
        '
        'tbInfoObs
        '
        Me.tbInfoObs.Name = "tbInfoObs"
        Me.tbInfoObs.Size = New System.Drawing.Size(400, 270)
        Me.tbInfoObs.Multiline = True
        Me.tbInfoObs.Location = New System.Drawing.Point(8, 20)
        '
        'GbInfo
        '
        Me.GbInfo.Name = "GbInfo"
        Me.GbInfo.Text = "Versão"
        Me.GbInfo.Size = New System.Drawing.Size(560, 470)
        '
        'LblInfoDataEdicao
        '
        Me.LblInfoDataEdicao.Name = "LblInfoDataEdicao"
        Me.LblInfoDataEdicao.Text = ""
        Me.LblInfoDataEdicao.AutoSize = True
        '
        'LblInfoUserEdicao
        '
        Me.LblInfoUserEdicao.Name = "LblInfoUserEdicao"
        Me.LblInfoUserEdicao.Text = ""
        Me.LblInfoUserEdicao.AutoSize = True
        '
        'ChkInfoBloqueada
        '
        Me.ChkInfoBloqueada.Name = "ChkInfoBloqueada"
        Me.ChkInfoBloqueada.Text = "Bloqueada"
        Me.ChkInfoBloqueada.AutoSize = True
        '
        'ChkInfoOcsRcs
        '
        Me.ChkInfoOcsRcs.Name = "ChkInfoOcsRcs"
        Me.ChkInfoOcsRcs.Text = "OCS / RCS"
        Me.ChkInfoOcsRcs.AutoSize = True
        '
        'TbInfoGuiasEntrada
        '
        Me.TbInfoGuiasEntrada.Name = "TbInfoGuiasEntrada"
        Me.TbInfoGuiasEntrada.Size = New System.Drawing.Size(180, 22)
        '
        'LblGuiasEntrada
        '
        Me.LblGuiasEntrada.Name = "LblGuiasEntrada"
        Me.LblGuiasEntrada.Text = "Guias Entrada:"
        Me.LblGuiasEntrada.AutoSize = True
        '
        'LblEstado
        '
        Me.LblEstado.Name = "LblEstado"
        Me.LblEstado.Text = "Estado:"
        Me.LblEstado.AutoSize = True
        '
        'CbInfoEstado
        '
        Me.CbInfoEstado.Name = "CbInfoEstado"
        Me.CbInfoEstado.Size = New System.Drawing.Size(180, 22)
        '
        'TbInfoArtigoEnc
        '
        Me.TbInfoArtigoEnc.Name = "TbInfoArtigoEnc"
        Me.TbInfoArtigoEnc.Size = New System.Drawing.Size(180, 22)
        '
        'LblArtigoEnc
        '
        Me.LblArtigoEnc.Name = "LblArtigoEnc"
        Me.LblArtigoEnc.Text = "Artigo Encomenda:"
        Me.LblArtigoEnc.AutoSize = True
        '
        'LblTipoSub
        '
        Me.LblTipoSub.Name = "LblTipoSub"
        Me.LblTipoSub.Text = "Tipo Sublimação:"
        Me.LblTipoSub.AutoSize = True
        '
        'CbInfoTipoSub
        '
        Me.CbInfoTipoSub.Name = "CbInfoTipoSub"
        Me.CbInfoTipoSub.Size = New System.Drawing.Size(180, 22)
        '
        'DtpInfoData
        '
        Me.DtpInfoData.Name = "DtpInfoData"
        Me.DtpInfoData.Size = New System.Drawing.Size(180, 22)
        '
        'LblData
        '
        Me.LblData.Name = "LblData"
        Me.LblData.Text = "Data:"
        Me.LblData.AutoSize = True
        '
        'TbInfoOsPo
        '
        Me.TbInfoOsPo.Name = "TbInfoOsPo"
        Me.TbInfoOsPo.Size = New System.Drawing.Size(180, 22)
        '
        'LblOS_PO
        '
        Me.LblOS_PO.Name = "LblOS_PO"
        Me.LblOS_PO.Text = "OS / PO:"
        Me.LblOS_PO.AutoSize = True
        '
        'TbInfoVersaoNum
        '
        Me.TbInfoVersaoNum.Name = "TbInfoVersaoNum"
        Me.TbInfoVersaoNum.Size = New System.Drawing.Size(180, 22)
        '
        'LblVersaoNum
        '
        Me.LblVersaoNum.Name = "LblVersaoNum"
        Me.LblVersaoNum.Text = "Nº:"
        Me.LblVersaoNum.AutoSize = True
        '
        'TbInfoTipoVersao
        '
        Me.TbInfoTipoVersao.Name = "TbInfoTipoVersao"
        Me.TbInfoTipoVersao.Size = New System.Drawing.Size(180, 22)
        '
        'LblTipoVersao
        '
        Me.LblTipoVersao.Name = "LblTipoVersao"
        Me.LblTipoVersao.Text = "Tipo Versão:"
        Me.LblTipoVersao.AutoSize = True
        '
        'TpMateria
        '
        Me.TpMateria.Name = "TpMateria"
        Me.TpMateria.Text = "Matéria"
        Me.TpMateria.UseVisualStyleBackColor = True
        '
        'GbMateriaObs
        '
        Me.GbMateriaObs.Name = "GbMateriaObs"
        Me.GbMateriaObs.Text = "Observações"
        Me.GbMateriaObs.Size = New System.Drawing.Size(420, 200)
        '
        'TbMateriaObs
        '
        Me.TbMateriaObs.Name = "TbMateriaObs"
        Me.TbMateriaObs.Size = New System.Drawing.Size(400, 170)
        Me.TbMateriaObs.Multiline = True
        Me.TbMateriaObs.Location = New System.Drawing.Point(8, 20)
        '
        'GpMateria
        '
        Me.GpMateria.Name = "GpMateria"
        Me.GpMateria.Text = "Matéria"
        Me.GpMateria.Size = New System.Drawing.Size(420, 130)
        '
        'LblMateriaLadoSublimar
        '
        Me.LblMateriaLadoSublimar.Name = "LblMateriaLadoSublimar"
        Me.LblMateriaLadoSublimar.Text = "Lado a Sublimar:"
        Me.LblMateriaLadoSublimar.AutoSize = True
        '
        'CbLadoSublimar
        '
        Me.CbLadoSublimar.Name = "CbLadoSublimar"
        Me.CbLadoSublimar.Size = New System.Drawing.Size(180, 22)
        '
        'TbLarguraMateria
        '
        Me.TbLarguraMateria.Name = "TbLarguraMateria"
        Me.TbLarguraMateria.Size = New System.Drawing.Size(180, 22)
        '
        'LblMateriaLarguraMaterial
        '
        Me.LblMateriaLarguraMaterial.Name = "LblMateriaLarguraMaterial"
        Me.LblMateriaLarguraMaterial.Text = "Largura Material:"
        Me.LblMateriaLarguraMaterial.AutoSize = True
        '
        'TbMateriaArtigoCliente
        '
        Me.TbMateriaArtigoCliente.Name = "TbMateriaArtigoCliente"
        Me.TbMateriaArtigoCliente.Size = New System.Drawing.Size(180, 22)
        '
        'LblMateriaArtigoCliente
        '
        Me.LblMateriaArtigoCliente.Name = "LblMateriaArtigoCliente"
        Me.LblMateriaArtigoCliente.Text = "Artigo Cliente:"
        Me.LblMateriaArtigoCliente.AutoSize = True
        '
        'GbComposicao
        '
        Me.GbComposicao.Name = "GbComposicao"
        Me.GbComposicao.Text = "Composição"
        Me.GbComposicao.Size = New System.Drawing.Size(460, 240)
        '
        'TbComposicaoOutro3
        '
        Me.TbComposicaoOutro3.Name = "TbComposicaoOutro3"
        Me.TbComposicaoOutro3.Size = New System.Drawing.Size(60, 22)
        '
        'TbComposicaoTipoOutro3
        '
        Me.TbComposicaoTipoOutro3.Name = "TbComposicaoTipoOutro3"
        Me.TbComposicaoTipoOutro3.Size = New System.Drawing.Size(120, 22)
        '
        'LblComposicaoOutro3
        '
        Me.LblComposicaoOutro3.Name = "LblComposicaoOutro3"
        Me.LblComposicaoOutro3.Text = "Outro 3:"
        Me.LblComposicaoOutro3.AutoSize = True
        '
        'Label74
        '
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "Total:"
        Me.Label74.AutoSize = True
        '
        'Label61
        '
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "61"
        Me.Label61.AutoSize = True
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "60"
        Me.Label60.AutoSize = True
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "59"
        Me.Label59.AutoSize = True
        '
        'Label58
        '
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "58"
        Me.Label58.AutoSize = True
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "27"
        Me.Label27.AutoSize = True
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(130, 45)
        '
        'Label84
        '
        Me.Label84.Name = "Label84"
        Me.Label84.Text = "Certificação:"
        Me.Label84.AutoSize = True
        '
        'CbInfoCertificacao
        '
        Me.CbInfoCertificacao.Name = "CbInfoCertificacao"
        Me.CbInfoCertificacao.Size = New System.Drawing.Size(180, 22)
        '
        'LblParImpPapelProtecao
        '
        Me.LblParImpPapelProtecao.Name = "LblParImpPapelProtecao"
        Me.LblParImpPapelProtecao.Text = "Papel Proteção:"
        Me.LblParImpPapelProtecao.AutoSize = True
        '
        'CbParImpPapelProtecao
        '
        Me.CbParImpPapelProtecao.Name = "CbParImpPapelProtecao"
        Me.CbParImpPapelProtecao.Size = New System.Drawing.Size(180, 22)
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.btnNovaVersaoAmostra)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNovaVersaoProducao)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnImprimir)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button10)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.FlpVersoes)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LblVersoes)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GbDesenho)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TcAmostasVersao)
        '
        'FluxoDesenho
        '
        FluxoDesenho.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoDesenho.Name = "FluxoDesenho"
        Me.GbDesenho.Controls.Add(FluxoDesenho)
        FluxoDesenho.Controls.Add(Me.Lbl_CodCliente)
        FluxoDesenho.Controls.Add(Me.CbCodCliente)
        FluxoDesenho.Controls.Add(Me.CbNomeCliente)
        FluxoDesenho.SetFlowBreak(Me.CbNomeCliente, True)
        FluxoDesenho.Controls.Add(Me.Label73)
        FluxoDesenho.Controls.Add(Me.CbDesAnoFiltro)
        FluxoDesenho.Controls.Add(Me.LblCodDesenho)
        FluxoDesenho.Controls.Add(Me.CbCodDesenho)
        FluxoDesenho.SetFlowBreak(Me.CbCodDesenho, True)
        FluxoDesenho.Controls.Add(Me.LblFicheiroImpressao)
        FluxoDesenho.Controls.Add(Me.TbDesRefCliente)
        FluxoDesenho.Controls.Add(Me.LblRespCliente)
        FluxoDesenho.Controls.Add(Me.TbRespCliente)
        FluxoDesenho.SetFlowBreak(Me.TbRespCliente, True)
        FluxoDesenho.Controls.Add(Me.LblMarca)
        FluxoDesenho.Controls.Add(Me.TbDesMarca)
        FluxoDesenho.Controls.Add(Me.LblTargetIdade)
        FluxoDesenho.Controls.Add(Me.TbDesTargetIdade)
        FluxoDesenho.SetFlowBreak(Me.TbDesTargetIdade, True)
        FluxoDesenho.Controls.Add(Me.LblGrupoRegras)
        FluxoDesenho.Controls.Add(Me.TbDesGrupoRegras)
        FluxoDesenho.Controls.Add(Me.LblCadEncargos)
        FluxoDesenho.Controls.Add(Me.TbDesCadernoEncargos)
        FluxoDesenho.SetFlowBreak(Me.TbDesCadernoEncargos, True)
        '
        'FluxoInfo
        '
        FluxoInfo.AutoScroll = True
        FluxoInfo.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoInfo.Name = "FluxoInfo"
        Me.TpInfo.Controls.Add(FluxoInfo)
        FluxoInfo.Controls.Add(Me.GbInfo)
        FluxoInfo.Controls.Add(Me.GpInfoObs)
        '
        'FluxoGbInfo
        '
        FluxoGbInfo.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoGbInfo.Name = "FluxoGbInfo"
        Me.GbInfo.Controls.Add(FluxoGbInfo)
        FluxoGbInfo.Controls.Add(Me.LblTipoVersao)
        FluxoGbInfo.Controls.Add(Me.TbInfoTipoVersao)
        FluxoGbInfo.Controls.Add(Me.LblVersaoNum)
        FluxoGbInfo.Controls.Add(Me.TbInfoVersaoNum)
        FluxoGbInfo.SetFlowBreak(Me.TbInfoVersaoNum, True)
        FluxoGbInfo.Controls.Add(Me.LblData)
        FluxoGbInfo.Controls.Add(Me.DtpInfoData)
        FluxoGbInfo.SetFlowBreak(Me.DtpInfoData, True)
        FluxoGbInfo.Controls.Add(Me.LblEstado)
        FluxoGbInfo.Controls.Add(Me.CbInfoEstado)
        FluxoGbInfo.SetFlowBreak(Me.CbInfoEstado, True)
        FluxoGbInfo.Controls.Add(Me.LblTipoSub)
        FluxoGbInfo.Controls.Add(Me.CbInfoTipoSub)
        FluxoGbInfo.SetFlowBreak(Me.CbInfoTipoSub, True)
        FluxoGbInfo.Controls.Add(Me.LblOS_PO)
        FluxoGbInfo.Controls.Add(Me.TbInfoOsPo)
        FluxoGbInfo.SetFlowBreak(Me.TbInfoOsPo, True)
        FluxoGbInfo.Controls.Add(Me.LblArtigoEnc)
        FluxoGbInfo.Controls.Add(Me.TbInfoArtigoEnc)
        FluxoGbInfo.SetFlowBreak(Me.TbInfoArtigoEnc, True)
        FluxoGbInfo.Controls.Add(Me.LblGuiasEntrada)
        FluxoGbInfo.Controls.Add(Me.TbInfoGuiasEntrada)
        FluxoGbInfo.SetFlowBreak(Me.TbInfoGuiasEntrada, True)
        FluxoGbInfo.Controls.Add(Me.Label2)
        FluxoGbInfo.Controls.Add(Me.TbInfoSubContrato)
        FluxoGbInfo.SetFlowBreak(Me.TbInfoSubContrato, True)
        FluxoGbInfo.Controls.Add(Me.Label1)
        FluxoGbInfo.Controls.Add(Me.TbInfoFicheiroImpressao)
        FluxoGbInfo.SetFlowBreak(Me.TbInfoFicheiroImpressao, True)
        FluxoGbInfo.Controls.Add(Me.Label3)
        FluxoGbInfo.Controls.Add(Me.CbInfoMotivoAlteracao)
        FluxoGbInfo.SetFlowBreak(Me.CbInfoMotivoAlteracao, True)
        FluxoGbInfo.Controls.Add(Me.Label84)
        FluxoGbInfo.Controls.Add(Me.CbInfoCertificacao)
        FluxoGbInfo.SetFlowBreak(Me.CbInfoCertificacao, True)
        FluxoGbInfo.Controls.Add(Me.ChkInfoBloqueada)
        FluxoGbInfo.Controls.Add(Me.ChkInfoOcsRcs)
        FluxoGbInfo.SetFlowBreak(Me.ChkInfoOcsRcs, True)
        FluxoGbInfo.Controls.Add(Me.LblInfoUserEdicao)
        FluxoGbInfo.Controls.Add(Me.LblInfoDataEdicao)
        FluxoGbInfo.SetFlowBreak(Me.LblInfoDataEdicao, True)
        '
        'GpInfoObs
        '
        Me.GpInfoObs.Controls.Add(Me.tbInfoObs)
        '
        'FluxoMateria
        '
        FluxoMateria.AutoScroll = True
        FluxoMateria.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoMateria.Name = "FluxoMateria"
        Me.TpMateria.Controls.Add(FluxoMateria)
        FluxoMateria.Controls.Add(Me.GpMateria)
        FluxoMateria.Controls.Add(Me.GbComposicao)
        FluxoMateria.Controls.Add(Me.GbMateriaObs)
        '
        'FluxoGpMateria
        '
        FluxoGpMateria.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoGpMateria.Name = "FluxoGpMateria"
        Me.GpMateria.Controls.Add(FluxoGpMateria)
        FluxoGpMateria.Controls.Add(Me.LblMateriaArtigoCliente)
        FluxoGpMateria.Controls.Add(Me.TbMateriaArtigoCliente)
        FluxoGpMateria.SetFlowBreak(Me.TbMateriaArtigoCliente, True)
        FluxoGpMateria.Controls.Add(Me.LblMateriaLarguraMaterial)
        FluxoGpMateria.Controls.Add(Me.TbLarguraMateria)
        FluxoGpMateria.SetFlowBreak(Me.TbLarguraMateria, True)
        FluxoGpMateria.Controls.Add(Me.LblMateriaLadoSublimar)
        FluxoGpMateria.Controls.Add(Me.CbLadoSublimar)
        FluxoGpMateria.SetFlowBreak(Me.CbLadoSublimar, True)
        '
        'FluxoComposicao
        '
        FluxoComposicao.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoComposicao.Name = "FluxoComposicao"
        Me.GbComposicao.Controls.Add(FluxoComposicao)
        FluxoComposicao.Controls.Add(Me.LblPoliester)
        FluxoComposicao.Controls.Add(Me.TbPoliester)
        FluxoComposicao.SetFlowBreak(Me.TbPoliester, True)
        FluxoComposicao.Controls.Add(Me.LblCotton)
        FluxoComposicao.Controls.Add(Me.TbCotton)
        FluxoComposicao.SetFlowBreak(Me.TbCotton, True)
        FluxoComposicao.Controls.Add(Me.LblElastane)
        FluxoComposicao.Controls.Add(Me.TbElastane)
        FluxoComposicao.SetFlowBreak(Me.TbElastane, True)
        FluxoComposicao.Controls.Add(Me.LblComposicaoOutro1)
        FluxoComposicao.Controls.Add(Me.TbComposicaoTipoOutro1)
        FluxoComposicao.Controls.Add(Me.TbComposicaoOutro1)
        FluxoComposicao.SetFlowBreak(Me.TbComposicaoOutro1, True)
        FluxoComposicao.Controls.Add(Me.LblComposicaoOutro2)
        FluxoComposicao.Controls.Add(Me.TbComposicaoTipoOutro2)
        FluxoComposicao.Controls.Add(Me.TbComposicaoOutro2)
        FluxoComposicao.SetFlowBreak(Me.TbComposicaoOutro2, True)
        FluxoComposicao.Controls.Add(Me.LblComposicaoOutro3)
        FluxoComposicao.Controls.Add(Me.TbComposicaoTipoOutro3)
        FluxoComposicao.Controls.Add(Me.TbComposicaoOutro3)
        FluxoComposicao.SetFlowBreak(Me.TbComposicaoOutro3, True)
        FluxoComposicao.Controls.Add(Me.Label74)
        FluxoComposicao.Controls.Add(Me.TbTotalComposicao)
        FluxoComposicao.SetFlowBreak(Me.TbTotalComposicao, True)
        '
        'GbMateriaObs
        '
        Me.GbMateriaObs.Controls.Add(Me.TbMateriaObs)
        '
        'FluxoParImp
        '
        FluxoParImp.AutoScroll = True
        FluxoParImp.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoParImp.Name = "FluxoParImp"
        Me.TpParImp.Controls.Add(FluxoParImp)
        FluxoParImp.Controls.Add(Me.GpParImp)
        FluxoParImp.Controls.Add(Me.GbParImpColorBalance)
        FluxoParImp.Controls.Add(Me.GpParImpObs)
        FluxoParImp.SetFlowBreak(Me.GpParImpObs, True)
        FluxoParImp.Controls.Add(Me.GpColorReplacement)
        '
        'FluxoGpParImp
        '
        FluxoGpParImp.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoGpParImp.Name = "FluxoGpParImp"
        Me.GpParImp.Controls.Add(FluxoGpParImp)
        FluxoGpParImp.Controls.Add(Me.LblParImpMaquina)
        FluxoGpParImp.Controls.Add(Me.CbParImpMaquina)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpMaquina, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpTinta)
        FluxoGpParImp.Controls.Add(Me.CbParImpTinta)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpTinta, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpPapelImpressao)
        FluxoGpParImp.Controls.Add(Me.CbParImpPapelImpressao)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpPapelImpressao, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpPapelProtecao)
        FluxoGpParImp.Controls.Add(Me.CbParImpPapelProtecao)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpPapelProtecao, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpFornecedor1)
        FluxoGpParImp.Controls.Add(Me.CbParImpFornecedor1)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpFornecedor1, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpFornecedor2)
        FluxoGpParImp.Controls.Add(Me.CbParImpFornecedor2)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpFornecedor2, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpPerfil)
        FluxoGpParImp.Controls.Add(Me.CbParImpPerfil)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpPerfil, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpQualidade)
        FluxoGpParImp.Controls.Add(Me.CbParImpQualidade)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpQualidade, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpMultiPass)
        FluxoGpParImp.Controls.Add(Me.CbParImpMultiPass)
        FluxoGpParImp.SetFlowBreak(Me.CbParImpMultiPass, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpDesignacaoPerfil)
        FluxoGpParImp.Controls.Add(Me.TbParImpDesignacaoPerfil)
        FluxoGpParImp.SetFlowBreak(Me.TbParImpDesignacaoPerfil, True)
        FluxoGpParImp.Controls.Add(Me.LblParImpLarguraImpressao)
        FluxoGpParImp.Controls.Add(Me.TbParImpLarguraImpressao)
        FluxoGpParImp.SetFlowBreak(Me.TbParImpLarguraImpressao, True)
        '
        'FluxoColorBalance
        '
        FluxoColorBalance.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoColorBalance.Name = "FluxoColorBalance"
        Me.GbParImpColorBalance.Controls.Add(FluxoColorBalance)
        FluxoColorBalance.Controls.Add(Me.LblColorBalanceCyan)
        FluxoColorBalance.Controls.Add(Me.TbColorBalanceCyan)
        FluxoColorBalance.SetFlowBreak(Me.TbColorBalanceCyan, True)
        FluxoColorBalance.Controls.Add(Me.LblColorBalanceMagenta)
        FluxoColorBalance.Controls.Add(Me.TbColorBalanceMagenta)
        FluxoColorBalance.SetFlowBreak(Me.TbColorBalanceMagenta, True)
        FluxoColorBalance.Controls.Add(Me.LblColorBalanceYellow)
        FluxoColorBalance.Controls.Add(Me.TbColorBalanceYellow)
        FluxoColorBalance.SetFlowBreak(Me.TbColorBalanceYellow, True)
        FluxoColorBalance.Controls.Add(Me.LblColorBalanceBlack)
        FluxoColorBalance.Controls.Add(Me.TbColorBalanceBlack)
        FluxoColorBalance.SetFlowBreak(Me.TbColorBalanceBlack, True)
        '
        'GpParImpObs
        '
        Me.GpParImpObs.Controls.Add(Me.TbParImpObs)
        '
        'FluxoColorReplacement
        '
        FluxoColorReplacement.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoColorReplacement.Name = "FluxoColorReplacement"
        Me.GpColorReplacement.Controls.Add(FluxoColorReplacement)
        FluxoColorReplacement.Controls.Add(Me.Label21)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace1)
        FluxoColorReplacement.Controls.Add(Me.Label16)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_R1)
        FluxoColorReplacement.Controls.Add(Me.Label15)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_G1)
        FluxoColorReplacement.Controls.Add(Me.Label14)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_B1)
        FluxoColorReplacement.Controls.Add(Me.Label17)
        FluxoColorReplacement.Controls.Add(Me.Label13)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_C1)
        FluxoColorReplacement.Controls.Add(Me.Label18)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_M1)
        FluxoColorReplacement.Controls.Add(Me.Label19)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_Y1)
        FluxoColorReplacement.Controls.Add(Me.Label20)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_K1)
        FluxoColorReplacement.SetFlowBreak(Me.TbColorReplaceOut_K1, True)
        FluxoColorReplacement.Controls.Add(Me.Label28)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace2)
        FluxoColorReplacement.Controls.Add(Me.Label37)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_R2)
        FluxoColorReplacement.Controls.Add(Me.Label36)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_G2)
        FluxoColorReplacement.Controls.Add(Me.Label35)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_B2)
        FluxoColorReplacement.Controls.Add(Me.Label32)
        FluxoColorReplacement.Controls.Add(Me.Label34)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_C2)
        FluxoColorReplacement.Controls.Add(Me.Label31)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_M2)
        FluxoColorReplacement.Controls.Add(Me.Label30)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_Y2)
        FluxoColorReplacement.Controls.Add(Me.Label29)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_K2)
        FluxoColorReplacement.SetFlowBreak(Me.TbColorReplaceOut_K2, True)
        FluxoColorReplacement.Controls.Add(Me.Label38)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace3)
        FluxoColorReplacement.Controls.Add(Me.Label47)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_R3)
        FluxoColorReplacement.Controls.Add(Me.Label46)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_G3)
        FluxoColorReplacement.Controls.Add(Me.Label45)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_B3)
        FluxoColorReplacement.Controls.Add(Me.Label42)
        FluxoColorReplacement.Controls.Add(Me.Label44)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_C3)
        FluxoColorReplacement.Controls.Add(Me.Label41)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_M3)
        FluxoColorReplacement.Controls.Add(Me.Label40)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_Y3)
        FluxoColorReplacement.Controls.Add(Me.Label39)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_K3)
        FluxoColorReplacement.SetFlowBreak(Me.TbColorReplaceOut_K3, True)
        FluxoColorReplacement.Controls.Add(Me.Label48)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace4)
        FluxoColorReplacement.Controls.Add(Me.Label57)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_R4)
        FluxoColorReplacement.Controls.Add(Me.Label56)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_G4)
        FluxoColorReplacement.Controls.Add(Me.Label55)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplace_B4)
        FluxoColorReplacement.Controls.Add(Me.Label52)
        FluxoColorReplacement.Controls.Add(Me.Label54)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_C4)
        FluxoColorReplacement.Controls.Add(Me.Label51)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_M4)
        FluxoColorReplacement.Controls.Add(Me.Label50)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_Y4)
        FluxoColorReplacement.Controls.Add(Me.Label49)
        FluxoColorReplacement.Controls.Add(Me.TbColorReplaceOut_K4)
        FluxoColorReplacement.SetFlowBreak(Me.TbColorReplaceOut_K4, True)
        '
        'FluxoParSub
        '
        FluxoParSub.AutoScroll = True
        FluxoParSub.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoParSub.Name = "FluxoParSub"
        Me.TpParSub.Controls.Add(FluxoParSub)
        FluxoParSub.Controls.Add(Me.GpParSub)
        FluxoParSub.Controls.Add(Me.GbParSubObs)
        '
        'FluxoGpParSub
        '
        FluxoGpParSub.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoGpParSub.Name = "FluxoGpParSub"
        Me.GpParSub.Controls.Add(FluxoGpParSub)
        FluxoGpParSub.Controls.Add(Me.Label23)
        FluxoGpParSub.Controls.Add(Me.CbParSubMaquina)
        FluxoGpParSub.SetFlowBreak(Me.CbParSubMaquina, True)
        FluxoGpParSub.Controls.Add(Me.Label24)
        FluxoGpParSub.Controls.Add(Me.TbParSubVelocidade)
        FluxoGpParSub.SetFlowBreak(Me.TbParSubVelocidade, True)
        FluxoGpParSub.Controls.Add(Me.Label25)
        FluxoGpParSub.Controls.Add(Me.TbParSubTemperatura)
        FluxoGpParSub.SetFlowBreak(Me.TbParSubTemperatura, True)
        FluxoGpParSub.Controls.Add(Me.Label26)
        FluxoGpParSub.Controls.Add(Me.TbParSubPressao)
        FluxoGpParSub.SetFlowBreak(Me.TbParSubPressao, True)
        '
        'GbParSubObs
        '
        Me.GbParSubObs.Controls.Add(Me.TbParSubObs)
        '
        'FluxoConsumos
        '
        FluxoConsumos.AutoScroll = True
        FluxoConsumos.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoConsumos.Name = "FluxoConsumos"
        Me.TabPage3.Controls.Add(FluxoConsumos)
        FluxoConsumos.Controls.Add(Me.GbConsTinta)
        FluxoConsumos.Controls.Add(Me.GbConsCusto)
        FluxoConsumos.Controls.Add(Me.GbConsSimulador)
        '
        'FluxoConsTinta
        '
        FluxoConsTinta.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoConsTinta.Name = "FluxoConsTinta"
        Me.GbConsTinta.Controls.Add(FluxoConsTinta)
        FluxoConsTinta.Controls.Add(Me.Label68)
        FluxoConsTinta.Controls.Add(Me.TbConsTintaCyan)
        FluxoConsTinta.SetFlowBreak(Me.TbConsTintaCyan, True)
        FluxoConsTinta.Controls.Add(Me.Label67)
        FluxoConsTinta.Controls.Add(Me.TbConsTintaMagenta)
        FluxoConsTinta.SetFlowBreak(Me.TbConsTintaMagenta, True)
        FluxoConsTinta.Controls.Add(Me.Label66)
        FluxoConsTinta.Controls.Add(Me.TbConsTintaYellow)
        FluxoConsTinta.SetFlowBreak(Me.TbConsTintaYellow, True)
        FluxoConsTinta.Controls.Add(Me.Label65)
        FluxoConsTinta.Controls.Add(Me.TbConsTintaBlack)
        FluxoConsTinta.SetFlowBreak(Me.TbConsTintaBlack, True)
        FluxoConsTinta.Controls.Add(Me.Label62)
        FluxoConsTinta.Controls.Add(Me.TbConsTintaTotal)
        FluxoConsTinta.SetFlowBreak(Me.TbConsTintaTotal, True)
        '
        'FluxoConsCusto
        '
        FluxoConsCusto.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoConsCusto.Name = "FluxoConsCusto"
        Me.GbConsCusto.Controls.Add(FluxoConsCusto)
        FluxoConsCusto.Controls.Add(Me.Label71)
        FluxoConsCusto.Controls.Add(Me.TbConsCustoConsTinta)
        FluxoConsCusto.SetFlowBreak(Me.TbConsCustoConsTinta, True)
        FluxoConsCusto.Controls.Add(Me.Label70)
        FluxoConsCusto.Controls.Add(Me.TbConsCustoConsPapelImp)
        FluxoConsCusto.SetFlowBreak(Me.TbConsCustoConsPapelImp, True)
        FluxoConsCusto.Controls.Add(Me.Label69)
        FluxoConsCusto.Controls.Add(Me.TbConsCustoConsPapelProt)
        FluxoConsCusto.SetFlowBreak(Me.TbConsCustoConsPapelProt, True)
        FluxoConsCusto.Controls.Add(Me.Label63)
        FluxoConsCusto.Controls.Add(Me.TbConsCustoConsTotal)
        FluxoConsCusto.SetFlowBreak(Me.TbConsCustoConsTotal, True)
        '
        'FluxoConsSimulador
        '
        FluxoConsSimulador.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoConsSimulador.Name = "FluxoConsSimulador"
        Me.GbConsSimulador.Controls.Add(FluxoConsSimulador)
        FluxoConsSimulador.Controls.Add(Me.Label72)
        FluxoConsSimulador.Controls.Add(Me.TbConsSimLarguraImp)
        FluxoConsSimulador.SetFlowBreak(Me.TbConsSimLarguraImp, True)
        FluxoConsSimulador.Controls.Add(Me.Label76)
        FluxoConsSimulador.Controls.Add(Me.TbConsSimQtdEnc)
        FluxoConsSimulador.SetFlowBreak(Me.TbConsSimQtdEnc, True)
        FluxoConsSimulador.Controls.Add(Me.Label64)
        FluxoConsSimulador.Controls.Add(Me.TbConsSimCapEmbCyan)
        FluxoConsSimulador.Controls.Add(Me.TbConsSimCapEmbMagenta)
        FluxoConsSimulador.Controls.Add(Me.TbConsSimCapEmbYellow)
        FluxoConsSimulador.Controls.Add(Me.TbConsSimCapEmbBlack)
        FluxoConsSimulador.SetFlowBreak(Me.TbConsSimCapEmbBlack, True)
        FluxoConsSimulador.Controls.Add(Me.GroupBox10)
        '
        'FluxoQtdEmb
        '
        FluxoQtdEmb.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoQtdEmb.Name = "FluxoQtdEmb"
        Me.GroupBox10.Controls.Add(FluxoQtdEmb)
        FluxoQtdEmb.Controls.Add(Me.Label82)
        FluxoQtdEmb.Controls.Add(Me.TbConsSimQtdEmbCyan)
        FluxoQtdEmb.SetFlowBreak(Me.TbConsSimQtdEmbCyan, True)
        FluxoQtdEmb.Controls.Add(Me.Label81)
        FluxoQtdEmb.Controls.Add(Me.TbConsSimQtdEmbMagenta)
        FluxoQtdEmb.SetFlowBreak(Me.TbConsSimQtdEmbMagenta, True)
        FluxoQtdEmb.Controls.Add(Me.Label80)
        FluxoQtdEmb.Controls.Add(Me.TbConsSimQtdEmbYellow)
        FluxoQtdEmb.SetFlowBreak(Me.TbConsSimQtdEmbYellow, True)
        FluxoQtdEmb.Controls.Add(Me.Label77)
        FluxoQtdEmb.Controls.Add(Me.TbConsSimQtdEmbBlack)
        FluxoQtdEmb.SetFlowBreak(Me.TbConsSimQtdEmbBlack, True)
        '
        'FormSubAmostras
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FormSubAmostras"
        Me.Text = "Sub Amostras"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

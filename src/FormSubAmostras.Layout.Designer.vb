Partial Class FormSubAmostras

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        Me.TbComposicaoOutro2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbComposicaoOutro2)
        '
        'TbComposicaoTipoOutro2
        '
        Me.TbComposicaoTipoOutro2.Name = "TbComposicaoTipoOutro2"
        Me.TbComposicaoTipoOutro2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbComposicaoTipoOutro2)
        '
        'LblComposicaoOutro2
        '
        Me.LblComposicaoOutro2.Name = "LblComposicaoOutro2"
        Me.LblComposicaoOutro2.Text = "Composicao Outro 2"
        Me.LblComposicaoOutro2.AutoSize = True
        PainelEcra.Controls.Add(Me.LblComposicaoOutro2)
        '
        'TbComposicaoOutro1
        '
        Me.TbComposicaoOutro1.Name = "TbComposicaoOutro1"
        Me.TbComposicaoOutro1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbComposicaoOutro1)
        '
        'TbComposicaoTipoOutro1
        '
        Me.TbComposicaoTipoOutro1.Name = "TbComposicaoTipoOutro1"
        Me.TbComposicaoTipoOutro1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbComposicaoTipoOutro1)
        '
        'LblComposicaoOutro1
        '
        Me.LblComposicaoOutro1.Name = "LblComposicaoOutro1"
        Me.LblComposicaoOutro1.Text = "Composicao Outro 1"
        Me.LblComposicaoOutro1.AutoSize = True
        PainelEcra.Controls.Add(Me.LblComposicaoOutro1)
        '
        'TbTotalComposicao
        '
        Me.TbTotalComposicao.Name = "TbTotalComposicao"
        Me.TbTotalComposicao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbTotalComposicao)
        '
        'TbElastane
        '
        Me.TbElastane.Name = "TbElastane"
        Me.TbElastane.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbElastane)
        '
        'LblElastane
        '
        Me.LblElastane.Name = "LblElastane"
        Me.LblElastane.Text = "Elastane"
        Me.LblElastane.AutoSize = True
        PainelEcra.Controls.Add(Me.LblElastane)
        '
        'TbCotton
        '
        Me.TbCotton.Name = "TbCotton"
        Me.TbCotton.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbCotton)
        '
        'LblCotton
        '
        Me.LblCotton.Name = "LblCotton"
        Me.LblCotton.Text = "Cotton"
        Me.LblCotton.AutoSize = True
        PainelEcra.Controls.Add(Me.LblCotton)
        '
        'TbPoliester
        '
        Me.TbPoliester.Name = "TbPoliester"
        Me.TbPoliester.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbPoliester)
        '
        'LblPoliester
        '
        Me.LblPoliester.Name = "LblPoliester"
        Me.LblPoliester.Text = "Poliester"
        Me.LblPoliester.AutoSize = True
        PainelEcra.Controls.Add(Me.LblPoliester)
        '
        'TpParImp
        '
        Me.TpParImp.Name = "TpParImp"
        Me.TpParImp.Text = "Par Imp"
        Me.TpParImp.UseVisualStyleBackColor = True
        Me.TcAmostasVersao.TabPages.Add(Me.TpParImp)
        '
        'GpParImpObs
        '
        Me.GpParImpObs.Name = "GpParImpObs"
        Me.GpParImpObs.Text = "Gp Par Imp Obs"
        Me.GpParImpObs.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GpParImpObs)
        '
        'TbParImpObs
        '
        Me.TbParImpObs.Name = "TbParImpObs"
        Me.TbParImpObs.Size = New System.Drawing.Size(180, 22)
        Me.TbParImpObs.Multiline = True
        PainelEcra.Controls.Add(Me.TbParImpObs)
        '
        'GpParImp
        '
        Me.GpParImp.Name = "GpParImp"
        Me.GpParImp.Text = "Gp Par Imp"
        Me.GpParImp.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GpParImp)
        '
        'TbParImpDesignacaoPerfil
        '
        Me.TbParImpDesignacaoPerfil.Name = "TbParImpDesignacaoPerfil"
        Me.TbParImpDesignacaoPerfil.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbParImpDesignacaoPerfil)
        '
        'LblParImpDesignacaoPerfil
        '
        Me.LblParImpDesignacaoPerfil.Name = "LblParImpDesignacaoPerfil"
        Me.LblParImpDesignacaoPerfil.Text = "Par Imp Designacao Perfil"
        Me.LblParImpDesignacaoPerfil.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpDesignacaoPerfil)
        '
        'TbParImpLarguraImpressao
        '
        Me.TbParImpLarguraImpressao.Name = "TbParImpLarguraImpressao"
        Me.TbParImpLarguraImpressao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbParImpLarguraImpressao)
        '
        'LblParImpLarguraImpressao
        '
        Me.LblParImpLarguraImpressao.Name = "LblParImpLarguraImpressao"
        Me.LblParImpLarguraImpressao.Text = "Par Imp Largura Impressao"
        Me.LblParImpLarguraImpressao.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpLarguraImpressao)
        '
        'GbParImpColorBalance
        '
        Me.GbParImpColorBalance.Name = "GbParImpColorBalance"
        Me.GbParImpColorBalance.Text = "Par Imp Color Balance"
        Me.GbParImpColorBalance.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbParImpColorBalance)
        '
        'TbColorBalanceBlack
        '
        Me.TbColorBalanceBlack.Name = "TbColorBalanceBlack"
        Me.TbColorBalanceBlack.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorBalanceBlack)
        '
        'LblColorBalanceBlack
        '
        Me.LblColorBalanceBlack.Name = "LblColorBalanceBlack"
        Me.LblColorBalanceBlack.Text = "Color Balance Black"
        Me.LblColorBalanceBlack.AutoSize = True
        PainelEcra.Controls.Add(Me.LblColorBalanceBlack)
        '
        'TbColorBalanceYellow
        '
        Me.TbColorBalanceYellow.Name = "TbColorBalanceYellow"
        Me.TbColorBalanceYellow.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorBalanceYellow)
        '
        'LblColorBalanceYellow
        '
        Me.LblColorBalanceYellow.Name = "LblColorBalanceYellow"
        Me.LblColorBalanceYellow.Text = "Color Balance Yellow"
        Me.LblColorBalanceYellow.AutoSize = True
        PainelEcra.Controls.Add(Me.LblColorBalanceYellow)
        '
        'TbColorBalanceMagenta
        '
        Me.TbColorBalanceMagenta.Name = "TbColorBalanceMagenta"
        Me.TbColorBalanceMagenta.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorBalanceMagenta)
        '
        'LblColorBalanceMagenta
        '
        Me.LblColorBalanceMagenta.Name = "LblColorBalanceMagenta"
        Me.LblColorBalanceMagenta.Text = "Color Balance Magenta"
        Me.LblColorBalanceMagenta.AutoSize = True
        PainelEcra.Controls.Add(Me.LblColorBalanceMagenta)
        '
        'TbColorBalanceCyan
        '
        Me.TbColorBalanceCyan.Name = "TbColorBalanceCyan"
        Me.TbColorBalanceCyan.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorBalanceCyan)
        '
        'LblColorBalanceCyan
        '
        Me.LblColorBalanceCyan.Name = "LblColorBalanceCyan"
        Me.LblColorBalanceCyan.Text = "Color Balance Cyan"
        Me.LblColorBalanceCyan.AutoSize = True
        PainelEcra.Controls.Add(Me.LblColorBalanceCyan)
        '
        'LblParImpMultiPass
        '
        Me.LblParImpMultiPass.Name = "LblParImpMultiPass"
        Me.LblParImpMultiPass.Text = "Par Imp Multi Pass"
        Me.LblParImpMultiPass.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpMultiPass)
        '
        'CbParImpMultiPass
        '
        Me.CbParImpMultiPass.Name = "CbParImpMultiPass"
        Me.CbParImpMultiPass.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpMultiPass)
        '
        'LblParImpQualidade
        '
        Me.LblParImpQualidade.Name = "LblParImpQualidade"
        Me.LblParImpQualidade.Text = "Par Imp Qualidade"
        Me.LblParImpQualidade.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpQualidade)
        '
        'CbParImpQualidade
        '
        Me.CbParImpQualidade.Name = "CbParImpQualidade"
        Me.CbParImpQualidade.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpQualidade)
        '
        'LblParImpPerfil
        '
        Me.LblParImpPerfil.Name = "LblParImpPerfil"
        Me.LblParImpPerfil.Text = "Par Imp Perfil"
        Me.LblParImpPerfil.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpPerfil)
        '
        'CbParImpPerfil
        '
        Me.CbParImpPerfil.Name = "CbParImpPerfil"
        Me.CbParImpPerfil.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpPerfil)
        '
        'LblParImpFornecedor2
        '
        Me.LblParImpFornecedor2.Name = "LblParImpFornecedor2"
        Me.LblParImpFornecedor2.Text = "Par Imp Fornecedor 2"
        Me.LblParImpFornecedor2.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpFornecedor2)
        '
        'CbParImpFornecedor2
        '
        Me.CbParImpFornecedor2.Name = "CbParImpFornecedor2"
        Me.CbParImpFornecedor2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpFornecedor2)
        '
        'LblParImpFornecedor1
        '
        Me.LblParImpFornecedor1.Name = "LblParImpFornecedor1"
        Me.LblParImpFornecedor1.Text = "Par Imp Fornecedor 1"
        Me.LblParImpFornecedor1.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpFornecedor1)
        '
        'CbParImpFornecedor1
        '
        Me.CbParImpFornecedor1.Name = "CbParImpFornecedor1"
        Me.CbParImpFornecedor1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpFornecedor1)
        '
        'LblParImpPapelImpressao
        '
        Me.LblParImpPapelImpressao.Name = "LblParImpPapelImpressao"
        Me.LblParImpPapelImpressao.Text = "Par Imp Papel Impressao"
        Me.LblParImpPapelImpressao.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpPapelImpressao)
        '
        'CbParImpPapelImpressao
        '
        Me.CbParImpPapelImpressao.Name = "CbParImpPapelImpressao"
        Me.CbParImpPapelImpressao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpPapelImpressao)
        '
        'LblParImpTinta
        '
        Me.LblParImpTinta.Name = "LblParImpTinta"
        Me.LblParImpTinta.Text = "Par Imp Tinta"
        Me.LblParImpTinta.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpTinta)
        '
        'CbParImpTinta
        '
        Me.CbParImpTinta.Name = "CbParImpTinta"
        Me.CbParImpTinta.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpTinta)
        '
        'LblParImpMaquina
        '
        Me.LblParImpMaquina.Name = "LblParImpMaquina"
        Me.LblParImpMaquina.Text = "Par Imp Maquina"
        Me.LblParImpMaquina.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpMaquina)
        '
        'CbParImpMaquina
        '
        Me.CbParImpMaquina.Name = "CbParImpMaquina"
        Me.CbParImpMaquina.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpMaquina)
        '
        'GpColorReplacement
        '
        Me.GpColorReplacement.Name = "GpColorReplacement"
        Me.GpColorReplacement.Text = "Gp Color Replacement"
        Me.GpColorReplacement.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GpColorReplacement)
        '
        'TbColorReplace4
        '
        Me.TbColorReplace4.Name = "TbColorReplace4"
        Me.TbColorReplace4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace4)
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "48"
        Me.Label48.AutoSize = True
        PainelEcra.Controls.Add(Me.Label48)
        '
        'TbColorReplaceOut_K4
        '
        Me.TbColorReplaceOut_K4.Name = "TbColorReplaceOut_K4"
        Me.TbColorReplaceOut_K4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_K4)
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "49"
        Me.Label49.AutoSize = True
        PainelEcra.Controls.Add(Me.Label49)
        '
        'TbColorReplaceOut_Y4
        '
        Me.TbColorReplaceOut_Y4.Name = "TbColorReplaceOut_Y4"
        Me.TbColorReplaceOut_Y4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_Y4)
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "50"
        Me.Label50.AutoSize = True
        PainelEcra.Controls.Add(Me.Label50)
        '
        'TbColorReplaceOut_M4
        '
        Me.TbColorReplaceOut_M4.Name = "TbColorReplaceOut_M4"
        Me.TbColorReplaceOut_M4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_M4)
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "51"
        Me.Label51.AutoSize = True
        PainelEcra.Controls.Add(Me.Label51)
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
        'TbColorReplaceOut_C4
        '
        Me.TbColorReplaceOut_C4.Name = "TbColorReplaceOut_C4"
        Me.TbColorReplaceOut_C4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_C4)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "54"
        Me.Label54.AutoSize = True
        PainelEcra.Controls.Add(Me.Label54)
        '
        'TbColorReplace_G4
        '
        Me.TbColorReplace_G4.Name = "TbColorReplace_G4"
        Me.TbColorReplace_G4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_G4)
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "55"
        Me.Label55.AutoSize = True
        PainelEcra.Controls.Add(Me.Label55)
        '
        'TbColorReplace_B4
        '
        Me.TbColorReplace_B4.Name = "TbColorReplace_B4"
        Me.TbColorReplace_B4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_B4)
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "56"
        Me.Label56.AutoSize = True
        PainelEcra.Controls.Add(Me.Label56)
        '
        'TbColorReplace_R4
        '
        Me.TbColorReplace_R4.Name = "TbColorReplace_R4"
        Me.TbColorReplace_R4.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_R4)
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "57"
        Me.Label57.AutoSize = True
        PainelEcra.Controls.Add(Me.Label57)
        '
        'TbColorReplace3
        '
        Me.TbColorReplace3.Name = "TbColorReplace3"
        Me.TbColorReplace3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace3)
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "38"
        Me.Label38.AutoSize = True
        PainelEcra.Controls.Add(Me.Label38)
        '
        'TbColorReplaceOut_K3
        '
        Me.TbColorReplaceOut_K3.Name = "TbColorReplaceOut_K3"
        Me.TbColorReplaceOut_K3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_K3)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "39"
        Me.Label39.AutoSize = True
        PainelEcra.Controls.Add(Me.Label39)
        '
        'TbColorReplaceOut_Y3
        '
        Me.TbColorReplaceOut_Y3.Name = "TbColorReplaceOut_Y3"
        Me.TbColorReplaceOut_Y3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_Y3)
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "40"
        Me.Label40.AutoSize = True
        PainelEcra.Controls.Add(Me.Label40)
        '
        'TbColorReplaceOut_M3
        '
        Me.TbColorReplaceOut_M3.Name = "TbColorReplaceOut_M3"
        Me.TbColorReplaceOut_M3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_M3)
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "41"
        Me.Label41.AutoSize = True
        PainelEcra.Controls.Add(Me.Label41)
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "42"
        Me.Label42.AutoSize = True
        PainelEcra.Controls.Add(Me.Label42)
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "43"
        Me.Label43.AutoSize = True
        PainelEcra.Controls.Add(Me.Label43)
        '
        'TbColorReplaceOut_C3
        '
        Me.TbColorReplaceOut_C3.Name = "TbColorReplaceOut_C3"
        Me.TbColorReplaceOut_C3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_C3)
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "44"
        Me.Label44.AutoSize = True
        PainelEcra.Controls.Add(Me.Label44)
        '
        'TbColorReplace_G3
        '
        Me.TbColorReplace_G3.Name = "TbColorReplace_G3"
        Me.TbColorReplace_G3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_G3)
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "45"
        Me.Label45.AutoSize = True
        PainelEcra.Controls.Add(Me.Label45)
        '
        'TbColorReplace_B3
        '
        Me.TbColorReplace_B3.Name = "TbColorReplace_B3"
        Me.TbColorReplace_B3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_B3)
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "46"
        Me.Label46.AutoSize = True
        PainelEcra.Controls.Add(Me.Label46)
        '
        'TbColorReplace_R3
        '
        Me.TbColorReplace_R3.Name = "TbColorReplace_R3"
        Me.TbColorReplace_R3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_R3)
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "47"
        Me.Label47.AutoSize = True
        PainelEcra.Controls.Add(Me.Label47)
        '
        'TbColorReplace2
        '
        Me.TbColorReplace2.Name = "TbColorReplace2"
        Me.TbColorReplace2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace2)
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "28"
        Me.Label28.AutoSize = True
        PainelEcra.Controls.Add(Me.Label28)
        '
        'TbColorReplaceOut_K2
        '
        Me.TbColorReplaceOut_K2.Name = "TbColorReplaceOut_K2"
        Me.TbColorReplaceOut_K2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_K2)
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "29"
        Me.Label29.AutoSize = True
        PainelEcra.Controls.Add(Me.Label29)
        '
        'TbColorReplaceOut_Y2
        '
        Me.TbColorReplaceOut_Y2.Name = "TbColorReplaceOut_Y2"
        Me.TbColorReplaceOut_Y2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_Y2)
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "30"
        Me.Label30.AutoSize = True
        PainelEcra.Controls.Add(Me.Label30)
        '
        'TbColorReplaceOut_M2
        '
        Me.TbColorReplaceOut_M2.Name = "TbColorReplaceOut_M2"
        Me.TbColorReplaceOut_M2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_M2)
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "31"
        Me.Label31.AutoSize = True
        PainelEcra.Controls.Add(Me.Label31)
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "32"
        Me.Label32.AutoSize = True
        PainelEcra.Controls.Add(Me.Label32)
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "33"
        Me.Label33.AutoSize = True
        PainelEcra.Controls.Add(Me.Label33)
        '
        'TbColorReplaceOut_C2
        '
        Me.TbColorReplaceOut_C2.Name = "TbColorReplaceOut_C2"
        Me.TbColorReplaceOut_C2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_C2)
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "34"
        Me.Label34.AutoSize = True
        PainelEcra.Controls.Add(Me.Label34)
        '
        'TbColorReplace_G2
        '
        Me.TbColorReplace_G2.Name = "TbColorReplace_G2"
        Me.TbColorReplace_G2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_G2)
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "35"
        Me.Label35.AutoSize = True
        PainelEcra.Controls.Add(Me.Label35)
        '
        'TbColorReplace_B2
        '
        Me.TbColorReplace_B2.Name = "TbColorReplace_B2"
        Me.TbColorReplace_B2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_B2)
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "36"
        Me.Label36.AutoSize = True
        PainelEcra.Controls.Add(Me.Label36)
        '
        'TbColorReplace_R2
        '
        Me.TbColorReplace_R2.Name = "TbColorReplace_R2"
        Me.TbColorReplace_R2.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_R2)
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "37"
        Me.Label37.AutoSize = True
        PainelEcra.Controls.Add(Me.Label37)
        '
        'TbColorReplace1
        '
        Me.TbColorReplace1.Name = "TbColorReplace1"
        Me.TbColorReplace1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace1)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "21"
        Me.Label21.AutoSize = True
        PainelEcra.Controls.Add(Me.Label21)
        '
        'TbColorReplaceOut_K1
        '
        Me.TbColorReplaceOut_K1.Name = "TbColorReplaceOut_K1"
        Me.TbColorReplaceOut_K1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_K1)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "20"
        Me.Label20.AutoSize = True
        PainelEcra.Controls.Add(Me.Label20)
        '
        'TbColorReplaceOut_Y1
        '
        Me.TbColorReplaceOut_Y1.Name = "TbColorReplaceOut_Y1"
        Me.TbColorReplaceOut_Y1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_Y1)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "19"
        Me.Label19.AutoSize = True
        PainelEcra.Controls.Add(Me.Label19)
        '
        'TbColorReplaceOut_M1
        '
        Me.TbColorReplaceOut_M1.Name = "TbColorReplaceOut_M1"
        Me.TbColorReplaceOut_M1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_M1)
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
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "12"
        Me.Label12.AutoSize = True
        PainelEcra.Controls.Add(Me.Label12)
        '
        'TbColorReplaceOut_C1
        '
        Me.TbColorReplaceOut_C1.Name = "TbColorReplaceOut_C1"
        Me.TbColorReplaceOut_C1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplaceOut_C1)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "13"
        Me.Label13.AutoSize = True
        PainelEcra.Controls.Add(Me.Label13)
        '
        'TbColorReplace_G1
        '
        Me.TbColorReplace_G1.Name = "TbColorReplace_G1"
        Me.TbColorReplace_G1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_G1)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "14"
        Me.Label14.AutoSize = True
        PainelEcra.Controls.Add(Me.Label14)
        '
        'TbColorReplace_B1
        '
        Me.TbColorReplace_B1.Name = "TbColorReplace_B1"
        Me.TbColorReplace_B1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_B1)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "15"
        Me.Label15.AutoSize = True
        PainelEcra.Controls.Add(Me.Label15)
        '
        'TbColorReplace_R1
        '
        Me.TbColorReplace_R1.Name = "TbColorReplace_R1"
        Me.TbColorReplace_R1.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbColorReplace_R1)
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "16"
        Me.Label16.AutoSize = True
        PainelEcra.Controls.Add(Me.Label16)
        '
        'TpParSub
        '
        Me.TpParSub.Name = "TpParSub"
        Me.TpParSub.Text = "Par Sub"
        Me.TpParSub.UseVisualStyleBackColor = True
        Me.TcAmostasVersao.TabPages.Add(Me.TpParSub)
        '
        'GbParSubObs
        '
        Me.GbParSubObs.Name = "GbParSubObs"
        Me.GbParSubObs.Text = "Par Sub Obs"
        Me.GbParSubObs.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbParSubObs)
        '
        'TbParSubObs
        '
        Me.TbParSubObs.Name = "TbParSubObs"
        Me.TbParSubObs.Size = New System.Drawing.Size(180, 22)
        Me.TbParSubObs.Multiline = True
        PainelEcra.Controls.Add(Me.TbParSubObs)
        '
        'GpParSub
        '
        Me.GpParSub.Name = "GpParSub"
        Me.GpParSub.Text = "Gp Par Sub"
        Me.GpParSub.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GpParSub)
        '
        'TbParSubPressao
        '
        Me.TbParSubPressao.Name = "TbParSubPressao"
        Me.TbParSubPressao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbParSubPressao)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "26"
        Me.Label26.AutoSize = True
        PainelEcra.Controls.Add(Me.Label26)
        '
        'TbParSubTemperatura
        '
        Me.TbParSubTemperatura.Name = "TbParSubTemperatura"
        Me.TbParSubTemperatura.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbParSubTemperatura)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "25"
        Me.Label25.AutoSize = True
        PainelEcra.Controls.Add(Me.Label25)
        '
        'TbParSubVelocidade
        '
        Me.TbParSubVelocidade.Name = "TbParSubVelocidade"
        Me.TbParSubVelocidade.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbParSubVelocidade)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "24"
        Me.Label24.AutoSize = True
        PainelEcra.Controls.Add(Me.Label24)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "23"
        Me.Label23.AutoSize = True
        PainelEcra.Controls.Add(Me.Label23)
        '
        'CbParSubMaquina
        '
        Me.CbParSubMaquina.Name = "CbParSubMaquina"
        Me.CbParSubMaquina.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParSubMaquina)
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "3"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TcAmostasVersao.TabPages.Add(Me.TabPage3)
        '
        'GbConsSimulador
        '
        Me.GbConsSimulador.Name = "GbConsSimulador"
        Me.GbConsSimulador.Text = "Cons Simulador"
        Me.GbConsSimulador.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbConsSimulador)
        '
        'TbConsSimCapEmbCyan
        '
        Me.TbConsSimCapEmbCyan.Name = "TbConsSimCapEmbCyan"
        Me.TbConsSimCapEmbCyan.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimCapEmbCyan)
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "64"
        Me.Label64.AutoSize = True
        PainelEcra.Controls.Add(Me.Label64)
        '
        'GroupBox10
        '
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Text = "10"
        Me.GroupBox10.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox10)
        '
        'TbConsSimQtdEmbBlack
        '
        Me.TbConsSimQtdEmbBlack.Name = "TbConsSimQtdEmbBlack"
        Me.TbConsSimQtdEmbBlack.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimQtdEmbBlack)
        '
        'Label77
        '
        Me.Label77.Name = "Label77"
        Me.Label77.Text = "77"
        Me.Label77.AutoSize = True
        PainelEcra.Controls.Add(Me.Label77)
        '
        'Label79
        '
        Me.Label79.Name = "Label79"
        Me.Label79.Text = "79"
        Me.Label79.AutoSize = True
        PainelEcra.Controls.Add(Me.Label79)
        '
        'TbConsSimQtdEmbYellow
        '
        Me.TbConsSimQtdEmbYellow.Name = "TbConsSimQtdEmbYellow"
        Me.TbConsSimQtdEmbYellow.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimQtdEmbYellow)
        '
        'Label80
        '
        Me.Label80.Name = "Label80"
        Me.Label80.Text = "80"
        Me.Label80.AutoSize = True
        PainelEcra.Controls.Add(Me.Label80)
        '
        'TbConsSimQtdEmbMagenta
        '
        Me.TbConsSimQtdEmbMagenta.Name = "TbConsSimQtdEmbMagenta"
        Me.TbConsSimQtdEmbMagenta.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimQtdEmbMagenta)
        '
        'Label81
        '
        Me.Label81.Name = "Label81"
        Me.Label81.Text = "81"
        Me.Label81.AutoSize = True
        PainelEcra.Controls.Add(Me.Label81)
        '
        'TbConsSimQtdEmbCyan
        '
        Me.TbConsSimQtdEmbCyan.Name = "TbConsSimQtdEmbCyan"
        Me.TbConsSimQtdEmbCyan.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimQtdEmbCyan)
        '
        'Label82
        '
        Me.Label82.Name = "Label82"
        Me.Label82.Text = "82"
        Me.Label82.AutoSize = True
        PainelEcra.Controls.Add(Me.Label82)
        '
        'TbConsSimQtdEnc
        '
        Me.TbConsSimQtdEnc.Name = "TbConsSimQtdEnc"
        Me.TbConsSimQtdEnc.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimQtdEnc)
        '
        'Label76
        '
        Me.Label76.Name = "Label76"
        Me.Label76.Text = "76"
        Me.Label76.AutoSize = True
        PainelEcra.Controls.Add(Me.Label76)
        '
        'GbConsCusto
        '
        Me.GbConsCusto.Name = "GbConsCusto"
        Me.GbConsCusto.Text = "Cons Custo"
        Me.GbConsCusto.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbConsCusto)
        '
        'TbConsCustoConsTotal
        '
        Me.TbConsCustoConsTotal.Name = "TbConsCustoConsTotal"
        Me.TbConsCustoConsTotal.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsCustoConsTotal)
        '
        'Label63
        '
        Me.Label63.Name = "Label63"
        Me.Label63.Text = "63"
        Me.Label63.AutoSize = True
        PainelEcra.Controls.Add(Me.Label63)
        '
        'TbConsCustoConsPapelProt
        '
        Me.TbConsCustoConsPapelProt.Name = "TbConsCustoConsPapelProt"
        Me.TbConsCustoConsPapelProt.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsCustoConsPapelProt)
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Text = "69"
        Me.Label69.AutoSize = True
        PainelEcra.Controls.Add(Me.Label69)
        '
        'TbConsCustoConsPapelImp
        '
        Me.TbConsCustoConsPapelImp.Name = "TbConsCustoConsPapelImp"
        Me.TbConsCustoConsPapelImp.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsCustoConsPapelImp)
        '
        'Label70
        '
        Me.Label70.Name = "Label70"
        Me.Label70.Text = "70"
        Me.Label70.AutoSize = True
        PainelEcra.Controls.Add(Me.Label70)
        '
        'TbConsCustoConsTinta
        '
        Me.TbConsCustoConsTinta.Name = "TbConsCustoConsTinta"
        Me.TbConsCustoConsTinta.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsCustoConsTinta)
        '
        'Label71
        '
        Me.Label71.Name = "Label71"
        Me.Label71.Text = "71"
        Me.Label71.AutoSize = True
        PainelEcra.Controls.Add(Me.Label71)
        '
        'GbConsTinta
        '
        Me.GbConsTinta.Name = "GbConsTinta"
        Me.GbConsTinta.Text = "Cons Tinta"
        Me.GbConsTinta.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbConsTinta)
        '
        'TbConsTintaTotal
        '
        Me.TbConsTintaTotal.Name = "TbConsTintaTotal"
        Me.TbConsTintaTotal.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsTintaTotal)
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Text = "62"
        Me.Label62.AutoSize = True
        PainelEcra.Controls.Add(Me.Label62)
        '
        'TbConsTintaBlack
        '
        Me.TbConsTintaBlack.Name = "TbConsTintaBlack"
        Me.TbConsTintaBlack.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsTintaBlack)
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "65"
        Me.Label65.AutoSize = True
        PainelEcra.Controls.Add(Me.Label65)
        '
        'TbConsTintaYellow
        '
        Me.TbConsTintaYellow.Name = "TbConsTintaYellow"
        Me.TbConsTintaYellow.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsTintaYellow)
        '
        'Label66
        '
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "66"
        Me.Label66.AutoSize = True
        PainelEcra.Controls.Add(Me.Label66)
        '
        'TbConsTintaMagenta
        '
        Me.TbConsTintaMagenta.Name = "TbConsTintaMagenta"
        Me.TbConsTintaMagenta.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsTintaMagenta)
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Text = "67"
        Me.Label67.AutoSize = True
        PainelEcra.Controls.Add(Me.Label67)
        '
        'TbConsTintaCyan
        '
        Me.TbConsTintaCyan.Name = "TbConsTintaCyan"
        Me.TbConsTintaCyan.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsTintaCyan)
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Text = "68"
        Me.Label68.AutoSize = True
        PainelEcra.Controls.Add(Me.Label68)
        '
        'TbConsSimLarguraImp
        '
        Me.TbConsSimLarguraImp.Name = "TbConsSimLarguraImp"
        Me.TbConsSimLarguraImp.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimLarguraImp)
        '
        'Label72
        '
        Me.Label72.Name = "Label72"
        Me.Label72.Text = "72"
        Me.Label72.AutoSize = True
        PainelEcra.Controls.Add(Me.Label72)
        '
        'TbConsSimCapEmbBlack
        '
        Me.TbConsSimCapEmbBlack.Name = "TbConsSimCapEmbBlack"
        Me.TbConsSimCapEmbBlack.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimCapEmbBlack)
        '
        'TbConsSimCapEmbYellow
        '
        Me.TbConsSimCapEmbYellow.Name = "TbConsSimCapEmbYellow"
        Me.TbConsSimCapEmbYellow.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimCapEmbYellow)
        '
        'TbConsSimCapEmbMagenta
        '
        Me.TbConsSimCapEmbMagenta.Name = "TbConsSimCapEmbMagenta"
        Me.TbConsSimCapEmbMagenta.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbConsSimCapEmbMagenta)
        '
        'LblVersoes
        '
        Me.LblVersoes.Name = "LblVersoes"
        Me.LblVersoes.Text = "Versoes"
        Me.LblVersoes.AutoSize = True
        PainelEcra.Controls.Add(Me.LblVersoes)
        '
        'FlpVersoes
        '
        Me.FlpVersoes.Name = "FlpVersoes"
        Me.FlpVersoes.Size = New System.Drawing.Size(640, 300)
        Me.FlpVersoes.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlpVersoes)
        '
        'Label73
        '
        Me.Label73.Name = "Label73"
        Me.Label73.Text = "73"
        Me.Label73.AutoSize = True
        PainelEcra.Controls.Add(Me.Label73)
        '
        'CbDesAnoFiltro
        '
        Me.CbDesAnoFiltro.Name = "CbDesAnoFiltro"
        Me.CbDesAnoFiltro.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbDesAnoFiltro)
        '
        'TbInfoFicheiroImpressao
        '
        Me.TbInfoFicheiroImpressao.Name = "TbInfoFicheiroImpressao"
        Me.TbInfoFicheiroImpressao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbInfoFicheiroImpressao)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'TbInfoSubContrato
        '
        Me.TbInfoSubContrato.Name = "TbInfoSubContrato"
        Me.TbInfoSubContrato.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbInfoSubContrato)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'TbDesCadernoEncargos
        '
        Me.TbDesCadernoEncargos.Name = "TbDesCadernoEncargos"
        Me.TbDesCadernoEncargos.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbDesCadernoEncargos)
        '
        'TbDesGrupoRegras
        '
        Me.TbDesGrupoRegras.Name = "TbDesGrupoRegras"
        Me.TbDesGrupoRegras.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbDesGrupoRegras)
        '
        'TbDesTargetIdade
        '
        Me.TbDesTargetIdade.Name = "TbDesTargetIdade"
        Me.TbDesTargetIdade.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbDesTargetIdade)
        '
        'TbDesMarca
        '
        Me.TbDesMarca.Name = "TbDesMarca"
        Me.TbDesMarca.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbDesMarca)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "3"
        Me.Label3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label3)
        '
        'CbInfoMotivoAlteracao
        '
        Me.CbInfoMotivoAlteracao.Name = "CbInfoMotivoAlteracao"
        Me.CbInfoMotivoAlteracao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbInfoMotivoAlteracao)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainer1)
        '
        'btnNovaVersaoAmostra
        '
        Me.btnNovaVersaoAmostra.Name = "btnNovaVersaoAmostra"
        Me.btnNovaVersaoAmostra.Text = "Nova Versao Amostra"
        Me.btnNovaVersaoAmostra.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnNovaVersaoAmostra)
        '
        'btnNovaVersaoProducao
        '
        Me.btnNovaVersaoProducao.Name = "btnNovaVersaoProducao"
        Me.btnNovaVersaoProducao.Text = "Nova Versao Producao"
        Me.btnNovaVersaoProducao.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnNovaVersaoProducao)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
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
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "22"
        Me.Label22.AutoSize = True
        PainelEcra.Controls.Add(Me.Label22)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'Label83
        '
        Me.Label83.Name = "Label83"
        Me.Label83.Text = "83"
        Me.Label83.AutoSize = True
        PainelEcra.Controls.Add(Me.Label83)
        '
        'Label78
        '
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "78"
        Me.Label78.AutoSize = True
        PainelEcra.Controls.Add(Me.Label78)
        '
        'Label75
        '
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "75"
        Me.Label75.AutoSize = True
        PainelEcra.Controls.Add(Me.Label75)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel1)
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
        'SplitContainer2
        '
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainer2)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel2.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel2)
        '
        'GbDesenho
        '
        Me.GbDesenho.Name = "GbDesenho"
        Me.GbDesenho.Text = "Desenho"
        Me.GbDesenho.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbDesenho)
        '
        'LblCadEncargos
        '
        Me.LblCadEncargos.Name = "LblCadEncargos"
        Me.LblCadEncargos.Text = "Cad Encargos"
        Me.LblCadEncargos.AutoSize = True
        PainelEcra.Controls.Add(Me.LblCadEncargos)
        '
        'LblGrupoRegras
        '
        Me.LblGrupoRegras.Name = "LblGrupoRegras"
        Me.LblGrupoRegras.Text = "Grupo Regras"
        Me.LblGrupoRegras.AutoSize = True
        PainelEcra.Controls.Add(Me.LblGrupoRegras)
        '
        'LblTargetIdade
        '
        Me.LblTargetIdade.Name = "LblTargetIdade"
        Me.LblTargetIdade.Text = "Target Idade"
        Me.LblTargetIdade.AutoSize = True
        PainelEcra.Controls.Add(Me.LblTargetIdade)
        '
        'LblMarca
        '
        Me.LblMarca.Name = "LblMarca"
        Me.LblMarca.Text = "Marca"
        Me.LblMarca.AutoSize = True
        PainelEcra.Controls.Add(Me.LblMarca)
        '
        'TbDesRefCliente
        '
        Me.TbDesRefCliente.Name = "TbDesRefCliente"
        Me.TbDesRefCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbDesRefCliente)
        '
        'LblFicheiroImpressao
        '
        Me.LblFicheiroImpressao.Name = "LblFicheiroImpressao"
        Me.LblFicheiroImpressao.Text = "Ficheiro Impressao"
        Me.LblFicheiroImpressao.AutoSize = True
        PainelEcra.Controls.Add(Me.LblFicheiroImpressao)
        '
        'TbRespCliente
        '
        Me.TbRespCliente.Name = "TbRespCliente"
        Me.TbRespCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbRespCliente)
        '
        'LblRespCliente
        '
        Me.LblRespCliente.Name = "LblRespCliente"
        Me.LblRespCliente.Text = "Resp Cliente"
        Me.LblRespCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LblRespCliente)
        '
        'LblCodDesenho
        '
        Me.LblCodDesenho.Name = "LblCodDesenho"
        Me.LblCodDesenho.Text = "Cod Desenho"
        Me.LblCodDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.LblCodDesenho)
        '
        'CbCodDesenho
        '
        Me.CbCodDesenho.Name = "CbCodDesenho"
        Me.CbCodDesenho.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbCodDesenho)
        '
        'CbNomeCliente
        '
        Me.CbNomeCliente.Name = "CbNomeCliente"
        Me.CbNomeCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbNomeCliente)
        '
        'Lbl_CodCliente
        '
        Me.Lbl_CodCliente.Name = "Lbl_CodCliente"
        Me.Lbl_CodCliente.Text = "Cod Cliente"
        Me.Lbl_CodCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.Lbl_CodCliente)
        '
        'CbCodCliente
        '
        Me.CbCodCliente.Name = "CbCodCliente"
        Me.CbCodCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbCodCliente)
        '
        'PictureBox1
        '
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.PictureBox1)
        '
        'TcAmostasVersao
        '
        Me.TcAmostasVersao.Name = "TcAmostasVersao"
        Me.TcAmostasVersao.Size = New System.Drawing.Size(1000, 560)
        PainelEcra.Controls.Add(Me.TcAmostasVersao)
        '
        'TpInfo
        '
        Me.TpInfo.Name = "TpInfo"
        Me.TpInfo.Text = "Info"
        Me.TpInfo.UseVisualStyleBackColor = True
        Me.TcAmostasVersao.TabPages.Add(Me.TpInfo)
        '
        'GpInfoObs
        '
        Me.GpInfoObs.Name = "GpInfoObs"
        Me.GpInfoObs.Text = "Gp Info Obs"
        Me.GpInfoObs.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GpInfoObs)
        '
        'tbInfoObs
        '
        Me.tbInfoObs.Name = "tbInfoObs"
        Me.tbInfoObs.Size = New System.Drawing.Size(180, 22)
        Me.tbInfoObs.Multiline = True
        PainelEcra.Controls.Add(Me.tbInfoObs)
        '
        'GbInfo
        '
        Me.GbInfo.Name = "GbInfo"
        Me.GbInfo.Text = "Info"
        Me.GbInfo.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbInfo)
        '
        'LblInfoDataEdicao
        '
        Me.LblInfoDataEdicao.Name = "LblInfoDataEdicao"
        Me.LblInfoDataEdicao.Text = "Info Data Edicao"
        Me.LblInfoDataEdicao.AutoSize = True
        PainelEcra.Controls.Add(Me.LblInfoDataEdicao)
        '
        'LblInfoUserEdicao
        '
        Me.LblInfoUserEdicao.Name = "LblInfoUserEdicao"
        Me.LblInfoUserEdicao.Text = "Info User Edicao"
        Me.LblInfoUserEdicao.AutoSize = True
        PainelEcra.Controls.Add(Me.LblInfoUserEdicao)
        '
        'ChkInfoBloqueada
        '
        Me.ChkInfoBloqueada.Name = "ChkInfoBloqueada"
        Me.ChkInfoBloqueada.Text = "Info Bloqueada"
        Me.ChkInfoBloqueada.AutoSize = True
        PainelEcra.Controls.Add(Me.ChkInfoBloqueada)
        '
        'ChkInfoOcsRcs
        '
        Me.ChkInfoOcsRcs.Name = "ChkInfoOcsRcs"
        Me.ChkInfoOcsRcs.Text = "Info Ocs Rcs"
        Me.ChkInfoOcsRcs.AutoSize = True
        PainelEcra.Controls.Add(Me.ChkInfoOcsRcs)
        '
        'TbInfoGuiasEntrada
        '
        Me.TbInfoGuiasEntrada.Name = "TbInfoGuiasEntrada"
        Me.TbInfoGuiasEntrada.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbInfoGuiasEntrada)
        '
        'LblGuiasEntrada
        '
        Me.LblGuiasEntrada.Name = "LblGuiasEntrada"
        Me.LblGuiasEntrada.Text = "Guias Entrada"
        Me.LblGuiasEntrada.AutoSize = True
        PainelEcra.Controls.Add(Me.LblGuiasEntrada)
        '
        'LblEstado
        '
        Me.LblEstado.Name = "LblEstado"
        Me.LblEstado.Text = "Estado"
        Me.LblEstado.AutoSize = True
        PainelEcra.Controls.Add(Me.LblEstado)
        '
        'CbInfoEstado
        '
        Me.CbInfoEstado.Name = "CbInfoEstado"
        Me.CbInfoEstado.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbInfoEstado)
        '
        'TbInfoArtigoEnc
        '
        Me.TbInfoArtigoEnc.Name = "TbInfoArtigoEnc"
        Me.TbInfoArtigoEnc.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbInfoArtigoEnc)
        '
        'LblArtigoEnc
        '
        Me.LblArtigoEnc.Name = "LblArtigoEnc"
        Me.LblArtigoEnc.Text = "Artigo Enc"
        Me.LblArtigoEnc.AutoSize = True
        PainelEcra.Controls.Add(Me.LblArtigoEnc)
        '
        'LblTipoSub
        '
        Me.LblTipoSub.Name = "LblTipoSub"
        Me.LblTipoSub.Text = "Tipo Sub"
        Me.LblTipoSub.AutoSize = True
        PainelEcra.Controls.Add(Me.LblTipoSub)
        '
        'CbInfoTipoSub
        '
        Me.CbInfoTipoSub.Name = "CbInfoTipoSub"
        Me.CbInfoTipoSub.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbInfoTipoSub)
        '
        'DtpInfoData
        '
        Me.DtpInfoData.Name = "DtpInfoData"
        Me.DtpInfoData.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.DtpInfoData)
        '
        'LblData
        '
        Me.LblData.Name = "LblData"
        Me.LblData.Text = "Data"
        Me.LblData.AutoSize = True
        PainelEcra.Controls.Add(Me.LblData)
        '
        'TbInfoOsPo
        '
        Me.TbInfoOsPo.Name = "TbInfoOsPo"
        Me.TbInfoOsPo.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbInfoOsPo)
        '
        'LblOS_PO
        '
        Me.LblOS_PO.Name = "LblOS_PO"
        Me.LblOS_PO.Text = "OS PO"
        Me.LblOS_PO.AutoSize = True
        PainelEcra.Controls.Add(Me.LblOS_PO)
        '
        'TbInfoVersaoNum
        '
        Me.TbInfoVersaoNum.Name = "TbInfoVersaoNum"
        Me.TbInfoVersaoNum.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbInfoVersaoNum)
        '
        'LblVersaoNum
        '
        Me.LblVersaoNum.Name = "LblVersaoNum"
        Me.LblVersaoNum.Text = "Versao Num"
        Me.LblVersaoNum.AutoSize = True
        PainelEcra.Controls.Add(Me.LblVersaoNum)
        '
        'TbInfoTipoVersao
        '
        Me.TbInfoTipoVersao.Name = "TbInfoTipoVersao"
        Me.TbInfoTipoVersao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbInfoTipoVersao)
        '
        'LblTipoVersao
        '
        Me.LblTipoVersao.Name = "LblTipoVersao"
        Me.LblTipoVersao.Text = "Tipo Versao"
        Me.LblTipoVersao.AutoSize = True
        PainelEcra.Controls.Add(Me.LblTipoVersao)
        '
        'TpMateria
        '
        Me.TpMateria.Name = "TpMateria"
        Me.TpMateria.Text = "Materia"
        Me.TpMateria.UseVisualStyleBackColor = True
        Me.TcAmostasVersao.TabPages.Add(Me.TpMateria)
        '
        'GbMateriaObs
        '
        Me.GbMateriaObs.Name = "GbMateriaObs"
        Me.GbMateriaObs.Text = "Materia Obs"
        Me.GbMateriaObs.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbMateriaObs)
        '
        'TbMateriaObs
        '
        Me.TbMateriaObs.Name = "TbMateriaObs"
        Me.TbMateriaObs.Size = New System.Drawing.Size(180, 22)
        Me.TbMateriaObs.Multiline = True
        PainelEcra.Controls.Add(Me.TbMateriaObs)
        '
        'GpMateria
        '
        Me.GpMateria.Name = "GpMateria"
        Me.GpMateria.Text = "Gp Materia"
        Me.GpMateria.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GpMateria)
        '
        'LblMateriaLadoSublimar
        '
        Me.LblMateriaLadoSublimar.Name = "LblMateriaLadoSublimar"
        Me.LblMateriaLadoSublimar.Text = "Materia Lado Sublimar"
        Me.LblMateriaLadoSublimar.AutoSize = True
        PainelEcra.Controls.Add(Me.LblMateriaLadoSublimar)
        '
        'CbLadoSublimar
        '
        Me.CbLadoSublimar.Name = "CbLadoSublimar"
        Me.CbLadoSublimar.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbLadoSublimar)
        '
        'TbLarguraMateria
        '
        Me.TbLarguraMateria.Name = "TbLarguraMateria"
        Me.TbLarguraMateria.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbLarguraMateria)
        '
        'LblMateriaLarguraMaterial
        '
        Me.LblMateriaLarguraMaterial.Name = "LblMateriaLarguraMaterial"
        Me.LblMateriaLarguraMaterial.Text = "Materia Largura Material"
        Me.LblMateriaLarguraMaterial.AutoSize = True
        PainelEcra.Controls.Add(Me.LblMateriaLarguraMaterial)
        '
        'TbMateriaArtigoCliente
        '
        Me.TbMateriaArtigoCliente.Name = "TbMateriaArtigoCliente"
        Me.TbMateriaArtigoCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbMateriaArtigoCliente)
        '
        'LblMateriaArtigoCliente
        '
        Me.LblMateriaArtigoCliente.Name = "LblMateriaArtigoCliente"
        Me.LblMateriaArtigoCliente.Text = "Materia Artigo Cliente"
        Me.LblMateriaArtigoCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LblMateriaArtigoCliente)
        '
        'GbComposicao
        '
        Me.GbComposicao.Name = "GbComposicao"
        Me.GbComposicao.Text = "Composicao"
        Me.GbComposicao.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GbComposicao)
        '
        'TbComposicaoOutro3
        '
        Me.TbComposicaoOutro3.Name = "TbComposicaoOutro3"
        Me.TbComposicaoOutro3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbComposicaoOutro3)
        '
        'TbComposicaoTipoOutro3
        '
        Me.TbComposicaoTipoOutro3.Name = "TbComposicaoTipoOutro3"
        Me.TbComposicaoTipoOutro3.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TbComposicaoTipoOutro3)
        '
        'LblComposicaoOutro3
        '
        Me.LblComposicaoOutro3.Name = "LblComposicaoOutro3"
        Me.LblComposicaoOutro3.Text = "Composicao Outro 3"
        Me.LblComposicaoOutro3.AutoSize = True
        PainelEcra.Controls.Add(Me.LblComposicaoOutro3)
        '
        'Label74
        '
        Me.Label74.Name = "Label74"
        Me.Label74.Text = "74"
        Me.Label74.AutoSize = True
        PainelEcra.Controls.Add(Me.Label74)
        '
        'Label61
        '
        Me.Label61.Name = "Label61"
        Me.Label61.Text = "61"
        Me.Label61.AutoSize = True
        PainelEcra.Controls.Add(Me.Label61)
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Text = "60"
        Me.Label60.AutoSize = True
        PainelEcra.Controls.Add(Me.Label60)
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "59"
        Me.Label59.AutoSize = True
        PainelEcra.Controls.Add(Me.Label59)
        '
        'Label58
        '
        Me.Label58.Name = "Label58"
        Me.Label58.Text = "58"
        Me.Label58.AutoSize = True
        PainelEcra.Controls.Add(Me.Label58)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "27"
        Me.Label27.AutoSize = True
        PainelEcra.Controls.Add(Me.Label27)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Text = "Imprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.BtnImprimir)
        '
        'Label84
        '
        Me.Label84.Name = "Label84"
        Me.Label84.Text = "84"
        Me.Label84.AutoSize = True
        PainelEcra.Controls.Add(Me.Label84)
        '
        'CbInfoCertificacao
        '
        Me.CbInfoCertificacao.Name = "CbInfoCertificacao"
        Me.CbInfoCertificacao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbInfoCertificacao)
        '
        'LblParImpPapelProtecao
        '
        Me.LblParImpPapelProtecao.Name = "LblParImpPapelProtecao"
        Me.LblParImpPapelProtecao.Text = "Par Imp Papel Protecao"
        Me.LblParImpPapelProtecao.AutoSize = True
        PainelEcra.Controls.Add(Me.LblParImpPapelProtecao)
        '
        'CbParImpPapelProtecao
        '
        Me.CbParImpPapelProtecao.Name = "CbParImpPapelProtecao"
        Me.CbParImpPapelProtecao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.CbParImpPapelProtecao)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormSubAmostras
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormSubAmostras"
        Me.Text = "Sub Amostras"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

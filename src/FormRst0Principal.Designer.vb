Partial Class FormRst0Principal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst0Principal))
        Me.LabelRstUtilizador = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelRstPrincipalServer = New System.Windows.Forms.Label()
        Me.LabelRstPrincipalbd = New System.Windows.Forms.Label()
        Me.LabelRstPrincipalEmpresa = New System.Windows.Forms.Label()
        Me.PictureBoxSAPLinkOFF = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSAPLinkON = New System.Windows.Forms.PictureBox()
        Me.LabelRstData = New System.Windows.Forms.Label()
        Me.LabelRstNomeApp = New System.Windows.Forms.Label()
        Me.LabelRstPrincipalExercicio = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Administracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarGruposPerfisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Adm_Gestao_de_Utilizadores = New System.Windows.Forms.ToolStripMenuItem()
        Me.Adm_AlterarPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.Adm_LogOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.Adm_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tabelas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Artigos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Art_Artigos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Art_Pecas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Art_TipoPeca = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Art_Status = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Art_Tamanho = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Equipamentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Equip_Maquinas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Equip_Reguas = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposDeAlteraçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposDeComponentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EcrasPlaneamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Turnos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Mapas = New System.Windows.Forms.ToolStripMenuItem()
        Me.QualidadeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MotivosNãoConformidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlteraçãoDeValidadesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Movimentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Recepcao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Rec_Entradas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Rec_Ent_MatPrima = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Rec_Ent_PecasCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Rec_DevFornecedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tbl_Desenhos = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriarDesenhosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerirDesenhosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaDesenhosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtribuirQuadroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriarQuadrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtribuirQuadrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TintaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AmostrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QualidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvaliarVersõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProduçãoAmostrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AmostrasSublimaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Produção = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Prod_PreparaMaq = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Prod_IniEstampagem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Prod_EntEstufa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Prod_SaidaEstufa = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Prod_LibertaMaq = New System.Windows.Forms.ToolStripMenuItem()
        Me.PausasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControloQtdsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControloDeTintasEmProduçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalizaçãoQuadrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Armazem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Arm_TransfArmazem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManutençãoEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferênciaParaProduçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Expedição = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Exp_Expedicao = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mov_Exp_DevClientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Consultas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cons_ConsultaStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cons_Cons_ConsultasStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManutençãoDeStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cons_ReimpressaoEtiquetas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cons_Mapas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Utilitarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_Calculadora = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_X64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_SelectImpressora = New System.Windows.Forms.ToolStripMenuItem()
        Me.EtiquetagemMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EtiquetarProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_EditarEtiquetas = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviaSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerRstDataHora = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRstLembretes = New System.Windows.Forms.Timer(Me.components)
        Me.TimerInatividade = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Botao_Exit = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Logoff = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Botao_Entradas_For = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Entradas_Cli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tbl_Amo_Formulas = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Tinta_Producao = New System.Windows.Forms.ToolStripButton()
        Me.Mov_Transf_Prod = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Botao_Prod_EntEstufa = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Prod_SaidaEstufa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Botao_Picking_Expedicao = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Cons_ConsultasStock = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Tranf_Armazem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Botao_Toutch_On = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Touch_Off = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Botao_Balanca_On = New System.Windows.Forms.ToolStripButton()
        Me.Botao_Balanca_Off = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Balanca_Label = New System.Windows.Forms.ToolStripLabel()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.TimerBalanca = New System.Windows.Forms.Timer(Me.components)
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSAPLinkOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSAPLinkON, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
        TableLayoutPanel1.ColumnCount = 10
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        TableLayoutPanel1.Controls.Add(Me.LabelRstUtilizador, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.LabelRstPrincipalServer, 2, 0)
        TableLayoutPanel1.Controls.Add(Me.LabelRstPrincipalbd, 3, 0)
        TableLayoutPanel1.Controls.Add(Me.LabelRstPrincipalEmpresa, 4, 0)
        TableLayoutPanel1.Controls.Add(Me.PictureBoxSAPLinkOFF, 9, 0)
        TableLayoutPanel1.Controls.Add(Me.PictureBoxSAPLinkON, 8, 0)
        TableLayoutPanel1.Controls.Add(Me.LabelRstData, 7, 0)
        TableLayoutPanel1.Controls.Add(Me.LabelRstNomeApp, 6, 0)
        TableLayoutPanel1.Controls.Add(Me.LabelRstPrincipalExercicio, 5, 0)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 552)
        TableLayoutPanel1.Name = "TableLayoutPanelRst"
        TableLayoutPanel1.RowCount = 1
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(902, 24)
        TableLayoutPanel1.TabIndex = 2
        '
        'LabelRstUtilizador
        '
        Me.LabelRstUtilizador.AutoSize = True
        Me.LabelRstUtilizador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstUtilizador.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstUtilizador.Location = New System.Drawing.Point(28, 2)
        Me.LabelRstUtilizador.Name = "LabelRstUtilizador"
        Me.LabelRstUtilizador.Size = New System.Drawing.Size(66, 20)
        Me.LabelRstUtilizador.TabIndex = 0
        Me.LabelRstUtilizador.Text = "Utilizador"
        Me.LabelRstUtilizador.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(15, 14)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'LabelRstPrincipalServer
        '
        Me.LabelRstPrincipalServer.AutoSize = True
        Me.LabelRstPrincipalServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstPrincipalServer.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstPrincipalServer.Location = New System.Drawing.Point(102, 2)
        Me.LabelRstPrincipalServer.Name = "LabelRstPrincipalServer"
        Me.LabelRstPrincipalServer.Size = New System.Drawing.Size(138, 20)
        Me.LabelRstPrincipalServer.TabIndex = 0
        Me.LabelRstPrincipalServer.Text = "Server"
        Me.LabelRstPrincipalServer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRstPrincipalbd
        '
        Me.LabelRstPrincipalbd.AutoSize = True
        Me.LabelRstPrincipalbd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstPrincipalbd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstPrincipalbd.Location = New System.Drawing.Point(248, 2)
        Me.LabelRstPrincipalbd.Name = "LabelRstPrincipalbd"
        Me.LabelRstPrincipalbd.Size = New System.Drawing.Size(138, 20)
        Me.LabelRstPrincipalbd.TabIndex = 0
        Me.LabelRstPrincipalbd.Text = "BD"
        Me.LabelRstPrincipalbd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRstPrincipalEmpresa
        '
        Me.LabelRstPrincipalEmpresa.AutoSize = True
        Me.LabelRstPrincipalEmpresa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstPrincipalEmpresa.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstPrincipalEmpresa.Location = New System.Drawing.Point(394, 2)
        Me.LabelRstPrincipalEmpresa.Name = "LabelRstPrincipalEmpresa"
        Me.LabelRstPrincipalEmpresa.Size = New System.Drawing.Size(94, 20)
        Me.LabelRstPrincipalEmpresa.TabIndex = 0
        Me.LabelRstPrincipalEmpresa.Text = "Empresa"
        Me.LabelRstPrincipalEmpresa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxSAPLinkOFF
        '
        Me.PictureBoxSAPLinkOFF.BackgroundImage = CType(resources.GetObject("PictureBoxSAPLinkOFF.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxSAPLinkOFF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxSAPLinkOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxSAPLinkOFF.Location = New System.Drawing.Point(758, 5)
        Me.PictureBoxSAPLinkOFF.Name = "PictureBoxSAPLinkOFF"
        Me.PictureBoxSAPLinkOFF.Size = New System.Drawing.Size(139, 14)
        Me.PictureBoxSAPLinkOFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxSAPLinkOFF.TabIndex = 5
        Me.PictureBoxSAPLinkOFF.TabStop = False
        '
        'PictureBoxSAPLinkON
        '
        Me.PictureBoxSAPLinkON.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBoxSAPLinkON.BackgroundImage = CType(resources.GetObject("PictureBoxSAPLinkON.BackgroundImage"), System.Drawing.Image)
        Me.PictureBoxSAPLinkON.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxSAPLinkON.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxSAPLinkON.InitialImage = Nothing
        Me.PictureBoxSAPLinkON.Location = New System.Drawing.Point(736, 5)
        Me.PictureBoxSAPLinkON.Name = "PictureBoxSAPLinkON"
        Me.PictureBoxSAPLinkON.Size = New System.Drawing.Size(14, 14)
        Me.PictureBoxSAPLinkON.TabIndex = 4
        Me.PictureBoxSAPLinkON.TabStop = False
        '
        'LabelRstData
        '
        Me.LabelRstData.AutoSize = True
        Me.LabelRstData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstData.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstData.Location = New System.Drawing.Point(634, 2)
        Me.LabelRstData.Name = "LabelRstData"
        Me.LabelRstData.Size = New System.Drawing.Size(94, 20)
        Me.LabelRstData.TabIndex = 1
        Me.LabelRstData.Text = "Relogio"
        Me.LabelRstData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRstNomeApp
        '
        Me.LabelRstNomeApp.AutoSize = True
        Me.LabelRstNomeApp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstNomeApp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstNomeApp.Location = New System.Drawing.Point(558, 2)
        Me.LabelRstNomeApp.Name = "LabelRstNomeApp"
        Me.LabelRstNomeApp.Size = New System.Drawing.Size(68, 20)
        Me.LabelRstNomeApp.TabIndex = 2
        Me.LabelRstNomeApp.Text = "Versão 2.1.103 - Licenciado a: Demonstrativo "
        Me.LabelRstNomeApp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRstPrincipalExercicio
        '
        Me.LabelRstPrincipalExercicio.AutoSize = True
        Me.LabelRstPrincipalExercicio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelRstPrincipalExercicio.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRstPrincipalExercicio.Location = New System.Drawing.Point(496, 2)
        Me.LabelRstPrincipalExercicio.Name = "LabelRstPrincipalExercicio"
        Me.LabelRstPrincipalExercicio.Size = New System.Drawing.Size(54, 20)
        Me.LabelRstPrincipalExercicio.TabIndex = 6
        Me.LabelRstPrincipalExercicio.Text = "Ex 0000"
        Me.LabelRstPrincipalExercicio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Administracao, Me.Tabelas, Me.Movimentos, Me.Consultas, Me.Utilitarios})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.MenuStrip1.Size = New System.Drawing.Size(902, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Administracao
        '
        Me.Administracao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Administracao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarGruposPerfisToolStripMenuItem, Me.Adm_Gestao_de_Utilizadores, Me.Adm_AlterarPassword, Me.Adm_LogOff, Me.Adm_Exit})
        Me.Administracao.Name = "Administracao"
        Me.Administracao.Size = New System.Drawing.Size(96, 22)
        Me.Administracao.Text = "Administração"
        '
        'EditarGruposPerfisToolStripMenuItem
        '
        Me.EditarGruposPerfisToolStripMenuItem.Image = CType(resources.GetObject("EditarGruposPerfisToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditarGruposPerfisToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EditarGruposPerfisToolStripMenuItem.Name = "EditarGruposPerfisToolStripMenuItem"
        Me.EditarGruposPerfisToolStripMenuItem.Size = New System.Drawing.Size(200, 32)
        Me.EditarGruposPerfisToolStripMenuItem.Text = "Editar Grupos/Perfis"
        '
        'Adm_Gestao_de_Utilizadores
        '
        Me.Adm_Gestao_de_Utilizadores.Image = CType(resources.GetObject("Adm_Gestao_de_Utilizadores.Image"), System.Drawing.Image)
        Me.Adm_Gestao_de_Utilizadores.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Adm_Gestao_de_Utilizadores.Name = "Adm_Gestao_de_Utilizadores"
        Me.Adm_Gestao_de_Utilizadores.Size = New System.Drawing.Size(200, 32)
        Me.Adm_Gestao_de_Utilizadores.Tag = ""
        Me.Adm_Gestao_de_Utilizadores.Text = "Gestão de Utilizadores"
        '
        'Adm_AlterarPassword
        '
        Me.Adm_AlterarPassword.Image = CType(resources.GetObject("Adm_AlterarPassword.Image"), System.Drawing.Image)
        Me.Adm_AlterarPassword.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Adm_AlterarPassword.Name = "Adm_AlterarPassword"
        Me.Adm_AlterarPassword.Size = New System.Drawing.Size(200, 32)
        Me.Adm_AlterarPassword.Tag = ""
        Me.Adm_AlterarPassword.Text = "Alterar Palavra Passe"
        '
        'Adm_LogOff
        '
        Me.Adm_LogOff.Image = CType(resources.GetObject("Adm_LogOff.Image"), System.Drawing.Image)
        Me.Adm_LogOff.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Adm_LogOff.Name = "Adm_LogOff"
        Me.Adm_LogOff.Size = New System.Drawing.Size(200, 32)
        Me.Adm_LogOff.Tag = "Botao_Logoff"
        Me.Adm_LogOff.Text = "Terminar Sessão"
        '
        'Adm_Exit
        '
        Me.Adm_Exit.Image = CType(resources.GetObject("Adm_Exit.Image"), System.Drawing.Image)
        Me.Adm_Exit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Adm_Exit.Name = "Adm_Exit"
        Me.Adm_Exit.Size = New System.Drawing.Size(200, 32)
        Me.Adm_Exit.Tag = "Botao_Exit"
        Me.Adm_Exit.Text = "Fechar Aplicação"
        '
        'Tabelas
        '
        Me.Tabelas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tbl_Artigos, Me.Tbl_Equipamentos, Me.Tbl_Turnos, Me.Tbl_Mapas, Me.QualidadeToolStripMenuItem1})
        Me.Tabelas.Name = "Tabelas"
        Me.Tabelas.Size = New System.Drawing.Size(58, 22)
        Me.Tabelas.Text = "Tabelas"
        '
        'Tbl_Artigos
        '
        Me.Tbl_Artigos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tbl_Art_Artigos, Me.Tbl_Art_Pecas, Me.Tbl_Art_TipoPeca, Me.Tbl_Art_Status, Me.Tbl_Art_Tamanho, Me.ToolStripMenuItem1})
        Me.Tbl_Artigos.Image = CType(resources.GetObject("Tbl_Artigos.Image"), System.Drawing.Image)
        Me.Tbl_Artigos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_Artigos.Name = "Tbl_Artigos"
        Me.Tbl_Artigos.Size = New System.Drawing.Size(166, 34)
        Me.Tbl_Artigos.Text = "Artigos"
        '
        'Tbl_Art_Artigos
        '
        Me.Tbl_Art_Artigos.Image = CType(resources.GetObject("Tbl_Art_Artigos.Image"), System.Drawing.Image)
        Me.Tbl_Art_Artigos.Name = "Tbl_Art_Artigos"
        Me.Tbl_Art_Artigos.Size = New System.Drawing.Size(160, 38)
        Me.Tbl_Art_Artigos.Text = "Artigos"
        '
        'Tbl_Art_Pecas
        '
        Me.Tbl_Art_Pecas.Image = CType(resources.GetObject("Tbl_Art_Pecas.Image"), System.Drawing.Image)
        Me.Tbl_Art_Pecas.Name = "Tbl_Art_Pecas"
        Me.Tbl_Art_Pecas.Size = New System.Drawing.Size(160, 38)
        Me.Tbl_Art_Pecas.Text = "Peças"
        '
        'Tbl_Art_TipoPeca
        '
        Me.Tbl_Art_TipoPeca.Image = CType(resources.GetObject("Tbl_Art_TipoPeca.Image"), System.Drawing.Image)
        Me.Tbl_Art_TipoPeca.Name = "Tbl_Art_TipoPeca"
        Me.Tbl_Art_TipoPeca.Size = New System.Drawing.Size(160, 38)
        Me.Tbl_Art_TipoPeca.Text = "Tipo de Peça"
        '
        'Tbl_Art_Status
        '
        Me.Tbl_Art_Status.Image = CType(resources.GetObject("Tbl_Art_Status.Image"), System.Drawing.Image)
        Me.Tbl_Art_Status.Name = "Tbl_Art_Status"
        Me.Tbl_Art_Status.Size = New System.Drawing.Size(160, 38)
        Me.Tbl_Art_Status.Text = "Status"
        '
        'Tbl_Art_Tamanho
        '
        Me.Tbl_Art_Tamanho.Name = "Tbl_Art_Tamanho"
        Me.Tbl_Art_Tamanho.Size = New System.Drawing.Size(160, 38)
        Me.Tbl_Art_Tamanho.Text = "Tamanhos"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(160, 38)
        Me.ToolStripMenuItem1.Text = "Planeamento"
        '
        'Tbl_Equipamentos
        '
        Me.Tbl_Equipamentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tbl_Equip_Maquinas, Me.Tbl_Equip_Reguas, Me.TiposDeAlteraçõesToolStripMenuItem, Me.TiposDeComponentesToolStripMenuItem, Me.EcrasPlaneamentoToolStripMenuItem})
        Me.Tbl_Equipamentos.Image = CType(resources.GetObject("Tbl_Equipamentos.Image"), System.Drawing.Image)
        Me.Tbl_Equipamentos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_Equipamentos.Name = "Tbl_Equipamentos"
        Me.Tbl_Equipamentos.Size = New System.Drawing.Size(166, 34)
        Me.Tbl_Equipamentos.Text = "Equipamentos"
        '
        'Tbl_Equip_Maquinas
        '
        Me.Tbl_Equip_Maquinas.Image = CType(resources.GetObject("Tbl_Equip_Maquinas.Image"), System.Drawing.Image)
        Me.Tbl_Equip_Maquinas.Name = "Tbl_Equip_Maquinas"
        Me.Tbl_Equip_Maquinas.Size = New System.Drawing.Size(213, 38)
        Me.Tbl_Equip_Maquinas.Text = "Máquinas"
        '
        'Tbl_Equip_Reguas
        '
        Me.Tbl_Equip_Reguas.Image = CType(resources.GetObject("Tbl_Equip_Reguas.Image"), System.Drawing.Image)
        Me.Tbl_Equip_Reguas.Name = "Tbl_Equip_Reguas"
        Me.Tbl_Equip_Reguas.Size = New System.Drawing.Size(213, 38)
        Me.Tbl_Equip_Reguas.Text = "Réguas"
        '
        'TiposDeAlteraçõesToolStripMenuItem
        '
        Me.TiposDeAlteraçõesToolStripMenuItem.Image = CType(resources.GetObject("TiposDeAlteraçõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TiposDeAlteraçõesToolStripMenuItem.Name = "TiposDeAlteraçõesToolStripMenuItem"
        Me.TiposDeAlteraçõesToolStripMenuItem.Size = New System.Drawing.Size(213, 38)
        Me.TiposDeAlteraçõesToolStripMenuItem.Text = "Tipos de Alterações"
        '
        'TiposDeComponentesToolStripMenuItem
        '
        Me.TiposDeComponentesToolStripMenuItem.Image = CType(resources.GetObject("TiposDeComponentesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TiposDeComponentesToolStripMenuItem.Name = "TiposDeComponentesToolStripMenuItem"
        Me.TiposDeComponentesToolStripMenuItem.Size = New System.Drawing.Size(213, 38)
        Me.TiposDeComponentesToolStripMenuItem.Text = "Tipos de Componentes"
        '
        'EcrasPlaneamentoToolStripMenuItem
        '
        Me.EcrasPlaneamentoToolStripMenuItem.Image = CType(resources.GetObject("EcrasPlaneamentoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EcrasPlaneamentoToolStripMenuItem.Name = "EcrasPlaneamentoToolStripMenuItem"
        Me.EcrasPlaneamentoToolStripMenuItem.Size = New System.Drawing.Size(213, 38)
        Me.EcrasPlaneamentoToolStripMenuItem.Text = "Ecrãs de Planeamento"
        '
        'Tbl_Turnos
        '
        Me.Tbl_Turnos.Image = CType(resources.GetObject("Tbl_Turnos.Image"), System.Drawing.Image)
        Me.Tbl_Turnos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_Turnos.Name = "Tbl_Turnos"
        Me.Tbl_Turnos.Size = New System.Drawing.Size(166, 34)
        Me.Tbl_Turnos.Text = "Turnos"
        '
        'Tbl_Mapas
        '
        Me.Tbl_Mapas.Image = CType(resources.GetObject("Tbl_Mapas.Image"), System.Drawing.Image)
        Me.Tbl_Mapas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_Mapas.Name = "Tbl_Mapas"
        Me.Tbl_Mapas.Size = New System.Drawing.Size(166, 34)
        Me.Tbl_Mapas.Text = "Acessos Mapas"
        '
        'QualidadeToolStripMenuItem1
        '
        Me.QualidadeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MotivosNãoConformidadeToolStripMenuItem, Me.ValidadesToolStripMenuItem})
        Me.QualidadeToolStripMenuItem1.Image = CType(resources.GetObject("QualidadeToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.QualidadeToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QualidadeToolStripMenuItem1.Name = "QualidadeToolStripMenuItem1"
        Me.QualidadeToolStripMenuItem1.Size = New System.Drawing.Size(166, 34)
        Me.QualidadeToolStripMenuItem1.Text = "Qualidade"
        '
        'MotivosNãoConformidadeToolStripMenuItem
        '
        Me.MotivosNãoConformidadeToolStripMenuItem.Image = CType(resources.GetObject("MotivosNãoConformidadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MotivosNãoConformidadeToolStripMenuItem.Name = "MotivosNãoConformidadeToolStripMenuItem"
        Me.MotivosNãoConformidadeToolStripMenuItem.Size = New System.Drawing.Size(236, 38)
        Me.MotivosNãoConformidadeToolStripMenuItem.Text = "Motivos não Conformidade"
        '
        'ValidadesToolStripMenuItem
        '
        Me.ValidadesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlteraçãoDeValidadesToolStripMenuItem1})
        Me.ValidadesToolStripMenuItem.Name = "ValidadesToolStripMenuItem"
        Me.ValidadesToolStripMenuItem.Size = New System.Drawing.Size(236, 38)
        Me.ValidadesToolStripMenuItem.Text = "Validades"
        '
        'AlteraçãoDeValidadesToolStripMenuItem1
        '
        Me.AlteraçãoDeValidadesToolStripMenuItem1.Name = "AlteraçãoDeValidadesToolStripMenuItem1"
        Me.AlteraçãoDeValidadesToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.AlteraçãoDeValidadesToolStripMenuItem1.Text = "Alteração de Validades"
        '
        'Movimentos
        '
        Me.Movimentos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mov_Recepcao, Me.Tbl_Desenhos, Me.Mov_Produção, Me.Mov_Armazem, Me.Mov_Expedição})
        Me.Movimentos.Name = "Movimentos"
        Me.Movimentos.Size = New System.Drawing.Size(86, 22)
        Me.Movimentos.Text = "Movimentos"
        '
        'Mov_Recepcao
        '
        Me.Mov_Recepcao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mov_Rec_Entradas, Me.Mov_Rec_DevFornecedor})
        Me.Mov_Recepcao.Image = CType(resources.GetObject("Mov_Recepcao.Image"), System.Drawing.Image)
        Me.Mov_Recepcao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Recepcao.Name = "Mov_Recepcao"
        Me.Mov_Recepcao.Size = New System.Drawing.Size(139, 34)
        Me.Mov_Recepcao.Text = "Recepção"
        '
        'Mov_Rec_Entradas
        '
        Me.Mov_Rec_Entradas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mov_Rec_Ent_MatPrima, Me.Mov_Rec_Ent_PecasCliente})
        Me.Mov_Rec_Entradas.Image = CType(resources.GetObject("Mov_Rec_Entradas.Image"), System.Drawing.Image)
        Me.Mov_Rec_Entradas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Rec_Entradas.Name = "Mov_Rec_Entradas"
        Me.Mov_Rec_Entradas.Size = New System.Drawing.Size(217, 32)
        Me.Mov_Rec_Entradas.Tag = ""
        Me.Mov_Rec_Entradas.Text = "Entradas"
        '
        'Mov_Rec_Ent_MatPrima
        '
        Me.Mov_Rec_Ent_MatPrima.Image = CType(resources.GetObject("Mov_Rec_Ent_MatPrima.Image"), System.Drawing.Image)
        Me.Mov_Rec_Ent_MatPrima.Name = "Mov_Rec_Ent_MatPrima"
        Me.Mov_Rec_Ent_MatPrima.Size = New System.Drawing.Size(177, 38)
        Me.Mov_Rec_Ent_MatPrima.Tag = "Botao_Entradas_For"
        Me.Mov_Rec_Ent_MatPrima.Text = "Matéria Prima"
        '
        'Mov_Rec_Ent_PecasCliente
        '
        Me.Mov_Rec_Ent_PecasCliente.Image = CType(resources.GetObject("Mov_Rec_Ent_PecasCliente.Image"), System.Drawing.Image)
        Me.Mov_Rec_Ent_PecasCliente.Name = "Mov_Rec_Ent_PecasCliente"
        Me.Mov_Rec_Ent_PecasCliente.Size = New System.Drawing.Size(177, 38)
        Me.Mov_Rec_Ent_PecasCliente.Tag = "Botao_Entradas_Cli"
        Me.Mov_Rec_Ent_PecasCliente.Text = "Peças do Cliente"
        '
        'Mov_Rec_DevFornecedor
        '
        Me.Mov_Rec_DevFornecedor.Image = CType(resources.GetObject("Mov_Rec_DevFornecedor.Image"), System.Drawing.Image)
        Me.Mov_Rec_DevFornecedor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Rec_DevFornecedor.Name = "Mov_Rec_DevFornecedor"
        Me.Mov_Rec_DevFornecedor.Size = New System.Drawing.Size(217, 32)
        Me.Mov_Rec_DevFornecedor.Tag = ""
        Me.Mov_Rec_DevFornecedor.Text = "Devoluções a Fornecedor"
        '
        'Tbl_Desenhos
        '
        Me.Tbl_Desenhos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersõesToolStripMenuItem, Me.AtribuirQuadroToolStripMenuItem, Me.TintaToolStripMenuItem, Me.AmostrasToolStripMenuItem, Me.QualidadeToolStripMenuItem, Me.ProduçãoAmostrasToolStripMenuItem, Me.AmostrasSublimaçãoToolStripMenuItem})
        Me.Tbl_Desenhos.Image = CType(resources.GetObject("Tbl_Desenhos.Image"), System.Drawing.Image)
        Me.Tbl_Desenhos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_Desenhos.Name = "Tbl_Desenhos"
        Me.Tbl_Desenhos.Size = New System.Drawing.Size(139, 34)
        Me.Tbl_Desenhos.Text = "Amostras"
        '
        'VersõesToolStripMenuItem
        '
        Me.VersõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CriarDesenhosToolStripMenuItem, Me.GerirDesenhosToolStripMenuItem, Me.ListaDesenhosToolStripMenuItem})
        Me.VersõesToolStripMenuItem.Image = CType(resources.GetObject("VersõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VersõesToolStripMenuItem.Name = "VersõesToolStripMenuItem"
        Me.VersõesToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.VersõesToolStripMenuItem.Text = "Desenhos"
        '
        'CriarDesenhosToolStripMenuItem
        '
        Me.CriarDesenhosToolStripMenuItem.Image = CType(resources.GetObject("CriarDesenhosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CriarDesenhosToolStripMenuItem.Name = "CriarDesenhosToolStripMenuItem"
        Me.CriarDesenhosToolStripMenuItem.Size = New System.Drawing.Size(169, 38)
        Me.CriarDesenhosToolStripMenuItem.Text = "Criar Desenhos"
        '
        'GerirDesenhosToolStripMenuItem
        '
        Me.GerirDesenhosToolStripMenuItem.Image = CType(resources.GetObject("GerirDesenhosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GerirDesenhosToolStripMenuItem.Name = "GerirDesenhosToolStripMenuItem"
        Me.GerirDesenhosToolStripMenuItem.Size = New System.Drawing.Size(169, 38)
        Me.GerirDesenhosToolStripMenuItem.Text = "Gerir Desenhos"
        '
        'ListaDesenhosToolStripMenuItem
        '
        Me.ListaDesenhosToolStripMenuItem.Name = "ListaDesenhosToolStripMenuItem"
        Me.ListaDesenhosToolStripMenuItem.Size = New System.Drawing.Size(169, 38)
        Me.ListaDesenhosToolStripMenuItem.Text = "Lista Desenhos"
        '
        'AtribuirQuadroToolStripMenuItem
        '
        Me.AtribuirQuadroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CriarQuadrosToolStripMenuItem, Me.AtribuirQuadrosToolStripMenuItem})
        Me.AtribuirQuadroToolStripMenuItem.Image = CType(resources.GetObject("AtribuirQuadroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AtribuirQuadroToolStripMenuItem.Name = "AtribuirQuadroToolStripMenuItem"
        Me.AtribuirQuadroToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.AtribuirQuadroToolStripMenuItem.Text = "Gravura"
        '
        'CriarQuadrosToolStripMenuItem
        '
        Me.CriarQuadrosToolStripMenuItem.Image = CType(resources.GetObject("CriarQuadrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CriarQuadrosToolStripMenuItem.Name = "CriarQuadrosToolStripMenuItem"
        Me.CriarQuadrosToolStripMenuItem.Size = New System.Drawing.Size(178, 38)
        Me.CriarQuadrosToolStripMenuItem.Text = "Criar Quadros"
        '
        'AtribuirQuadrosToolStripMenuItem
        '
        Me.AtribuirQuadrosToolStripMenuItem.Image = CType(resources.GetObject("AtribuirQuadrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AtribuirQuadrosToolStripMenuItem.Name = "AtribuirQuadrosToolStripMenuItem"
        Me.AtribuirQuadrosToolStripMenuItem.Size = New System.Drawing.Size(178, 38)
        Me.AtribuirQuadrosToolStripMenuItem.Text = "Atribuir Quadros"
        '
        'TintaToolStripMenuItem
        '
        Me.TintaToolStripMenuItem.Image = CType(resources.GetObject("TintaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TintaToolStripMenuItem.Name = "TintaToolStripMenuItem"
        Me.TintaToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.TintaToolStripMenuItem.Tag = "Tbl_Amo_Formulas"
        Me.TintaToolStripMenuItem.Text = "Criar Fórmulas"
        '
        'AmostrasToolStripMenuItem
        '
        Me.AmostrasToolStripMenuItem.Image = CType(resources.GetObject("AmostrasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AmostrasToolStripMenuItem.Name = "AmostrasToolStripMenuItem"
        Me.AmostrasToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.AmostrasToolStripMenuItem.Text = "Amostras"
        '
        'QualidadeToolStripMenuItem
        '
        Me.QualidadeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvaliarVersõesToolStripMenuItem})
        Me.QualidadeToolStripMenuItem.Image = CType(resources.GetObject("QualidadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.QualidadeToolStripMenuItem.Name = "QualidadeToolStripMenuItem"
        Me.QualidadeToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.QualidadeToolStripMenuItem.Text = "Qualidade"
        '
        'AvaliarVersõesToolStripMenuItem
        '
        Me.AvaliarVersõesToolStripMenuItem.Image = CType(resources.GetObject("AvaliarVersõesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AvaliarVersõesToolStripMenuItem.Name = "AvaliarVersõesToolStripMenuItem"
        Me.AvaliarVersõesToolStripMenuItem.Size = New System.Drawing.Size(168, 38)
        Me.AvaliarVersõesToolStripMenuItem.Text = "Avaliar Versões"
        '
        'ProduçãoAmostrasToolStripMenuItem
        '
        Me.ProduçãoAmostrasToolStripMenuItem.Name = "ProduçãoAmostrasToolStripMenuItem"
        Me.ProduçãoAmostrasToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.ProduçãoAmostrasToolStripMenuItem.Text = "Produção Amostras"
        '
        'AmostrasSublimaçãoToolStripMenuItem
        '
        Me.AmostrasSublimaçãoToolStripMenuItem.Name = "AmostrasSublimaçãoToolStripMenuItem"
        Me.AmostrasSublimaçãoToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.AmostrasSublimaçãoToolStripMenuItem.Text = "Amostras Sublimação"
        '
        'Mov_Produção
        '
        Me.Mov_Produção.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mov_Prod_PreparaMaq, Me.Mov_Prod_IniEstampagem, Me.Mov_Prod_EntEstufa, Me.Mov_Prod_SaidaEstufa, Me.Mov_Prod_LibertaMaq, Me.PausasToolStripMenuItem, Me.ControloQtdsToolStripMenuItem, Me.ControloDeTintasEmProduçãoToolStripMenuItem, Me.LocalizaçãoQuadrosToolStripMenuItem})
        Me.Mov_Produção.Image = CType(resources.GetObject("Mov_Produção.Image"), System.Drawing.Image)
        Me.Mov_Produção.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Produção.Name = "Mov_Produção"
        Me.Mov_Produção.Size = New System.Drawing.Size(139, 34)
        Me.Mov_Produção.Text = "Produção"
        '
        'Mov_Prod_PreparaMaq
        '
        Me.Mov_Prod_PreparaMaq.Image = CType(resources.GetObject("Mov_Prod_PreparaMaq.Image"), System.Drawing.Image)
        Me.Mov_Prod_PreparaMaq.Name = "Mov_Prod_PreparaMaq"
        Me.Mov_Prod_PreparaMaq.Size = New System.Drawing.Size(262, 38)
        Me.Mov_Prod_PreparaMaq.Text = "Preparação da Máquina"
        '
        'Mov_Prod_IniEstampagem
        '
        Me.Mov_Prod_IniEstampagem.Image = CType(resources.GetObject("Mov_Prod_IniEstampagem.Image"), System.Drawing.Image)
        Me.Mov_Prod_IniEstampagem.Name = "Mov_Prod_IniEstampagem"
        Me.Mov_Prod_IniEstampagem.Size = New System.Drawing.Size(262, 38)
        Me.Mov_Prod_IniEstampagem.Text = "Inicio Estampagem"
        '
        'Mov_Prod_EntEstufa
        '
        Me.Mov_Prod_EntEstufa.Image = CType(resources.GetObject("Mov_Prod_EntEstufa.Image"), System.Drawing.Image)
        Me.Mov_Prod_EntEstufa.Name = "Mov_Prod_EntEstufa"
        Me.Mov_Prod_EntEstufa.Size = New System.Drawing.Size(262, 38)
        Me.Mov_Prod_EntEstufa.Tag = "Botao_Prod_EntEstufa"
        Me.Mov_Prod_EntEstufa.Text = "Entrada Estufa"
        '
        'Mov_Prod_SaidaEstufa
        '
        Me.Mov_Prod_SaidaEstufa.Image = CType(resources.GetObject("Mov_Prod_SaidaEstufa.Image"), System.Drawing.Image)
        Me.Mov_Prod_SaidaEstufa.Name = "Mov_Prod_SaidaEstufa"
        Me.Mov_Prod_SaidaEstufa.Size = New System.Drawing.Size(262, 38)
        Me.Mov_Prod_SaidaEstufa.Tag = "Botao_Prod_SaidaEstufa"
        Me.Mov_Prod_SaidaEstufa.Text = "Finalização Estufa"
        '
        'Mov_Prod_LibertaMaq
        '
        Me.Mov_Prod_LibertaMaq.Image = CType(resources.GetObject("Mov_Prod_LibertaMaq.Image"), System.Drawing.Image)
        Me.Mov_Prod_LibertaMaq.Name = "Mov_Prod_LibertaMaq"
        Me.Mov_Prod_LibertaMaq.Size = New System.Drawing.Size(262, 38)
        Me.Mov_Prod_LibertaMaq.Text = "Libertar Máquina"
        '
        'PausasToolStripMenuItem
        '
        Me.PausasToolStripMenuItem.Name = "PausasToolStripMenuItem"
        Me.PausasToolStripMenuItem.Size = New System.Drawing.Size(262, 38)
        Me.PausasToolStripMenuItem.Text = "Pausas"
        '
        'ControloQtdsToolStripMenuItem
        '
        Me.ControloQtdsToolStripMenuItem.Name = "ControloQtdsToolStripMenuItem"
        Me.ControloQtdsToolStripMenuItem.Size = New System.Drawing.Size(262, 38)
        Me.ControloQtdsToolStripMenuItem.Text = "Controlo Qtds."
        '
        'ControloDeTintasEmProduçãoToolStripMenuItem
        '
        Me.ControloDeTintasEmProduçãoToolStripMenuItem.Name = "ControloDeTintasEmProduçãoToolStripMenuItem"
        Me.ControloDeTintasEmProduçãoToolStripMenuItem.Size = New System.Drawing.Size(262, 38)
        Me.ControloDeTintasEmProduçãoToolStripMenuItem.Text = "Controlo de Tintas em Produção"
        '
        'LocalizaçãoQuadrosToolStripMenuItem
        '
        Me.LocalizaçãoQuadrosToolStripMenuItem.Name = "LocalizaçãoQuadrosToolStripMenuItem"
        Me.LocalizaçãoQuadrosToolStripMenuItem.Size = New System.Drawing.Size(262, 38)
        Me.LocalizaçãoQuadrosToolStripMenuItem.Text = "Localização Quadros"
        '
        'Mov_Armazem
        '
        Me.Mov_Armazem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mov_Arm_TransfArmazem, Me.ManutençãoEtiquetasToolStripMenuItem, Me.TransferênciaParaProduçãoToolStripMenuItem})
        Me.Mov_Armazem.Image = CType(resources.GetObject("Mov_Armazem.Image"), System.Drawing.Image)
        Me.Mov_Armazem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Armazem.Name = "Mov_Armazem"
        Me.Mov_Armazem.Size = New System.Drawing.Size(139, 34)
        Me.Mov_Armazem.Text = "Armazem"
        '
        'Mov_Arm_TransfArmazem
        '
        Me.Mov_Arm_TransfArmazem.Image = CType(resources.GetObject("Mov_Arm_TransfArmazem.Image"), System.Drawing.Image)
        Me.Mov_Arm_TransfArmazem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Arm_TransfArmazem.Name = "Mov_Arm_TransfArmazem"
        Me.Mov_Arm_TransfArmazem.Size = New System.Drawing.Size(240, 38)
        Me.Mov_Arm_TransfArmazem.Tag = "Botao_Tranf_Armazem"
        Me.Mov_Arm_TransfArmazem.Text = "Transferências de Armazém"
        '
        'ManutençãoEtiquetasToolStripMenuItem
        '
        Me.ManutençãoEtiquetasToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ManutençãoEtiquetasToolStripMenuItem.Name = "ManutençãoEtiquetasToolStripMenuItem"
        Me.ManutençãoEtiquetasToolStripMenuItem.Size = New System.Drawing.Size(240, 38)
        Me.ManutençãoEtiquetasToolStripMenuItem.Text = "Manutenção Etiquetas"
        '
        'TransferênciaParaProduçãoToolStripMenuItem
        '
        Me.TransferênciaParaProduçãoToolStripMenuItem.Image = CType(resources.GetObject("TransferênciaParaProduçãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TransferênciaParaProduçãoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TransferênciaParaProduçãoToolStripMenuItem.Name = "TransferênciaParaProduçãoToolStripMenuItem"
        Me.TransferênciaParaProduçãoToolStripMenuItem.Size = New System.Drawing.Size(240, 38)
        Me.TransferênciaParaProduçãoToolStripMenuItem.Text = "Transferência para Produção"
        '
        'Mov_Expedição
        '
        Me.Mov_Expedição.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mov_Exp_Expedicao, Me.Mov_Exp_DevClientes, Me.VendasToolStripMenuItem})
        Me.Mov_Expedição.Image = CType(resources.GetObject("Mov_Expedição.Image"), System.Drawing.Image)
        Me.Mov_Expedição.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Expedição.Name = "Mov_Expedição"
        Me.Mov_Expedição.Size = New System.Drawing.Size(139, 34)
        Me.Mov_Expedição.Text = "Expedição"
        '
        'Mov_Exp_Expedicao
        '
        Me.Mov_Exp_Expedicao.Image = CType(resources.GetObject("Mov_Exp_Expedicao.Image"), System.Drawing.Image)
        Me.Mov_Exp_Expedicao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Exp_Expedicao.Name = "Mov_Exp_Expedicao"
        Me.Mov_Exp_Expedicao.Size = New System.Drawing.Size(203, 34)
        Me.Mov_Exp_Expedicao.Tag = "Botao_Picking_Expedicao"
        Me.Mov_Exp_Expedicao.Text = "Picking de Expedição"
        '
        'Mov_Exp_DevClientes
        '
        Me.Mov_Exp_DevClientes.Image = CType(resources.GetObject("Mov_Exp_DevClientes.Image"), System.Drawing.Image)
        Me.Mov_Exp_DevClientes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Exp_DevClientes.Name = "Mov_Exp_DevClientes"
        Me.Mov_Exp_DevClientes.Size = New System.Drawing.Size(203, 34)
        Me.Mov_Exp_DevClientes.Text = "Devolução de Clientes"
        '
        'VendasToolStripMenuItem
        '
        Me.VendasToolStripMenuItem.Name = "VendasToolStripMenuItem"
        Me.VendasToolStripMenuItem.Size = New System.Drawing.Size(203, 34)
        Me.VendasToolStripMenuItem.Text = "Vendas Mat. Prima"
        '
        'Consultas
        '
        Me.Consultas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cons_ConsultaStock, Me.Cons_ReimpressaoEtiquetas, Me.Cons_Mapas})
        Me.Consultas.Name = "Consultas"
        Me.Consultas.Size = New System.Drawing.Size(71, 22)
        Me.Consultas.Text = "Consultas"
        '
        'Cons_ConsultaStock
        '
        Me.Cons_ConsultaStock.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cons_Cons_ConsultasStock, Me.ManutençãoDeStockToolStripMenuItem})
        Me.Cons_ConsultaStock.Image = CType(resources.GetObject("Cons_ConsultaStock.Image"), System.Drawing.Image)
        Me.Cons_ConsultaStock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cons_ConsultaStock.Name = "Cons_ConsultaStock"
        Me.Cons_ConsultaStock.Size = New System.Drawing.Size(260, 32)
        Me.Cons_ConsultaStock.Text = "Consulta de Stock"
        '
        'Cons_Cons_ConsultasStock
        '
        Me.Cons_Cons_ConsultasStock.Image = CType(resources.GetObject("Cons_Cons_ConsultasStock.Image"), System.Drawing.Image)
        Me.Cons_Cons_ConsultasStock.Name = "Cons_Cons_ConsultasStock"
        Me.Cons_Cons_ConsultasStock.Size = New System.Drawing.Size(205, 38)
        Me.Cons_Cons_ConsultasStock.Tag = "Botao_Cons_ConsultasStock"
        Me.Cons_Cons_ConsultasStock.Text = "Consultas de Stock"
        '
        'ManutençãoDeStockToolStripMenuItem
        '
        Me.ManutençãoDeStockToolStripMenuItem.Image = CType(resources.GetObject("ManutençãoDeStockToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ManutençãoDeStockToolStripMenuItem.Name = "ManutençãoDeStockToolStripMenuItem"
        Me.ManutençãoDeStockToolStripMenuItem.Size = New System.Drawing.Size(205, 38)
        Me.ManutençãoDeStockToolStripMenuItem.Text = "Manutenção de Stock"
        '
        'Cons_ReimpressaoEtiquetas
        '
        Me.Cons_ReimpressaoEtiquetas.Image = CType(resources.GetObject("Cons_ReimpressaoEtiquetas.Image"), System.Drawing.Image)
        Me.Cons_ReimpressaoEtiquetas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cons_ReimpressaoEtiquetas.Name = "Cons_ReimpressaoEtiquetas"
        Me.Cons_ReimpressaoEtiquetas.Size = New System.Drawing.Size(260, 32)
        Me.Cons_ReimpressaoEtiquetas.Tag = ""
        Me.Cons_ReimpressaoEtiquetas.Text = "Consulta / Reimpressão Etiquetas"
        '
        'Cons_Mapas
        '
        Me.Cons_Mapas.Name = "Cons_Mapas"
        Me.Cons_Mapas.Size = New System.Drawing.Size(260, 32)
        Me.Cons_Mapas.Text = "Consulta de Mapas"
        '
        'Utilitarios
        '
        Me.Utilitarios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Util_Calculadora, Me.Util_X64, Me.Util_SelectImpressora, Me.EtiquetagemMPToolStripMenuItem, Me.EtiquetarProdutosToolStripMenuItem, Me.Util_EditarEtiquetas, Me.EnviaSMSToolStripMenuItem})
        Me.Utilitarios.Name = "Utilitarios"
        Me.Utilitarios.Size = New System.Drawing.Size(69, 22)
        Me.Utilitarios.Text = "Utilitários"
        '
        'Util_Calculadora
        '
        Me.Util_Calculadora.Image = CType(resources.GetObject("Util_Calculadora.Image"), System.Drawing.Image)
        Me.Util_Calculadora.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Util_Calculadora.Name = "Util_Calculadora"
        Me.Util_Calculadora.Size = New System.Drawing.Size(199, 42)
        Me.Util_Calculadora.Tag = ""
        Me.Util_Calculadora.Text = "Calculadora"
        '
        'Util_X64
        '
        Me.Util_X64.Image = CType(resources.GetObject("Util_X64.Image"), System.Drawing.Image)
        Me.Util_X64.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Util_X64.Name = "Util_X64"
        Me.Util_X64.Size = New System.Drawing.Size(199, 42)
        Me.Util_X64.Tag = ""
        Me.Util_X64.Text = "X64 Comunicações"
        '
        'Util_SelectImpressora
        '
        Me.Util_SelectImpressora.Image = CType(resources.GetObject("Util_SelectImpressora.Image"), System.Drawing.Image)
        Me.Util_SelectImpressora.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Util_SelectImpressora.Name = "Util_SelectImpressora"
        Me.Util_SelectImpressora.Size = New System.Drawing.Size(199, 42)
        Me.Util_SelectImpressora.Tag = ""
        Me.Util_SelectImpressora.Text = "Selecionar Impressora"
        '
        'EtiquetagemMPToolStripMenuItem
        '
        Me.EtiquetagemMPToolStripMenuItem.Name = "EtiquetagemMPToolStripMenuItem"
        Me.EtiquetagemMPToolStripMenuItem.Size = New System.Drawing.Size(199, 42)
        Me.EtiquetagemMPToolStripMenuItem.Text = "Etiquetar Mat. Primas"
        '
        'EtiquetarProdutosToolStripMenuItem
        '
        Me.EtiquetarProdutosToolStripMenuItem.Name = "EtiquetarProdutosToolStripMenuItem"
        Me.EtiquetarProdutosToolStripMenuItem.Size = New System.Drawing.Size(199, 42)
        Me.EtiquetarProdutosToolStripMenuItem.Text = "Etiquetar Produtos"
        '
        'Util_EditarEtiquetas
        '
        Me.Util_EditarEtiquetas.Image = CType(resources.GetObject("Util_EditarEtiquetas.Image"), System.Drawing.Image)
        Me.Util_EditarEtiquetas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Util_EditarEtiquetas.Name = "Util_EditarEtiquetas"
        Me.Util_EditarEtiquetas.Size = New System.Drawing.Size(199, 42)
        Me.Util_EditarEtiquetas.Text = "Editar Etiquetas"
        '
        'EnviaSMSToolStripMenuItem
        '
        Me.EnviaSMSToolStripMenuItem.Name = "EnviaSMSToolStripMenuItem"
        Me.EnviaSMSToolStripMenuItem.Size = New System.Drawing.Size(199, 42)
        Me.EnviaSMSToolStripMenuItem.Text = "Envia SMS"
        '
        'TimerRstDataHora
        '
        Me.TimerRstDataHora.Enabled = True
        Me.TimerRstDataHora.Interval = 1000
        '
        'TimerRstLembretes
        '
        Me.TimerRstLembretes.Enabled = True
        Me.TimerRstLembretes.Interval = 30000
        '
        'TimerInatividade
        '
        Me.TimerInatividade.Interval = 1000
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Botao_Exit, Me.Botao_Logoff, Me.ToolStripSeparator1, Me.Botao_Entradas_For, Me.Botao_Entradas_Cli, Me.ToolStripSeparator6, Me.Tbl_Amo_Formulas, Me.Botao_Tinta_Producao, Me.Mov_Transf_Prod, Me.ToolStripSeparator7, Me.Botao_Prod_EntEstufa, Me.Botao_Prod_SaidaEstufa, Me.ToolStripSeparator3, Me.Botao_Picking_Expedicao, Me.Botao_Cons_ConsultasStock, Me.Botao_Tranf_Armazem, Me.ToolStripSeparator2, Me.Botao_Toutch_On, Me.Botao_Touch_Off, Me.ToolStripSeparator8, Me.Botao_Balanca_On, Me.Botao_Balanca_Off, Me.ToolStripSeparator4, Me.ToolStripProgressBar1, Me.ToolStripSeparator5, Me.Balanca_Label})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(902, 53)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Botao_Exit
        '
        Me.Botao_Exit.AutoSize = False
        Me.Botao_Exit.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Botao_Exit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Exit.Image = CType(resources.GetObject("Botao_Exit.Image"), System.Drawing.Image)
        Me.Botao_Exit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Exit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Exit.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Exit.Name = "Botao_Exit"
        Me.Botao_Exit.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Exit.Text = "Fechar Aplicação"
        Me.Botao_Exit.ToolTipText = "Fecha Aplicação"
        '
        'Botao_Logoff
        '
        Me.Botao_Logoff.AutoSize = False
        Me.Botao_Logoff.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Logoff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Botao_Logoff.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Logoff.Image = CType(resources.GetObject("Botao_Logoff.Image"), System.Drawing.Image)
        Me.Botao_Logoff.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Logoff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Logoff.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Logoff.Name = "Botao_Logoff"
        Me.Botao_Logoff.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Logoff.Text = "Terminar Sessão"
        Me.Botao_Logoff.ToolTipText = "Termina Sessão"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(2)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 49)
        '
        'Botao_Entradas_For
        '
        Me.Botao_Entradas_For.AutoSize = False
        Me.Botao_Entradas_For.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Entradas_For.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Entradas_For.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Entradas_For.Image = CType(resources.GetObject("Botao_Entradas_For.Image"), System.Drawing.Image)
        Me.Botao_Entradas_For.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Entradas_For.ImageTransparentColor = System.Drawing.Color.White
        Me.Botao_Entradas_For.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Entradas_For.Name = "Botao_Entradas_For"
        Me.Botao_Entradas_For.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Botao_Entradas_For.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Entradas_For.Text = "Entradas Fornecedor"
        Me.Botao_Entradas_For.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Botao_Entradas_For.ToolTipText = "Entradas"
        '
        'Botao_Entradas_Cli
        '
        Me.Botao_Entradas_Cli.AutoSize = False
        Me.Botao_Entradas_Cli.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Entradas_Cli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Entradas_Cli.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Entradas_Cli.Image = CType(resources.GetObject("Botao_Entradas_Cli.Image"), System.Drawing.Image)
        Me.Botao_Entradas_Cli.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Entradas_Cli.ImageTransparentColor = System.Drawing.Color.White
        Me.Botao_Entradas_Cli.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Entradas_Cli.Name = "Botao_Entradas_Cli"
        Me.Botao_Entradas_Cli.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Botao_Entradas_Cli.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Entradas_Cli.Text = "Entradas Cliente"
        Me.Botao_Entradas_Cli.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Botao_Entradas_Cli.ToolTipText = "Entradas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AutoSize = False
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 49)
        '
        'Tbl_Amo_Formulas
        '
        Me.Tbl_Amo_Formulas.AutoSize = False
        Me.Tbl_Amo_Formulas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tbl_Amo_Formulas.Image = CType(resources.GetObject("Tbl_Amo_Formulas.Image"), System.Drawing.Image)
        Me.Tbl_Amo_Formulas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_Amo_Formulas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_Amo_Formulas.Name = "Tbl_Amo_Formulas"
        Me.Tbl_Amo_Formulas.Size = New System.Drawing.Size(50, 50)
        Me.Tbl_Amo_Formulas.Text = "ToolStripButton16"
        Me.Tbl_Amo_Formulas.ToolTipText = "Tintas"
        '
        'Botao_Tinta_Producao
        '
        Me.Botao_Tinta_Producao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Tinta_Producao.Image = My.Resources.Resources.balde_46p
        Me.Botao_Tinta_Producao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Tinta_Producao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Tinta_Producao.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Tinta_Producao.Name = "Botao_Tinta_Producao"
        Me.Botao_Tinta_Producao.Padding = New System.Windows.Forms.Padding(2)
        Me.Botao_Tinta_Producao.Size = New System.Drawing.Size(51, 49)
        Me.Botao_Tinta_Producao.Text = "Tinta Fórmulas"
        Me.Botao_Tinta_Producao.ToolTipText = "Tinta Produçao"
        '
        'Mov_Transf_Prod
        '
        Me.Mov_Transf_Prod.AutoSize = False
        Me.Mov_Transf_Prod.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Mov_Transf_Prod.Image = CType(resources.GetObject("Mov_Transf_Prod.Image"), System.Drawing.Image)
        Me.Mov_Transf_Prod.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Mov_Transf_Prod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Mov_Transf_Prod.Name = "Mov_Transf_Prod"
        Me.Mov_Transf_Prod.Size = New System.Drawing.Size(50, 50)
        Me.Mov_Transf_Prod.Text = "ToolStripButton16"
        Me.Mov_Transf_Prod.ToolTipText = "Tintas"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(2)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 49)
        '
        'Botao_Prod_EntEstufa
        '
        Me.Botao_Prod_EntEstufa.AutoSize = False
        Me.Botao_Prod_EntEstufa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Prod_EntEstufa.Image = CType(resources.GetObject("Botao_Prod_EntEstufa.Image"), System.Drawing.Image)
        Me.Botao_Prod_EntEstufa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Botao_Prod_EntEstufa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Prod_EntEstufa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Prod_EntEstufa.Name = "Botao_Prod_EntEstufa"
        Me.Botao_Prod_EntEstufa.Size = New System.Drawing.Size(50, 50)
        Me.Botao_Prod_EntEstufa.Text = "ToolStripButton19"
        Me.Botao_Prod_EntEstufa.ToolTipText = "Entrada Estufa"
        '
        'Botao_Prod_SaidaEstufa
        '
        Me.Botao_Prod_SaidaEstufa.AutoSize = False
        Me.Botao_Prod_SaidaEstufa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Prod_SaidaEstufa.Image = CType(resources.GetObject("Botao_Prod_SaidaEstufa.Image"), System.Drawing.Image)
        Me.Botao_Prod_SaidaEstufa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Botao_Prod_SaidaEstufa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Prod_SaidaEstufa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Prod_SaidaEstufa.Name = "Botao_Prod_SaidaEstufa"
        Me.Botao_Prod_SaidaEstufa.Size = New System.Drawing.Size(50, 50)
        Me.Botao_Prod_SaidaEstufa.Text = "ToolStripButton20"
        Me.Botao_Prod_SaidaEstufa.ToolTipText = "Controle de Qualidade"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(2)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 49)
        '
        'Botao_Picking_Expedicao
        '
        Me.Botao_Picking_Expedicao.AutoSize = False
        Me.Botao_Picking_Expedicao.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Picking_Expedicao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Botao_Picking_Expedicao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Picking_Expedicao.Image = CType(resources.GetObject("Botao_Picking_Expedicao.Image"), System.Drawing.Image)
        Me.Botao_Picking_Expedicao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Picking_Expedicao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Picking_Expedicao.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Picking_Expedicao.Name = "Botao_Picking_Expedicao"
        Me.Botao_Picking_Expedicao.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Picking_Expedicao.Text = "Picking de Expedição"
        Me.Botao_Picking_Expedicao.ToolTipText = "Picking de Expedição"
        '
        'Botao_Cons_ConsultasStock
        '
        Me.Botao_Cons_ConsultasStock.AutoSize = False
        Me.Botao_Cons_ConsultasStock.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Cons_ConsultasStock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Cons_ConsultasStock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Cons_ConsultasStock.Image = CType(resources.GetObject("Botao_Cons_ConsultasStock.Image"), System.Drawing.Image)
        Me.Botao_Cons_ConsultasStock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Cons_ConsultasStock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Cons_ConsultasStock.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Cons_ConsultasStock.Name = "Botao_Cons_ConsultasStock"
        Me.Botao_Cons_ConsultasStock.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Cons_ConsultasStock.Text = "Transferências de Armazém"
        Me.Botao_Cons_ConsultasStock.ToolTipText = "Transferências de Armazém"
        '
        'Botao_Tranf_Armazem
        '
        Me.Botao_Tranf_Armazem.AutoSize = False
        Me.Botao_Tranf_Armazem.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Tranf_Armazem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Tranf_Armazem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Tranf_Armazem.Image = CType(resources.GetObject("Botao_Tranf_Armazem.Image"), System.Drawing.Image)
        Me.Botao_Tranf_Armazem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Tranf_Armazem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Tranf_Armazem.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Tranf_Armazem.Name = "Botao_Tranf_Armazem"
        Me.Botao_Tranf_Armazem.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Tranf_Armazem.Text = "Transferências de Armazém"
        Me.Botao_Tranf_Armazem.ToolTipText = "Transferências de Armazém"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(2)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 49)
        '
        'Botao_Toutch_On
        '
        Me.Botao_Toutch_On.AutoSize = False
        Me.Botao_Toutch_On.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Toutch_On.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Toutch_On.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Toutch_On.Image = CType(resources.GetObject("Botao_Toutch_On.Image"), System.Drawing.Image)
        Me.Botao_Toutch_On.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Toutch_On.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Toutch_On.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Toutch_On.Name = "Botao_Toutch_On"
        Me.Botao_Toutch_On.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Toutch_On.Text = "Touch Ligado"
        Me.Botao_Toutch_On.ToolTipText = "Desliga Teclado no Ecrã"
        Me.Botao_Toutch_On.Visible = False
        '
        'Botao_Touch_Off
        '
        Me.Botao_Touch_Off.AutoSize = False
        Me.Botao_Touch_Off.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Touch_Off.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Touch_Off.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Touch_Off.Image = CType(resources.GetObject("Botao_Touch_Off.Image"), System.Drawing.Image)
        Me.Botao_Touch_Off.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Touch_Off.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Touch_Off.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Touch_Off.Name = "Botao_Touch_Off"
        Me.Botao_Touch_Off.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Touch_Off.Text = "Touch Desligado"
        Me.Botao_Touch_Off.ToolTipText = "Activa Teclado no Ecrã"
        Me.Botao_Touch_Off.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 53)
        '
        'Botao_Balanca_On
        '
        Me.Botao_Balanca_On.AutoSize = False
        Me.Botao_Balanca_On.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Balanca_On.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Balanca_On.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Balanca_On.Image = My.Resources.Resources.balanca_on_52
        Me.Botao_Balanca_On.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Balanca_On.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Balanca_On.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Balanca_On.Name = "Botao_Balanca_On"
        Me.Botao_Balanca_On.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Balanca_On.Text = "ToolStripButton1"
        Me.Botao_Balanca_On.ToolTipText = "Desliga a balança"
        Me.Botao_Balanca_On.Visible = False
        '
        'Botao_Balanca_Off
        '
        Me.Botao_Balanca_Off.AutoSize = False
        Me.Botao_Balanca_Off.BackColor = System.Drawing.Color.Transparent
        Me.Botao_Balanca_Off.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Botao_Balanca_Off.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Botao_Balanca_Off.Image = My.Resources.Resources.balanca_off_52
        Me.Botao_Balanca_Off.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Botao_Balanca_Off.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Botao_Balanca_Off.Margin = New System.Windows.Forms.Padding(2)
        Me.Botao_Balanca_Off.Name = "Botao_Balanca_Off"
        Me.Botao_Balanca_Off.Size = New System.Drawing.Size(52, 52)
        Me.Botao_Balanca_Off.Text = "ToolStripButton4"
        Me.Botao_Balanca_Off.ToolTipText = "Liga a balança"
        Me.Botao_Balanca_Off.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 53)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.BackColor = System.Drawing.Color.Linen
        Me.ToolStripProgressBar1.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(25, 4)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 53)
        '
        'Balanca_Label
        '
        Me.Balanca_Label.Name = "Balanca_Label"
        Me.Balanca_Label.Size = New System.Drawing.Size(13, 50)
        Me.Balanca_Label.Text = "0"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowPrintToFile = False
        Me.PrintDialog1.UseEXDialog = True
        '
        'TimerBalanca
        '
        Me.TimerBalanca.Interval = 500
        '
        'FormRst0Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(902, 576)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(907, 582)
        Me.Name = "FormRst0Principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TRACE - Software Integrado de Rastreabilidade - V3"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSAPLinkOFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSAPLinkON, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

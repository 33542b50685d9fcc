Partial Class FormRst3Planeamento

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.pnlMaquinas = New Panel()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        Me.Panel1 = New Panel()
        Me.flpMaquinas = New FlowLayoutPanel()
        Me.Panel2 = New Panel()
        Me.lblMaquina = New Label()
        Me.pnlPlaneamento = New Panel()
        Me.pnlDesenhosPlanear = New Panel()
        Me.Label19 = New Label()
        Me.Panel15 = New Panel()
        Me.Panel14 = New Panel()
        Me.Panel16 = New Panel()
        Me.Label18 = New Label()
        Me.TableLayoutPanel13 = New TableLayoutPanel()
        Me.pnlLinha = New Panel()
        Me.Panel18 = New Panel()
        Me.ToolStrip1 = New ToolStrip()
        Me.tsbNovoDoc = New ToolStripButton()
        Me.tlpCabOrdem = New TableLayoutPanel()
        Me.cbDocumento = New ComboBox()
        Me.cbEmpresa = New ComboBox()
        Me.Label9 = New Label()
        Me.Label7 = New Label()
        Me.Label5 = New Label()
        Me.Label3 = New Label()
        Me.cbAno = New ComboBox()
        Me.txtNumero = New TextBox()
        Me.Panel17 = New Panel()
        Me.Label1 = New Label()
        Me.tsbDocAnterior = New ToolStripButton()
        Me.tsbDocSeguinte = New ToolStripButton()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.tsbGuardarDoc = New ToolStripButton()
        Me.tsbEliminarDoc = New ToolStripButton()
        Me.ckbEliminado = New CheckBox()
        Me.txtStrNumero = New TextBox()
        Me.Panel20 = New Panel()
        Me.Label10 = New Label()
        Me.cbCliente = New ComboBox()
        Me.txtNomeCliente = New TextBox()
        Me.flpCamadas = New FlowLayoutPanel()
        Me.Label11 = New Label()
        Me.cbDesenhos = New ComboBox()
        Me.txtQtdPrevista = New TextBox()
        Me.lblDesenho = New Label()
        Me.cbReferencias = New ComboBox()
        Me.Label20 = New Label()
        Me.cbMaquina = New ComboBox()
        Me.lblDuracao = New Label()
        Me.Label25 = New Label()
        Me.nudSetup = New NumericUpDown()
        Me.Label24 = New Label()
        Me.Label23 = New Label()
        Me.txtQtdPecasHoras = New TextBox()
        Me.Label22 = New Label()
        Me.dtpInicio = New DateTimePicker()
        Me.Label21 = New Label()
        Me.dtpFim = New DateTimePicker()
        Me.Label26 = New Label()
        Me.Label27 = New Label()
        Me.lblQtdCamadas = New Label()
        Me.flpOrdens = New FlowLayoutPanel()
        Me.lblLargQuadro = New Label()
        Me.lblAltQuadro = New Label()
        Me.picDesenho = New PictureBox()
        Me.lblTamanhosDesenho = New Label()
        Me.Label2 = New Label()
        Me.lblHash = New Label()
        Me.ToolStripButton1 = New ToolStripButton()
        Me.tsbFinalizarOrdem = New ToolStripButton()
        Me.btnMaqs = New Button()
        Me.tss1 = New ToolStripSeparator()
        Me.lblQtdFalta = New Label()
        Me.Label4 = New Label()
        Me.chkMaquinas = New CheckBox()
        Me.lblStamp = New Label()
        Me.tsbAssociarProd = New ToolStripButton()
        Me.chkUltimaProducao = New CheckBox()
        Me.Label6 = New Label()
        Me.cbEncomendas = New DevExpress.XtraEditors.ComboBox()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "Média Anterior"
        Me.SimpleButton1.Location = New System.Drawing.Point(370, 60)
        Me.SimpleButton1.Size = New System.Drawing.Size(120, 28)
        Me.pnlLinha.Controls.Add(Me.SimpleButton1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        '
        'pnlMaquinas
        '
        Me.pnlMaquinas.Name = "pnlMaquinas"
        Me.pnlMaquinas.Height = 60
        Me.pnlMaquinas.Dock = System.Windows.Forms.DockStyle.Top
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel2.AutoScroll = True
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 260)
        Me.Panel1.AutoScroll = True
        '
        'flpMaquinas
        '
        Me.flpMaquinas.Name = "flpMaquinas"
        Me.flpMaquinas.AutoScroll = True
        Me.flpMaquinas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMaquinas.Controls.Add(Me.flpMaquinas)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 260)
        Me.Panel2.AutoScroll = True
        '
        'lblMaquina
        '
        Me.lblMaquina.Name = "lblMaquina"
        Me.lblMaquina.Text = ""
        Me.lblMaquina.Height = 30
        Me.lblMaquina.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMaquina.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblMaquina.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPlaneamento
        '
        Me.pnlPlaneamento.Name = "pnlPlaneamento"
        Me.pnlPlaneamento.Width = 560
        Me.pnlPlaneamento.Dock = System.Windows.Forms.DockStyle.Right
        '
        'pnlDesenhosPlanear
        '
        Me.pnlDesenhosPlanear.Name = "pnlDesenhosPlanear"
        Me.pnlDesenhosPlanear.Size = New System.Drawing.Size(420, 260)
        Me.pnlDesenhosPlanear.AutoScroll = True
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Desenhos a Planear"
        Me.Label19.AutoSize = True
        '
        'Panel15
        '
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(420, 260)
        Me.Panel15.AutoScroll = True
        '
        'Panel14
        '
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Location = New System.Drawing.Point(6, 78)
        Me.Panel14.Size = New System.Drawing.Size(700, 300)
        '
        'Panel16
        '
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(420, 260)
        Me.Panel16.AutoScroll = True
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Tamanhos"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(0, 126)
        Me.Panel14.Controls.Add(Me.Label18)
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel13.AutoScroll = True
        '
        'pnlLinha
        '
        Me.pnlLinha.Name = "pnlLinha"
        Me.pnlLinha.Location = New System.Drawing.Point(6, 384)
        Me.pnlLinha.Size = New System.Drawing.Size(700, 130)
        '
        'Panel18
        '
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(420, 260)
        Me.Panel18.AutoScroll = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbNovoDoc
        '
        Me.tsbNovoDoc.Name = "tsbNovoDoc"
        Me.tsbNovoDoc.Text = "Novo"
        Me.tsbNovoDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbNovoDoc)
        '
        'tlpCabOrdem
        '
        Me.tlpCabOrdem.Name = "tlpCabOrdem"
        Me.tlpCabOrdem.Location = New System.Drawing.Point(6, 6)
        Me.tlpCabOrdem.Size = New System.Drawing.Size(700, 30)
        Me.tlpCabOrdem.ColumnCount = 8
        Me.tlpCabOrdem.RowCount = 1
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCabOrdem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        '
        'cbDocumento
        '
        Me.cbDocumento.Name = "cbDocumento"
        Me.cbDocumento.Size = New System.Drawing.Size(120, 22)
        '
        'cbEmpresa
        '
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(140, 22)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Número"
        Me.Label9.AutoSize = True
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Documento"
        Me.Label7.AutoSize = True
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Empresa"
        Me.Label5.AutoSize = True
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Ano"
        Me.Label3.AutoSize = True
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        '
        'cbAno
        '
        Me.cbAno.Name = "cbAno"
        Me.cbAno.Size = New System.Drawing.Size(80, 22)
        '
        'txtNumero
        '
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(80, 22)
        Me.tlpCabOrdem.Controls.Add(Me.Label3, 0, 0)
        Me.tlpCabOrdem.Controls.Add(Me.cbAno, 1, 0)
        Me.tlpCabOrdem.Controls.Add(Me.Label5, 2, 0)
        Me.tlpCabOrdem.Controls.Add(Me.cbEmpresa, 3, 0)
        Me.tlpCabOrdem.Controls.Add(Me.Label7, 4, 0)
        Me.tlpCabOrdem.Controls.Add(Me.cbDocumento, 5, 0)
        Me.tlpCabOrdem.Controls.Add(Me.Label9, 6, 0)
        Me.tlpCabOrdem.Controls.Add(Me.txtNumero, 7, 0)
        '
        'Panel17
        '
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Location = New System.Drawing.Point(6, 42)
        Me.Panel17.Size = New System.Drawing.Size(700, 30)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nº Ordem"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 7)
        Me.Panel17.Controls.Add(Me.Label1)
        '
        'tsbDocAnterior
        '
        Me.tsbDocAnterior.Name = "tsbDocAnterior"
        Me.tsbDocAnterior.Text = "Anterior"
        Me.tsbDocAnterior.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbDocAnterior)
        '
        'tsbDocSeguinte
        '
        Me.tsbDocSeguinte.Name = "tsbDocSeguinte"
        Me.tsbDocSeguinte.Text = "Seguinte"
        Me.tsbDocSeguinte.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbDocSeguinte)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStrip1.Items.Add(Me.ToolStripSeparator1)
        '
        'tsbGuardarDoc
        '
        Me.tsbGuardarDoc.Name = "tsbGuardarDoc"
        Me.tsbGuardarDoc.Text = "Guardar"
        Me.tsbGuardarDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbGuardarDoc)
        '
        'tsbEliminarDoc
        '
        Me.tsbEliminarDoc.Name = "tsbEliminarDoc"
        Me.tsbEliminarDoc.Text = "Eliminar"
        Me.tsbEliminarDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbEliminarDoc)
        '
        'ckbEliminado
        '
        Me.ckbEliminado.Name = "ckbEliminado"
        Me.ckbEliminado.Text = "Eliminado"
        Me.ckbEliminado.AutoSize = True
        Me.ckbEliminado.Enabled = False
        Me.ckbEliminado.Location = New System.Drawing.Point(240, 5)
        Me.Panel17.Controls.Add(Me.ckbEliminado)
        '
        'txtStrNumero
        '
        Me.txtStrNumero.Name = "txtStrNumero"
        Me.txtStrNumero.Size = New System.Drawing.Size(150, 22)
        Me.txtStrNumero.ReadOnly = True
        Me.txtStrNumero.Location = New System.Drawing.Point(75, 3)
        Me.Panel17.Controls.Add(Me.txtStrNumero)
        '
        'Panel20
        '
        Me.Panel20.Name = "Panel20"
        Me.Panel20.AutoScroll = True
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Controls.Add(Me.tlpCabOrdem)
        Me.Panel20.Controls.Add(Me.Panel17)
        Me.Panel20.Controls.Add(Me.Panel14)
        Me.Panel20.Controls.Add(Me.pnlLinha)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Cliente"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(0, 6)
        Me.Panel14.Controls.Add(Me.Label10)
        '
        'cbCliente
        '
        Me.cbCliente.Name = "cbCliente"
        Me.cbCliente.Size = New System.Drawing.Size(100, 22)
        Me.cbCliente.Location = New System.Drawing.Point(90, 3)
        Me.Panel14.Controls.Add(Me.cbCliente)
        '
        'txtNomeCliente
        '
        Me.txtNomeCliente.Name = "txtNomeCliente"
        Me.txtNomeCliente.Size = New System.Drawing.Size(300, 22)
        Me.txtNomeCliente.ReadOnly = True
        Me.txtNomeCliente.Location = New System.Drawing.Point(196, 3)
        Me.Panel14.Controls.Add(Me.txtNomeCliente)
        '
        'flpCamadas
        '
        Me.flpCamadas.Name = "flpCamadas"
        Me.flpCamadas.Location = New System.Drawing.Point(0, 222)
        Me.flpCamadas.Size = New System.Drawing.Size(690, 72)
        Me.flpCamadas.AutoScroll = True
        Me.Panel14.Controls.Add(Me.flpCamadas)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Referência"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(0, 66)
        Me.Panel14.Controls.Add(Me.Label11)
        '
        'cbDesenhos
        '
        Me.cbDesenhos.Name = "cbDesenhos"
        Me.cbDesenhos.Size = New System.Drawing.Size(160, 22)
        Me.cbDesenhos.Location = New System.Drawing.Point(90, 33)
        Me.Panel14.Controls.Add(Me.cbDesenhos)
        '
        'txtQtdPrevista
        '
        Me.txtQtdPrevista.Name = "txtQtdPrevista"
        Me.txtQtdPrevista.Size = New System.Drawing.Size(100, 22)
        Me.txtQtdPrevista.Location = New System.Drawing.Point(90, 63)
        Me.pnlLinha.Controls.Add(Me.txtQtdPrevista)
        '
        'lblDesenho
        '
        Me.lblDesenho.Name = "lblDesenho"
        Me.lblDesenho.Text = "Desenho"
        Me.lblDesenho.AutoSize = True
        Me.lblDesenho.Location = New System.Drawing.Point(0, 36)
        Me.Panel14.Controls.Add(Me.lblDesenho)
        '
        'cbReferencias
        '
        Me.cbReferencias.Name = "cbReferencias"
        Me.cbReferencias.Size = New System.Drawing.Size(160, 22)
        Me.cbReferencias.Location = New System.Drawing.Point(90, 63)
        Me.Panel14.Controls.Add(Me.cbReferencias)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Máquina"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(0, 6)
        Me.pnlLinha.Controls.Add(Me.Label20)
        '
        'cbMaquina
        '
        Me.cbMaquina.Name = "cbMaquina"
        Me.cbMaquina.Size = New System.Drawing.Size(200, 22)
        Me.cbMaquina.Location = New System.Drawing.Point(90, 3)
        Me.pnlLinha.Controls.Add(Me.cbMaquina)
        '
        'lblDuracao
        '
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.Text = ""
        Me.lblDuracao.AutoSize = True
        Me.lblDuracao.Location = New System.Drawing.Point(390, 96)
        Me.pnlLinha.Controls.Add(Me.lblDuracao)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Setup (min)"
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(300, 36)
        Me.pnlLinha.Controls.Add(Me.Label25)
        '
        'nudSetup
        '
        Me.nudSetup.Name = "nudSetup"
        Me.nudSetup.Size = New System.Drawing.Size(80, 22)
        Me.nudSetup.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudSetup.Location = New System.Drawing.Point(390, 33)
        Me.pnlLinha.Controls.Add(Me.nudSetup)
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Qtd. Prevista"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(0, 66)
        Me.pnlLinha.Controls.Add(Me.Label24)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Peças/Hora"
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(200, 66)
        Me.pnlLinha.Controls.Add(Me.Label23)
        '
        'txtQtdPecasHoras
        '
        Me.txtQtdPecasHoras.Name = "txtQtdPecasHoras"
        Me.txtQtdPecasHoras.Size = New System.Drawing.Size(80, 22)
        Me.txtQtdPecasHoras.Location = New System.Drawing.Point(280, 63)
        Me.pnlLinha.Controls.Add(Me.txtQtdPecasHoras)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Início"
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(0, 36)
        Me.pnlLinha.Controls.Add(Me.Label22)
        '
        'dtpInicio
        '
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(200, 22)
        Me.dtpInicio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpInicio.CustomFormat = "dd-MM-yyyy HH:mm"
        Me.dtpInicio.Location = New System.Drawing.Point(90, 33)
        Me.pnlLinha.Controls.Add(Me.dtpInicio)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Fim"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(0, 96)
        Me.pnlLinha.Controls.Add(Me.Label21)
        '
        'dtpFim
        '
        Me.dtpFim.Name = "dtpFim"
        Me.dtpFim.Size = New System.Drawing.Size(200, 22)
        Me.dtpFim.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFim.CustomFormat = "dd-MM-yyyy HH:mm"
        Me.dtpFim.Location = New System.Drawing.Point(90, 93)
        Me.pnlLinha.Controls.Add(Me.dtpFim)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Duração"
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(300, 96)
        Me.pnlLinha.Controls.Add(Me.Label26)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Camadas"
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(0, 174)
        Me.Panel14.Controls.Add(Me.Label27)
        '
        'lblQtdCamadas
        '
        Me.lblQtdCamadas.Name = "lblQtdCamadas"
        Me.lblQtdCamadas.Text = ""
        Me.lblQtdCamadas.AutoSize = True
        Me.lblQtdCamadas.Location = New System.Drawing.Point(90, 174)
        Me.Panel14.Controls.Add(Me.lblQtdCamadas)
        '
        'flpOrdens
        '
        Me.flpOrdens.Name = "flpOrdens"
        Me.flpOrdens.AutoScroll = True
        Me.flpOrdens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPlaneamento.Controls.Add(Me.flpOrdens)
        Me.pnlPlaneamento.Controls.Add(Me.lblMaquina)
        '
        'lblLargQuadro
        '
        Me.lblLargQuadro.Name = "lblLargQuadro"
        Me.lblLargQuadro.Text = ""
        Me.lblLargQuadro.AutoSize = True
        Me.lblLargQuadro.Location = New System.Drawing.Point(90, 198)
        Me.Panel14.Controls.Add(Me.lblLargQuadro)
        '
        'lblAltQuadro
        '
        Me.lblAltQuadro.Name = "lblAltQuadro"
        Me.lblAltQuadro.Text = ""
        Me.lblAltQuadro.AutoSize = True
        Me.lblAltQuadro.Location = New System.Drawing.Point(170, 198)
        Me.Panel14.Controls.Add(Me.lblAltQuadro)
        '
        'picDesenho
        '
        Me.picDesenho.Name = "picDesenho"
        Me.picDesenho.Location = New System.Drawing.Point(520, 33)
        Me.picDesenho.Size = New System.Drawing.Size(170, 170)
        Me.picDesenho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.picDesenho)
        '
        'lblTamanhosDesenho
        '
        Me.lblTamanhosDesenho.Name = "lblTamanhosDesenho"
        Me.lblTamanhosDesenho.Text = ""
        Me.lblTamanhosDesenho.AutoSize = True
        Me.lblTamanhosDesenho.Location = New System.Drawing.Point(90, 126)
        Me.Panel14.Controls.Add(Me.lblTamanhosDesenho)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Quadro (L / A)"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 198)
        Me.Panel14.Controls.Add(Me.Label2)
        '
        'lblHash
        '
        Me.lblHash.Name = "lblHash"
        Me.lblHash.Text = ""
        Me.lblHash.AutoSize = True
        Me.lblHash.ForeColor = System.Drawing.Color.Gray
        Me.lblHash.Location = New System.Drawing.Point(340, 7)
        Me.Panel17.Controls.Add(Me.lblHash)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = ""
        Me.ToolStripButton1.Visible = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.ToolStripButton1)
        '
        'tsbFinalizarOrdem
        '
        Me.tsbFinalizarOrdem.Name = "tsbFinalizarOrdem"
        Me.tsbFinalizarOrdem.Text = "Finalizar Ordem"
        Me.tsbFinalizarOrdem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbFinalizarOrdem)
        '
        'btnMaqs
        '
        Me.btnMaqs.Name = "btnMaqs"
        Me.btnMaqs.Text = "Máquinas"
        Me.btnMaqs.Width = 90
        Me.btnMaqs.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlMaquinas.Controls.Add(Me.btnMaqs)
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.ToolStrip1.Items.Add(Me.tss1)
        '
        'lblQtdFalta
        '
        Me.lblQtdFalta.Name = "lblQtdFalta"
        Me.lblQtdFalta.Text = ""
        Me.lblQtdFalta.AutoSize = True
        Me.lblQtdFalta.Location = New System.Drawing.Point(90, 150)
        Me.Panel14.Controls.Add(Me.lblQtdFalta)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Por Estampar"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 150)
        Me.Panel14.Controls.Add(Me.Label4)
        '
        'chkMaquinas
        '
        Me.chkMaquinas.Name = "chkMaquinas"
        Me.chkMaquinas.Text = "Todas as máquinas"
        Me.chkMaquinas.AutoSize = True
        Me.chkMaquinas.Location = New System.Drawing.Point(300, 5)
        Me.pnlLinha.Controls.Add(Me.chkMaquinas)
        '
        'lblStamp
        '
        Me.lblStamp.Name = "lblStamp"
        Me.lblStamp.Text = ""
        Me.lblStamp.AutoSize = True
        Me.lblStamp.ForeColor = System.Drawing.Color.Gray
        Me.lblStamp.Location = New System.Drawing.Point(560, 7)
        Me.Panel17.Controls.Add(Me.lblStamp)
        '
        'tsbAssociarProd
        '
        Me.tsbAssociarProd.Name = "tsbAssociarProd"
        Me.tsbAssociarProd.Text = "Associar Produção"
        Me.tsbAssociarProd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbAssociarProd)
        '
        'chkUltimaProducao
        '
        Me.chkUltimaProducao.Name = "chkUltimaProducao"
        Me.chkUltimaProducao.Text = "Última Produção"
        Me.chkUltimaProducao.AutoSize = True
        Me.chkUltimaProducao.Location = New System.Drawing.Point(500, 65)
        Me.pnlLinha.Controls.Add(Me.chkUltimaProducao)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Encomenda"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 96)
        Me.Panel14.Controls.Add(Me.Label6)
        '
        'cbEncomendas
        '
        Me.cbEncomendas.Name = "cbEncomendas"
        Me.cbEncomendas.Size = New System.Drawing.Size(160, 22)
        Me.cbEncomendas.Location = New System.Drawing.Point(90, 93)
        Me.Panel14.Controls.Add(Me.cbEncomendas)
        '
        'FormRst3Planeamento
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.pnlPlaneamento)
        Me.Controls.Add(Me.pnlMaquinas)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FormRst3Planeamento"
        Me.Text = "Planeamento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

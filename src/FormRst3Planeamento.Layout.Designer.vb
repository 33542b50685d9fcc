Partial Class FormRst3Planeamento

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        Me.SimpleButton1.Text = "1"
        Me.SimpleButton1.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.SimpleButton1)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel1)
        '
        'pnlMaquinas
        '
        Me.pnlMaquinas.Name = "pnlMaquinas"
        Me.pnlMaquinas.Size = New System.Drawing.Size(420, 260)
        Me.pnlMaquinas.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlMaquinas)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel2.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel2)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 260)
        Me.Panel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel1)
        '
        'flpMaquinas
        '
        Me.flpMaquinas.Name = "flpMaquinas"
        Me.flpMaquinas.Size = New System.Drawing.Size(640, 300)
        Me.flpMaquinas.AutoScroll = True
        PainelEcra.Controls.Add(Me.flpMaquinas)
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 260)
        Me.Panel2.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel2)
        '
        'lblMaquina
        '
        Me.lblMaquina.Name = "lblMaquina"
        Me.lblMaquina.Text = "Maquina"
        Me.lblMaquina.AutoSize = True
        PainelEcra.Controls.Add(Me.lblMaquina)
        '
        'pnlPlaneamento
        '
        Me.pnlPlaneamento.Name = "pnlPlaneamento"
        Me.pnlPlaneamento.Size = New System.Drawing.Size(420, 260)
        Me.pnlPlaneamento.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlPlaneamento)
        '
        'pnlDesenhosPlanear
        '
        Me.pnlDesenhosPlanear.Name = "pnlDesenhosPlanear"
        Me.pnlDesenhosPlanear.Size = New System.Drawing.Size(420, 260)
        Me.pnlDesenhosPlanear.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlDesenhosPlanear)
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "19"
        Me.Label19.AutoSize = True
        PainelEcra.Controls.Add(Me.Label19)
        '
        'Panel15
        '
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(420, 260)
        Me.Panel15.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel15)
        '
        'Panel14
        '
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(420, 260)
        Me.Panel14.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel14)
        '
        'Panel16
        '
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(420, 260)
        Me.Panel16.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel16)
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "18"
        Me.Label18.AutoSize = True
        PainelEcra.Controls.Add(Me.Label18)
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(420, 260)
        Me.TableLayoutPanel13.AutoScroll = True
        PainelEcra.Controls.Add(Me.TableLayoutPanel13)
        '
        'pnlLinha
        '
        Me.pnlLinha.Name = "pnlLinha"
        Me.pnlLinha.Size = New System.Drawing.Size(420, 260)
        Me.pnlLinha.AutoScroll = True
        PainelEcra.Controls.Add(Me.pnlLinha)
        '
        'Panel18
        '
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(420, 260)
        Me.Panel18.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel18)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.Controls.Add(Me.ToolStrip1)
        '
        'tsbNovoDoc
        '
        Me.tsbNovoDoc.Name = "tsbNovoDoc"
        Me.tsbNovoDoc.Text = "Novo Doc"
        Me.tsbNovoDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbNovoDoc)
        '
        'tlpCabOrdem
        '
        Me.tlpCabOrdem.Name = "tlpCabOrdem"
        Me.tlpCabOrdem.Size = New System.Drawing.Size(420, 260)
        Me.tlpCabOrdem.AutoScroll = True
        PainelEcra.Controls.Add(Me.tlpCabOrdem)
        '
        'cbDocumento
        '
        Me.cbDocumento.Name = "cbDocumento"
        Me.cbDocumento.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbDocumento)
        '
        'cbEmpresa
        '
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbEmpresa)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "9"
        Me.Label9.AutoSize = True
        PainelEcra.Controls.Add(Me.Label9)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "7"
        Me.Label7.AutoSize = True
        PainelEcra.Controls.Add(Me.Label7)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "3"
        Me.Label3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label3)
        '
        'cbAno
        '
        Me.cbAno.Name = "cbAno"
        Me.cbAno.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbAno)
        '
        'txtNumero
        '
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtNumero)
        '
        'Panel17
        '
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(420, 260)
        Me.Panel17.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel17)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'tsbDocAnterior
        '
        Me.tsbDocAnterior.Name = "tsbDocAnterior"
        Me.tsbDocAnterior.Text = "Doc Anterior"
        Me.tsbDocAnterior.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbDocAnterior)
        '
        'tsbDocSeguinte
        '
        Me.tsbDocSeguinte.Name = "tsbDocSeguinte"
        Me.tsbDocSeguinte.Text = "Doc Seguinte"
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
        Me.tsbGuardarDoc.Text = "Guardar Doc"
        Me.tsbGuardarDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbGuardarDoc)
        '
        'tsbEliminarDoc
        '
        Me.tsbEliminarDoc.Name = "tsbEliminarDoc"
        Me.tsbEliminarDoc.Text = "Eliminar Doc"
        Me.tsbEliminarDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbEliminarDoc)
        '
        'ckbEliminado
        '
        Me.ckbEliminado.Name = "ckbEliminado"
        Me.ckbEliminado.Text = "ckb Eliminado"
        Me.ckbEliminado.AutoSize = True
        PainelEcra.Controls.Add(Me.ckbEliminado)
        '
        'txtStrNumero
        '
        Me.txtStrNumero.Name = "txtStrNumero"
        Me.txtStrNumero.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtStrNumero)
        '
        'Panel20
        '
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(420, 260)
        Me.Panel20.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel20)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "10"
        Me.Label10.AutoSize = True
        PainelEcra.Controls.Add(Me.Label10)
        '
        'cbCliente
        '
        Me.cbCliente.Name = "cbCliente"
        Me.cbCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbCliente)
        '
        'txtNomeCliente
        '
        Me.txtNomeCliente.Name = "txtNomeCliente"
        Me.txtNomeCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtNomeCliente)
        '
        'flpCamadas
        '
        Me.flpCamadas.Name = "flpCamadas"
        Me.flpCamadas.Size = New System.Drawing.Size(640, 300)
        Me.flpCamadas.AutoScroll = True
        PainelEcra.Controls.Add(Me.flpCamadas)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "11"
        Me.Label11.AutoSize = True
        PainelEcra.Controls.Add(Me.Label11)
        '
        'cbDesenhos
        '
        Me.cbDesenhos.Name = "cbDesenhos"
        Me.cbDesenhos.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbDesenhos)
        '
        'txtQtdPrevista
        '
        Me.txtQtdPrevista.Name = "txtQtdPrevista"
        Me.txtQtdPrevista.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtQtdPrevista)
        '
        'lblDesenho
        '
        Me.lblDesenho.Name = "lblDesenho"
        Me.lblDesenho.Text = "Desenho"
        Me.lblDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.lblDesenho)
        '
        'cbReferencias
        '
        Me.cbReferencias.Name = "cbReferencias"
        Me.cbReferencias.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbReferencias)
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "20"
        Me.Label20.AutoSize = True
        PainelEcra.Controls.Add(Me.Label20)
        '
        'cbMaquina
        '
        Me.cbMaquina.Name = "cbMaquina"
        Me.cbMaquina.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbMaquina)
        '
        'lblDuracao
        '
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.Text = "Duracao"
        Me.lblDuracao.AutoSize = True
        PainelEcra.Controls.Add(Me.lblDuracao)
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "25"
        Me.Label25.AutoSize = True
        PainelEcra.Controls.Add(Me.Label25)
        '
        'nudSetup
        '
        Me.nudSetup.Name = "nudSetup"
        Me.nudSetup.Size = New System.Drawing.Size(100, 22)
        PainelEcra.Controls.Add(Me.nudSetup)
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
        'txtQtdPecasHoras
        '
        Me.txtQtdPecasHoras.Name = "txtQtdPecasHoras"
        Me.txtQtdPecasHoras.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.txtQtdPecasHoras)
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "22"
        Me.Label22.AutoSize = True
        PainelEcra.Controls.Add(Me.Label22)
        '
        'dtpInicio
        '
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.dtpInicio)
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "21"
        Me.Label21.AutoSize = True
        PainelEcra.Controls.Add(Me.Label21)
        '
        'dtpFim
        '
        Me.dtpFim.Name = "dtpFim"
        Me.dtpFim.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.dtpFim)
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "26"
        Me.Label26.AutoSize = True
        PainelEcra.Controls.Add(Me.Label26)
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "27"
        Me.Label27.AutoSize = True
        PainelEcra.Controls.Add(Me.Label27)
        '
        'lblQtdCamadas
        '
        Me.lblQtdCamadas.Name = "lblQtdCamadas"
        Me.lblQtdCamadas.Text = "Qtd Camadas"
        Me.lblQtdCamadas.AutoSize = True
        PainelEcra.Controls.Add(Me.lblQtdCamadas)
        '
        'flpOrdens
        '
        Me.flpOrdens.Name = "flpOrdens"
        Me.flpOrdens.Size = New System.Drawing.Size(640, 300)
        Me.flpOrdens.AutoScroll = True
        PainelEcra.Controls.Add(Me.flpOrdens)
        '
        'lblLargQuadro
        '
        Me.lblLargQuadro.Name = "lblLargQuadro"
        Me.lblLargQuadro.Text = "Larg Quadro"
        Me.lblLargQuadro.AutoSize = True
        PainelEcra.Controls.Add(Me.lblLargQuadro)
        '
        'lblAltQuadro
        '
        Me.lblAltQuadro.Name = "lblAltQuadro"
        Me.lblAltQuadro.Text = "Alt Quadro"
        Me.lblAltQuadro.AutoSize = True
        PainelEcra.Controls.Add(Me.lblAltQuadro)
        '
        'picDesenho
        '
        Me.picDesenho.Name = "picDesenho"
        Me.picDesenho.Size = New System.Drawing.Size(140, 140)
        PainelEcra.Controls.Add(Me.picDesenho)
        '
        'lblTamanhosDesenho
        '
        Me.lblTamanhosDesenho.Name = "lblTamanhosDesenho"
        Me.lblTamanhosDesenho.Text = "Tamanhos Desenho"
        Me.lblTamanhosDesenho.AutoSize = True
        PainelEcra.Controls.Add(Me.lblTamanhosDesenho)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'lblHash
        '
        Me.lblHash.Name = "lblHash"
        Me.lblHash.Text = "Hash"
        Me.lblHash.AutoSize = True
        PainelEcra.Controls.Add(Me.lblHash)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "1"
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
        Me.btnMaqs.Text = "Maqs"
        Me.btnMaqs.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnMaqs)
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.ToolStrip1.Items.Add(Me.tss1)
        '
        'lblQtdFalta
        '
        Me.lblQtdFalta.Name = "lblQtdFalta"
        Me.lblQtdFalta.Text = "Qtd Falta"
        Me.lblQtdFalta.AutoSize = True
        PainelEcra.Controls.Add(Me.lblQtdFalta)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "4"
        Me.Label4.AutoSize = True
        PainelEcra.Controls.Add(Me.Label4)
        '
        'chkMaquinas
        '
        Me.chkMaquinas.Name = "chkMaquinas"
        Me.chkMaquinas.Text = "Maquinas"
        Me.chkMaquinas.AutoSize = True
        PainelEcra.Controls.Add(Me.chkMaquinas)
        '
        'lblStamp
        '
        Me.lblStamp.Name = "lblStamp"
        Me.lblStamp.Text = "Stamp"
        Me.lblStamp.AutoSize = True
        PainelEcra.Controls.Add(Me.lblStamp)
        '
        'tsbAssociarProd
        '
        Me.tsbAssociarProd.Name = "tsbAssociarProd"
        Me.tsbAssociarProd.Text = "Associar Prod"
        Me.tsbAssociarProd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip1.Items.Add(Me.tsbAssociarProd)
        '
        'chkUltimaProducao
        '
        Me.chkUltimaProducao.Name = "chkUltimaProducao"
        Me.chkUltimaProducao.Text = "Ultima Producao"
        Me.chkUltimaProducao.AutoSize = True
        PainelEcra.Controls.Add(Me.chkUltimaProducao)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'cbEncomendas
        '
        Me.cbEncomendas.Name = "cbEncomendas"
        Me.cbEncomendas.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.cbEncomendas)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'FormRst3Planeamento
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "FormRst3Planeamento"
        Me.Text = "Planeamento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

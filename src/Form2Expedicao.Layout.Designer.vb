Partial Class Form2Expedicao

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FluxoCliente As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoExpedicao As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Dim FluxoPicking As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelCliente = New System.Windows.Forms.Label()
        Me.LabelObra = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxMatricula = New System.Windows.Forms.TextBox()
        Me.TextBoxNumExpedicao = New System.Windows.Forms.TextBox()
        Me.TextBoxDocERP = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelClientes = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanelExpedicoesPendentes = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridViewResPecasPorExp = New System.Windows.Forms.DataGridView()
        Me.FlowLayoutPanelCarrosParaExpedir = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBoxSSCC = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonExpedirProducao = New System.Windows.Forms.Button()
        Me.ButtonExpedirCarro = New System.Windows.Forms.Button()
        Me.DataGridViewSSCCExpedidos = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxNomeCliente = New System.Windows.Forms.TextBox()
        Me.TextBoxCodCliente = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelNumCarro = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridViewConferenciaSSCCsExpedidos = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewDetalheSSCCsParaExpedir = New System.Windows.Forms.DataGridView()
        Me.TextBoxObs = New System.Windows.Forms.TextBox()
        Me.DataGridViewResumoEntrega = New System.Windows.Forms.DataGridView()
        Me.ButtonEliminarSSCC = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxTpDoc = New System.Windows.Forms.ComboBox()
        Me.TextBoxPesoBase = New System.Windows.Forms.TextBox()
        Me.LabelPesoBase = New System.Windows.Forms.Label()
        Me.TextBoxPeso = New System.Windows.Forms.TextBox()
        Me.LabelPeso = New System.Windows.Forms.Label()
        Me.TextBoxPesoRef = New System.Windows.Forms.TextBox()
        Me.LabelPesoRef = New System.Windows.Forms.Label()
        Me.btnPalete = New System.Windows.Forms.Button()
        Me.btnCarro = New System.Windows.Forms.Button()
        Me.TextBoxQtd = New System.Windows.Forms.TextBox()
        Me.LabelTamanho = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TimerBalanca = New System.Windows.Forms.Timer(Me.components)
        Me.LabelNecessarioPesagem = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1280, 745)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.SplitterDistance = 300
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Cliente"
        Me.GroupBox3.Size = New System.Drawing.Size(300, 110)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        '
        'LabelCliente
        '
        Me.LabelCliente.Name = "LabelCliente"
        Me.LabelCliente.Text = "Cliente"
        Me.LabelCliente.AutoSize = True
        '
        'LabelObra
        '
        Me.LabelObra.Name = "LabelObra"
        Me.LabelObra.Text = ""
        Me.LabelObra.AutoSize = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Expedição"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 260)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TextBoxMatricula
        '
        Me.TextBoxMatricula.Name = "TextBoxMatricula"
        Me.TextBoxMatricula.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxNumExpedicao
        '
        Me.TextBoxNumExpedicao.Name = "TextBoxNumExpedicao"
        Me.TextBoxNumExpedicao.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxDocERP
        '
        Me.TextBoxDocERP.Name = "TextBoxDocERP"
        Me.TextBoxDocERP.Size = New System.Drawing.Size(180, 22)
        '
        'Label66
        '
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "Nº Doc. ERP"
        Me.Label66.AutoSize = True
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "Matrícula"
        Me.Label65.AutoSize = True
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "Nº Expedição"
        Me.Label64.AutoSize = True
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.FlowLayoutPanelClientes.AutoScroll = True
        Me.FlowLayoutPanelClientes.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Expedições Pendentes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanelExpedicoesPendentes
        '
        Me.FlowLayoutPanelExpedicoesPendentes.Name = "FlowLayoutPanelExpedicoesPendentes"
        Me.FlowLayoutPanelExpedicoesPendentes.AutoScroll = True
        Me.FlowLayoutPanelExpedicoesPendentes.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Resumo"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Height = 55
        Me.TableLayoutPanel3.ColumnCount = 9
        Me.TableLayoutPanel3.RowCount = 1
        '
        'Button17
        '
        Me.Button17.Name = "Button17"
        Me.Button17.Text = "Anular Expedição"
        Me.Button17.Size = New System.Drawing.Size(130, 45)
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Nova Expedição"
        Me.Button6.Size = New System.Drawing.Size(130, 45)
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Sair"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Fechar Expedição"
        Me.Button11.Size = New System.Drawing.Size(130, 45)
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.Text = ""
        Me.Button12.Size = New System.Drawing.Size(130, 45)
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "Atualizar"
        Me.Button13.Size = New System.Drawing.Size(130, 45)
        '
        'Button14
        '
        Me.Button14.Name = "Button14"
        Me.Button14.Text = "Limpar"
        Me.Button14.Size = New System.Drawing.Size(130, 45)
        '
        'Button15
        '
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "Resumo"
        Me.Button15.Size = New System.Drawing.Size(130, 45)
        '
        'Button16
        '
        Me.Button16.Name = "Button16"
        Me.Button16.Text = "Imprimir Lista"
        Me.Button16.Size = New System.Drawing.Size(130, 45)
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Expedir"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridViewResPecasPorExp
        '
        Me.DataGridViewResPecasPorExp.Name = "DataGridViewResPecasPorExp"
        Me.DataGridViewResPecasPorExp.Height = 220
        Me.DataGridViewResPecasPorExp.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridViewResPecasPorExp.ReadOnly = True
        Me.DataGridViewResPecasPorExp.AllowUserToAddRows = False
        '
        'FlowLayoutPanelCarrosParaExpedir
        '
        Me.FlowLayoutPanelCarrosParaExpedir.Name = "FlowLayoutPanelCarrosParaExpedir"
        Me.FlowLayoutPanelCarrosParaExpedir.AutoScroll = True
        Me.FlowLayoutPanelCarrosParaExpedir.Height = 70
        Me.FlowLayoutPanelCarrosParaExpedir.Dock = System.Windows.Forms.DockStyle.Top
        '
        'TextBoxSSCC
        '
        Me.TextBoxSSCC.Name = "TextBoxSSCC"
        Me.TextBoxSSCC.Size = New System.Drawing.Size(180, 22)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "SSCC"
        Me.Label1.AutoSize = True
        '
        'ButtonExpedirProducao
        '
        Me.ButtonExpedirProducao.Name = "ButtonExpedirProducao"
        Me.ButtonExpedirProducao.Text = "Expedir Produção"
        Me.ButtonExpedirProducao.Size = New System.Drawing.Size(130, 45)
        '
        'ButtonExpedirCarro
        '
        Me.ButtonExpedirCarro.Name = "ButtonExpedirCarro"
        Me.ButtonExpedirCarro.Text = "Expedir Carro"
        Me.ButtonExpedirCarro.Size = New System.Drawing.Size(130, 45)
        '
        'DataGridViewSSCCExpedidos
        '
        Me.DataGridViewSSCCExpedidos.Name = "DataGridViewSSCCExpedidos"
        Me.DataGridViewSSCCExpedidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewSSCCExpedidos.ReadOnly = True
        Me.DataGridViewSSCCExpedidos.AllowUserToAddRows = False
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nome"
        Me.Label2.AutoSize = True
        '
        'TextBoxNomeCliente
        '
        Me.TextBoxNomeCliente.Name = "TextBoxNomeCliente"
        Me.TextBoxNomeCliente.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxCodCliente
        '
        Me.TextBoxCodCliente.Name = "TextBoxCodCliente"
        Me.TextBoxCodCliente.Size = New System.Drawing.Size(180, 22)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Carro"
        Me.Label4.AutoSize = True
        '
        'LabelNumCarro
        '
        Me.LabelNumCarro.Name = "LabelNumCarro"
        Me.LabelNumCarro.Text = ""
        Me.LabelNumCarro.AutoSize = True
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Obs."
        Me.Label3.AutoSize = True
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "SSCCs expedidos"
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        '
        'DataGridViewConferenciaSSCCsExpedidos
        '
        Me.DataGridViewConferenciaSSCCsExpedidos.Name = "DataGridViewConferenciaSSCCsExpedidos"
        Me.DataGridViewConferenciaSSCCsExpedidos.Size = New System.Drawing.Size(640, 260)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.AutoScroll = True
        Me.Panel1.Height = 110
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Size = New System.Drawing.Size(970, 600)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.SplitterDistance = 480
        '
        'DataGridViewDetalheSSCCsParaExpedir
        '
        Me.DataGridViewDetalheSSCCsParaExpedir.Name = "DataGridViewDetalheSSCCsParaExpedir"
        Me.DataGridViewDetalheSSCCsParaExpedir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDetalheSSCCsParaExpedir.ReadOnly = True
        Me.DataGridViewDetalheSSCCsParaExpedir.AllowUserToAddRows = False
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.Size = New System.Drawing.Size(260, 80)
        Me.TextBoxObs.Multiline = True
        '
        'DataGridViewResumoEntrega
        '
        Me.DataGridViewResumoEntrega.Name = "DataGridViewResumoEntrega"
        Me.DataGridViewResumoEntrega.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewResumoEntrega.ReadOnly = True
        Me.DataGridViewResumoEntrega.AllowUserToAddRows = False
        '
        'ButtonEliminarSSCC
        '
        Me.ButtonEliminarSSCC.Name = "ButtonEliminarSSCC"
        Me.ButtonEliminarSSCC.Text = "Eliminar SSCC"
        Me.ButtonEliminarSSCC.Size = New System.Drawing.Size(130, 45)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Tipo Doc."
        Me.Label6.AutoSize = True
        '
        'ComboBoxTpDoc
        '
        Me.ComboBoxTpDoc.Name = "ComboBoxTpDoc"
        Me.ComboBoxTpDoc.Size = New System.Drawing.Size(180, 22)
        '
        'TextBoxPesoBase
        '
        Me.TextBoxPesoBase.Name = "TextBoxPesoBase"
        Me.TextBoxPesoBase.Size = New System.Drawing.Size(90, 22)
        '
        'LabelPesoBase
        '
        Me.LabelPesoBase.Name = "LabelPesoBase"
        Me.LabelPesoBase.Text = "Peso Base"
        Me.LabelPesoBase.AutoSize = True
        '
        'TextBoxPeso
        '
        Me.TextBoxPeso.Name = "TextBoxPeso"
        Me.TextBoxPeso.Size = New System.Drawing.Size(90, 22)
        '
        'LabelPeso
        '
        Me.LabelPeso.Name = "LabelPeso"
        Me.LabelPeso.Text = "Peso"
        Me.LabelPeso.AutoSize = True
        '
        'TextBoxPesoRef
        '
        Me.TextBoxPesoRef.Name = "TextBoxPesoRef"
        Me.TextBoxPesoRef.Size = New System.Drawing.Size(90, 22)
        '
        'LabelPesoRef
        '
        Me.LabelPesoRef.Name = "LabelPesoRef"
        Me.LabelPesoRef.Text = "Peso Ref."
        Me.LabelPesoRef.AutoSize = True
        '
        'btnPalete
        '
        Me.btnPalete.Name = "btnPalete"
        Me.btnPalete.Text = "Palete"
        Me.btnPalete.Size = New System.Drawing.Size(130, 45)
        '
        'btnCarro
        '
        Me.btnCarro.Name = "btnCarro"
        Me.btnCarro.Text = "Carro"
        Me.btnCarro.Size = New System.Drawing.Size(130, 45)
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.Size = New System.Drawing.Size(90, 22)
        '
        'LabelTamanho
        '
        Me.LabelTamanho.Name = "LabelTamanho"
        Me.LabelTamanho.Text = ""
        Me.LabelTamanho.AutoSize = True
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "Qtd"
        Me.Label59.AutoSize = True
        '
        'TimerBalanca
        '
        Me.TimerBalanca.Interval = 500
        '
        'LabelNecessarioPesagem
        '
        Me.LabelNecessarioPesagem.Name = "LabelNecessarioPesagem"
        Me.LabelNecessarioPesagem.Text = ""
        Me.LabelNecessarioPesagem.AutoSize = True
        Me.LabelNecessarioPesagem.Visible = False
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        '
        'FluxoCliente
        '
        FluxoCliente.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoCliente.Name = "FluxoCliente"
        Me.GroupBox3.Controls.Add(FluxoCliente)
        FluxoCliente.Controls.Add(Me.LabelCliente)
        FluxoCliente.Controls.Add(Me.TextBoxCodCliente)
        FluxoCliente.SetFlowBreak(Me.TextBoxCodCliente, True)
        FluxoCliente.Controls.Add(Me.Label2)
        FluxoCliente.Controls.Add(Me.TextBoxNomeCliente)
        FluxoCliente.SetFlowBreak(Me.TextBoxNomeCliente, True)
        FluxoCliente.Controls.Add(Me.LabelObra)
        '
        'FluxoExpedicao
        '
        FluxoExpedicao.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoExpedicao.Name = "FluxoExpedicao"
        Me.GroupBox2.Controls.Add(FluxoExpedicao)
        FluxoExpedicao.Controls.Add(Me.Label64)
        FluxoExpedicao.Controls.Add(Me.TextBoxNumExpedicao)
        FluxoExpedicao.SetFlowBreak(Me.TextBoxNumExpedicao, True)
        FluxoExpedicao.Controls.Add(Me.Label65)
        FluxoExpedicao.Controls.Add(Me.TextBoxMatricula)
        FluxoExpedicao.SetFlowBreak(Me.TextBoxMatricula, True)
        FluxoExpedicao.Controls.Add(Me.Label6)
        FluxoExpedicao.Controls.Add(Me.ComboBoxTpDoc)
        FluxoExpedicao.SetFlowBreak(Me.ComboBoxTpDoc, True)
        FluxoExpedicao.Controls.Add(Me.Label66)
        FluxoExpedicao.Controls.Add(Me.TextBoxDocERP)
        FluxoExpedicao.SetFlowBreak(Me.TextBoxDocERP, True)
        FluxoExpedicao.Controls.Add(Me.Label3)
        FluxoExpedicao.Controls.Add(Me.TextBoxObs)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        '
        'TabControl1
        '
        Me.TabControl1.TabPages.AddRange({Me.TabPage5, Me.TabPage2, Me.TabPage3, Me.TabPage4})
        Me.TabPage5.Controls.Add(Me.FlowLayoutPanelClientes)
        Me.TabPage2.Controls.Add(Me.FlowLayoutPanelExpedicoesPendentes)
        Me.TabPage4.Controls.Add(Me.DataGridViewResumoEntrega)
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SplitContainer2)
        Me.TabPage3.Controls.Add(Me.Panel1)
        '
        'FluxoPicking
        '
        FluxoPicking.Dock = System.Windows.Forms.DockStyle.Fill
        FluxoPicking.Name = "FluxoPicking"
        Me.Panel1.Controls.Add(FluxoPicking)
        FluxoPicking.Controls.Add(Me.Label1)
        FluxoPicking.Controls.Add(Me.TextBoxSSCC)
        FluxoPicking.Controls.Add(Me.ButtonEliminarSSCC)
        FluxoPicking.Controls.Add(Me.Label4)
        FluxoPicking.Controls.Add(Me.LabelNumCarro)
        FluxoPicking.Controls.Add(Me.ButtonExpedirCarro)
        FluxoPicking.Controls.Add(Me.ButtonExpedirProducao)
        FluxoPicking.SetFlowBreak(Me.ButtonExpedirProducao, True)
        FluxoPicking.Controls.Add(Me.btnCarro)
        FluxoPicking.Controls.Add(Me.btnPalete)
        FluxoPicking.Controls.Add(Me.Label59)
        FluxoPicking.Controls.Add(Me.TextBoxQtd)
        FluxoPicking.Controls.Add(Me.LabelTamanho)
        FluxoPicking.Controls.Add(Me.LabelPesoBase)
        FluxoPicking.Controls.Add(Me.TextBoxPesoBase)
        FluxoPicking.Controls.Add(Me.LabelPesoRef)
        FluxoPicking.Controls.Add(Me.TextBoxPesoRef)
        FluxoPicking.Controls.Add(Me.LabelPeso)
        FluxoPicking.Controls.Add(Me.TextBoxPeso)
        FluxoPicking.Controls.Add(Me.LabelNecessarioPesagem)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridViewDetalheSSCCsParaExpedir)
        Me.SplitContainer2.Panel1.Controls.Add(Me.FlowLayoutPanelCarrosParaExpedir)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataGridViewResPecasPorExp)
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridViewSSCCExpedidos)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label5)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Controls.Add(Me.Button6)
        Me.TableLayoutPanel3.Controls.Add(Me.Button13)
        Me.TableLayoutPanel3.Controls.Add(Me.Button14)
        Me.TableLayoutPanel3.Controls.Add(Me.Button15)
        Me.TableLayoutPanel3.Controls.Add(Me.Button16)
        Me.TableLayoutPanel3.Controls.Add(Me.Button11)
        Me.TableLayoutPanel3.Controls.Add(Me.Button17)
        Me.TableLayoutPanel3.Controls.Add(Me.Button12)
        Me.TableLayoutPanel3.Controls.Add(Me.Button2)
        '
        'Form2Expedicao
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Name = "Form2Expedicao"
        Me.Text = "Expedição"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class Form2Expedicao

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PainelEcra As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel()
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
        Me.SplitContainer1.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainer1)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox3)
        '
        'LabelCliente
        '
        Me.LabelCliente.Name = "LabelCliente"
        Me.LabelCliente.Text = "Cliente"
        Me.LabelCliente.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelCliente)
        '
        'LabelObra
        '
        Me.LabelObra.Name = "LabelObra"
        Me.LabelObra.Text = "Obra"
        Me.LabelObra.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelObra)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 260)
        PainelEcra.Controls.Add(Me.GroupBox2)
        '
        'TextBoxMatricula
        '
        Me.TextBoxMatricula.Name = "TextBoxMatricula"
        Me.TextBoxMatricula.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxMatricula)
        '
        'TextBoxNumExpedicao
        '
        Me.TextBoxNumExpedicao.Name = "TextBoxNumExpedicao"
        Me.TextBoxNumExpedicao.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxNumExpedicao)
        '
        'TextBoxDocERP
        '
        Me.TextBoxDocERP.Name = "TextBoxDocERP"
        Me.TextBoxDocERP.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxDocERP)
        '
        'Label66
        '
        Me.Label66.Name = "Label66"
        Me.Label66.Text = "66"
        Me.Label66.AutoSize = True
        PainelEcra.Controls.Add(Me.Label66)
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Text = "65"
        Me.Label65.AutoSize = True
        PainelEcra.Controls.Add(Me.Label65)
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        Me.Label64.Text = "64"
        Me.Label64.AutoSize = True
        PainelEcra.Controls.Add(Me.Label64)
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
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "2"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage2)
        '
        'FlowLayoutPanelExpedicoesPendentes
        '
        Me.FlowLayoutPanelExpedicoesPendentes.Name = "FlowLayoutPanelExpedicoesPendentes"
        Me.FlowLayoutPanelExpedicoesPendentes.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelExpedicoesPendentes.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelExpedicoesPendentes)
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
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "2"
        Me.Button2.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button2)
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "11"
        Me.Button11.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button11)
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "12"
        Me.Button12.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button12)
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "13"
        Me.Button13.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button13)
        '
        'Button14
        '
        Me.Button14.Name = "Button14"
        Me.Button14.Text = "14"
        Me.Button14.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button14)
        '
        'Button15
        '
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "15"
        Me.Button15.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button15)
        '
        'Button16
        '
        Me.Button16.Name = "Button16"
        Me.Button16.Text = "16"
        Me.Button16.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.Button16)
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "3"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabControl1.TabPages.Add(Me.TabPage3)
        '
        'DataGridViewResPecasPorExp
        '
        Me.DataGridViewResPecasPorExp.Name = "DataGridViewResPecasPorExp"
        Me.DataGridViewResPecasPorExp.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewResPecasPorExp)
        '
        'FlowLayoutPanelCarrosParaExpedir
        '
        Me.FlowLayoutPanelCarrosParaExpedir.Name = "FlowLayoutPanelCarrosParaExpedir"
        Me.FlowLayoutPanelCarrosParaExpedir.Size = New System.Drawing.Size(640, 300)
        Me.FlowLayoutPanelCarrosParaExpedir.AutoScroll = True
        PainelEcra.Controls.Add(Me.FlowLayoutPanelCarrosParaExpedir)
        '
        'TextBoxSSCC
        '
        Me.TextBoxSSCC.Name = "TextBoxSSCC"
        Me.TextBoxSSCC.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxSSCC)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "1"
        Me.Label1.AutoSize = True
        PainelEcra.Controls.Add(Me.Label1)
        '
        'ButtonExpedirProducao
        '
        Me.ButtonExpedirProducao.Name = "ButtonExpedirProducao"
        Me.ButtonExpedirProducao.Text = "Expedir Producao"
        Me.ButtonExpedirProducao.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonExpedirProducao)
        '
        'ButtonExpedirCarro
        '
        Me.ButtonExpedirCarro.Name = "ButtonExpedirCarro"
        Me.ButtonExpedirCarro.Text = "Expedir Carro"
        Me.ButtonExpedirCarro.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonExpedirCarro)
        '
        'DataGridViewSSCCExpedidos
        '
        Me.DataGridViewSSCCExpedidos.Name = "DataGridViewSSCCExpedidos"
        Me.DataGridViewSSCCExpedidos.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewSSCCExpedidos)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "2"
        Me.Label2.AutoSize = True
        PainelEcra.Controls.Add(Me.Label2)
        '
        'TextBoxNomeCliente
        '
        Me.TextBoxNomeCliente.Name = "TextBoxNomeCliente"
        Me.TextBoxNomeCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxNomeCliente)
        '
        'TextBoxCodCliente
        '
        Me.TextBoxCodCliente.Name = "TextBoxCodCliente"
        Me.TextBoxCodCliente.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxCodCliente)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "4"
        Me.Label4.AutoSize = True
        PainelEcra.Controls.Add(Me.Label4)
        '
        'LabelNumCarro
        '
        Me.LabelNumCarro.Name = "LabelNumCarro"
        Me.LabelNumCarro.Text = "Num Carro"
        Me.LabelNumCarro.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelNumCarro)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "3"
        Me.Label3.AutoSize = True
        PainelEcra.Controls.Add(Me.Label3)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "5"
        Me.Label5.AutoSize = True
        PainelEcra.Controls.Add(Me.Label5)
        '
        'DataGridViewConferenciaSSCCsExpedidos
        '
        Me.DataGridViewConferenciaSSCCsExpedidos.Name = "DataGridViewConferenciaSSCCsExpedidos"
        Me.DataGridViewConferenciaSSCCsExpedidos.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewConferenciaSSCCsExpedidos)
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 260)
        Me.Panel1.AutoScroll = True
        PainelEcra.Controls.Add(Me.Panel1)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Size = New System.Drawing.Size(640, 300)
        PainelEcra.Controls.Add(Me.SplitContainer2)
        '
        'DataGridViewDetalheSSCCsParaExpedir
        '
        Me.DataGridViewDetalheSSCCsParaExpedir.Name = "DataGridViewDetalheSSCCsParaExpedir"
        Me.DataGridViewDetalheSSCCsParaExpedir.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewDetalheSSCCsParaExpedir)
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.Size = New System.Drawing.Size(180, 22)
        Me.TextBoxObs.Multiline = True
        PainelEcra.Controls.Add(Me.TextBoxObs)
        '
        'DataGridViewResumoEntrega
        '
        Me.DataGridViewResumoEntrega.Name = "DataGridViewResumoEntrega"
        Me.DataGridViewResumoEntrega.Size = New System.Drawing.Size(640, 260)
        PainelEcra.Controls.Add(Me.DataGridViewResumoEntrega)
        '
        'ButtonEliminarSSCC
        '
        Me.ButtonEliminarSSCC.Name = "ButtonEliminarSSCC"
        Me.ButtonEliminarSSCC.Text = "Eliminar SSCC"
        Me.ButtonEliminarSSCC.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.ButtonEliminarSSCC)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "6"
        Me.Label6.AutoSize = True
        PainelEcra.Controls.Add(Me.Label6)
        '
        'ComboBoxTpDoc
        '
        Me.ComboBoxTpDoc.Name = "ComboBoxTpDoc"
        Me.ComboBoxTpDoc.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.ComboBoxTpDoc)
        '
        'TextBoxPesoBase
        '
        Me.TextBoxPesoBase.Name = "TextBoxPesoBase"
        Me.TextBoxPesoBase.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPesoBase)
        '
        'LabelPesoBase
        '
        Me.LabelPesoBase.Name = "LabelPesoBase"
        Me.LabelPesoBase.Text = "Peso Base"
        Me.LabelPesoBase.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoBase)
        '
        'TextBoxPeso
        '
        Me.TextBoxPeso.Name = "TextBoxPeso"
        Me.TextBoxPeso.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPeso)
        '
        'LabelPeso
        '
        Me.LabelPeso.Name = "LabelPeso"
        Me.LabelPeso.Text = "Peso"
        Me.LabelPeso.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPeso)
        '
        'TextBoxPesoRef
        '
        Me.TextBoxPesoRef.Name = "TextBoxPesoRef"
        Me.TextBoxPesoRef.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxPesoRef)
        '
        'LabelPesoRef
        '
        Me.LabelPesoRef.Name = "LabelPesoRef"
        Me.LabelPesoRef.Text = "Peso Ref"
        Me.LabelPesoRef.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelPesoRef)
        '
        'btnPalete
        '
        Me.btnPalete.Name = "btnPalete"
        Me.btnPalete.Text = "Palete"
        Me.btnPalete.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnPalete)
        '
        'btnCarro
        '
        Me.btnCarro.Name = "btnCarro"
        Me.btnCarro.Text = "Carro"
        Me.btnCarro.Size = New System.Drawing.Size(130, 45)
        PainelEcra.Controls.Add(Me.btnCarro)
        '
        'TextBoxQtd
        '
        Me.TextBoxQtd.Name = "TextBoxQtd"
        Me.TextBoxQtd.Size = New System.Drawing.Size(180, 22)
        PainelEcra.Controls.Add(Me.TextBoxQtd)
        '
        'LabelTamanho
        '
        Me.LabelTamanho.Name = "LabelTamanho"
        Me.LabelTamanho.Text = "Tamanho"
        Me.LabelTamanho.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelTamanho)
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "59"
        Me.Label59.AutoSize = True
        PainelEcra.Controls.Add(Me.Label59)
        '
        'TimerBalanca
        '
        Me.TimerBalanca.Interval = 500
        '
        'LabelNecessarioPesagem
        '
        Me.LabelNecessarioPesagem.Name = "LabelNecessarioPesagem"
        Me.LabelNecessarioPesagem.Text = "Necessario Pesagem"
        Me.LabelNecessarioPesagem.AutoSize = True
        PainelEcra.Controls.Add(Me.LabelNecessarioPesagem)
        '
        'PainelEcra
        '
        PainelEcra.AutoScroll = True
        PainelEcra.Dock = System.Windows.Forms.DockStyle.Fill
        PainelEcra.Name = "PainelEcra"
        '
        'Form2Expedicao
        '
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(PainelEcra)
        PainelEcra.BringToFront()
        Me.Name = "Form2Expedicao"
        Me.Text = "Expedicao"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

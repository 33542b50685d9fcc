<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3CorrigirSSCC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3CorrigirSSCC))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.LabelSSCC = New System.Windows.Forms.Label()
        Me.LabelExpedido = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBoxPartida = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBoxAviso = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TextBoxQTDAtual = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxQTDNConf = New System.Windows.Forms.TextBox()
        Me.LabelQTDNConf = New System.Windows.Forms.Label()
        Me.ComboBoxCarros = New System.Windows.Forms.ComboBox()
        Me.LabelQtdRececionada = New System.Windows.Forms.Label()
        Me.TextBoxQTDRececionada = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelFocus = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.Button0 = New System.Windows.Forms.Button()
        Me.ButtonClean = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TextBoxQTDEstampada = New System.Windows.Forms.TextBox()
        Me.LabelQTDEstampada = New System.Windows.Forms.Label()
        Me.TextBoxCarro = New System.Windows.Forms.TextBox()
        Me.LabelCarro = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBoxRespAvisoProd = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelRespEst = New System.Windows.Forms.Label()
        Me.TextBoxRespEntEst = New System.Windows.Forms.TextBox()
        Me.TextBoxRespEst = New System.Windows.Forms.TextBox()
        Me.LabelRespEstufa = New System.Windows.Forms.Label()
        Me.LabelRespExp = New System.Windows.Forms.Label()
        Me.TextBoxRespQualidade = New System.Windows.Forms.TextBox()
        Me.TextBoxRespExp = New System.Windows.Forms.TextBox()
        Me.LabelRespQualidade = New System.Windows.Forms.Label()
        Me.TextBoxUser = New System.Windows.Forms.TextBox()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.TextBoxMotivo = New System.Windows.Forms.TextBox()
        Me.LabelMotEliminado = New System.Windows.Forms.Label()
        Me.CheckBoxEliminada = New System.Windows.Forms.CheckBox()
        Me.LabelEliminado = New System.Windows.Forms.Label()
        Me.TextBoxQTDIni = New System.Windows.Forms.TextBox()
        Me.LabelQTDIni = New System.Windows.Forms.Label()
        Me.LabelCodArtigo = New System.Windows.Forms.Label()
        Me.TextBoxCodArtigo = New System.Windows.Forms.TextBox()
        Me.LabelDescArt = New System.Windows.Forms.Label()
        Me.TextBoxDescArt = New System.Windows.Forms.TextBox()
        Me.LabelPeca = New System.Windows.Forms.Label()
        Me.TextBoxPeca = New System.Windows.Forms.TextBox()
        Me.LabelTamanho = New System.Windows.Forms.Label()
        Me.TextBoxTamanho = New System.Windows.Forms.TextBox()
        Me.LabelLote = New System.Windows.Forms.Label()
        Me.TextBoxFimProd = New System.Windows.Forms.TextBox()
        Me.TextBoxLote = New System.Windows.Forms.TextBox()
        Me.LabelFimProd = New System.Windows.Forms.Label()
        Me.LabelIniProd = New System.Windows.Forms.Label()
        Me.TextBoxIniProd = New System.Windows.Forms.TextBox()
        Me.ButtonCarregarSSCC = New System.Windows.Forms.Button()
        Me.TextBoxSSCC = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelSSCC)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelExpedido)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonCarregarSSCC)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBoxSSCC)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(822, 497)
        Me.SplitContainer1.SplitterDistance = 721
        Me.SplitContainer1.TabIndex = 0
        '
        'LabelSSCC
        '
        Me.LabelSSCC.AutoSize = True
        Me.LabelSSCC.Location = New System.Drawing.Point(17, 49)
        Me.LabelSSCC.Name = "LabelSSCC"
        Me.LabelSSCC.Size = New System.Drawing.Size(0, 13)
        Me.LabelSSCC.TabIndex = 27
        '
        'LabelExpedido
        '
        Me.LabelExpedido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelExpedido.AutoSize = True
        Me.LabelExpedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelExpedido.Location = New System.Drawing.Point(494, 14)
        Me.LabelExpedido.Name = "LabelExpedido"
        Me.LabelExpedido.Size = New System.Drawing.Size(136, 33)
        Me.LabelExpedido.TabIndex = 26
        Me.LabelExpedido.Text = "Expedido"
        Me.LabelExpedido.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Beige
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBoxPartida)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.CheckBoxAviso)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.TextBoxUser)
        Me.Panel1.Controls.Add(Me.LabelUser)
        Me.Panel1.Controls.Add(Me.TextBoxMotivo)
        Me.Panel1.Controls.Add(Me.LabelMotEliminado)
        Me.Panel1.Controls.Add(Me.CheckBoxEliminada)
        Me.Panel1.Controls.Add(Me.LabelEliminado)
        Me.Panel1.Controls.Add(Me.TextBoxQTDIni)
        Me.Panel1.Controls.Add(Me.LabelQTDIni)
        Me.Panel1.Controls.Add(Me.LabelCodArtigo)
        Me.Panel1.Controls.Add(Me.TextBoxCodArtigo)
        Me.Panel1.Controls.Add(Me.LabelDescArt)
        Me.Panel1.Controls.Add(Me.TextBoxDescArt)
        Me.Panel1.Controls.Add(Me.LabelPeca)
        Me.Panel1.Controls.Add(Me.TextBoxPeca)
        Me.Panel1.Controls.Add(Me.LabelTamanho)
        Me.Panel1.Controls.Add(Me.TextBoxTamanho)
        Me.Panel1.Controls.Add(Me.LabelLote)
        Me.Panel1.Controls.Add(Me.TextBoxFimProd)
        Me.Panel1.Controls.Add(Me.TextBoxLote)
        Me.Panel1.Controls.Add(Me.LabelFimProd)
        Me.Panel1.Controls.Add(Me.LabelIniProd)
        Me.Panel1.Controls.Add(Me.TextBoxIniProd)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(-1, 65)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(723, 431)
        Me.Panel1.TabIndex = 25
        '
        'TextBoxPartida
        '
        Me.TextBoxPartida.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPartida.BackColor = System.Drawing.Color.Beige
        Me.TextBoxPartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxPartida.Location = New System.Drawing.Point(120, 247)
        Me.TextBoxPartida.Name = "TextBoxPartida"
        Me.TextBoxPartida.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxPartida.TabIndex = 48
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Partida"
        '
        'CheckBoxAviso
        '
        Me.CheckBoxAviso.AutoSize = True
        Me.CheckBoxAviso.Enabled = False
        Me.CheckBoxAviso.Location = New System.Drawing.Point(86, 334)
        Me.CheckBoxAviso.Name = "CheckBoxAviso"
        Me.CheckBoxAviso.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxAviso.TabIndex = 46
        Me.CheckBoxAviso.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(13, 332)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Aviso Prod."
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.TextBoxQTDAtual)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.TextBoxQTDNConf)
        Me.Panel4.Controls.Add(Me.LabelQTDNConf)
        Me.Panel4.Controls.Add(Me.ComboBoxCarros)
        Me.Panel4.Controls.Add(Me.LabelQtdRececionada)
        Me.Panel4.Controls.Add(Me.TextBoxQTDRececionada)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.TextBoxQTDEstampada)
        Me.Panel4.Controls.Add(Me.LabelQTDEstampada)
        Me.Panel4.Controls.Add(Me.TextBoxCarro)
        Me.Panel4.Controls.Add(Me.LabelCarro)
        Me.Panel4.Location = New System.Drawing.Point(298, -1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(424, 273)
        Me.Panel4.TabIndex = 44
        '
        'TextBoxQTDAtual
        '
        Me.TextBoxQTDAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxQTDAtual.Location = New System.Drawing.Point(23, 137)
        Me.TextBoxQTDAtual.Name = "TextBoxQTDAtual"
        Me.TextBoxQTDAtual.Size = New System.Drawing.Size(108, 22)
        Me.TextBoxQTDAtual.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(28, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 15)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Quantidade Atual"
        '
        'TextBoxQTDNConf
        '
        Me.TextBoxQTDNConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxQTDNConf.Location = New System.Drawing.Point(21, 244)
        Me.TextBoxQTDNConf.Name = "TextBoxQTDNConf"
        Me.TextBoxQTDNConf.ReadOnly = True
        Me.TextBoxQTDNConf.Size = New System.Drawing.Size(108, 22)
        Me.TextBoxQTDNConf.TabIndex = 26
        '
        'LabelQTDNConf
        '
        Me.LabelQTDNConf.AutoSize = True
        Me.LabelQTDNConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelQTDNConf.Location = New System.Drawing.Point(6, 223)
        Me.LabelQTDNConf.Name = "LabelQTDNConf"
        Me.LabelQTDNConf.Size = New System.Drawing.Size(154, 15)
        Me.LabelQTDNConf.TabIndex = 27
        Me.LabelQTDNConf.Text = "Quantidade Não Conforme"
        '
        'ComboBoxCarros
        '
        Me.ComboBoxCarros.FormattingEnabled = True
        Me.ComboBoxCarros.Location = New System.Drawing.Point(21, 191)
        Me.ComboBoxCarros.Name = "ComboBoxCarros"
        Me.ComboBoxCarros.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxCarros.TabIndex = 25
        '
        'LabelQtdRececionada
        '
        Me.LabelQtdRececionada.AutoSize = True
        Me.LabelQtdRececionada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelQtdRececionada.Location = New System.Drawing.Point(3, 11)
        Me.LabelQtdRececionada.Name = "LabelQtdRececionada"
        Me.LabelQtdRececionada.Size = New System.Drawing.Size(147, 15)
        Me.LabelQtdRececionada.TabIndex = 19
        Me.LabelQtdRececionada.Text = "Quantidade Rececionada"
        '
        'TextBoxQTDRececionada
        '
        Me.TextBoxQTDRececionada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxQTDRececionada.Location = New System.Drawing.Point(23, 32)
        Me.TextBoxQTDRececionada.Name = "TextBoxQTDRececionada"
        Me.TextBoxQTDRececionada.Size = New System.Drawing.Size(108, 22)
        Me.TextBoxQTDRececionada.TabIndex = 18
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelFocus)
        Me.Panel2.Controls.Add(Me.ButtonOK)
        Me.Panel2.Controls.Add(Me.Button0)
        Me.Panel2.Controls.Add(Me.ButtonClean)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Location = New System.Drawing.Point(151, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(252, 188)
        Me.Panel2.TabIndex = 20
        Me.Panel2.Visible = False
        '
        'LabelFocus
        '
        Me.LabelFocus.AutoSize = True
        Me.LabelFocus.Location = New System.Drawing.Point(81, 183)
        Me.LabelFocus.Name = "LabelFocus"
        Me.LabelFocus.Size = New System.Drawing.Size(0, 13)
        Me.LabelFocus.TabIndex = 12
        Me.LabelFocus.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonOK.Location = New System.Drawing.Point(170, 136)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(80, 40)
        Me.ButtonOK.TabIndex = 11
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'Button0
        '
        Me.Button0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button0.Location = New System.Drawing.Point(87, 136)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(80, 40)
        Me.Button0.TabIndex = 10
        Me.Button0.Text = "0"
        Me.Button0.UseVisualStyleBackColor = True
        '
        'ButtonClean
        '
        Me.ButtonClean.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonClean.Location = New System.Drawing.Point(5, 136)
        Me.ButtonClean.Name = "ButtonClean"
        Me.ButtonClean.Size = New System.Drawing.Size(80, 40)
        Me.ButtonClean.TabIndex = 9
        Me.ButtonClean.Text = "C"
        Me.ButtonClean.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button3.Location = New System.Drawing.Point(170, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 40)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.Location = New System.Drawing.Point(87, 91)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 40)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(5, 91)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 40)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button6.Location = New System.Drawing.Point(170, 49)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 40)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button5.Location = New System.Drawing.Point(87, 49)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 40)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button4.Location = New System.Drawing.Point(5, 49)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 40)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button9.Location = New System.Drawing.Point(170, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(80, 40)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button8.Location = New System.Drawing.Point(87, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 40)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button7.Location = New System.Drawing.Point(5, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 40)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TextBoxQTDEstampada
        '
        Me.TextBoxQTDEstampada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxQTDEstampada.Location = New System.Drawing.Point(23, 86)
        Me.TextBoxQTDEstampada.Name = "TextBoxQTDEstampada"
        Me.TextBoxQTDEstampada.Size = New System.Drawing.Size(108, 22)
        Me.TextBoxQTDEstampada.TabIndex = 21
        '
        'LabelQTDEstampada
        '
        Me.LabelQTDEstampada.AutoSize = True
        Me.LabelQTDEstampada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelQTDEstampada.Location = New System.Drawing.Point(8, 65)
        Me.LabelQTDEstampada.Name = "LabelQTDEstampada"
        Me.LabelQTDEstampada.Size = New System.Drawing.Size(137, 15)
        Me.LabelQTDEstampada.TabIndex = 22
        Me.LabelQTDEstampada.Text = "Quantidade Estampada"
        '
        'TextBoxCarro
        '
        Me.TextBoxCarro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxCarro.Location = New System.Drawing.Point(21, 190)
        Me.TextBoxCarro.Name = "TextBoxCarro"
        Me.TextBoxCarro.Size = New System.Drawing.Size(108, 22)
        Me.TextBoxCarro.TabIndex = 23
        Me.TextBoxCarro.Visible = False
        '
        'LabelCarro
        '
        Me.LabelCarro.AutoSize = True
        Me.LabelCarro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelCarro.Location = New System.Drawing.Point(56, 169)
        Me.LabelCarro.Name = "LabelCarro"
        Me.LabelCarro.Size = New System.Drawing.Size(37, 15)
        Me.LabelCarro.TabIndex = 24
        Me.LabelCarro.Text = "Carro"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.TextBoxRespAvisoProd)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.LabelRespEst)
        Me.Panel3.Controls.Add(Me.TextBoxRespEntEst)
        Me.Panel3.Controls.Add(Me.TextBoxRespEst)
        Me.Panel3.Controls.Add(Me.LabelRespEstufa)
        Me.Panel3.Controls.Add(Me.LabelRespExp)
        Me.Panel3.Controls.Add(Me.TextBoxRespQualidade)
        Me.Panel3.Controls.Add(Me.TextBoxRespExp)
        Me.Panel3.Controls.Add(Me.LabelRespQualidade)
        Me.Panel3.Location = New System.Drawing.Point(370, 272)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(329, 152)
        Me.Panel3.TabIndex = 43
        '
        'TextBoxRespAvisoProd
        '
        Me.TextBoxRespAvisoProd.BackColor = System.Drawing.Color.Beige
        Me.TextBoxRespAvisoProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxRespAvisoProd.Location = New System.Drawing.Point(172, 127)
        Me.TextBoxRespAvisoProd.Name = "TextBoxRespAvisoProd"
        Me.TextBoxRespAvisoProd.ReadOnly = True
        Me.TextBoxRespAvisoProd.Size = New System.Drawing.Size(146, 22)
        Me.TextBoxRespAvisoProd.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(9, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 15)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Responsavel Aviso Prod."
        '
        'LabelRespEst
        '
        Me.LabelRespEst.AutoSize = True
        Me.LabelRespEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelRespEst.Location = New System.Drawing.Point(9, 16)
        Me.LabelRespEst.Name = "LabelRespEst"
        Me.LabelRespEst.Size = New System.Drawing.Size(155, 15)
        Me.LabelRespEst.TabIndex = 35
        Me.LabelRespEst.Text = "Responsavel Estampagem"
        '
        'TextBoxRespEntEst
        '
        Me.TextBoxRespEntEst.BackColor = System.Drawing.Color.Beige
        Me.TextBoxRespEntEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxRespEntEst.Location = New System.Drawing.Point(172, 99)
        Me.TextBoxRespEntEst.Name = "TextBoxRespEntEst"
        Me.TextBoxRespEntEst.ReadOnly = True
        Me.TextBoxRespEntEst.Size = New System.Drawing.Size(146, 22)
        Me.TextBoxRespEntEst.TabIndex = 42
        '
        'TextBoxRespEst
        '
        Me.TextBoxRespEst.BackColor = System.Drawing.Color.Beige
        Me.TextBoxRespEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxRespEst.Location = New System.Drawing.Point(173, 13)
        Me.TextBoxRespEst.Name = "TextBoxRespEst"
        Me.TextBoxRespEst.ReadOnly = True
        Me.TextBoxRespEst.Size = New System.Drawing.Size(146, 22)
        Me.TextBoxRespEst.TabIndex = 36
        '
        'LabelRespEstufa
        '
        Me.LabelRespEstufa.AutoSize = True
        Me.LabelRespEstufa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelRespEstufa.Location = New System.Drawing.Point(9, 102)
        Me.LabelRespEstufa.Name = "LabelRespEstufa"
        Me.LabelRespEstufa.Size = New System.Drawing.Size(161, 15)
        Me.LabelRespEstufa.TabIndex = 41
        Me.LabelRespEstufa.Text = "Responsavel Entrada Estufa"
        '
        'LabelRespExp
        '
        Me.LabelRespExp.AutoSize = True
        Me.LabelRespExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelRespExp.Location = New System.Drawing.Point(9, 44)
        Me.LabelRespExp.Name = "LabelRespExp"
        Me.LabelRespExp.Size = New System.Drawing.Size(139, 15)
        Me.LabelRespExp.TabIndex = 37
        Me.LabelRespExp.Text = "Responsavel Expedição"
        '
        'TextBoxRespQualidade
        '
        Me.TextBoxRespQualidade.BackColor = System.Drawing.Color.Beige
        Me.TextBoxRespQualidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxRespQualidade.Location = New System.Drawing.Point(173, 69)
        Me.TextBoxRespQualidade.Name = "TextBoxRespQualidade"
        Me.TextBoxRespQualidade.ReadOnly = True
        Me.TextBoxRespQualidade.Size = New System.Drawing.Size(146, 22)
        Me.TextBoxRespQualidade.TabIndex = 40
        '
        'TextBoxRespExp
        '
        Me.TextBoxRespExp.BackColor = System.Drawing.Color.Beige
        Me.TextBoxRespExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxRespExp.Location = New System.Drawing.Point(173, 40)
        Me.TextBoxRespExp.Name = "TextBoxRespExp"
        Me.TextBoxRespExp.ReadOnly = True
        Me.TextBoxRespExp.Size = New System.Drawing.Size(146, 22)
        Me.TextBoxRespExp.TabIndex = 38
        '
        'LabelRespQualidade
        '
        Me.LabelRespQualidade.AutoSize = True
        Me.LabelRespQualidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelRespQualidade.Location = New System.Drawing.Point(9, 72)
        Me.LabelRespQualidade.Name = "LabelRespQualidade"
        Me.LabelRespQualidade.Size = New System.Drawing.Size(138, 15)
        Me.LabelRespQualidade.TabIndex = 39
        Me.LabelRespQualidade.Text = "Responsavel Qualidade"
        '
        'TextBoxUser
        '
        Me.TextBoxUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxUser.BackColor = System.Drawing.Color.Beige
        Me.TextBoxUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxUser.Location = New System.Drawing.Point(120, 275)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.ReadOnly = True
        Me.TextBoxUser.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxUser.TabIndex = 34
        '
        'LabelUser
        '
        Me.LabelUser.AutoSize = True
        Me.LabelUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelUser.Location = New System.Drawing.Point(13, 278)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(33, 15)
        Me.LabelUser.TabIndex = 33
        Me.LabelUser.Text = "User"
        '
        'TextBoxMotivo
        '
        Me.TextBoxMotivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMotivo.BackColor = System.Drawing.Color.Beige
        Me.TextBoxMotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxMotivo.Location = New System.Drawing.Point(62, 361)
        Me.TextBoxMotivo.Multiline = True
        Me.TextBoxMotivo.Name = "TextBoxMotivo"
        Me.TextBoxMotivo.ReadOnly = True
        Me.TextBoxMotivo.Size = New System.Drawing.Size(224, 63)
        Me.TextBoxMotivo.TabIndex = 32
        Me.TextBoxMotivo.Visible = False
        '
        'LabelMotEliminado
        '
        Me.LabelMotEliminado.AutoSize = True
        Me.LabelMotEliminado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelMotEliminado.Location = New System.Drawing.Point(13, 359)
        Me.LabelMotEliminado.Name = "LabelMotEliminado"
        Me.LabelMotEliminado.Size = New System.Drawing.Size(43, 15)
        Me.LabelMotEliminado.TabIndex = 31
        Me.LabelMotEliminado.Text = "Motivo"
        Me.LabelMotEliminado.Visible = False
        '
        'CheckBoxEliminada
        '
        Me.CheckBoxEliminada.AutoSize = True
        Me.CheckBoxEliminada.Enabled = False
        Me.CheckBoxEliminada.Location = New System.Drawing.Point(78, 306)
        Me.CheckBoxEliminada.Name = "CheckBoxEliminada"
        Me.CheckBoxEliminada.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxEliminada.TabIndex = 30
        Me.CheckBoxEliminada.UseVisualStyleBackColor = True
        '
        'LabelEliminado
        '
        Me.LabelEliminado.AutoSize = True
        Me.LabelEliminado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelEliminado.Location = New System.Drawing.Point(13, 304)
        Me.LabelEliminado.Name = "LabelEliminado"
        Me.LabelEliminado.Size = New System.Drawing.Size(63, 15)
        Me.LabelEliminado.TabIndex = 29
        Me.LabelEliminado.Text = "Eliminado"
        '
        'TextBoxQTDIni
        '
        Me.TextBoxQTDIni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxQTDIni.BackColor = System.Drawing.Color.Beige
        Me.TextBoxQTDIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxQTDIni.Location = New System.Drawing.Point(120, 219)
        Me.TextBoxQTDIni.Name = "TextBoxQTDIni"
        Me.TextBoxQTDIni.ReadOnly = True
        Me.TextBoxQTDIni.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxQTDIni.TabIndex = 26
        '
        'LabelQTDIni
        '
        Me.LabelQTDIni.AutoSize = True
        Me.LabelQTDIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQTDIni.Location = New System.Drawing.Point(13, 222)
        Me.LabelQTDIni.Name = "LabelQTDIni"
        Me.LabelQTDIni.Size = New System.Drawing.Size(106, 15)
        Me.LabelQTDIni.TabIndex = 25
        Me.LabelQTDIni.Text = "Quantidade Inicial"
        '
        'LabelCodArtigo
        '
        Me.LabelCodArtigo.AutoSize = True
        Me.LabelCodArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelCodArtigo.Location = New System.Drawing.Point(13, 10)
        Me.LabelCodArtigo.Name = "LabelCodArtigo"
        Me.LabelCodArtigo.Size = New System.Drawing.Size(80, 15)
        Me.LabelCodArtigo.TabIndex = 3
        Me.LabelCodArtigo.Text = "Codigo Artigo"
        '
        'TextBoxCodArtigo
        '
        Me.TextBoxCodArtigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxCodArtigo.BackColor = System.Drawing.Color.Beige
        Me.TextBoxCodArtigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxCodArtigo.Location = New System.Drawing.Point(120, 7)
        Me.TextBoxCodArtigo.Name = "TextBoxCodArtigo"
        Me.TextBoxCodArtigo.ReadOnly = True
        Me.TextBoxCodArtigo.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxCodArtigo.TabIndex = 4
        '
        'LabelDescArt
        '
        Me.LabelDescArt.AutoSize = True
        Me.LabelDescArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelDescArt.Location = New System.Drawing.Point(13, 41)
        Me.LabelDescArt.Name = "LabelDescArt"
        Me.LabelDescArt.Size = New System.Drawing.Size(96, 15)
        Me.LabelDescArt.TabIndex = 5
        Me.LabelDescArt.Text = "Descrição Artigo"
        '
        'TextBoxDescArt
        '
        Me.TextBoxDescArt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDescArt.BackColor = System.Drawing.Color.Beige
        Me.TextBoxDescArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxDescArt.Location = New System.Drawing.Point(120, 38)
        Me.TextBoxDescArt.Name = "TextBoxDescArt"
        Me.TextBoxDescArt.ReadOnly = True
        Me.TextBoxDescArt.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxDescArt.TabIndex = 6
        '
        'LabelPeca
        '
        Me.LabelPeca.AutoSize = True
        Me.LabelPeca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelPeca.Location = New System.Drawing.Point(13, 72)
        Me.LabelPeca.Name = "LabelPeca"
        Me.LabelPeca.Size = New System.Drawing.Size(35, 15)
        Me.LabelPeca.TabIndex = 7
        Me.LabelPeca.Text = "Peça"
        '
        'TextBoxPeca
        '
        Me.TextBoxPeca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPeca.BackColor = System.Drawing.Color.Beige
        Me.TextBoxPeca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxPeca.Location = New System.Drawing.Point(120, 69)
        Me.TextBoxPeca.Name = "TextBoxPeca"
        Me.TextBoxPeca.ReadOnly = True
        Me.TextBoxPeca.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxPeca.TabIndex = 8
        '
        'LabelTamanho
        '
        Me.LabelTamanho.AutoSize = True
        Me.LabelTamanho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelTamanho.Location = New System.Drawing.Point(13, 103)
        Me.LabelTamanho.Name = "LabelTamanho"
        Me.LabelTamanho.Size = New System.Drawing.Size(60, 15)
        Me.LabelTamanho.TabIndex = 9
        Me.LabelTamanho.Text = "Tamanho"
        '
        'TextBoxTamanho
        '
        Me.TextBoxTamanho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTamanho.BackColor = System.Drawing.Color.Beige
        Me.TextBoxTamanho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxTamanho.Location = New System.Drawing.Point(120, 100)
        Me.TextBoxTamanho.Name = "TextBoxTamanho"
        Me.TextBoxTamanho.ReadOnly = True
        Me.TextBoxTamanho.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxTamanho.TabIndex = 10
        '
        'LabelLote
        '
        Me.LabelLote.AutoSize = True
        Me.LabelLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelLote.Location = New System.Drawing.Point(13, 133)
        Me.LabelLote.Name = "LabelLote"
        Me.LabelLote.Size = New System.Drawing.Size(31, 15)
        Me.LabelLote.TabIndex = 11
        Me.LabelLote.Text = "Lote"
        '
        'TextBoxFimProd
        '
        Me.TextBoxFimProd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFimProd.BackColor = System.Drawing.Color.Beige
        Me.TextBoxFimProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxFimProd.Location = New System.Drawing.Point(120, 188)
        Me.TextBoxFimProd.Name = "TextBoxFimProd"
        Me.TextBoxFimProd.ReadOnly = True
        Me.TextBoxFimProd.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxFimProd.TabIndex = 16
        '
        'TextBoxLote
        '
        Me.TextBoxLote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxLote.BackColor = System.Drawing.Color.Beige
        Me.TextBoxLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxLote.Location = New System.Drawing.Point(120, 130)
        Me.TextBoxLote.Name = "TextBoxLote"
        Me.TextBoxLote.ReadOnly = True
        Me.TextBoxLote.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxLote.TabIndex = 12
        '
        'LabelFimProd
        '
        Me.LabelFimProd.AutoSize = True
        Me.LabelFimProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelFimProd.Location = New System.Drawing.Point(13, 191)
        Me.LabelFimProd.Name = "LabelFimProd"
        Me.LabelFimProd.Size = New System.Drawing.Size(84, 15)
        Me.LabelFimProd.TabIndex = 15
        Me.LabelFimProd.Text = "Fim Produção"
        '
        'LabelIniProd
        '
        Me.LabelIniProd.AutoSize = True
        Me.LabelIniProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.LabelIniProd.Location = New System.Drawing.Point(13, 162)
        Me.LabelIniProd.Name = "LabelIniProd"
        Me.LabelIniProd.Size = New System.Drawing.Size(92, 15)
        Me.LabelIniProd.TabIndex = 13
        Me.LabelIniProd.Text = "Inicio Produção"
        '
        'TextBoxIniProd
        '
        Me.TextBoxIniProd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxIniProd.BackColor = System.Drawing.Color.Beige
        Me.TextBoxIniProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBoxIniProd.Location = New System.Drawing.Point(120, 159)
        Me.TextBoxIniProd.Name = "TextBoxIniProd"
        Me.TextBoxIniProd.ReadOnly = True
        Me.TextBoxIniProd.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxIniProd.TabIndex = 14
        '
        'ButtonCarregarSSCC
        '
        Me.ButtonCarregarSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCarregarSSCC.Location = New System.Drawing.Point(285, 17)
        Me.ButtonCarregarSSCC.Name = "ButtonCarregarSSCC"
        Me.ButtonCarregarSSCC.Size = New System.Drawing.Size(91, 31)
        Me.ButtonCarregarSSCC.TabIndex = 17
        Me.ButtonCarregarSSCC.Text = "Carregar"
        Me.ButtonCarregarSSCC.UseVisualStyleBackColor = True
        '
        'TextBoxSSCC
        '
        Me.TextBoxSSCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.TextBoxSSCC.Location = New System.Drawing.Point(81, 19)
        Me.TextBoxSSCC.Name = "TextBoxSSCC"
        Me.TextBoxSSCC.Size = New System.Drawing.Size(198, 26)
        Me.TextBoxSSCC.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.Label1.Location = New System.Drawing.Point(15, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SSCC"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button10, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button19, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button13, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button11, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button17, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button16, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button15, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button12, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button14, 0, 7)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(97, 497)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.Location = New System.Drawing.Point(3, 223)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(91, 49)
        Me.Button10.TabIndex = 30
        Me.Button10.Text = "Alterar Peça"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button19.BackgroundImage = CType(resources.GetObject("Button19.BackgroundImage"), System.Drawing.Image)
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button19.Location = New System.Drawing.Point(3, 443)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(91, 51)
        Me.Button19.TabIndex = 9
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button13.BackgroundImage = CType(resources.GetObject("Button13.BackgroundImage"), System.Drawing.Image)
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button13.Location = New System.Drawing.Point(3, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(91, 49)
        Me.Button13.TabIndex = 3
        Me.Button13.Text = "Atualizar dados"
        Me.Button13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button11.Location = New System.Drawing.Point(3, 58)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(91, 49)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "SSCCs c/ Alerta"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button17.Location = New System.Drawing.Point(3, 113)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(91, 49)
        Me.Button17.TabIndex = 7
        Me.Button17.Text = "Retirar Alerta"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button16.Location = New System.Drawing.Point(3, 168)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(91, 49)
        Me.Button16.TabIndex = 6
        Me.Button16.Text = "Alterar Tamanho"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button15.BackgroundImage = CType(resources.GetObject("Button15.BackgroundImage"), System.Drawing.Image)
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button15.Location = New System.Drawing.Point(3, 333)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(91, 49)
        Me.Button15.TabIndex = 5
        Me.Button15.Text = "Eliminar"
        Me.Button15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button12.BackgroundImage = CType(resources.GetObject("Button12.BackgroundImage"), System.Drawing.Image)
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button12.Location = New System.Drawing.Point(3, 278)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(91, 49)
        Me.Button12.TabIndex = 2
        Me.Button12.Text = "Gravar"
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button14.BackgroundImage = CType(resources.GetObject("Button14.BackgroundImage"), System.Drawing.Image)
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button14.Location = New System.Drawing.Point(3, 388)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(91, 49)
        Me.Button14.TabIndex = 4
        Me.Button14.Text = "Imprimir"
        Me.Button14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Form3CorrigirSSCC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 497)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form3CorrigirSSCC"
        Me.Text = "Corrigir SSCC"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSSCC As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDescArt As System.Windows.Forms.TextBox
    Friend WithEvents LabelDescArt As System.Windows.Forms.Label
    Friend WithEvents TextBoxCodArtigo As System.Windows.Forms.TextBox
    Friend WithEvents LabelCodArtigo As System.Windows.Forms.Label
    Friend WithEvents TextBoxFimProd As System.Windows.Forms.TextBox
    Friend WithEvents LabelFimProd As System.Windows.Forms.Label
    Friend WithEvents TextBoxIniProd As System.Windows.Forms.TextBox
    Friend WithEvents LabelIniProd As System.Windows.Forms.Label
    Friend WithEvents TextBoxLote As System.Windows.Forms.TextBox
    Friend WithEvents LabelLote As System.Windows.Forms.Label
    Friend WithEvents TextBoxTamanho As System.Windows.Forms.TextBox
    Friend WithEvents LabelTamanho As System.Windows.Forms.Label
    Friend WithEvents TextBoxPeca As System.Windows.Forms.TextBox
    Friend WithEvents LabelPeca As System.Windows.Forms.Label
    Friend WithEvents ButtonCarregarSSCC As System.Windows.Forms.Button
    Friend WithEvents LabelQtdRececionada As System.Windows.Forms.Label
    Friend WithEvents TextBoxQTDRececionada As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Button0 As System.Windows.Forms.Button
    Friend WithEvents ButtonClean As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabelFocus As System.Windows.Forms.Label
    Friend WithEvents LabelQTDEstampada As System.Windows.Forms.Label
    Friend WithEvents TextBoxQTDEstampada As System.Windows.Forms.TextBox
    Friend WithEvents LabelCarro As System.Windows.Forms.Label
    Friend WithEvents TextBoxCarro As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxQTDIni As System.Windows.Forms.TextBox
    Friend WithEvents LabelQTDIni As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxEliminada As System.Windows.Forms.CheckBox
    Friend WithEvents LabelEliminado As System.Windows.Forms.Label
    Friend WithEvents LabelMotEliminado As System.Windows.Forms.Label
    Friend WithEvents TextBoxMotivo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxUser As System.Windows.Forms.TextBox
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents TextBoxRespEst As System.Windows.Forms.TextBox
    Friend WithEvents LabelRespEst As System.Windows.Forms.Label
    Friend WithEvents TextBoxRespExp As System.Windows.Forms.TextBox
    Friend WithEvents LabelRespExp As System.Windows.Forms.Label
    Friend WithEvents TextBoxRespEntEst As System.Windows.Forms.TextBox
    Friend WithEvents LabelRespEstufa As System.Windows.Forms.Label
    Friend WithEvents TextBoxRespQualidade As System.Windows.Forms.TextBox
    Friend WithEvents LabelRespQualidade As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxCarros As System.Windows.Forms.ComboBox
    Friend WithEvents LabelExpedido As System.Windows.Forms.Label
    Friend WithEvents TextBoxQTDNConf As System.Windows.Forms.TextBox
    Friend WithEvents LabelQTDNConf As System.Windows.Forms.Label
    Friend WithEvents LabelSSCC As System.Windows.Forms.Label
    Friend WithEvents TextBoxQTDAtual As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAviso As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRespAvisoProd As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBoxPartida As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class

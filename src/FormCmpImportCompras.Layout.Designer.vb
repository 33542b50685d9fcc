Imports BeTrace
Partial Class FormCmpImportCompras
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCmpImportCompras))
        Me.btnCarregaFicheiro = New System.Windows.Forms.Button()
        Me.dgvFicheiro = New System.Windows.Forms.DataGridView()
        Me.cbFornecedores = New System.Windows.Forms.ComboBox()
        Me.lblFornecedores = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbTiposDocumento = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbPerfis = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabFicheiro = New System.Windows.Forms.TabPage()
        Me.tabArtigo = New System.Windows.Forms.TabPage()
        Me.pnlArtigos = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cbMedida = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cbFamilias = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cbCategorias = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbIVA = New System.Windows.Forms.ComboBox()
        Me.cbSelect = New System.Windows.Forms.CheckBox()
        Me.btnGravaArtigos = New System.Windows.Forms.Button()
        Me.dgvArtigos = New System.Windows.Forms.DataGridView()
        Me.tabDocumento = New System.Windows.Forms.TabPage()
        Me.pnlDocumento = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlDocCabecalho = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.txtDescontoFinanceiro = New System.Windows.Forms.TextBox()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.txtDescontoDoc = New System.Windows.Forms.TextBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.dtpDataLancamento = New System.Windows.Forms.DateTimePicker()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.dtpDataDoc = New System.Windows.Forms.DateTimePicker()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtDocNumExterno = New System.Windows.Forms.TextBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.cbSeccao = New System.Windows.Forms.ComboBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.cbExercicio = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlDocLinhas = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbArmazem = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dgvDocumento = New System.Windows.Forms.DataGridView()
        Me.pnlDocBotons = New System.Windows.Forms.Panel()
        Me.btnGravaDocumento = New System.Windows.Forms.Button()
        CType(Me.dgvFicheiro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabFicheiro.SuspendLayout()
        Me.tabArtigo.SuspendLayout()
        Me.pnlArtigos.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDocumento.SuspendLayout()
        Me.pnlDocumento.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlDocCabecalho.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnlDocLinhas.SuspendLayout()
        CType(Me.dgvDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDocBotons.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCarregaFicheiro
        '
        Me.btnCarregaFicheiro.Location = New System.Drawing.Point(48, 79)
        Me.btnCarregaFicheiro.Name = "btnCarregaFicheiro"
        Me.btnCarregaFicheiro.Size = New System.Drawing.Size(137, 43)
        Me.btnCarregaFicheiro.TabIndex = 0
        Me.btnCarregaFicheiro.Text = "Abrir Ficheiro"
        Me.btnCarregaFicheiro.UseVisualStyleBackColor = True
        '
        'dgvFicheiro
        '
        Me.dgvFicheiro.AllowUserToAddRows = False
        Me.dgvFicheiro.AllowUserToDeleteRows = False
        Me.dgvFicheiro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFicheiro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFicheiro.Location = New System.Drawing.Point(6, 6)
        Me.dgvFicheiro.Name = "dgvFicheiro"
        Me.dgvFicheiro.ReadOnly = True
        Me.dgvFicheiro.RowHeadersVisible = False
        Me.dgvFicheiro.Size = New System.Drawing.Size(920, 414)
        Me.dgvFicheiro.TabIndex = 1
        '
        'cbFornecedores
        '
        Me.cbFornecedores.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFornecedores.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbFornecedores.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFornecedores.FormattingEnabled = True
        Me.cbFornecedores.Location = New System.Drawing.Point(233, 8)
        Me.cbFornecedores.Name = "cbFornecedores"
        Me.cbFornecedores.Size = New System.Drawing.Size(745, 24)
        Me.cbFornecedores.TabIndex = 2
        '
        'lblFornecedores
        '
        Me.lblFornecedores.AutoSize = True
        Me.lblFornecedores.Location = New System.Drawing.Point(35, 16)
        Me.lblFornecedores.Name = "lblFornecedores"
        Me.lblFornecedores.Size = New System.Drawing.Size(103, 16)
        Me.lblFornecedores.TabIndex = 3
        Me.lblFornecedores.Text = "Fornecedores:"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 19)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Tipos Documentos:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbTiposDocumento
        '
        Me.cbTiposDocumento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbTiposDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTiposDocumento.FormattingEnabled = True
        Me.cbTiposDocumento.Location = New System.Drawing.Point(3, 3)
        Me.cbTiposDocumento.Name = "cbTiposDocumento"
        Me.cbTiposDocumento.Size = New System.Drawing.Size(181, 24)
        Me.cbTiposDocumento.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(88, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Perfis:"
        '
        'cbPerfis
        '
        Me.cbPerfis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbPerfis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPerfis.FormattingEnabled = True
        Me.cbPerfis.Location = New System.Drawing.Point(233, 38)
        Me.cbPerfis.Name = "cbPerfis"
        Me.cbPerfis.Size = New System.Drawing.Size(745, 24)
        Me.cbPerfis.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabFicheiro)
        Me.TabControl1.Controls.Add(Me.tabArtigo)
        Me.TabControl1.Controls.Add(Me.tabDocumento)
        Me.TabControl1.Location = New System.Drawing.Point(38, 128)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(940, 455)
        Me.TabControl1.TabIndex = 8
        '
        'tabFicheiro
        '
        Me.tabFicheiro.Controls.Add(Me.dgvFicheiro)
        Me.tabFicheiro.Location = New System.Drawing.Point(4, 25)
        Me.tabFicheiro.Name = "tabFicheiro"
        Me.tabFicheiro.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFicheiro.Size = New System.Drawing.Size(932, 426)
        Me.tabFicheiro.TabIndex = 0
        Me.tabFicheiro.Text = "Ficheiro"
        Me.tabFicheiro.UseVisualStyleBackColor = True
        '
        'tabArtigo
        '
        Me.tabArtigo.Controls.Add(Me.pnlArtigos)
        Me.tabArtigo.Location = New System.Drawing.Point(4, 25)
        Me.tabArtigo.Name = "tabArtigo"
        Me.tabArtigo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabArtigo.Size = New System.Drawing.Size(932, 426)
        Me.tabArtigo.TabIndex = 1
        Me.tabArtigo.Text = "Artigos Inexistentes"
        Me.tabArtigo.UseVisualStyleBackColor = True
        '
        'pnlArtigos
        '
        Me.pnlArtigos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlArtigos.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlArtigos.Controls.Add(Me.cbSelect)
        Me.pnlArtigos.Controls.Add(Me.btnGravaArtigos)
        Me.pnlArtigos.Controls.Add(Me.dgvArtigos)
        Me.pnlArtigos.Enabled = False
        Me.pnlArtigos.Location = New System.Drawing.Point(3, 3)
        Me.pnlArtigos.Name = "pnlArtigos"
        Me.pnlArtigos.Size = New System.Drawing.Size(926, 420)
        Me.pnlArtigos.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 2, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(920, 80)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel7, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel8, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(429, 34)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cbMedida)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(153, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(273, 28)
        Me.Panel7.TabIndex = 12
        '
        'cbMedida
        '
        Me.cbMedida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbMedida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMedida.FormattingEnabled = True
        Me.cbMedida.Location = New System.Drawing.Point(0, 0)
        Me.cbMedida.Name = "cbMedida"
        Me.cbMedida.Size = New System.Drawing.Size(273, 24)
        Me.cbMedida.TabIndex = 10
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(144, 28)
        Me.Panel8.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 24)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Unidade Medida:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(429, 34)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(144, 28)
        Me.Panel5.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Familias:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.cbFamilias)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(153, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(273, 28)
        Me.Panel6.TabIndex = 6
        '
        'cbFamilias
        '
        Me.cbFamilias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbFamilias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFamilias.FormattingEnabled = True
        Me.cbFamilias.Location = New System.Drawing.Point(0, 0)
        Me.cbFamilias.Name = "cbFamilias"
        Me.cbFamilias.Size = New System.Drawing.Size(273, 24)
        Me.cbFamilias.TabIndex = 3
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel4, 1, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(488, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(429, 34)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(144, 28)
        Me.Panel3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 24)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Categoria:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cbCategorias)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(153, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(273, 28)
        Me.Panel4.TabIndex = 10
        '
        'cbCategorias
        '
        Me.cbCategorias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbCategorias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategorias.FormattingEnabled = True
        Me.cbCategorias.Location = New System.Drawing.Point(0, 0)
        Me.cbCategorias.Name = "cbCategorias"
        Me.cbCategorias.Size = New System.Drawing.Size(273, 24)
        Me.cbCategorias.TabIndex = 7
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(488, 43)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(429, 34)
        Me.TableLayoutPanel6.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(144, 28)
        Me.Panel1.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(3, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 23)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Taxa de IVA:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbIVA)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(153, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(273, 28)
        Me.Panel2.TabIndex = 14
        '
        'cbIVA
        '
        Me.cbIVA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIVA.FormattingEnabled = True
        Me.cbIVA.IntegralHeight = False
        Me.cbIVA.Location = New System.Drawing.Point(3, 1)
        Me.cbIVA.Name = "cbIVA"
        Me.cbIVA.Size = New System.Drawing.Size(267, 24)
        Me.cbIVA.TabIndex = 11
        '
        'cbSelect
        '
        Me.cbSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbSelect.AutoSize = True
        Me.cbSelect.Location = New System.Drawing.Point(6, 385)
        Me.cbSelect.Name = "cbSelect"
        Me.cbSelect.Size = New System.Drawing.Size(87, 20)
        Me.cbSelect.TabIndex = 5
        Me.cbSelect.Text = "Check All"
        Me.cbSelect.UseVisualStyleBackColor = True
        '
        'btnGravaArtigos
        '
        Me.btnGravaArtigos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGravaArtigos.Location = New System.Drawing.Point(742, 385)
        Me.btnGravaArtigos.Name = "btnGravaArtigos"
        Me.btnGravaArtigos.Size = New System.Drawing.Size(181, 32)
        Me.btnGravaArtigos.TabIndex = 1
        Me.btnGravaArtigos.Text = "Criar Artigos"
        Me.btnGravaArtigos.UseVisualStyleBackColor = True
        '
        'dgvArtigos
        '
        Me.dgvArtigos.AllowUserToAddRows = False
        Me.dgvArtigos.AllowUserToDeleteRows = False
        Me.dgvArtigos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArtigos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtigos.Location = New System.Drawing.Point(3, 102)
        Me.dgvArtigos.Name = "dgvArtigos"
        Me.dgvArtigos.RowHeadersVisible = False
        Me.dgvArtigos.Size = New System.Drawing.Size(920, 277)
        Me.dgvArtigos.TabIndex = 0
        '
        'tabDocumento
        '
        Me.tabDocumento.Controls.Add(Me.pnlDocumento)
        Me.tabDocumento.Location = New System.Drawing.Point(4, 25)
        Me.tabDocumento.Name = "tabDocumento"
        Me.tabDocumento.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDocumento.Size = New System.Drawing.Size(932, 426)
        Me.tabDocumento.TabIndex = 2
        Me.tabDocumento.Text = "Grava Documento"
        Me.tabDocumento.UseVisualStyleBackColor = True
        '
        'pnlDocumento
        '
        Me.pnlDocumento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDocumento.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlDocumento.Enabled = False
        Me.pnlDocumento.Location = New System.Drawing.Point(3, 3)
        Me.pnlDocumento.Name = "pnlDocumento"
        Me.pnlDocumento.Size = New System.Drawing.Size(926, 420)
        Me.pnlDocumento.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pnlDocCabecalho, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlDocLinhas, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlDocBotons, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(920, 414)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pnlDocCabecalho
        '
        Me.pnlDocCabecalho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDocCabecalho.Controls.Add(Me.TableLayoutPanel7)
        Me.pnlDocCabecalho.Location = New System.Drawing.Point(3, 3)
        Me.pnlDocCabecalho.Name = "pnlDocCabecalho"
        Me.pnlDocCabecalho.Size = New System.Drawing.Size(914, 119)
        Me.pnlDocCabecalho.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Panel28, 3, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel27, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel26, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel25, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel24, 3, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel23, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel22, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel21, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel16, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel15, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel14, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel13, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel9, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel10, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel11, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel12, 3, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(914, 119)
        Me.TableLayoutPanel7.TabIndex = 9
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.txtDescontoFinanceiro)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel28.Location = New System.Drawing.Point(687, 87)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(224, 29)
        Me.Panel28.TabIndex = 19
        '
        'txtDescontoFinanceiro
        '
        Me.txtDescontoFinanceiro.Location = New System.Drawing.Point(3, 3)
        Me.txtDescontoFinanceiro.Name = "txtDescontoFinanceiro"
        Me.txtDescontoFinanceiro.Size = New System.Drawing.Size(75, 23)
        Me.txtDescontoFinanceiro.TabIndex = 22
        Me.txtDescontoFinanceiro.Text = "0,00"
        Me.txtDescontoFinanceiro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.txtDescontoDoc)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel27.Location = New System.Drawing.Point(459, 87)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(222, 29)
        Me.Panel27.TabIndex = 18
        '
        'txtDescontoDoc
        '
        Me.txtDescontoDoc.Location = New System.Drawing.Point(3, 3)
        Me.txtDescontoDoc.Name = "txtDescontoDoc"
        Me.txtDescontoDoc.Size = New System.Drawing.Size(75, 23)
        Me.txtDescontoDoc.TabIndex = 20
        Me.txtDescontoDoc.Text = "0,00"
        Me.txtDescontoDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.dtpDataLancamento)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel26.Location = New System.Drawing.Point(231, 87)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(222, 29)
        Me.Panel26.TabIndex = 17
        '
        'dtpDataLancamento
        '
        Me.dtpDataLancamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataLancamento.Location = New System.Drawing.Point(3, 3)
        Me.dtpDataLancamento.Name = "dtpDataLancamento"
        Me.dtpDataLancamento.Size = New System.Drawing.Size(152, 23)
        Me.dtpDataLancamento.TabIndex = 16
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.dtpDataDoc)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel25.Location = New System.Drawing.Point(3, 87)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(222, 29)
        Me.Panel25.TabIndex = 16
        '
        'dtpDataDoc
        '
        Me.dtpDataDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataDoc.Location = New System.Drawing.Point(3, 3)
        Me.dtpDataDoc.Name = "dtpDataDoc"
        Me.dtpDataDoc.Size = New System.Drawing.Size(136, 23)
        Me.dtpDataDoc.TabIndex = 14
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.Label15)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(687, 62)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(224, 19)
        Me.Panel24.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(224, 19)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Desconto Finançeiro:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.Label14)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel23.Location = New System.Drawing.Point(459, 62)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(222, 19)
        Me.Panel23.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(222, 19)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Desconto Cabeçalho:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.Label12)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(231, 62)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(222, 19)
        Me.Panel22.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(222, 19)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Data Lançamento:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Label10)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(3, 62)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(222, 19)
        Me.Panel21.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(222, 19)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Data Documento:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.txtDocNumExterno)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(687, 28)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(224, 28)
        Me.Panel16.TabIndex = 7
        '
        'txtDocNumExterno
        '
        Me.txtDocNumExterno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDocNumExterno.Location = New System.Drawing.Point(3, 3)
        Me.txtDocNumExterno.Name = "txtDocNumExterno"
        Me.txtDocNumExterno.Size = New System.Drawing.Size(183, 23)
        Me.txtDocNumExterno.TabIndex = 7
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.cbTiposDocumento)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(459, 28)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(222, 28)
        Me.Panel15.TabIndex = 6
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.cbSeccao)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(231, 28)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(222, 28)
        Me.Panel14.TabIndex = 5
        '
        'cbSeccao
        '
        Me.cbSeccao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSeccao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSeccao.FormattingEnabled = True
        Me.cbSeccao.Location = New System.Drawing.Point(3, 3)
        Me.cbSeccao.Name = "cbSeccao"
        Me.cbSeccao.Size = New System.Drawing.Size(181, 24)
        Me.cbSeccao.TabIndex = 10
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.cbExercicio)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(3, 28)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(222, 28)
        Me.Panel13.TabIndex = 4
        '
        'cbExercicio
        '
        Me.cbExercicio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbExercicio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbExercicio.FormattingEnabled = True
        Me.cbExercicio.Location = New System.Drawing.Point(3, 3)
        Me.cbExercicio.Name = "cbExercicio"
        Me.cbExercicio.Size = New System.Drawing.Size(181, 24)
        Me.cbExercicio.TabIndex = 8
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(222, 19)
        Me.Panel9.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(222, 19)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Exercício:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(231, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(222, 19)
        Me.Panel10.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(222, 19)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Secção:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(459, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(222, 19)
        Me.Panel11.TabIndex = 2
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label4)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(687, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(224, 19)
        Me.Panel12.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Número Externo:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDocLinhas
        '
        Me.pnlDocLinhas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDocLinhas.Controls.Add(Me.Label13)
        Me.pnlDocLinhas.Controls.Add(Me.cbArmazem)
        Me.pnlDocLinhas.Controls.Add(Me.Label11)
        Me.pnlDocLinhas.Controls.Add(Me.dgvDocumento)
        Me.pnlDocLinhas.Location = New System.Drawing.Point(3, 128)
        Me.pnlDocLinhas.Name = "pnlDocLinhas"
        Me.pnlDocLinhas.Size = New System.Drawing.Size(914, 233)
        Me.pnlDocLinhas.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(541, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 16)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Armazém:"
        '
        'cbArmazem
        '
        Me.cbArmazem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbArmazem.FormattingEnabled = True
        Me.cbArmazem.Location = New System.Drawing.Point(620, 5)
        Me.cbArmazem.Name = "cbArmazem"
        Me.cbArmazem.Size = New System.Drawing.Size(280, 24)
        Me.cbArmazem.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(270, 18)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Linhas inseridas no documento:"
        '
        'dgvDocumento
        '
        Me.dgvDocumento.AllowUserToAddRows = False
        Me.dgvDocumento.AllowUserToDeleteRows = False
        Me.dgvDocumento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDocumento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocumento.Location = New System.Drawing.Point(3, 32)
        Me.dgvDocumento.Name = "dgvDocumento"
        Me.dgvDocumento.RowHeadersVisible = False
        Me.dgvDocumento.Size = New System.Drawing.Size(908, 198)
        Me.dgvDocumento.TabIndex = 0
        '
        'pnlDocBotons
        '
        Me.pnlDocBotons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDocBotons.Controls.Add(Me.btnGravaDocumento)
        Me.pnlDocBotons.Location = New System.Drawing.Point(3, 367)
        Me.pnlDocBotons.Name = "pnlDocBotons"
        Me.pnlDocBotons.Size = New System.Drawing.Size(914, 44)
        Me.pnlDocBotons.TabIndex = 2
        '
        'btnGravaDocumento
        '
        Me.btnGravaDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGravaDocumento.Location = New System.Drawing.Point(730, 3)
        Me.btnGravaDocumento.Name = "btnGravaDocumento"
        Me.btnGravaDocumento.Size = New System.Drawing.Size(181, 38)
        Me.btnGravaDocumento.TabIndex = 2
        Me.btnGravaDocumento.Text = "Criar Documento"
        Me.btnGravaDocumento.UseVisualStyleBackColor = True
        '
        'FormCmpImportCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 595)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbPerfis)
        Me.Controls.Add(Me.lblFornecedores)
        Me.Controls.Add(Me.cbFornecedores)
        Me.Controls.Add(Me.btnCarregaFicheiro)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCmpImportCompras"
        Me.Text = "Importador de compras"
        CType(Me.dgvFicheiro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tabFicheiro.ResumeLayout(False)
        Me.tabArtigo.ResumeLayout(False)
        Me.pnlArtigos.ResumeLayout(False)
        Me.pnlArtigos.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDocumento.ResumeLayout(False)
        Me.pnlDocumento.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlDocCabecalho.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.pnlDocLinhas.ResumeLayout(False)
        Me.pnlDocLinhas.PerformLayout()
        CType(Me.dgvDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDocBotons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3CriarQuadros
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst3CriarQuadros))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnAbrirTpQuadro = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DataGridViewRstQuadros = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelRstQuadro = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxDescricao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnGravarTpQuadro = New System.Windows.Forms.Button()
        Me.BtnSair = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblNumLinhas = New System.Windows.Forms.Label()
        Me.txtNumLinhas = New System.Windows.Forms.TextBox()
        Me.lblAngulo = New System.Windows.Forms.Label()
        Me.txtAngulo = New System.Windows.Forms.TextBox()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numLinhas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.angulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridViewRstQuadros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnAbrirTpQuadro
        '
        Me.BtnAbrirTpQuadro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BtnAbrirTpQuadro.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAbrirTpQuadro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnAbrirTpQuadro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnAbrirTpQuadro.Image = CType(resources.GetObject("BtnAbrirTpQuadro.Image"), System.Drawing.Image)
        Me.BtnAbrirTpQuadro.Location = New System.Drawing.Point(3, 3)
        Me.BtnAbrirTpQuadro.Name = "BtnAbrirTpQuadro"
        Me.BtnAbrirTpQuadro.Size = New System.Drawing.Size(103, 100)
        Me.BtnAbrirTpQuadro.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.BtnAbrirTpQuadro, "Novo Quadro")
        Me.BtnAbrirTpQuadro.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(711, 537)
        Me.SplitContainer1.SplitterDistance = 592
        Me.SplitContainer1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataGridViewRstQuadros)
        Me.Panel2.Location = New System.Drawing.Point(22, 265)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(549, 263)
        Me.Panel2.TabIndex = 6
        '
        'DataGridViewRstQuadros
        '
        Me.DataGridViewRstQuadros.AllowUserToAddRows = False
        Me.DataGridViewRstQuadros.AllowUserToDeleteRows = False
        Me.DataGridViewRstQuadros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewRstQuadros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRstQuadros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.codigo, Me.descricao, Me.numLinhas, Me.angulo})
        Me.DataGridViewRstQuadros.Location = New System.Drawing.Point(37, 15)
        Me.DataGridViewRstQuadros.Name = "DataGridViewRstQuadros"
        Me.DataGridViewRstQuadros.ReadOnly = True
        Me.DataGridViewRstQuadros.Size = New System.Drawing.Size(469, 245)
        Me.DataGridViewRstQuadros.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblAngulo)
        Me.Panel1.Controls.Add(Me.txtAngulo)
        Me.Panel1.Controls.Add(Me.lblNumLinhas)
        Me.Panel1.Controls.Add(Me.txtNumLinhas)
        Me.Panel1.Controls.Add(Me.LabelRstQuadro)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBoxDescricao)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TextBoxCodigo)
        Me.Panel1.Location = New System.Drawing.Point(22, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 176)
        Me.Panel1.TabIndex = 4
        '
        'LabelRstQuadro
        '
        Me.LabelRstQuadro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelRstQuadro.AutoSize = True
        Me.LabelRstQuadro.Location = New System.Drawing.Point(12, 151)
        Me.LabelRstQuadro.Name = "LabelRstQuadro"
        Me.LabelRstQuadro.Size = New System.Drawing.Size(13, 13)
        Me.LabelRstQuadro.TabIndex = 6
        Me.LabelRstQuadro.Text = "0"
        Me.LabelRstQuadro.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(33, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Descrição"
        '
        'TextBoxDescricao
        '
        Me.TextBoxDescricao.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDescricao.Location = New System.Drawing.Point(37, 132)
        Me.TextBoxDescricao.MaxLength = 50
        Me.TextBoxDescricao.Name = "TextBoxDescricao"
        Me.TextBoxDescricao.Size = New System.Drawing.Size(469, 20)
        Me.TextBoxDescricao.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(33, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Código"
        '
        'TextBoxCodigo
        '
        Me.TextBoxCodigo.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCodigo.Location = New System.Drawing.Point(37, 51)
        Me.TextBoxCodigo.MaxLength = 50
        Me.TextBoxCodigo.Name = "TextBoxCodigo"
        Me.TextBoxCodigo.Size = New System.Drawing.Size(166, 20)
        Me.TextBoxCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Tipos de quadro"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BtnAbrirTpQuadro, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnGravarTpQuadro, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnSair, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(109, 534)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BtnGravarTpQuadro
        '
        Me.BtnGravarTpQuadro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BtnGravarTpQuadro.BackColor = System.Drawing.SystemColors.Control
        Me.BtnGravarTpQuadro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnGravarTpQuadro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnGravarTpQuadro.Image = CType(resources.GetObject("BtnGravarTpQuadro.Image"), System.Drawing.Image)
        Me.BtnGravarTpQuadro.Location = New System.Drawing.Point(3, 109)
        Me.BtnGravarTpQuadro.Name = "BtnGravarTpQuadro"
        Me.BtnGravarTpQuadro.Size = New System.Drawing.Size(103, 100)
        Me.BtnGravarTpQuadro.TabIndex = 36
        Me.BtnGravarTpQuadro.UseVisualStyleBackColor = False
        '
        'BtnSair
        '
        Me.BtnSair.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BtnSair.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnSair.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnSair.Image = CType(resources.GetObject("BtnSair.Image"), System.Drawing.Image)
        Me.BtnSair.Location = New System.Drawing.Point(3, 427)
        Me.BtnSair.Name = "BtnSair"
        Me.BtnSair.Size = New System.Drawing.Size(103, 104)
        Me.BtnSair.TabIndex = 34
        Me.BtnSair.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(3, 321)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 100)
        Me.Button3.TabIndex = 28
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(3, 215)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 100)
        Me.Button1.TabIndex = 37
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblNumLinhas
        '
        Me.lblNumLinhas.AutoSize = True
        Me.lblNumLinhas.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumLinhas.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumLinhas.Location = New System.Drawing.Point(212, 20)
        Me.lblNumLinhas.Name = "lblNumLinhas"
        Me.lblNumLinhas.Size = New System.Drawing.Size(88, 24)
        Me.lblNumLinhas.TabIndex = 8
        Me.lblNumLinhas.Text = "Nº Linhas"
        '
        'txtNumLinhas
        '
        Me.txtNumLinhas.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumLinhas.Location = New System.Drawing.Point(216, 51)
        Me.txtNumLinhas.MaxLength = 50
        Me.txtNumLinhas.Name = "txtNumLinhas"
        Me.txtNumLinhas.Size = New System.Drawing.Size(119, 20)
        Me.txtNumLinhas.TabIndex = 7
        '
        'lblAngulo
        '
        Me.lblAngulo.AutoSize = True
        Me.lblAngulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblAngulo.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAngulo.Location = New System.Drawing.Point(345, 20)
        Me.lblAngulo.Name = "lblAngulo"
        Me.lblAngulo.Size = New System.Drawing.Size(67, 24)
        Me.lblAngulo.TabIndex = 10
        Me.lblAngulo.Text = "Angulo"
        '
        'txtAngulo
        '
        Me.txtAngulo.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAngulo.Location = New System.Drawing.Point(349, 51)
        Me.txtAngulo.MaxLength = 50
        Me.txtAngulo.Name = "txtAngulo"
        Me.txtAngulo.Size = New System.Drawing.Size(119, 20)
        Me.txtAngulo.TabIndex = 9
        '
        'ID
        '
        Me.ID.HeaderText = "id"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'codigo
        '
        Me.codigo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codigo.HeaderText = "Código"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        Me.codigo.Width = 63
        '
        'descricao
        '
        Me.descricao.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        '
        'numLinhas
        '
        Me.numLinhas.HeaderText = "Nº Linhas"
        Me.numLinhas.Name = "numLinhas"
        Me.numLinhas.ReadOnly = True
        '
        'angulo
        '
        Me.angulo.HeaderText = "Angulo"
        Me.angulo.Name = "angulo"
        Me.angulo.ReadOnly = True
        '
        'FormRst3CriarQuadros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(717, 543)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(175, 150)
        Me.Name = "FormRst3CriarQuadros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quadros"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DataGridViewRstQuadros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewRstQuadros As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelRstQuadro As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnAbrirTpQuadro As System.Windows.Forms.Button
    Friend WithEvents BtnGravarTpQuadro As System.Windows.Forms.Button
    Friend WithEvents BtnSair As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblAngulo As System.Windows.Forms.Label
    Friend WithEvents txtAngulo As System.Windows.Forms.TextBox
    Friend WithEvents lblNumLinhas As System.Windows.Forms.Label
    Friend WithEvents txtNumLinhas As System.Windows.Forms.TextBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numLinhas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents angulo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

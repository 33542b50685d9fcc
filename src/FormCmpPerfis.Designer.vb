<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCmpPerfis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCmpPerfis))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlFornecedor = New System.Windows.Forms.Panel()
        Me.cbFornecedores = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbPerfilCab = New System.Windows.Forms.GroupBox()
        Me.chkInativo = New System.Windows.Forms.CheckBox()
        Me.txtNomePerfil = New System.Windows.Forms.TextBox()
        Me.dgvPerfisFornecedor = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCabGuardar = New System.Windows.Forms.Button()
        Me.btnCabNovo = New System.Windows.Forms.Button()
        Me.lblGuidCab = New System.Windows.Forms.Label()
        Me.gbPerfilLin = New System.Windows.Forms.GroupBox()
        Me.btnLinhaGuardar = New System.Windows.Forms.Button()
        Me.btnLinhaNovo = New System.Windows.Forms.Button()
        Me.dgvLinhasPerfil = New System.Windows.Forms.DataGridView()
        Me.lblIdLin = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudColuna = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbCampos = New System.Windows.Forms.ComboBox()
        Me.pnlMain.SuspendLayout()
        Me.pnlFornecedor.SuspendLayout()
        Me.gbPerfilCab.SuspendLayout()
        CType(Me.dgvPerfisFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPerfilLin.SuspendLayout()
        CType(Me.dgvLinhasPerfil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColuna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlFornecedor)
        Me.pnlMain.Controls.Add(Me.gbPerfilCab)
        Me.pnlMain.Controls.Add(Me.gbPerfilLin)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(888, 521)
        Me.pnlMain.TabIndex = 0
        '
        'pnlFornecedor
        '
        Me.pnlFornecedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFornecedor.Controls.Add(Me.cbFornecedores)
        Me.pnlFornecedor.Controls.Add(Me.Label3)
        Me.pnlFornecedor.Location = New System.Drawing.Point(12, 3)
        Me.pnlFornecedor.Name = "pnlFornecedor"
        Me.pnlFornecedor.Size = New System.Drawing.Size(864, 56)
        Me.pnlFornecedor.TabIndex = 5
        '
        'cbFornecedores
        '
        Me.cbFornecedores.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbFornecedores.FormattingEnabled = True
        Me.cbFornecedores.Location = New System.Drawing.Point(118, 12)
        Me.cbFornecedores.Name = "cbFornecedores"
        Me.cbFornecedores.Size = New System.Drawing.Size(725, 24)
        Me.cbFornecedores.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Fornecedor:"
        '
        'gbPerfilCab
        '
        Me.gbPerfilCab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPerfilCab.Controls.Add(Me.chkInativo)
        Me.gbPerfilCab.Controls.Add(Me.txtNomePerfil)
        Me.gbPerfilCab.Controls.Add(Me.dgvPerfisFornecedor)
        Me.gbPerfilCab.Controls.Add(Me.Label4)
        Me.gbPerfilCab.Controls.Add(Me.btnCabGuardar)
        Me.gbPerfilCab.Controls.Add(Me.btnCabNovo)
        Me.gbPerfilCab.Controls.Add(Me.lblGuidCab)
        Me.gbPerfilCab.Location = New System.Drawing.Point(12, 65)
        Me.gbPerfilCab.Name = "gbPerfilCab"
        Me.gbPerfilCab.Size = New System.Drawing.Size(864, 249)
        Me.gbPerfilCab.TabIndex = 3
        Me.gbPerfilCab.TabStop = False
        Me.gbPerfilCab.Text = "Perfis"
        '
        'chkInativo
        '
        Me.chkInativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInativo.AutoSize = True
        Me.chkInativo.Location = New System.Drawing.Point(21, 223)
        Me.chkInativo.Name = "chkInativo"
        Me.chkInativo.Size = New System.Drawing.Size(66, 20)
        Me.chkInativo.TabIndex = 9
        Me.chkInativo.Text = "Inativo"
        Me.chkInativo.UseVisualStyleBackColor = True
        '
        'txtNomePerfil
        '
        Me.txtNomePerfil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomePerfil.Location = New System.Drawing.Point(72, 193)
        Me.txtNomePerfil.Name = "txtNomePerfil"
        Me.txtNomePerfil.Size = New System.Drawing.Size(774, 22)
        Me.txtNomePerfil.TabIndex = 8
        '
        'dgvPerfisFornecedor
        '
        Me.dgvPerfisFornecedor.AllowUserToAddRows = False
        Me.dgvPerfisFornecedor.AllowUserToDeleteRows = False
        Me.dgvPerfisFornecedor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPerfisFornecedor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPerfisFornecedor.Location = New System.Drawing.Point(21, 21)
        Me.dgvPerfisFornecedor.MultiSelect = False
        Me.dgvPerfisFornecedor.Name = "dgvPerfisFornecedor"
        Me.dgvPerfisFornecedor.RowHeadersVisible = False
        Me.dgvPerfisFornecedor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPerfisFornecedor.Size = New System.Drawing.Size(825, 156)
        Me.dgvPerfisFornecedor.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Nome:"
        '
        'btnCabGuardar
        '
        Me.btnCabGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCabGuardar.Location = New System.Drawing.Point(771, 221)
        Me.btnCabGuardar.Name = "btnCabGuardar"
        Me.btnCabGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnCabGuardar.TabIndex = 6
        Me.btnCabGuardar.Text = "Guardar"
        Me.btnCabGuardar.UseVisualStyleBackColor = True
        '
        'btnCabNovo
        '
        Me.btnCabNovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCabNovo.Location = New System.Drawing.Point(690, 221)
        Me.btnCabNovo.Name = "btnCabNovo"
        Me.btnCabNovo.Size = New System.Drawing.Size(75, 23)
        Me.btnCabNovo.TabIndex = 5
        Me.btnCabNovo.Text = "Novo"
        Me.btnCabNovo.UseVisualStyleBackColor = True
        '
        'lblGuidCab
        '
        Me.lblGuidCab.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGuidCab.AutoSize = True
        Me.lblGuidCab.Location = New System.Drawing.Point(6, 230)
        Me.lblGuidCab.Name = "lblGuidCab"
        Me.lblGuidCab.Size = New System.Drawing.Size(15, 16)
        Me.lblGuidCab.TabIndex = 4
        Me.lblGuidCab.Text = "0"
        Me.lblGuidCab.Visible = False
        '
        'gbPerfilLin
        '
        Me.gbPerfilLin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPerfilLin.Controls.Add(Me.btnLinhaGuardar)
        Me.gbPerfilLin.Controls.Add(Me.btnLinhaNovo)
        Me.gbPerfilLin.Controls.Add(Me.dgvLinhasPerfil)
        Me.gbPerfilLin.Controls.Add(Me.lblIdLin)
        Me.gbPerfilLin.Controls.Add(Me.Label2)
        Me.gbPerfilLin.Controls.Add(Me.nudColuna)
        Me.gbPerfilLin.Controls.Add(Me.Label1)
        Me.gbPerfilLin.Controls.Add(Me.cbCampos)
        Me.gbPerfilLin.Location = New System.Drawing.Point(12, 320)
        Me.gbPerfilLin.Name = "gbPerfilLin"
        Me.gbPerfilLin.Size = New System.Drawing.Size(864, 189)
        Me.gbPerfilLin.TabIndex = 1
        Me.gbPerfilLin.TabStop = False
        Me.gbPerfilLin.Text = "Campos"
        '
        'btnLinhaGuardar
        '
        Me.btnLinhaGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLinhaGuardar.Location = New System.Drawing.Point(771, 157)
        Me.btnLinhaGuardar.Name = "btnLinhaGuardar"
        Me.btnLinhaGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnLinhaGuardar.TabIndex = 6
        Me.btnLinhaGuardar.Text = "Guardar"
        Me.btnLinhaGuardar.UseVisualStyleBackColor = True
        '
        'btnLinhaNovo
        '
        Me.btnLinhaNovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLinhaNovo.Location = New System.Drawing.Point(690, 157)
        Me.btnLinhaNovo.Name = "btnLinhaNovo"
        Me.btnLinhaNovo.Size = New System.Drawing.Size(75, 23)
        Me.btnLinhaNovo.TabIndex = 5
        Me.btnLinhaNovo.Text = "Novo"
        Me.btnLinhaNovo.UseVisualStyleBackColor = True
        '
        'dgvLinhasPerfil
        '
        Me.dgvLinhasPerfil.AllowUserToAddRows = False
        Me.dgvLinhasPerfil.AllowUserToDeleteRows = False
        Me.dgvLinhasPerfil.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLinhasPerfil.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLinhasPerfil.Location = New System.Drawing.Point(21, 21)
        Me.dgvLinhasPerfil.MultiSelect = False
        Me.dgvLinhasPerfil.Name = "dgvLinhasPerfil"
        Me.dgvLinhasPerfil.RowHeadersVisible = False
        Me.dgvLinhasPerfil.Size = New System.Drawing.Size(519, 162)
        Me.dgvLinhasPerfil.TabIndex = 2
        '
        'lblIdLin
        '
        Me.lblIdLin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIdLin.AutoSize = True
        Me.lblIdLin.Location = New System.Drawing.Point(569, 160)
        Me.lblIdLin.Name = "lblIdLin"
        Me.lblIdLin.Size = New System.Drawing.Size(15, 16)
        Me.lblIdLin.TabIndex = 4
        Me.lblIdLin.Text = "0"
        Me.lblIdLin.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(569, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nr Coluna:"
        '
        'nudColuna
        '
        Me.nudColuna.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudColuna.Location = New System.Drawing.Point(645, 75)
        Me.nudColuna.Name = "nudColuna"
        Me.nudColuna.Size = New System.Drawing.Size(87, 22)
        Me.nudColuna.TabIndex = 2
        Me.nudColuna.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(569, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Campo:"
        '
        'cbCampos
        '
        Me.cbCampos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCampos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCampos.FormattingEnabled = True
        Me.cbCampos.Location = New System.Drawing.Point(572, 40)
        Me.cbCampos.Name = "cbCampos"
        Me.cbCampos.Size = New System.Drawing.Size(274, 24)
        Me.cbCampos.TabIndex = 0
        '
        'FormCmpPerfis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(888, 521)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCmpPerfis"
        Me.Text = "Editor de Perfis"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlFornecedor.ResumeLayout(False)
        Me.pnlFornecedor.PerformLayout()
        Me.gbPerfilCab.ResumeLayout(False)
        Me.gbPerfilCab.PerformLayout()
        CType(Me.dgvPerfisFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPerfilLin.ResumeLayout(False)
        Me.gbPerfilLin.PerformLayout()
        CType(Me.dgvLinhasPerfil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColuna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As Panel
    Friend WithEvents dgvPerfisFornecedor As DataGridView
    Friend WithEvents gbPerfilCab As GroupBox
    Friend WithEvents btnCabGuardar As Button
    Friend WithEvents btnCabNovo As Button
    Friend WithEvents lblGuidCab As Label
    Friend WithEvents dgvLinhasPerfil As DataGridView
    Friend WithEvents gbPerfilLin As GroupBox
    Friend WithEvents btnLinhaGuardar As Button
    Friend WithEvents btnLinhaNovo As Button
    Friend WithEvents lblIdLin As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents nudColuna As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents cbCampos As ComboBox
    Friend WithEvents pnlFornecedor As Panel
    Friend WithEvents cbFornecedores As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtNomePerfil As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chkInativo As CheckBox
End Class

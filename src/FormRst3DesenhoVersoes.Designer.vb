<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3DesenhoVersoes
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxCliente = New System.Windows.Forms.ComboBox()
        Me.DataGridViewDesenhos = New System.Windows.Forms.DataGridView()
        Me.IdDesenho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodDesenho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelDesenho = New System.Windows.Forms.Label()
        Me.PictureBoxDesenho = New System.Windows.Forms.PictureBox()
        Me.DataGridViewVersoes = New System.Windows.Forms.DataGridView()
        Me.IdVersao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Versao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descritivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Obs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aprovada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Encomendada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Finalizada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ButtonFinalizar = New System.Windows.Forms.Button()
        Me.ButtonEncomendar = New System.Windows.Forms.Button()
        Me.ButtonDesencomendar = New System.Windows.Forms.Button()
        CType(Me.DataGridViewDesenhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDesenho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewVersoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente:"
        '
        'ComboBoxCliente
        '
        Me.ComboBoxCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCliente.FormattingEnabled = True
        Me.ComboBoxCliente.Location = New System.Drawing.Point(88, 9)
        Me.ComboBoxCliente.Name = "ComboBoxCliente"
        Me.ComboBoxCliente.Size = New System.Drawing.Size(300, 28)
        Me.ComboBoxCliente.TabIndex = 1
        '
        'DataGridViewDesenhos
        '
        Me.DataGridViewDesenhos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdDesenho, Me.CodDesenho, Me.Descricao})
        Me.DataGridViewDesenhos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewDesenhos.AllowUserToAddRows = False
        Me.DataGridViewDesenhos.AllowUserToDeleteRows = False
        Me.DataGridViewDesenhos.AllowUserToResizeRows = False
        Me.DataGridViewDesenhos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewDesenhos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewDesenhos.Location = New System.Drawing.Point(12, 44)
        Me.DataGridViewDesenhos.MultiSelect = False
        Me.DataGridViewDesenhos.Name = "DataGridViewDesenhos"
        Me.DataGridViewDesenhos.ReadOnly = True
        Me.DataGridViewDesenhos.RowHeadersVisible = False
        Me.DataGridViewDesenhos.RowTemplate.Height = 40
        Me.DataGridViewDesenhos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDesenhos.Size = New System.Drawing.Size(376, 584)
        Me.DataGridViewDesenhos.TabIndex = 2
        '
        'IdDesenho
        '
        Me.IdDesenho.FillWeight = 10.0!
        Me.IdDesenho.HeaderText = "Id"
        Me.IdDesenho.Name = "IdDesenho"
        Me.IdDesenho.ReadOnly = True
        Me.IdDesenho.Visible = False
        '
        'CodDesenho
        '
        Me.CodDesenho.FillWeight = 45.0!
        Me.CodDesenho.HeaderText = "Desenho"
        Me.CodDesenho.Name = "CodDesenho"
        Me.CodDesenho.ReadOnly = True
        '
        'Descricao
        '
        Me.Descricao.FillWeight = 55.0!
        Me.Descricao.HeaderText = "Descrição"
        Me.Descricao.Name = "Descricao"
        Me.Descricao.ReadOnly = True
        '
        'LabelDesenho
        '
        Me.LabelDesenho.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDesenho.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDesenho.Location = New System.Drawing.Point(400, 9)
        Me.LabelDesenho.Name = "LabelDesenho"
        Me.LabelDesenho.Size = New System.Drawing.Size(588, 28)
        Me.LabelDesenho.TabIndex = 3
        Me.LabelDesenho.Text = ""
        '
        'PictureBoxDesenho
        '
        Me.PictureBoxDesenho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxDesenho.Location = New System.Drawing.Point(400, 44)
        Me.PictureBoxDesenho.Name = "PictureBoxDesenho"
        Me.PictureBoxDesenho.Size = New System.Drawing.Size(300, 260)
        Me.PictureBoxDesenho.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDesenho.TabIndex = 4
        Me.PictureBoxDesenho.TabStop = False
        '
        'DataGridViewVersoes
        '
        Me.DataGridViewVersoes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdVersao, Me.Versao, Me.Descritivo, Me.Obs, Me.Aprovada, Me.Encomendada, Me.Finalizada})
        Me.DataGridViewVersoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewVersoes.AllowUserToAddRows = False
        Me.DataGridViewVersoes.AllowUserToDeleteRows = False
        Me.DataGridViewVersoes.AllowUserToResizeRows = False
        Me.DataGridViewVersoes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewVersoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewVersoes.Location = New System.Drawing.Point(400, 310)
        Me.DataGridViewVersoes.MultiSelect = False
        Me.DataGridViewVersoes.Name = "DataGridViewVersoes"
        Me.DataGridViewVersoes.ReadOnly = True
        Me.DataGridViewVersoes.RowHeadersVisible = False
        Me.DataGridViewVersoes.RowTemplate.Height = 40
        Me.DataGridViewVersoes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewVersoes.Size = New System.Drawing.Size(588, 270)
        Me.DataGridViewVersoes.TabIndex = 5
        '
        'IdVersao
        '
        Me.IdVersao.FillWeight = 10.0!
        Me.IdVersao.HeaderText = "Id"
        Me.IdVersao.Name = "IdVersao"
        Me.IdVersao.ReadOnly = True
        Me.IdVersao.Visible = False
        '
        'Versao
        '
        Me.Versao.FillWeight = 14.0!
        Me.Versao.HeaderText = "Versão"
        Me.Versao.Name = "Versao"
        Me.Versao.ReadOnly = True
        '
        'Descritivo
        '
        Me.Descritivo.FillWeight = 33.0!
        Me.Descritivo.HeaderText = "Descritivo"
        Me.Descritivo.Name = "Descritivo"
        Me.Descritivo.ReadOnly = True
        '
        'Obs
        '
        Me.Obs.FillWeight = 26.0!
        Me.Obs.HeaderText = "Observações"
        Me.Obs.Name = "Obs"
        Me.Obs.ReadOnly = True
        '
        'Aprovada
        '
        Me.Aprovada.FillWeight = 9.0!
        Me.Aprovada.HeaderText = "Aprovada"
        Me.Aprovada.Name = "Aprovada"
        Me.Aprovada.ReadOnly = True
        '
        'Encomendada
        '
        Me.Encomendada.FillWeight = 9.0!
        Me.Encomendada.HeaderText = "Encomendada"
        Me.Encomendada.Name = "Encomendada"
        Me.Encomendada.ReadOnly = True
        '
        'Finalizada
        '
        Me.Finalizada.FillWeight = 9.0!
        Me.Finalizada.HeaderText = "Finalizada"
        Me.Finalizada.Name = "Finalizada"
        Me.Finalizada.ReadOnly = True
        '
        'ButtonFinalizar
        '
        Me.ButtonFinalizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonFinalizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFinalizar.Location = New System.Drawing.Point(400, 586)
        Me.ButtonFinalizar.Name = "ButtonFinalizar"
        Me.ButtonFinalizar.Size = New System.Drawing.Size(180, 42)
        Me.ButtonFinalizar.TabIndex = 6
        Me.ButtonFinalizar.Text = "Finalizar Versão"
        Me.ButtonFinalizar.UseVisualStyleBackColor = True
        '
        'ButtonEncomendar
        '
        Me.ButtonEncomendar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEncomendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEncomendar.Location = New System.Drawing.Point(588, 586)
        Me.ButtonEncomendar.Name = "ButtonEncomendar"
        Me.ButtonEncomendar.Size = New System.Drawing.Size(180, 42)
        Me.ButtonEncomendar.TabIndex = 7
        Me.ButtonEncomendar.Text = "Encomendar"
        Me.ButtonEncomendar.UseVisualStyleBackColor = True
        '
        'ButtonDesencomendar
        '
        Me.ButtonDesencomendar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDesencomendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDesencomendar.Location = New System.Drawing.Point(776, 586)
        Me.ButtonDesencomendar.Name = "ButtonDesencomendar"
        Me.ButtonDesencomendar.Size = New System.Drawing.Size(180, 42)
        Me.ButtonDesencomendar.TabIndex = 8
        Me.ButtonDesencomendar.Text = "Desencomendar"
        Me.ButtonDesencomendar.UseVisualStyleBackColor = True
        '
        'FormRst3DesenhoVersoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.ButtonDesencomendar)
        Me.Controls.Add(Me.ButtonEncomendar)
        Me.Controls.Add(Me.ButtonFinalizar)
        Me.Controls.Add(Me.DataGridViewVersoes)
        Me.Controls.Add(Me.PictureBoxDesenho)
        Me.Controls.Add(Me.LabelDesenho)
        Me.Controls.Add(Me.DataGridViewDesenhos)
        Me.Controls.Add(Me.ComboBoxCliente)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FormRst3DesenhoVersoes"
        Me.Text = "Versões dos Desenhos"
        CType(Me.DataGridViewDesenhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDesenho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewVersoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCliente As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewDesenhos As System.Windows.Forms.DataGridView
    Friend WithEvents IdDesenho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodDesenho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelDesenho As System.Windows.Forms.Label
    Friend WithEvents PictureBoxDesenho As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridViewVersoes As System.Windows.Forms.DataGridView
    Friend WithEvents IdVersao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Versao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descritivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Obs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aprovada As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Encomendada As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Finalizada As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ButtonFinalizar As System.Windows.Forms.Button
    Friend WithEvents ButtonEncomendar As System.Windows.Forms.Button
    Friend WithEvents ButtonDesencomendar As System.Windows.Forms.Button
End Class

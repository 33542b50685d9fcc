<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3Artigos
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
        Me.LabelCliente = New System.Windows.Forms.Label()
        Me.ComboBoxCliente = New System.Windows.Forms.ComboBox()
        Me.DataGridViewArtigos = New System.Windows.Forms.DataGridView()
        Me.Codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxDescricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxObs = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxQtdPrevista = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxEstado = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxTipo = New System.Windows.Forms.TextBox()
        Me.CheckBoxActivo = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFechado = New System.Windows.Forms.CheckBox()
        Me.ButtonNovo = New System.Windows.Forms.Button()
        Me.ButtonGravar = New System.Windows.Forms.Button()
        Me.ButtonEliminar = New System.Windows.Forms.Button()
        Me.ButtonFechar = New System.Windows.Forms.Button()
        CType(Me.DataGridViewArtigos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelCliente
        '
        Me.LabelCliente.Location = New System.Drawing.Point(12, 12)
        Me.LabelCliente.Name = "LabelCliente"
        Me.LabelCliente.Size = New System.Drawing.Size(60, 21)
        Me.LabelCliente.TabIndex = 0
        Me.LabelCliente.Text = "Cliente:"
        Me.LabelCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxCliente
        '
        Me.ComboBoxCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCliente.FormattingEnabled = True
        Me.ComboBoxCliente.Location = New System.Drawing.Point(78, 12)
        Me.ComboBoxCliente.Name = "ComboBoxCliente"
        Me.ComboBoxCliente.Size = New System.Drawing.Size(402, 21)
        Me.ComboBoxCliente.TabIndex = 1
        '
        'DataGridViewArtigos
        '
        Me.DataGridViewArtigos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Descricao})
        Me.DataGridViewArtigos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewArtigos.AllowUserToAddRows = False
        Me.DataGridViewArtigos.AllowUserToDeleteRows = False
        Me.DataGridViewArtigos.AllowUserToResizeRows = False
        Me.DataGridViewArtigos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewArtigos.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewArtigos.Location = New System.Drawing.Point(12, 44)
        Me.DataGridViewArtigos.MultiSelect = False
        Me.DataGridViewArtigos.Name = "DataGridViewArtigos"
        Me.DataGridViewArtigos.ReadOnly = True
        Me.DataGridViewArtigos.RowHeadersVisible = False
        Me.DataGridViewArtigos.RowTemplate.Height = 40
        Me.DataGridViewArtigos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewArtigos.Size = New System.Drawing.Size(300, 464)
        Me.DataGridViewArtigos.TabIndex = 2
        '
        'Codigo
        '
        Me.Codigo.FillWeight = 40.0!
        Me.Codigo.HeaderText = "Código"
        Me.Codigo.Name = "Codigo"
        Me.Codigo.ReadOnly = True
        '
        'Descricao
        '
        Me.Descricao.FillWeight = 60.0!
        Me.Descricao.HeaderText = "Descrição"
        Me.Descricao.Name = "Descricao"
        Me.Descricao.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(330, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Código:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCodigo
        '
        Me.TextBoxCodigo.Location = New System.Drawing.Point(426, 44)
        Me.TextBoxCodigo.Name = "TextBoxCodigo"
        Me.TextBoxCodigo.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxCodigo.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(330, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Descrição:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDescricao
        '
        Me.TextBoxDescricao.Location = New System.Drawing.Point(426, 76)
        Me.TextBoxDescricao.Name = "TextBoxDescricao"
        Me.TextBoxDescricao.Size = New System.Drawing.Size(320, 20)
        Me.TextBoxDescricao.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(330, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Observações:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxObs
        '
        Me.TextBoxObs.Multiline = True
        Me.TextBoxObs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxObs.Location = New System.Drawing.Point(426, 108)
        Me.TextBoxObs.Name = "TextBoxObs"
        Me.TextBoxObs.Size = New System.Drawing.Size(320, 88)
        Me.TextBoxObs.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(330, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Qtd. prevista:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxQtdPrevista
        '
        Me.TextBoxQtdPrevista.Location = New System.Drawing.Point(426, 204)
        Me.TextBoxQtdPrevista.Name = "TextBoxQtdPrevista"
        Me.TextBoxQtdPrevista.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxQtdPrevista.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(330, 236)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Estado:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEstado
        '
        Me.TextBoxEstado.Location = New System.Drawing.Point(426, 236)
        Me.TextBoxEstado.Name = "TextBoxEstado"
        Me.TextBoxEstado.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxEstado.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(330, 268)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Tipo:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTipo
        '
        Me.TextBoxTipo.Location = New System.Drawing.Point(426, 268)
        Me.TextBoxTipo.Name = "TextBoxTipo"
        Me.TextBoxTipo.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxTipo.TabIndex = 14
        '
        'CheckBoxActivo
        '
        Me.CheckBoxActivo.Location = New System.Drawing.Point(330, 300)
        Me.CheckBoxActivo.Name = "CheckBoxActivo"
        Me.CheckBoxActivo.Size = New System.Drawing.Size(100, 20)
        Me.CheckBoxActivo.TabIndex = 15
        Me.CheckBoxActivo.Text = "Activo"
        Me.CheckBoxActivo.UseVisualStyleBackColor = True
        '
        'CheckBoxFechado
        '
        Me.CheckBoxFechado.Location = New System.Drawing.Point(440, 300)
        Me.CheckBoxFechado.Name = "CheckBoxFechado"
        Me.CheckBoxFechado.Size = New System.Drawing.Size(100, 20)
        Me.CheckBoxFechado.TabIndex = 16
        Me.CheckBoxFechado.Text = "Fechado"
        Me.CheckBoxFechado.UseVisualStyleBackColor = True
        '
        'ButtonNovo
        '
        Me.ButtonNovo.Location = New System.Drawing.Point(330, 470)
        Me.ButtonNovo.Name = "ButtonNovo"
        Me.ButtonNovo.Size = New System.Drawing.Size(95, 38)
        Me.ButtonNovo.TabIndex = 17
        Me.ButtonNovo.Text = "Novo"
        Me.ButtonNovo.UseVisualStyleBackColor = True
        '
        'ButtonGravar
        '
        Me.ButtonGravar.Location = New System.Drawing.Point(435, 470)
        Me.ButtonGravar.Name = "ButtonGravar"
        Me.ButtonGravar.Size = New System.Drawing.Size(95, 38)
        Me.ButtonGravar.TabIndex = 18
        Me.ButtonGravar.Text = "Gravar"
        Me.ButtonGravar.UseVisualStyleBackColor = True
        '
        'ButtonEliminar
        '
        Me.ButtonEliminar.Location = New System.Drawing.Point(540, 470)
        Me.ButtonEliminar.Name = "ButtonEliminar"
        Me.ButtonEliminar.Size = New System.Drawing.Size(95, 38)
        Me.ButtonEliminar.TabIndex = 19
        Me.ButtonEliminar.Text = "Eliminar"
        Me.ButtonEliminar.UseVisualStyleBackColor = True
        '
        'ButtonFechar
        '
        Me.ButtonFechar.Location = New System.Drawing.Point(645, 470)
        Me.ButtonFechar.Name = "ButtonFechar"
        Me.ButtonFechar.Size = New System.Drawing.Size(95, 38)
        Me.ButtonFechar.TabIndex = 20
        Me.ButtonFechar.Text = "Fechar"
        Me.ButtonFechar.UseVisualStyleBackColor = True
        '
        'FormRst3Artigos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Controls.Add(Me.ButtonFechar)
        Me.Controls.Add(Me.ButtonEliminar)
        Me.Controls.Add(Me.ButtonGravar)
        Me.Controls.Add(Me.ButtonNovo)
        Me.Controls.Add(Me.CheckBoxFechado)
        Me.Controls.Add(Me.CheckBoxActivo)
        Me.Controls.Add(Me.TextBoxTipo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxEstado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxQtdPrevista)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxObs)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxDescricao)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxCodigo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewArtigos)
        Me.Controls.Add(Me.ComboBoxCliente)
        Me.Controls.Add(Me.LabelCliente)
        Me.Name = "FormRst3Artigos"
        Me.Text = "Artigos"
        CType(Me.DataGridViewArtigos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelCliente As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCliente As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewArtigos As System.Windows.Forms.DataGridView
    Friend WithEvents Codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxObs As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxQtdPrevista As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEstado As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTipo As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxActivo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxFechado As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonNovo As System.Windows.Forms.Button
    Friend WithEvents ButtonGravar As System.Windows.Forms.Button
    Friend WithEvents ButtonEliminar As System.Windows.Forms.Button
    Friend WithEvents ButtonFechar As System.Windows.Forms.Button
End Class

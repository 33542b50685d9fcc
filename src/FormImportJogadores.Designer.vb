<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportJogadores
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
        Me.ComboBoxEquipa = New System.Windows.Forms.ComboBox()
        Me.ButtonAbrir = New System.Windows.Forms.Button()
        Me.LabelFicheiro = New System.Windows.Forms.Label()
        Me.DataGridViewJogadores = New System.Windows.Forms.DataGridView()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeCamisola = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroCamisola = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GuardaRedes = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ButtonImportar = New System.Windows.Forms.Button()
        Me.ButtonFechar = New System.Windows.Forms.Button()
        CType(Me.DataGridViewJogadores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Equipa:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxEquipa
        '
        Me.ComboBoxEquipa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEquipa.FormattingEnabled = True
        Me.ComboBoxEquipa.Location = New System.Drawing.Point(78, 12)
        Me.ComboBoxEquipa.Name = "ComboBoxEquipa"
        Me.ComboBoxEquipa.Size = New System.Drawing.Size(300, 21)
        Me.ComboBoxEquipa.TabIndex = 1
        '
        'ButtonAbrir
        '
        Me.ButtonAbrir.Location = New System.Drawing.Point(12, 42)
        Me.ButtonAbrir.Name = "ButtonAbrir"
        Me.ButtonAbrir.Size = New System.Drawing.Size(140, 28)
        Me.ButtonAbrir.TabIndex = 2
        Me.ButtonAbrir.Text = "Abrir ficheiro..."
        Me.ButtonAbrir.UseVisualStyleBackColor = True
        '
        'LabelFicheiro
        '
        Me.LabelFicheiro.Location = New System.Drawing.Point(160, 46)
        Me.LabelFicheiro.Name = "LabelFicheiro"
        Me.LabelFicheiro.Size = New System.Drawing.Size(468, 20)
        Me.LabelFicheiro.TabIndex = 3
        Me.LabelFicheiro.Text = "Ficheiro CSV: Nome; Nome camisola; Número camisola; Guarda-redes (S/N)"
        Me.LabelFicheiro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewJogadores
        '
        Me.DataGridViewJogadores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nome, Me.NomeCamisola, Me.NumeroCamisola, Me.GuardaRedes})
        Me.DataGridViewJogadores.AllowUserToDeleteRows = False
        Me.DataGridViewJogadores.AllowUserToResizeRows = False
        Me.DataGridViewJogadores.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewJogadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewJogadores.Location = New System.Drawing.Point(12, 76)
        Me.DataGridViewJogadores.MultiSelect = False
        Me.DataGridViewJogadores.Name = "DataGridViewJogadores"
        Me.DataGridViewJogadores.ReadOnly = False
        Me.DataGridViewJogadores.RowHeadersVisible = False
        Me.DataGridViewJogadores.RowTemplate.Height = 40
        Me.DataGridViewJogadores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewJogadores.Size = New System.Drawing.Size(616, 310)
        Me.DataGridViewJogadores.TabIndex = 4
        '
        'Nome
        '
        Me.Nome.FillWeight = 40.0!
        Me.Nome.HeaderText = "Nome"
        Me.Nome.Name = "Nome"
        '
        'NomeCamisola
        '
        Me.NomeCamisola.FillWeight = 30.0!
        Me.NomeCamisola.HeaderText = "Nome camisola"
        Me.NomeCamisola.Name = "NomeCamisola"
        '
        'NumeroCamisola
        '
        Me.NumeroCamisola.FillWeight = 15.0!
        Me.NumeroCamisola.HeaderText = "Número"
        Me.NumeroCamisola.Name = "NumeroCamisola"
        '
        'GuardaRedes
        '
        Me.GuardaRedes.FillWeight = 15.0!
        Me.GuardaRedes.HeaderText = "Guarda-redes"
        Me.GuardaRedes.Name = "GuardaRedes"
        '
        'ButtonImportar
        '
        Me.ButtonImportar.Location = New System.Drawing.Point(398, 396)
        Me.ButtonImportar.Name = "ButtonImportar"
        Me.ButtonImportar.Size = New System.Drawing.Size(110, 34)
        Me.ButtonImportar.TabIndex = 5
        Me.ButtonImportar.Text = "Importar"
        Me.ButtonImportar.UseVisualStyleBackColor = True
        '
        'ButtonFechar
        '
        Me.ButtonFechar.Location = New System.Drawing.Point(518, 396)
        Me.ButtonFechar.Name = "ButtonFechar"
        Me.ButtonFechar.Size = New System.Drawing.Size(110, 34)
        Me.ButtonFechar.TabIndex = 6
        Me.ButtonFechar.Text = "Fechar"
        Me.ButtonFechar.UseVisualStyleBackColor = True
        '
        'FormImportJogadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.CancelButton = Me.ButtonFechar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Controls.Add(Me.ButtonFechar)
        Me.Controls.Add(Me.ButtonImportar)
        Me.Controls.Add(Me.DataGridViewJogadores)
        Me.Controls.Add(Me.LabelFicheiro)
        Me.Controls.Add(Me.ButtonAbrir)
        Me.Controls.Add(Me.ComboBoxEquipa)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FormImportJogadores"
        Me.Text = "Importar Jogadores"
        CType(Me.DataGridViewJogadores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEquipa As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonAbrir As System.Windows.Forms.Button
    Friend WithEvents LabelFicheiro As System.Windows.Forms.Label
    Friend WithEvents DataGridViewJogadores As System.Windows.Forms.DataGridView
    Friend WithEvents Nome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeCamisola As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroCamisola As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GuardaRedes As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ButtonImportar As System.Windows.Forms.Button
    Friend WithEvents ButtonFechar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAdicionarJogadoresEmSerie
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxNome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDownDe = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDownAte = New System.Windows.Forms.NumericUpDown()
        Me.ButtonAdicionar = New System.Windows.Forms.Button()
        Me.ButtonFechar = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownDe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownAte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Equipa:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxEquipa
        '
        Me.ComboBoxEquipa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEquipa.FormattingEnabled = True
        Me.ComboBoxEquipa.Location = New System.Drawing.Point(128, 12)
        Me.ComboBoxEquipa.Name = "ComboBoxEquipa"
        Me.ComboBoxEquipa.Size = New System.Drawing.Size(280, 21)
        Me.ComboBoxEquipa.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nome base:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNome
        '
        Me.TextBoxNome.Location = New System.Drawing.Point(128, 44)
        Me.TextBoxNome.Name = "TextBoxNome"
        Me.TextBoxNome.Size = New System.Drawing.Size(280, 20)
        Me.TextBoxNome.TabIndex = 3
        Me.TextBoxNome.Text = "Jogador"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Do número:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownDe
        '
        Me.NumericUpDownDe.Location = New System.Drawing.Point(128, 76)
        Me.NumericUpDownDe.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownDe.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownDe.Name = "NumericUpDownDe"
        Me.NumericUpDownDe.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDownDe.TabIndex = 5
        Me.NumericUpDownDe.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ao número:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownAte
        '
        Me.NumericUpDownAte.Location = New System.Drawing.Point(128, 108)
        Me.NumericUpDownAte.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownAte.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownAte.Name = "NumericUpDownAte"
        Me.NumericUpDownAte.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDownAte.TabIndex = 7
        Me.NumericUpDownAte.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'ButtonAdicionar
        '
        Me.ButtonAdicionar.Location = New System.Drawing.Point(178, 144)
        Me.ButtonAdicionar.Name = "ButtonAdicionar"
        Me.ButtonAdicionar.Size = New System.Drawing.Size(110, 34)
        Me.ButtonAdicionar.TabIndex = 8
        Me.ButtonAdicionar.Text = "Adicionar"
        Me.ButtonAdicionar.UseVisualStyleBackColor = True
        '
        'ButtonFechar
        '
        Me.ButtonFechar.Location = New System.Drawing.Point(298, 144)
        Me.ButtonFechar.Name = "ButtonFechar"
        Me.ButtonFechar.Size = New System.Drawing.Size(110, 34)
        Me.ButtonFechar.TabIndex = 9
        Me.ButtonFechar.Text = "Fechar"
        Me.ButtonFechar.UseVisualStyleBackColor = True
        '
        'FormAdicionarJogadoresEmSerie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 190)
        Me.CancelButton = Me.ButtonFechar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Controls.Add(Me.ButtonFechar)
        Me.Controls.Add(Me.ButtonAdicionar)
        Me.Controls.Add(Me.NumericUpDownAte)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDownDe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxNome)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxEquipa)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FormAdicionarJogadoresEmSerie"
        Me.Text = "Adicionar Jogadores em Série"
        CType(Me.NumericUpDownDe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownAte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEquipa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNome As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownDe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownAte As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonAdicionar As System.Windows.Forms.Button
    Friend WithEvents ButtonFechar As System.Windows.Forms.Button
End Class

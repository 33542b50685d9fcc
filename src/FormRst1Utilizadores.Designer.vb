<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst1Utilizadores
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
        Me.DataGridViewUtilizadores = New System.Windows.Forms.DataGridView()
        Me.IdUtilizador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Login = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxRstIDUtilizador = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxRstNomeUtilizador = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxRstLogin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxRstPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBoxRstIDPerfil = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxRstIDEticadata = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxRstLingua = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxRstEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxRstTelefone = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxRstTelemovel = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxRstVoipUser = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxRstVoipPassword = New System.Windows.Forms.TextBox()
        Me.CheckBoxBln1001SuperUtilizador = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAlertas = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxDepartamentos = New System.Windows.Forms.TextBox()
        Me.ButtonNovo = New System.Windows.Forms.Button()
        Me.ButtonGravar = New System.Windows.Forms.Button()
        Me.ButtonEliminar = New System.Windows.Forms.Button()
        Me.ButtonFechar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridViewUtilizadores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewUtilizadores
        '
        Me.DataGridViewUtilizadores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdUtilizador, Me.Login, Me.Nome})
        Me.DataGridViewUtilizadores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewUtilizadores.AllowUserToAddRows = False
        Me.DataGridViewUtilizadores.AllowUserToDeleteRows = False
        Me.DataGridViewUtilizadores.AllowUserToResizeRows = False
        Me.DataGridViewUtilizadores.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewUtilizadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewUtilizadores.Location = New System.Drawing.Point(12, 12)
        Me.DataGridViewUtilizadores.MultiSelect = False
        Me.DataGridViewUtilizadores.Name = "DataGridViewUtilizadores"
        Me.DataGridViewUtilizadores.ReadOnly = True
        Me.DataGridViewUtilizadores.RowHeadersVisible = False
        Me.DataGridViewUtilizadores.RowTemplate.Height = 40
        Me.DataGridViewUtilizadores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewUtilizadores.Size = New System.Drawing.Size(240, 496)
        Me.DataGridViewUtilizadores.TabIndex = 0
        '
        'IdUtilizador
        '
        Me.IdUtilizador.FillWeight = 10.0!
        Me.IdUtilizador.HeaderText = "Id"
        Me.IdUtilizador.Name = "IdUtilizador"
        Me.IdUtilizador.ReadOnly = True
        Me.IdUtilizador.Visible = False
        '
        'Login
        '
        Me.Login.FillWeight = 40.0!
        Me.Login.HeaderText = "Login"
        Me.Login.Name = "Login"
        Me.Login.ReadOnly = True
        '
        'Nome
        '
        Me.Nome.FillWeight = 60.0!
        Me.Nome.HeaderText = "Nome"
        Me.Nome.Name = "Nome"
        Me.Nome.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(270, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Id:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstIDUtilizador
        '
        Me.TextBoxRstIDUtilizador.Location = New System.Drawing.Point(400, 12)
        Me.TextBoxRstIDUtilizador.Name = "TextBoxRstIDUtilizador"
        Me.TextBoxRstIDUtilizador.ReadOnly = True
        Me.TextBoxRstIDUtilizador.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxRstIDUtilizador.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(270, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstNomeUtilizador
        '
        Me.TextBoxRstNomeUtilizador.Location = New System.Drawing.Point(400, 44)
        Me.TextBoxRstNomeUtilizador.Name = "TextBoxRstNomeUtilizador"
        Me.TextBoxRstNomeUtilizador.Size = New System.Drawing.Size(340, 20)
        Me.TextBoxRstNomeUtilizador.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(270, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Login:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstLogin
        '
        Me.TextBoxRstLogin.Location = New System.Drawing.Point(400, 76)
        Me.TextBoxRstLogin.Name = "TextBoxRstLogin"
        Me.TextBoxRstLogin.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxRstLogin.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(270, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Password:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstPassword
        '
        Me.TextBoxRstPassword.Location = New System.Drawing.Point(400, 108)
        Me.TextBoxRstPassword.Name = "TextBoxRstPassword"
        Me.TextBoxRstPassword.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxRstPassword.TabIndex = 8
        Me.TextBoxRstPassword.UseSystemPasswordChar = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(270, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Perfil:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxRstIDPerfil
        '
        Me.ComboBoxRstIDPerfil.FormattingEnabled = True
        Me.ComboBoxRstIDPerfil.Location = New System.Drawing.Point(400, 140)
        Me.ComboBoxRstIDPerfil.Name = "ComboBoxRstIDPerfil"
        Me.ComboBoxRstIDPerfil.Size = New System.Drawing.Size(80, 21)
        Me.ComboBoxRstIDPerfil.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(270, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Id Eticadata:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstIDEticadata
        '
        Me.TextBoxRstIDEticadata.Location = New System.Drawing.Point(400, 172)
        Me.TextBoxRstIDEticadata.Name = "TextBoxRstIDEticadata"
        Me.TextBoxRstIDEticadata.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxRstIDEticadata.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(270, 204)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 20)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Língua:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxRstLingua
        '
        Me.ComboBoxRstLingua.FormattingEnabled = True
        Me.ComboBoxRstLingua.Location = New System.Drawing.Point(400, 204)
        Me.ComboBoxRstLingua.Name = "ComboBoxRstLingua"
        Me.ComboBoxRstLingua.Size = New System.Drawing.Size(80, 21)
        Me.ComboBoxRstLingua.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(270, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(124, 20)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Email:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstEmail
        '
        Me.TextBoxRstEmail.Location = New System.Drawing.Point(400, 236)
        Me.TextBoxRstEmail.Name = "TextBoxRstEmail"
        Me.TextBoxRstEmail.Size = New System.Drawing.Size(340, 20)
        Me.TextBoxRstEmail.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(270, 268)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 20)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Telefone:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstTelefone
        '
        Me.TextBoxRstTelefone.Location = New System.Drawing.Point(400, 268)
        Me.TextBoxRstTelefone.Name = "TextBoxRstTelefone"
        Me.TextBoxRstTelefone.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxRstTelefone.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(270, 300)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 20)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Telemóvel:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstTelemovel
        '
        Me.TextBoxRstTelemovel.Location = New System.Drawing.Point(400, 300)
        Me.TextBoxRstTelemovel.Name = "TextBoxRstTelemovel"
        Me.TextBoxRstTelemovel.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxRstTelemovel.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(270, 332)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(124, 20)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Utilizador VoIP:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstVoipUser
        '
        Me.TextBoxRstVoipUser.Location = New System.Drawing.Point(400, 332)
        Me.TextBoxRstVoipUser.Name = "TextBoxRstVoipUser"
        Me.TextBoxRstVoipUser.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxRstVoipUser.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(270, 364)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 20)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Password VoIP:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRstVoipPassword
        '
        Me.TextBoxRstVoipPassword.Location = New System.Drawing.Point(400, 364)
        Me.TextBoxRstVoipPassword.Name = "TextBoxRstVoipPassword"
        Me.TextBoxRstVoipPassword.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxRstVoipPassword.TabIndex = 24
        Me.TextBoxRstVoipPassword.UseSystemPasswordChar = True
        '
        'CheckBoxBln1001SuperUtilizador
        '
        Me.CheckBoxBln1001SuperUtilizador.Location = New System.Drawing.Point(270, 396)
        Me.CheckBoxBln1001SuperUtilizador.Name = "CheckBoxBln1001SuperUtilizador"
        Me.CheckBoxBln1001SuperUtilizador.Size = New System.Drawing.Size(140, 20)
        Me.CheckBoxBln1001SuperUtilizador.TabIndex = 25
        Me.CheckBoxBln1001SuperUtilizador.Text = "Super utilizador"
        Me.CheckBoxBln1001SuperUtilizador.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(420, 396)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(130, 20)
        Me.CheckBox2.TabIndex = 26
        Me.CheckBox2.Text = "Administrador"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(560, 396)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(130, 20)
        Me.CheckBox1.TabIndex = 27
        Me.CheckBox1.Text = "Fórmulas"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBoxAlertas
        '
        Me.CheckBoxAlertas.Location = New System.Drawing.Point(270, 432)
        Me.CheckBoxAlertas.Name = "CheckBoxAlertas"
        Me.CheckBoxAlertas.Size = New System.Drawing.Size(120, 20)
        Me.CheckBoxAlertas.TabIndex = 28
        Me.CheckBoxAlertas.Text = "Alertas"
        Me.CheckBoxAlertas.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxDepartamentos)
        Me.GroupBox1.Location = New System.Drawing.Point(400, 418)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 44)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Departamentos dos alertas (números separados por vírgulas)"
        Me.GroupBox1.Visible = False
        '
        'TextBoxDepartamentos
        '
        Me.TextBoxDepartamentos.Location = New System.Drawing.Point(6, 17)
        Me.TextBoxDepartamentos.Name = "TextBoxDepartamentos"
        Me.TextBoxDepartamentos.Size = New System.Drawing.Size(328, 20)
        Me.TextBoxDepartamentos.TabIndex = 0
        '
        'ButtonNovo
        '
        Me.ButtonNovo.Location = New System.Drawing.Point(270, 470)
        Me.ButtonNovo.Name = "ButtonNovo"
        Me.ButtonNovo.Size = New System.Drawing.Size(110, 38)
        Me.ButtonNovo.TabIndex = 30
        Me.ButtonNovo.Text = "Novo"
        Me.ButtonNovo.UseVisualStyleBackColor = True
        '
        'ButtonGravar
        '
        Me.ButtonGravar.Location = New System.Drawing.Point(390, 470)
        Me.ButtonGravar.Name = "ButtonGravar"
        Me.ButtonGravar.Size = New System.Drawing.Size(110, 38)
        Me.ButtonGravar.TabIndex = 31
        Me.ButtonGravar.Text = "Gravar"
        Me.ButtonGravar.UseVisualStyleBackColor = True
        '
        'ButtonEliminar
        '
        Me.ButtonEliminar.Location = New System.Drawing.Point(510, 470)
        Me.ButtonEliminar.Name = "ButtonEliminar"
        Me.ButtonEliminar.Size = New System.Drawing.Size(110, 38)
        Me.ButtonEliminar.TabIndex = 32
        Me.ButtonEliminar.Text = "Eliminar"
        Me.ButtonEliminar.UseVisualStyleBackColor = True
        '
        'ButtonFechar
        '
        Me.ButtonFechar.Location = New System.Drawing.Point(630, 470)
        Me.ButtonFechar.Name = "ButtonFechar"
        Me.ButtonFechar.Size = New System.Drawing.Size(110, 38)
        Me.ButtonFechar.TabIndex = 33
        Me.ButtonFechar.Text = "Fechar"
        Me.ButtonFechar.UseVisualStyleBackColor = True
        '
        'FormRst1Utilizadores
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
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBoxAlertas)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBoxBln1001SuperUtilizador)
        Me.Controls.Add(Me.TextBoxRstVoipPassword)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBoxRstVoipUser)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBoxRstTelemovel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxRstTelefone)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBoxRstEmail)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboBoxRstLingua)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxRstIDEticadata)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBoxRstIDPerfil)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxRstPassword)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxRstLogin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxRstNomeUtilizador)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxRstIDUtilizador)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewUtilizadores)
        Me.Name = "FormRst1Utilizadores"
        Me.Text = "Gestão de Utilizadores"
        CType(Me.DataGridViewUtilizadores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridViewUtilizadores As System.Windows.Forms.DataGridView
    Friend WithEvents IdUtilizador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Login As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstIDUtilizador As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstNomeUtilizador As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstIDPerfil As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstIDEticadata As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRstLingua As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstTelemovel As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstVoipUser As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRstVoipPassword As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxBln1001SuperUtilizador As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAlertas As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxDepartamentos As System.Windows.Forms.TextBox
    Friend WithEvents ButtonNovo As System.Windows.Forms.Button
    Friend WithEvents ButtonGravar As System.Windows.Forms.Button
    Friend WithEvents ButtonEliminar As System.Windows.Forms.Button
    Friend WithEvents ButtonFechar As System.Windows.Forms.Button
End Class

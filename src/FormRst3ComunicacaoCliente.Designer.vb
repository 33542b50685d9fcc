<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst3ComunicacaoCliente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRst3ComunicacaoCliente))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlNovaComunicacao = New System.Windows.Forms.Panel()
        Me.dtmData = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMensagem = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlHistorico = New System.Windows.Forms.Panel()
        Me.dgvComunicacao = New System.Windows.Forms.DataGridView()
        Me.pnlDetalho = New System.Windows.Forms.Panel()
        Me.btnDetalhoCancelar = New System.Windows.Forms.Button()
        Me.btnDetalhoGuardar = New System.Windows.Forms.Button()
        Me.txtDetalhoMensagem = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtmDetalhoData = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDetalhoUser = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlNovaComunicacao.SuspendLayout()
        Me.pnlHistorico.SuspendLayout()
        CType(Me.dgvComunicacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetalho.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Moccasin
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pnlNovaComunicacao, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlHistorico, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(799, 493)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pnlNovaComunicacao
        '
        Me.pnlNovaComunicacao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNovaComunicacao.Controls.Add(Me.dtmData)
        Me.pnlNovaComunicacao.Controls.Add(Me.Label3)
        Me.pnlNovaComunicacao.Controls.Add(Me.btnSave)
        Me.pnlNovaComunicacao.Controls.Add(Me.txtUser)
        Me.pnlNovaComunicacao.Controls.Add(Me.Label2)
        Me.pnlNovaComunicacao.Controls.Add(Me.txtMensagem)
        Me.pnlNovaComunicacao.Controls.Add(Me.Label1)
        Me.pnlNovaComunicacao.Location = New System.Drawing.Point(4, 4)
        Me.pnlNovaComunicacao.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlNovaComunicacao.Name = "pnlNovaComunicacao"
        Me.pnlNovaComunicacao.Size = New System.Drawing.Size(791, 238)
        Me.pnlNovaComunicacao.TabIndex = 0
        '
        'dtmData
        '
        Me.dtmData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtmData.Location = New System.Drawing.Point(122, 38)
        Me.dtmData.Name = "dtmData"
        Me.dtmData.Size = New System.Drawing.Size(137, 22)
        Me.dtmData.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label3.Location = New System.Drawing.Point(68, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Data:"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(641, 188)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(122, 44)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Adicionar Comunicação"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtUser
        '
        Me.txtUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUser.Location = New System.Drawing.Point(122, 11)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(641, 22)
        Me.txtUser.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label2.Location = New System.Drawing.Point(37, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Utilizador:"
        '
        'txtMensagem
        '
        Me.txtMensagem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMensagem.Location = New System.Drawing.Point(20, 92)
        Me.txtMensagem.Multiline = True
        Me.txtMensagem.Name = "txtMensagem"
        Me.txtMensagem.Size = New System.Drawing.Size(743, 93)
        Me.txtMensagem.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label1.Location = New System.Drawing.Point(28, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mensagem"
        '
        'pnlHistorico
        '
        Me.pnlHistorico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHistorico.Controls.Add(Me.dgvComunicacao)
        Me.pnlHistorico.Location = New System.Drawing.Point(4, 250)
        Me.pnlHistorico.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlHistorico.Name = "pnlHistorico"
        Me.pnlHistorico.Size = New System.Drawing.Size(791, 239)
        Me.pnlHistorico.TabIndex = 1
        '
        'dgvComunicacao
        '
        Me.dgvComunicacao.AllowUserToAddRows = False
        Me.dgvComunicacao.AllowUserToDeleteRows = False
        Me.dgvComunicacao.AllowUserToResizeRows = False
        Me.dgvComunicacao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvComunicacao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComunicacao.Location = New System.Drawing.Point(3, 3)
        Me.dgvComunicacao.MultiSelect = False
        Me.dgvComunicacao.Name = "dgvComunicacao"
        Me.dgvComunicacao.Size = New System.Drawing.Size(785, 233)
        Me.dgvComunicacao.TabIndex = 0
        '
        'pnlDetalho
        '
        Me.pnlDetalho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDetalho.BackColor = System.Drawing.Color.Moccasin
        Me.pnlDetalho.Controls.Add(Me.btnDetalhoCancelar)
        Me.pnlDetalho.Controls.Add(Me.btnDetalhoGuardar)
        Me.pnlDetalho.Controls.Add(Me.txtDetalhoMensagem)
        Me.pnlDetalho.Controls.Add(Me.Label7)
        Me.pnlDetalho.Controls.Add(Me.dtmDetalhoData)
        Me.pnlDetalho.Controls.Add(Me.Label6)
        Me.pnlDetalho.Controls.Add(Me.txtDetalhoUser)
        Me.pnlDetalho.Controls.Add(Me.lblId)
        Me.pnlDetalho.Controls.Add(Me.Label5)
        Me.pnlDetalho.Controls.Add(Me.Label4)
        Me.pnlDetalho.Location = New System.Drawing.Point(0, 0)
        Me.pnlDetalho.Name = "pnlDetalho"
        Me.pnlDetalho.Size = New System.Drawing.Size(799, 493)
        Me.pnlDetalho.TabIndex = 6
        Me.pnlDetalho.Visible = False
        '
        'btnDetalhoCancelar
        '
        Me.btnDetalhoCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetalhoCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btnDetalhoCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDetalhoCancelar.FlatAppearance.BorderSize = 0
        Me.btnDetalhoCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetalhoCancelar.Image = CType(resources.GetObject("btnDetalhoCancelar.Image"), System.Drawing.Image)
        Me.btnDetalhoCancelar.Location = New System.Drawing.Point(615, 421)
        Me.btnDetalhoCancelar.Name = "btnDetalhoCancelar"
        Me.btnDetalhoCancelar.Size = New System.Drawing.Size(75, 60)
        Me.btnDetalhoCancelar.TabIndex = 9
        Me.btnDetalhoCancelar.UseVisualStyleBackColor = False
        '
        'btnDetalhoGuardar
        '
        Me.btnDetalhoGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetalhoGuardar.BackColor = System.Drawing.Color.Transparent
        Me.btnDetalhoGuardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDetalhoGuardar.FlatAppearance.BorderSize = 0
        Me.btnDetalhoGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDetalhoGuardar.Image = CType(resources.GetObject("btnDetalhoGuardar.Image"), System.Drawing.Image)
        Me.btnDetalhoGuardar.Location = New System.Drawing.Point(696, 421)
        Me.btnDetalhoGuardar.Name = "btnDetalhoGuardar"
        Me.btnDetalhoGuardar.Size = New System.Drawing.Size(75, 60)
        Me.btnDetalhoGuardar.TabIndex = 8
        Me.btnDetalhoGuardar.UseVisualStyleBackColor = False
        '
        'txtDetalhoMensagem
        '
        Me.txtDetalhoMensagem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetalhoMensagem.Location = New System.Drawing.Point(32, 180)
        Me.txtDetalhoMensagem.Multiline = True
        Me.txtDetalhoMensagem.Name = "txtDetalhoMensagem"
        Me.txtDetalhoMensagem.Size = New System.Drawing.Size(739, 235)
        Me.txtDetalhoMensagem.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label7.Location = New System.Drawing.Point(28, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Mensagem:"
        '
        'dtmDetalhoData
        '
        Me.dtmDetalhoData.Enabled = False
        Me.dtmDetalhoData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtmDetalhoData.Location = New System.Drawing.Point(126, 102)
        Me.dtmDetalhoData.Name = "dtmDetalhoData"
        Me.dtmDetalhoData.Size = New System.Drawing.Size(158, 22)
        Me.dtmDetalhoData.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label6.Location = New System.Drawing.Point(72, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Data:"
        '
        'txtDetalhoUser
        '
        Me.txtDetalhoUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetalhoUser.Location = New System.Drawing.Point(126, 62)
        Me.txtDetalhoUser.Name = "txtDetalhoUser"
        Me.txtDetalhoUser.ReadOnly = True
        Me.txtDetalhoUser.Size = New System.Drawing.Size(645, 22)
        Me.txtDetalhoUser.TabIndex = 3
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Location = New System.Drawing.Point(17, 42)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(15, 16)
        Me.lblId.TabIndex = 2
        Me.lblId.Text = "0"
        Me.lblId.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label5.Location = New System.Drawing.Point(41, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 20)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Utilizador:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
        Me.Label4.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label4.Location = New System.Drawing.Point(17, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(762, 27)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Editar Comunicação"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormRst3ComunicacaoCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 493)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.pnlDetalho)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormRst3ComunicacaoCliente"
        Me.Text = "Comunicação Cliente"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlNovaComunicacao.ResumeLayout(False)
        Me.pnlNovaComunicacao.PerformLayout()
        Me.pnlHistorico.ResumeLayout(False)
        CType(Me.dgvComunicacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetalho.ResumeLayout(False)
        Me.pnlDetalho.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents pnlNovaComunicacao As Panel
    Friend WithEvents btnSave As Button
    Friend WithEvents txtUser As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtMensagem As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlHistorico As Panel
    Friend WithEvents dgvComunicacao As DataGridView
    Friend WithEvents dtmData As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents pnlDetalho As Panel
    Friend WithEvents btnDetalhoCancelar As Button
    Friend WithEvents btnDetalhoGuardar As Button
    Friend WithEvents txtDetalhoMensagem As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents dtmDetalhoData As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents txtDetalhoUser As TextBox
    Friend WithEvents lblId As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
End Class

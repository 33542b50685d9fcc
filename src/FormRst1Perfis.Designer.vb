<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRst1Perfis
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
        Me.DataGridViewPerfis = New System.Windows.Forms.DataGridView()
        Me.IdPerfil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomePerfil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Activo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxIdPerfil = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxNomePerfil = New System.Windows.Forms.TextBox()
        Me.CheckBoxActivo = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckedListBoxMenus = New System.Windows.Forms.CheckedListBox()
        Me.ButtonNovo = New System.Windows.Forms.Button()
        Me.ButtonGravar = New System.Windows.Forms.Button()
        Me.ButtonEliminar = New System.Windows.Forms.Button()
        Me.ButtonFechar = New System.Windows.Forms.Button()
        CType(Me.DataGridViewPerfis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewPerfis
        '
        Me.DataGridViewPerfis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdPerfil, Me.NomePerfil, Me.Activo})
        Me.DataGridViewPerfis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewPerfis.AllowUserToAddRows = False
        Me.DataGridViewPerfis.AllowUserToDeleteRows = False
        Me.DataGridViewPerfis.AllowUserToResizeRows = False
        Me.DataGridViewPerfis.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewPerfis.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewPerfis.Location = New System.Drawing.Point(12, 12)
        Me.DataGridViewPerfis.MultiSelect = False
        Me.DataGridViewPerfis.Name = "DataGridViewPerfis"
        Me.DataGridViewPerfis.ReadOnly = True
        Me.DataGridViewPerfis.RowHeadersVisible = False
        Me.DataGridViewPerfis.RowTemplate.Height = 40
        Me.DataGridViewPerfis.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewPerfis.Size = New System.Drawing.Size(300, 496)
        Me.DataGridViewPerfis.TabIndex = 0
        '
        'IdPerfil
        '
        Me.IdPerfil.FillWeight = 20.0!
        Me.IdPerfil.HeaderText = "Id"
        Me.IdPerfil.Name = "IdPerfil"
        Me.IdPerfil.ReadOnly = True
        '
        'NomePerfil
        '
        Me.NomePerfil.FillWeight = 55.0!
        Me.NomePerfil.HeaderText = "Nome"
        Me.NomePerfil.Name = "NomePerfil"
        Me.NomePerfil.ReadOnly = True
        '
        'Activo
        '
        Me.Activo.FillWeight = 25.0!
        Me.Activo.HeaderText = "Activo"
        Me.Activo.Name = "Activo"
        Me.Activo.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(330, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Id:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxIdPerfil
        '
        Me.TextBoxIdPerfil.Location = New System.Drawing.Point(400, 12)
        Me.TextBoxIdPerfil.Name = "TextBoxIdPerfil"
        Me.TextBoxIdPerfil.ReadOnly = True
        Me.TextBoxIdPerfil.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxIdPerfil.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(330, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNomePerfil
        '
        Me.TextBoxNomePerfil.Location = New System.Drawing.Point(400, 44)
        Me.TextBoxNomePerfil.Name = "TextBoxNomePerfil"
        Me.TextBoxNomePerfil.Size = New System.Drawing.Size(240, 20)
        Me.TextBoxNomePerfil.TabIndex = 4
        '
        'CheckBoxActivo
        '
        Me.CheckBoxActivo.Location = New System.Drawing.Point(660, 44)
        Me.CheckBoxActivo.Name = "CheckBoxActivo"
        Me.CheckBoxActivo.Size = New System.Drawing.Size(80, 20)
        Me.CheckBoxActivo.TabIndex = 5
        Me.CheckBoxActivo.Text = "Activo"
        Me.CheckBoxActivo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(330, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(410, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Menus a que o perfil tem acesso:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckedListBoxMenus
        '
        Me.CheckedListBoxMenus.CheckOnClick = True
        Me.CheckedListBoxMenus.IntegralHeight = False
        Me.CheckedListBoxMenus.Location = New System.Drawing.Point(330, 100)
        Me.CheckedListBoxMenus.Name = "CheckedListBoxMenus"
        Me.CheckedListBoxMenus.Size = New System.Drawing.Size(410, 360)
        Me.CheckedListBoxMenus.TabIndex = 7
        '
        'ButtonNovo
        '
        Me.ButtonNovo.Location = New System.Drawing.Point(330, 470)
        Me.ButtonNovo.Name = "ButtonNovo"
        Me.ButtonNovo.Size = New System.Drawing.Size(95, 38)
        Me.ButtonNovo.TabIndex = 8
        Me.ButtonNovo.Text = "Novo"
        Me.ButtonNovo.UseVisualStyleBackColor = True
        '
        'ButtonGravar
        '
        Me.ButtonGravar.Location = New System.Drawing.Point(435, 470)
        Me.ButtonGravar.Name = "ButtonGravar"
        Me.ButtonGravar.Size = New System.Drawing.Size(95, 38)
        Me.ButtonGravar.TabIndex = 9
        Me.ButtonGravar.Text = "Gravar"
        Me.ButtonGravar.UseVisualStyleBackColor = True
        '
        'ButtonEliminar
        '
        Me.ButtonEliminar.Location = New System.Drawing.Point(540, 470)
        Me.ButtonEliminar.Name = "ButtonEliminar"
        Me.ButtonEliminar.Size = New System.Drawing.Size(95, 38)
        Me.ButtonEliminar.TabIndex = 10
        Me.ButtonEliminar.Text = "Eliminar"
        Me.ButtonEliminar.UseVisualStyleBackColor = True
        '
        'ButtonFechar
        '
        Me.ButtonFechar.Location = New System.Drawing.Point(645, 470)
        Me.ButtonFechar.Name = "ButtonFechar"
        Me.ButtonFechar.Size = New System.Drawing.Size(95, 38)
        Me.ButtonFechar.TabIndex = 11
        Me.ButtonFechar.Text = "Fechar"
        Me.ButtonFechar.UseVisualStyleBackColor = True
        '
        'FormRst1Perfis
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
        Me.Controls.Add(Me.CheckedListBoxMenus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckBoxActivo)
        Me.Controls.Add(Me.TextBoxNomePerfil)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxIdPerfil)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewPerfis)
        Me.Name = "FormRst1Perfis"
        Me.Text = "Grupos/Perfis"
        CType(Me.DataGridViewPerfis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridViewPerfis As System.Windows.Forms.DataGridView
    Friend WithEvents IdPerfil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomePerfil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Activo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxIdPerfil As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNomePerfil As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxActivo As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBoxMenus As System.Windows.Forms.CheckedListBox
    Friend WithEvents ButtonNovo As System.Windows.Forms.Button
    Friend WithEvents ButtonGravar As System.Windows.Forms.Button
    Friend WithEvents ButtonEliminar As System.Windows.Forms.Button
    Friend WithEvents ButtonFechar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLocalizacaoQuadros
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.chkData = New DevExpress.XtraEditors.CheckEdit()
        Me.btnNovoRegisto = New System.Windows.Forms.Button()
        Me.btnProcurar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbAmostras = New System.Windows.Forms.RadioButton()
        Me.rbProducao = New System.Windows.Forms.RadioButton()
        Me.txtNumEstante = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNumQuadros = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCodDesenho = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbNomeCliente = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbCodigoCliente = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtData = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gcDados = New DevExpress.XtraGrid.GridControl()
        Me.gvDados = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gcDados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.chkData)
        Me.GroupControl1.Controls.Add(Me.btnNovoRegisto)
        Me.GroupControl1.Controls.Add(Me.btnProcurar)
        Me.GroupControl1.Controls.Add(Me.GroupBox1)
        Me.GroupControl1.Controls.Add(Me.txtNumEstante)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.txtNumQuadros)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.txtCodDesenho)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.cbNomeCliente)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.cbCodigoCliente)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.dtData)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(6, 6)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1403, 145)
        Me.GroupControl1.TabIndex = 0
        '
        'chkData
        '
        Me.chkData.Location = New System.Drawing.Point(482, 44)
        Me.chkData.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkData.Name = "chkData"
        Me.chkData.Properties.Appearance.Font = New System.Drawing.Font("Century Gothic", 12.75!)
        Me.chkData.Properties.Appearance.Options.UseFont = True
        Me.chkData.Properties.Caption = ""
        Me.chkData.Size = New System.Drawing.Size(22, 20)
        Me.chkData.TabIndex = 16
        '
        'btnNovoRegisto
        '
        Me.btnNovoRegisto.Font = New System.Drawing.Font("Tahoma", 10.875!)
        Me.btnNovoRegisto.Location = New System.Drawing.Point(1188, 82)
        Me.btnNovoRegisto.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnNovoRegisto.Name = "btnNovoRegisto"
        Me.btnNovoRegisto.Size = New System.Drawing.Size(112, 37)
        Me.btnNovoRegisto.TabIndex = 14
        Me.btnNovoRegisto.Text = "Novo Registo"
        Me.btnNovoRegisto.UseVisualStyleBackColor = True
        '
        'btnProcurar
        '
        Me.btnProcurar.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.btnProcurar.Location = New System.Drawing.Point(1188, 35)
        Me.btnProcurar.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnProcurar.Name = "btnProcurar"
        Me.btnProcurar.Size = New System.Drawing.Size(112, 37)
        Me.btnProcurar.TabIndex = 13
        Me.btnProcurar.Text = "Procurar"
        Me.btnProcurar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbAmostras)
        Me.GroupBox1.Controls.Add(Me.rbProducao)
        Me.GroupBox1.Location = New System.Drawing.Point(1050, 26)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(124, 97)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        '
        'rbAmostras
        '
        Me.rbAmostras.AutoSize = True
        Me.rbAmostras.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.rbAmostras.Location = New System.Drawing.Point(9, 60)
        Me.rbAmostras.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbAmostras.Name = "rbAmostras"
        Me.rbAmostras.Size = New System.Drawing.Size(101, 26)
        Me.rbAmostras.TabIndex = 16
        Me.rbAmostras.TabStop = True
        Me.rbAmostras.Text = "Amostras"
        Me.rbAmostras.UseVisualStyleBackColor = True
        '
        'rbProducao
        '
        Me.rbProducao.AutoSize = True
        Me.rbProducao.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.rbProducao.Location = New System.Drawing.Point(9, 17)
        Me.rbProducao.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rbProducao.Name = "rbProducao"
        Me.rbProducao.Size = New System.Drawing.Size(101, 26)
        Me.rbProducao.TabIndex = 15
        Me.rbProducao.TabStop = True
        Me.rbProducao.Text = "Produção"
        Me.rbProducao.UseVisualStyleBackColor = True
        '
        'txtNumEstante
        '
        Me.txtNumEstante.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.txtNumEstante.Location = New System.Drawing.Point(856, 84)
        Me.txtNumEstante.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtNumEstante.Name = "txtNumEstante"
        Me.txtNumEstante.Size = New System.Drawing.Size(178, 28)
        Me.txtNumEstante.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label6.Location = New System.Drawing.Point(733, 85)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 22)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Num Estante"
        '
        'txtNumQuadros
        '
        Me.txtNumQuadros.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.txtNumQuadros.Location = New System.Drawing.Point(856, 40)
        Me.txtNumQuadros.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtNumQuadros.Name = "txtNumQuadros"
        Me.txtNumQuadros.Size = New System.Drawing.Size(178, 28)
        Me.txtNumQuadros.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label5.Location = New System.Drawing.Point(733, 43)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 22)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Num Quadros"
        '
        'txtCodDesenho
        '
        Me.txtCodDesenho.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.txtCodDesenho.Location = New System.Drawing.Point(546, 86)
        Me.txtCodDesenho.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtCodDesenho.Name = "txtCodDesenho"
        Me.txtCodDesenho.Size = New System.Drawing.Size(178, 28)
        Me.txtCodDesenho.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label4.Location = New System.Drawing.Point(424, 89)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 22)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Cod Desenho"
        '
        'cbNomeCliente
        '
        Me.cbNomeCliente.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.cbNomeCliente.FormattingEnabled = True
        Me.cbNomeCliente.Location = New System.Drawing.Point(154, 87)
        Me.cbNomeCliente.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cbNomeCliente.Name = "cbNomeCliente"
        Me.cbNomeCliente.Size = New System.Drawing.Size(261, 29)
        Me.cbNomeCliente.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label3.Location = New System.Drawing.Point(15, 87)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nome Cliente"
        '
        'cbCodigoCliente
        '
        Me.cbCodigoCliente.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.cbCodigoCliente.FormattingEnabled = True
        Me.cbCodigoCliente.Location = New System.Drawing.Point(154, 42)
        Me.cbCodigoCliente.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cbCodigoCliente.Name = "cbCodigoCliente"
        Me.cbCodigoCliente.Size = New System.Drawing.Size(125, 29)
        Me.cbCodigoCliente.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label2.Location = New System.Drawing.Point(15, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Código Cliente"
        '
        'dtData
        '
        Me.dtData.CalendarFont = New System.Drawing.Font("Tahoma", 12.875!)
        Me.dtData.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.dtData.Location = New System.Drawing.Point(514, 40)
        Me.dtData.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dtData.Name = "dtData"
        Me.dtData.Size = New System.Drawing.Size(211, 28)
        Me.dtData.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.875!)
        Me.Label1.Location = New System.Drawing.Point(424, 41)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data"
        '
        'gcDados
        '
        Me.gcDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'gcDados.EmbeddedNavigator
        '
        Me.gcDados.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gcDados.Location = New System.Drawing.Point(6, 161)
        Me.gcDados.MainView = Me.gvDados
        Me.gcDados.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gcDados.Name = "gcDados"
        Me.gcDados.Size = New System.Drawing.Size(1403, 566)
        Me.gcDados.TabIndex = 1
        Me.gcDados.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDados})
        '
        'gvDados
        '
        Me.gvDados.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Century Gothic", 12.75!)
        Me.gvDados.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.gvDados.DetailHeight = 182
        Me.gvDados.FixedLineWidth = 1
        Me.gvDados.GridControl = Me.gcDados
        Me.gvDados.LevelIndent = 0
        Me.gvDados.Name = "gvDados"
        Me.gvDados.PreviewIndent = 0
        '
        'FormLocalizacaoQuadros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1415, 733)
        Me.Controls.Add(Me.gcDados)
        Me.Controls.Add(Me.GroupControl1)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "FormLocalizacaoQuadros"
        Me.Text = "FormLocalizacaoQuadros"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gcDados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dtData As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbAmostras As RadioButton
    Friend WithEvents rbProducao As RadioButton
    Friend WithEvents txtNumEstante As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtNumQuadros As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtCodDesenho As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cbNomeCliente As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cbCodigoCliente As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents gcDados As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvDados As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnNovoRegisto As Button
    Friend WithEvents btnProcurar As Button
    Friend WithEvents chkData As DevExpress.XtraEditors.CheckEdit
End Class

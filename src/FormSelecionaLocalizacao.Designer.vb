<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelecionaLocalizacao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelecionaLocalizacao))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtLocalizacao = New System.Windows.Forms.TextBox()
        Me.lblLocalizacao = New System.Windows.Forms.Label()
        Me.pnlArmazem = New System.Windows.Forms.Panel()
        Me.flpArmazem = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblArmazem = New System.Windows.Forms.Label()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOF = New System.Windows.Forms.Label()
        Me.glueOrdens = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevOrdens = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pnlEstante = New System.Windows.Forms.Panel()
        Me.flpEstante = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblEstante = New System.Windows.Forms.Label()
        Me.pnlPosicao = New System.Windows.Forms.Panel()
        Me.lblPosicao = New System.Windows.Forms.Label()
        Me.flpPosicao = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlNivel = New System.Windows.Forms.Panel()
        Me.lblNivel = New System.Windows.Forms.Label()
        Me.flpNivel = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlArmazem.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.glueOrdens.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevOrdens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEstante.SuspendLayout()
        Me.pnlPosicao.SuspendLayout()
        Me.pnlNivel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlArmazem, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnConfirmar, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancelar, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlEstante, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlPosicao, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlNivel, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1004, 561)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtLocalizacao, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLocalizacao, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(254, 504)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(245, 54)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'txtLocalizacao
        '
        Me.txtLocalizacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLocalizacao.Location = New System.Drawing.Point(3, 31)
        Me.txtLocalizacao.Name = "txtLocalizacao"
        Me.txtLocalizacao.Size = New System.Drawing.Size(239, 20)
        Me.txtLocalizacao.TabIndex = 3
        '
        'lblLocalizacao
        '
        Me.lblLocalizacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLocalizacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lblLocalizacao.Location = New System.Drawing.Point(3, 4)
        Me.lblLocalizacao.Name = "lblLocalizacao"
        Me.lblLocalizacao.Size = New System.Drawing.Size(239, 23)
        Me.lblLocalizacao.TabIndex = 0
        Me.lblLocalizacao.Text = "Localização:"
        Me.lblLocalizacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlArmazem
        '
        Me.pnlArmazem.Controls.Add(Me.flpArmazem)
        Me.pnlArmazem.Controls.Add(Me.lblArmazem)
        Me.pnlArmazem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlArmazem.Location = New System.Drawing.Point(0, 0)
        Me.pnlArmazem.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlArmazem.Name = "pnlArmazem"
        Me.pnlArmazem.Size = New System.Drawing.Size(251, 501)
        Me.pnlArmazem.TabIndex = 0
        '
        'flpArmazem
        '
        Me.flpArmazem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.flpArmazem.AutoScroll = True
        Me.flpArmazem.Location = New System.Drawing.Point(15, 28)
        Me.flpArmazem.Name = "flpArmazem"
        Me.flpArmazem.Size = New System.Drawing.Size(224, 470)
        Me.flpArmazem.TabIndex = 1
        '
        'lblArmazem
        '
        Me.lblArmazem.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArmazem.Location = New System.Drawing.Point(12, 9)
        Me.lblArmazem.Name = "lblArmazem"
        Me.lblArmazem.Size = New System.Drawing.Size(139, 16)
        Me.lblArmazem.TabIndex = 0
        Me.lblArmazem.Text = "Armazém:"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfirmar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConfirmar.ForeColor = System.Drawing.Color.White
        Me.btnConfirmar.Image = My.Resources.Resources.confirmar40
        Me.btnConfirmar.Location = New System.Drawing.Point(951, 508)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(50, 50)
        Me.btnConfirmar.TabIndex = 1
        Me.btnConfirmar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Image = My.Resources.Resources.cancelar40
        Me.btnCancelar.Location = New System.Drawing.Point(700, 508)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(50, 50)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 501)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(251, 60)
        Me.Panel5.TabIndex = 4
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblOF, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.glueOrdens, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(251, 60)
        Me.TableLayoutPanel3.TabIndex = 11
        '
        'lblOF
        '
        Me.lblOF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOF.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.lblOF.Location = New System.Drawing.Point(3, 7)
        Me.lblOF.Name = "lblOF"
        Me.lblOF.Size = New System.Drawing.Size(239, 23)
        Me.lblOF.TabIndex = 11
        Me.lblOF.Text = "Ordem de Fabrico/Montagem"
        Me.lblOF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOF.Visible = False
        '
        'glueOrdens
        '
        Me.glueOrdens.Location = New System.Drawing.Point(3, 33)
        Me.glueOrdens.Name = "glueOrdens"
        Me.glueOrdens.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.glueOrdens.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueOrdens.Properties.NullText = "Selecione um documento..."
        Me.glueOrdens.Properties.PopupView = Me.gluevOrdens
        Me.glueOrdens.Properties.ShowFooter = False
        Me.glueOrdens.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.glueOrdens.Size = New System.Drawing.Size(238, 20)
        Me.glueOrdens.TabIndex = 10
        Me.glueOrdens.Visible = False
        '
        'gluevOrdens
        '
        Me.gluevOrdens.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevOrdens.Name = "gluevOrdens"
        Me.gluevOrdens.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevOrdens.OptionsView.ShowGroupPanel = False
        Me.gluevOrdens.OptionsView.ShowIndicator = False
        '
        'pnlEstante
        '
        Me.pnlEstante.Controls.Add(Me.flpEstante)
        Me.pnlEstante.Controls.Add(Me.lblEstante)
        Me.pnlEstante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEstante.Location = New System.Drawing.Point(251, 0)
        Me.pnlEstante.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlEstante.Name = "pnlEstante"
        Me.pnlEstante.Size = New System.Drawing.Size(251, 501)
        Me.pnlEstante.TabIndex = 1
        '
        'flpEstante
        '
        Me.flpEstante.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.flpEstante.AutoScroll = True
        Me.flpEstante.Location = New System.Drawing.Point(15, 27)
        Me.flpEstante.Name = "flpEstante"
        Me.flpEstante.Size = New System.Drawing.Size(224, 470)
        Me.flpEstante.TabIndex = 3
        '
        'lblEstante
        '
        Me.lblEstante.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstante.Location = New System.Drawing.Point(12, 8)
        Me.lblEstante.Name = "lblEstante"
        Me.lblEstante.Size = New System.Drawing.Size(139, 18)
        Me.lblEstante.TabIndex = 2
        Me.lblEstante.Text = "Estante:"
        '
        'pnlPosicao
        '
        Me.pnlPosicao.Controls.Add(Me.lblPosicao)
        Me.pnlPosicao.Controls.Add(Me.flpPosicao)
        Me.pnlPosicao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPosicao.Location = New System.Drawing.Point(502, 0)
        Me.pnlPosicao.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPosicao.Name = "pnlPosicao"
        Me.pnlPosicao.Size = New System.Drawing.Size(251, 501)
        Me.pnlPosicao.TabIndex = 2
        '
        'lblPosicao
        '
        Me.lblPosicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosicao.Location = New System.Drawing.Point(12, 8)
        Me.lblPosicao.Name = "lblPosicao"
        Me.lblPosicao.Size = New System.Drawing.Size(139, 18)
        Me.lblPosicao.TabIndex = 4
        Me.lblPosicao.Text = "Posição:"
        '
        'flpPosicao
        '
        Me.flpPosicao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.flpPosicao.AutoScroll = True
        Me.flpPosicao.Location = New System.Drawing.Point(15, 29)
        Me.flpPosicao.Name = "flpPosicao"
        Me.flpPosicao.Size = New System.Drawing.Size(224, 468)
        Me.flpPosicao.TabIndex = 5
        '
        'pnlNivel
        '
        Me.pnlNivel.Controls.Add(Me.lblNivel)
        Me.pnlNivel.Controls.Add(Me.flpNivel)
        Me.pnlNivel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNivel.Location = New System.Drawing.Point(753, 0)
        Me.pnlNivel.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlNivel.Name = "pnlNivel"
        Me.pnlNivel.Size = New System.Drawing.Size(251, 501)
        Me.pnlNivel.TabIndex = 3
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.Color.Transparent
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.Location = New System.Drawing.Point(12, 4)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(139, 18)
        Me.lblNivel.TabIndex = 6
        Me.lblNivel.Text = "Nivel:"
        '
        'flpNivel
        '
        Me.flpNivel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.flpNivel.AutoScroll = True
        Me.flpNivel.Location = New System.Drawing.Point(15, 25)
        Me.flpNivel.Name = "flpNivel"
        Me.flpNivel.Size = New System.Drawing.Size(224, 470)
        Me.flpNivel.TabIndex = 7
        '
        'FormSelecionaLocalizacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(1004, 561)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSelecionaLocalizacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Localização de Armazém"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.pnlArmazem.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.glueOrdens.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevOrdens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEstante.ResumeLayout(False)
        Me.pnlPosicao.ResumeLayout(False)
        Me.pnlNivel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlArmazem As System.Windows.Forms.Panel
    Friend WithEvents lblArmazem As System.Windows.Forms.Label
    Friend WithEvents pnlEstante As System.Windows.Forms.Panel
    Friend WithEvents pnlPosicao As System.Windows.Forms.Panel
    Friend WithEvents pnlNivel As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents flpArmazem As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpEstante As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblEstante As System.Windows.Forms.Label
    Friend WithEvents lblPosicao As System.Windows.Forms.Label
    Friend WithEvents flpPosicao As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblNivel As System.Windows.Forms.Label
    Friend WithEvents flpNivel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
    Friend WithEvents lblLocalizacao As System.Windows.Forms.Label
    Friend WithEvents txtLocalizacao As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOF As Label
    Friend WithEvents glueOrdens As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevOrdens As DevExpress.XtraGrid.Views.Grid.GridView
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHistoricoEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcHistorico = New DevExpress.XtraGrid.GridControl()
        Me.gvHistorico = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnSair = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcHistorico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHistorico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcHistorico
        '
        Me.gcHistorico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcHistorico.Location = New System.Drawing.Point(0, 0)
        Me.gcHistorico.MainView = Me.gvHistorico
        Me.gcHistorico.Name = "gcHistorico"
        Me.gcHistorico.Size = New System.Drawing.Size(1216, 640)
        Me.gcHistorico.TabIndex = 0
        Me.gcHistorico.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvHistorico})
        '
        'gvHistorico
        '
        Me.gvHistorico.GridControl = Me.gcHistorico
        Me.gvHistorico.Name = "gvHistorico"
        Me.gvHistorico.OptionsBehavior.Editable = False
        Me.gvHistorico.OptionsCustomization.AllowColumnMoving = False
        Me.gvHistorico.OptionsCustomization.AllowColumnResizing = False
        Me.gvHistorico.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvHistorico.OptionsLayout.Columns.AddNewColumns = False
        Me.gvHistorico.OptionsMenu.EnableColumnMenu = False
        Me.gvHistorico.OptionsView.ShowGroupPanel = False
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.btnSair.Location = New System.Drawing.Point(1126, 609)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(90, 31)
        Me.btnSair.TabIndex = 1
        Me.btnSair.Text = "Sair"
        '
        'FormHistoricoEncomendas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1216, 640)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.gcHistorico)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormHistoricoEncomendas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormHistoricoEncomendas"
        CType(Me.gcHistorico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHistorico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcHistorico As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHistorico As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnSair As DevExpress.XtraEditors.SimpleButton
End Class

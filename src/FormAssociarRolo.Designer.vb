<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAssociarRolo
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
        Me.glueIdRolo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevIdRolo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.gcOfRolo = New DevExpress.XtraGrid.GridControl()
        Me.gc_gvOfRolo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnCancelar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAssociar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNovoId = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.glueIdRolo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevIdRolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcOfRolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc_gvOfRolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'glueIdRolo
        '
        Me.glueIdRolo.EditValue = ""
        Me.glueIdRolo.Location = New System.Drawing.Point(12, 32)
        Me.glueIdRolo.Name = "glueIdRolo"
        Me.glueIdRolo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueIdRolo.Properties.NullText = ""
        Me.glueIdRolo.Properties.PopupView = Me.gluevIdRolo
        Me.glueIdRolo.Size = New System.Drawing.Size(381, 20)
        Me.glueIdRolo.TabIndex = 0
        '
        'gluevIdRolo
        '
        Me.gluevIdRolo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevIdRolo.Name = "gluevIdRolo"
        Me.gluevIdRolo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevIdRolo.OptionsView.ShowGroupPanel = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(34, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Id Rolo"
        '
        'gcOfRolo
        '
        Me.gcOfRolo.Location = New System.Drawing.Point(12, 61)
        Me.gcOfRolo.MainView = Me.gc_gvOfRolo
        Me.gcOfRolo.Name = "gcOfRolo"
        Me.gcOfRolo.Size = New System.Drawing.Size(381, 126)
        Me.gcOfRolo.TabIndex = 2
        Me.gcOfRolo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gc_gvOfRolo})
        '
        'gc_gvOfRolo
        '
        Me.gc_gvOfRolo.GridControl = Me.gcOfRolo
        Me.gc_gvOfRolo.Name = "gc_gvOfRolo"
        Me.gc_gvOfRolo.OptionsView.ShowGroupPanel = False
        Me.gc_gvOfRolo.OptionsView.ShowIndicator = False
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(277, 202)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(116, 39)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnAssociar
        '
        Me.btnAssociar.Location = New System.Drawing.Point(145, 202)
        Me.btnAssociar.Name = "btnAssociar"
        Me.btnAssociar.Size = New System.Drawing.Size(116, 39)
        Me.btnAssociar.TabIndex = 4
        Me.btnAssociar.Text = "Associar"
        '
        'btnNovoId
        '
        Me.btnNovoId.Location = New System.Drawing.Point(12, 202)
        Me.btnNovoId.Name = "btnNovoId"
        Me.btnNovoId.Size = New System.Drawing.Size(116, 39)
        Me.btnNovoId.TabIndex = 5
        Me.btnNovoId.Text = "Novo Rolo"
        '
        'FormAssociarRolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 253)
        Me.Controls.Add(Me.btnNovoId)
        Me.Controls.Add(Me.btnAssociar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.gcOfRolo)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.glueIdRolo)
        Me.Name = "FormAssociarRolo"
        Me.Text = "FormAssociarRolo"
        CType(Me.glueIdRolo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevIdRolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcOfRolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc_gvOfRolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents glueIdRolo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevIdRolo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gcOfRolo As DevExpress.XtraGrid.GridControl
    Friend WithEvents gc_gvOfRolo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAssociar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNovoId As DevExpress.XtraEditors.SimpleButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormIniciarInterrupcao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormIniciarInterrupcao))
        Me.glueMotivo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gluevMotivo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblHoraInicio = New DevExpress.XtraEditors.LabelControl()
        Me.lblHoraNow = New DevExpress.XtraEditors.LabelControl()
        Me.lblMotivo = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancelar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConfirmar = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.glueMotivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gluevMotivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'glueMotivo
        '
        Me.glueMotivo.Location = New System.Drawing.Point(173, 96)
        Me.glueMotivo.Name = "glueMotivo"
        Me.glueMotivo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.glueMotivo.Properties.Appearance.Options.UseFont = True
        Me.glueMotivo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.glueMotivo.Properties.NullText = "Selecione o Motivo"
        Me.glueMotivo.Properties.PopupView = Me.gluevMotivo
        Me.glueMotivo.Size = New System.Drawing.Size(246, 40)
        Me.glueMotivo.TabIndex = 4
        '
        'gluevMotivo
        '
        Me.gluevMotivo.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gluevMotivo.Name = "gluevMotivo"
        Me.gluevMotivo.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gluevMotivo.OptionsView.ShowGroupPanel = False
        '
        'lblHoraInicio
        '
        Me.lblHoraInicio.Appearance.Font = New System.Drawing.Font("Tahoma", 25.0!)
        Me.lblHoraInicio.Appearance.Options.UseFont = True
        Me.lblHoraInicio.Location = New System.Drawing.Point(12, 30)
        Me.lblHoraInicio.Name = "lblHoraInicio"
        Me.lblHoraInicio.Size = New System.Drawing.Size(180, 40)
        Me.lblHoraInicio.TabIndex = 5
        Me.lblHoraInicio.Text = "Hora Início: "
        '
        'lblHoraNow
        '
        Me.lblHoraNow.Appearance.Font = New System.Drawing.Font("Tahoma", 25.0!)
        Me.lblHoraNow.Appearance.Options.UseFont = True
        Me.lblHoraNow.Location = New System.Drawing.Point(252, 30)
        Me.lblHoraNow.Name = "lblHoraNow"
        Me.lblHoraNow.Size = New System.Drawing.Size(132, 40)
        Me.lblHoraNow.TabIndex = 6
        Me.lblHoraNow.Text = "00:00:00"
        '
        'lblMotivo
        '
        Me.lblMotivo.Appearance.Font = New System.Drawing.Font("Tahoma", 25.0!)
        Me.lblMotivo.Appearance.Options.UseFont = True
        Me.lblMotivo.Location = New System.Drawing.Point(12, 93)
        Me.lblMotivo.Name = "lblMotivo"
        Me.lblMotivo.Size = New System.Drawing.Size(108, 40)
        Me.lblMotivo.TabIndex = 7
        Me.lblMotivo.Text = "Motivo:"
        '
        'btnCancelar
        '
        Me.btnCancelar.Appearance.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.btnCancelar.Appearance.Options.UseFont = True
        Me.btnCancelar.ImageOptions.Image = CType(resources.GetObject("btnCancelar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(12, 163)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(180, 40)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "Cancelar"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Appearance.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.btnConfirmar.Appearance.Options.UseFont = True
        Me.btnConfirmar.ImageOptions.Image = CType(resources.GetObject("btnConfirmar.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfirmar.Location = New System.Drawing.Point(239, 163)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(180, 40)
        Me.btnConfirmar.TabIndex = 9
        Me.btnConfirmar.Text = "Confirmar"
        '
        'FormIniciarInterrupcao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 215)
        Me.Controls.Add(Me.btnConfirmar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.lblMotivo)
        Me.Controls.Add(Me.lblHoraNow)
        Me.Controls.Add(Me.glueMotivo)
        Me.Controls.Add(Me.lblHoraInicio)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormIniciarInterrupcao"
        Me.Text = "Iniciar Interrupção"
        CType(Me.glueMotivo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gluevMotivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents glueMotivo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gluevMotivo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblHoraInicio As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblHoraNow As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMotivo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnConfirmar As DevExpress.XtraEditors.SimpleButton
End Class

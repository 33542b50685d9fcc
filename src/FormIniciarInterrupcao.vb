''' <summary>
''' Dialog for choosing a reason before starting an interruption, showing the time the form was
''' created. Reasons load into the lookup on Load, and each selection copies its code and display
''' text into the public fields. Confirm closes with Estado set to OK only once a reason is chosen,
''' so callers read Estado and then the fields.
''' </summary>
Public Class FormIniciarInterrupcao
    ''' <summary>
    ''' Defaults to Cancel, so closing the window any other way reports cancellation.
    ''' </summary>
    Private _Estado As DialogResult = DialogResult.Cancel
    Public Property Estado() As DialogResult
        Get
            Return Me._Estado
        End Get
        Set(ByVal value As DialogResult)
            Me._Estado = value
        End Set
    End Property
    Public _CodMotivo As String = String.Empty
    Public _DescMotivo As String = String.Empty

    Public Sub New()
        InitializeComponent()
        ' Set once at construction and never refreshed.
        lblHoraNow.Text = Now.ToString("HH:mm:ss")
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Estado = DialogResult.Cancel
        Close()
    End Sub

    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        If Not String.IsNullOrWhiteSpace(CStr(glueMotivo.EditValue)) Then
            Estado = DialogResult.OK
            Close()
        Else
            MsgBox("Para iniciar uma interrupção tem de selecionar um motivo.", MsgBoxStyle.Exclamation, "BE TRACE")
        End If
    End Sub

    Private Sub FormIniciarInterrupcao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarMotivos()
    End Sub


    Private Sub CarregarMotivos()
        glueMotivo.Properties.DataSource = Class_RstMotivo.getviewMotivo(True)
        glueMotivo.Properties.DisplayMember = "col_desc"
        glueMotivo.Properties.ValueMember = "col_cod"
        ' Builds the view columns from the data source so the named columns below exist.
        glueMotivo.Properties.PopulateViewColumns()

        ' If any named column is missing, the exception is swallowed and the remaining steps are
        ' skipped.
        Try

            gluevMotivo.Columns("col_cod").Caption = "Código"
            gluevMotivo.Columns("col_desc").Caption = "Descrição"
            gluevMotivo.Columns("col_interrupcao").Visible = False
            gluevMotivo.Columns("col_quebra").Visible = False
            gluevMotivo.Columns("col_eliminado").Visible = False

        Catch ex As Exception

        End Try
    End Sub

    Private Sub glueMotivo_EditValueChanged(sender As Object, e As EventArgs) Handles glueMotivo.EditValueChanged
        _CodMotivo = CStr(glueMotivo.EditValue)
        ' Looks up the display text by the stored code, keeping both fields in step.
        _DescMotivo = glueMotivo.Properties.GetDisplayText(_CodMotivo)
    End Sub
End Class

' Lets the user pick a warehouse from a lookup filled by Class_Erp_Armazem.getView, keeping the
' chosen code in CodArmazem as the selection changes. The choose button sets Estado to OK and
' closes. The Closing handler refuses every close while CodArmazem is blank, marks the lookup red
' and resets Estado to Cancel. Callers read Estado and CodArmazem once the form has closed.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class FormArmazemFimProducao

    ''' <summary>
    ''' Starts as Cancel, so a close without the choose button reports Cancel.
    ''' </summary>
    Private _Estado As DialogResult = DialogResult.Cancel
    Public Property Estado As DialogResult

        Get
            Return _Estado
        End Get

        Set(value As DialogResult)
            _Estado = value
        End Set

    End Property

    Private _codArmazem As String = String.Empty
    Public Property CodArmazem As String

        Get
            Return _codArmazem
        End Get

        Set(value As String)
            _codArmazem = value
        End Set
    End Property

    Private Sub FormArmazemFimProducao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarArmazens()
    End Sub

    Private Sub carregarArmazens()

        GlueArmazem.Properties.DataSource = Class_Erp_Armazem.getView()
        GlueArmazem.Properties.ValueMember = "col_codigo"
        GlueArmazem.Properties.DisplayMember = "col_descricao"
        GlueArmazem.Properties.PopulateViewColumns()

        ' An error from either column lookup is caught, leaving the default column layout instead
        ' of failing the load.
        Try
            gluevArmazem.Columns("col_codigo").Visible = False
            gluevArmazem.Columns("col_descricao").Caption = "Descrição"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GlueArmazem_EditValueChanged(sender As Object, e As EventArgs) Handles GlueArmazem.EditValueChanged
        CodArmazem = GlueArmazem.EditValue
    End Sub

    Private Sub btnEscolher_Click(sender As Object, e As EventArgs) Handles btnEscolher.Click
        Estado = DialogResult.OK
        Close()
    End Sub

    Private Sub FormArmazemFimProducao_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Clears the red mark left by an earlier refused close before checking again.
        GlueArmazem.ResetBackColor()
        If String.IsNullOrWhiteSpace(CodArmazem) Then
            Estado = DialogResult.Cancel

            GlueArmazem.BackColor = Color.LightCoral
            ' Cancelling keeps the dialog open, so it cannot close, even from the window's close
            ' box, until a warehouse is chosen.
            e.Cancel = True
        End If
    End Sub

End Class

' Wires form events: editing the plate, document type or reception date turns the save-document
' button on, and releasing the mouse over the SSCC, document id or plate box hands that box to the
' shared Class_RstGlobais.callTeclado routine.
Imports BETRACEDLL
Partial Public Class FormExpedicaoRececao_OLD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Habilita o botão Guardar.
    ''' </summary>

    Private Sub txtMatricula_EditValueChanged(sender As Object, e As EventArgs) Handles txtMatricula.EditValueChanged
        ' Any edit only sets Enabled to True; nothing in this file turns the button off again.
        Me.btnGuardarDocumento.Enabled = True
    End Sub
    Private Sub glueTipoDoc_EditValueChanged(sender As Object, e As EventArgs) Handles glueTipoDoc.EditValueChanged
        Me.btnGuardarDocumento.Enabled = True
    End Sub
    Private Sub dtpDataRececao_ValueChanged(sender As Object, e As EventArgs) Handles dtpDataRececao.ValueChanged
        Me.btnGuardarDocumento.Enabled = True
    End Sub

    ''' <summary>
    ''' Acede ao Teclado Alfanumérico
    ''' </summary>

    Private Sub txtSSCC_MouseUp(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtSSCC.MouseUp
        ' The clicked text box itself goes in as sender, and all three boxes pass the same False
        ' flag.
        BETRACEDLL.Class_RstGlobais.callTeclado(sender, False)
    End Sub
    Private Sub txtIdDoc_MouseUp(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtIdDoc.MouseUp
        BETRACEDLL.Class_RstGlobais.callTeclado(sender, False)
    End Sub
    Private Sub txtMatricula_MouseUp(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtMatricula.MouseUp
        BETRACEDLL.Class_RstGlobais.callTeclado(sender, False)
    End Sub

End Class

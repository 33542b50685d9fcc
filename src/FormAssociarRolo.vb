''' <summary>
''' Lets the user pick a roll ID. On load the lookup lists the existing roll IDs, and choosing one
''' fills the grid with that roll's production orders. The associate button stores the chosen ID in
''' IDRolo and closes. The new-ID button calls Class_RstRolo.getLastId with IDRolo, adds one and
''' closes. A blank selection does nothing, and IDRolo stays 0 unless one of these buttons sets it.
''' </summary>
Public Class FormAssociarRolo
    Private _IDRolo As Integer = 0
    Public Property IDRolo As Integer
        Get
            Return _IDRolo
        End Get
        Set(value As Integer)
            _IDRolo = value
        End Set
    End Property

    Private Sub FormAssociarRolo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        glueIdRolo.Properties.DataSource = Class_RstRolo.getIdRolos
        glueIdRolo.Properties.DisplayMember = "col_id_rolo"
        glueIdRolo.Properties.ValueMember = "col_id_rolo"
    End Sub

    Private Sub glueIdRolo_EditValueChanged(sender As Object, e As EventArgs) Handles glueIdRolo.EditValueChanged
        Dim Idrolo As Integer = 0

        If String.IsNullOrWhiteSpace(glueIdRolo.EditValue) Then
            Exit Sub
        End If

        Idrolo = CInt(glueIdRolo.EditValue)

        gcOfRolo.DataSource = Class_RstFolhaProducao.getOFPorRolo(Idrolo)


    End Sub

    Private Sub btnAssociar_Click(sender As Object, e As EventArgs) Handles btnAssociar.Click
        If String.IsNullOrWhiteSpace(glueIdRolo.EditValue) Then
            Exit Sub
        End If
        IDRolo = CInt(glueIdRolo.EditValue)
        Me.Close()
    End Sub

    Private Sub btnNovoId_Click(sender As Object, e As EventArgs) Handles btnNovoId.Click
        Class_RstRolo.getLastId(IDRolo)
        IDRolo += 1
        IDRolo = IDRolo
        Me.Close()
    End Sub
End Class

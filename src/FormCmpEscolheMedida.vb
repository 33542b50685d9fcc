''' <summary>
''' Dialog that shows a caption and lets the user choose a unit of measure from the supplied list.
''' Typed text that does not exactly match an entry is cleared when the combo loses focus. Save
''' closes the form only after a valid choice is stored in selected_medida, which the caller can
''' read afterwards.
''' </summary>
Public Class FormCmpEscolheMedida
    Public selected_medida As String = ""
    Dim list_medidas As New List(Of String)
    Public Sub New(medida As String, lista_medidas As List(Of String))
        InitializeComponent()
        lblMedida.Text = medida
        list_medidas = lista_medidas
        PreencheComboMedidas()

    End Sub
    Private Sub PreencheComboMedidas()
        cbMedida.Items.Clear()
        For Each med In list_medidas
            cbMedida.Items.Add(med)
        Next
    End Sub
    Private Sub cbMedida_Leave(sender As Object, e As EventArgs) Handles cbMedida.Leave
        Dim in_lista As Boolean = False
        For Each med In list_medidas
            ' The comparison is exact and case-sensitive, so "kg" does not match "KG".
            If cbMedida.Text = med Then
                selected_medida = med
                in_lista = True
                Exit For
            End If
        Next
        If in_lista = False Then
            cbMedida.Text = ""
            selected_medida = ""
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If selected_medida = "" Then
            MsgBox("Selecione a unidade de medida.")
            ' Resetting DialogResult keeps a modally shown dialog open.
            Me.DialogResult = DialogResult.None
        Else
            Close()
        End If
    End Sub
End Class

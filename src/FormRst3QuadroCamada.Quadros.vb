' Handles the header, details and quadro sections of the form. Each client combo's Validating
' handler clears the layer info, layer and version panels, image and text fields, then looks up
' the other combo's value. An unknown client resets the header and disables the groups. A known
' client loads its drawings and enables them. The add and delete quadro handlers read the current
' layer code from LabelRstCamadaInfo.Tag and reload the grid with CarregaQuadrosPorProcesso
' afterwards. DesativaGroupboxDetalhes toggles the editors in GroupBoxDetalhes.
Imports System.ComponentModel
Imports BETRACEDLL.Class_RstGlobais
Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.XtraEditors

Partial Public Class FormRst3QuadroCamada
    Inherits System.Windows.Forms.Form

#Region "Cab"
    Private Sub ComboBoxRstCodCli_Validating(sender As Object, e As CancelEventArgs) Handles ComboBoxRstCodCli.Validating
        ' This clearing runs on every validation, even when the client has not changed.
        LimpaCamadaInfo()

        FlowLayoutPanelRstCamadas.Controls.Clear()
        FlowLayoutPanelRstVersoes.Controls.Clear()
        PictureBox1.ImageLocation = ""

        TextBoxRstDescDesenho.Text = ""
        TextBoxRstObs.Text = ""

        ' The lookup block runs only while the code combo has no selected item and the name combo
        ' disagrees with the name found for the typed text or the selected code.
        If (Not ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(ComboBoxRstCodCli.Text) Or
            Not ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(ComboBoxRstCodCli.SelectedItem)) _
            AndAlso ComboBoxRstCodCli.SelectedItem = Nothing Then

            ' A lookup result of "0" is treated as no matching client.
            If ProcuraNomeCliente(ComboBoxRstCodCli.Text) = "0" Then
                LimpaCab()

                ComboBoxRstCodDesenho.Items.Clear()
                FlowLayoutPanelRstCamadas.Controls.Clear()

                ComboBoxRstCodCli.Text = ""
                ComboBoxRstNomeCli.SelectedItem = Nothing
                ComboBoxRstNomeCli.Text = ""

                Me.GroupBoxVersoes.Enabled = False
                Me.GroupBoxCamadas.Enabled = False

                DesativaGroupboxDetalhes(False, False)
            Else
                ' Setting SelectedItem to the typed text means later validations skip the lookup
                ' block until the item is cleared.
                ComboBoxRstCodCli.SelectedItem = ComboBoxRstCodCli.Text
                ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(ComboBoxRstCodCli.Text)
                ComboBoxRstNomeCli.Text = ProcuraNomeCliente(ComboBoxRstCodCli.Text)

                CarregaDesenhosCliente(ComboBoxRstCodCli.Text)

                Me.GroupBoxVersoes.Enabled = True
                Me.GroupBoxCamadas.Enabled = True

                ' Passing False as the second argument falls back to Ativo, so the tipo combo is
                ' enabled too.
                DesativaGroupboxDetalhes(True, False)
            End If
        End If
    End Sub

    Private Sub ComboBoxRstNomeCli_Validating(sender As Object, e As CancelEventArgs) Handles ComboBoxRstNomeCli.Validating
        LimpaCamadaInfo()

        FlowLayoutPanelRstCamadas.Controls.Clear()
        FlowLayoutPanelRstVersoes.Controls.Clear()
        PictureBox1.ImageLocation = ""

        TextBoxRstDescDesenho.Text = ""
        TextBoxRstObs.Text = ""

        If (Not ComboBoxRstCodCli.SelectedItem = ProcuraCodCliente(ComboBoxRstNomeCli.Text) Or
            Not ComboBoxRstCodCli.SelectedItem = ProcuraCodCliente(ComboBoxRstNomeCli.SelectedItem)) _
            AndAlso ComboBoxRstNomeCli.SelectedItem = Nothing Then

            ' A result of 0 means no client matched the typed name.
            Dim CodCli As Integer = ProcuraCodCliente(ComboBoxRstNomeCli.Text)

            If CodCli = 0 Then
                LimpaCab()

                ComboBoxRstCodDesenho.Items.Clear()
                FlowLayoutPanelRstCamadas.Controls.Clear()

                ComboBoxRstCodCli.Text = ""
                ComboBoxRstNomeCli.SelectedItem = Nothing
                ComboBoxRstNomeCli.Text = ""

                Me.GroupBoxVersoes.Enabled = False
                Me.GroupBoxCamadas.Enabled = False

                DesativaGroupboxDetalhes(False, False)
            Else
                ComboBoxRstNomeCli.SelectedItem = ComboBoxRstNomeCli.Text
                ComboBoxRstCodCli.SelectedItem = CodCli
                ' The Integer code is converted implicitly to text here.
                ComboBoxRstCodCli.Text = CodCli

                CarregaDesenhosCliente(ComboBoxRstCodCli.Text)

                Me.GroupBoxVersoes.Enabled = True
                Me.GroupBoxCamadas.Enabled = True

                DesativaGroupboxDetalhes(True, False)
            End If
        End If
    End Sub

    Private Sub ComboBoxRstNomeCli_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxRstNomeCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Enter or Tab commits the typed text as the selection, then moves focus away, which
            ' raises this combo's Validating event.
            ComboBoxRstNomeCli.SelectedItem = ComboBoxRstNomeCli.Text
            ComboBoxRstCodDesenho.Focus()
        End If
    End Sub

    Private Sub ComboBoxRstCodCli_DropDown(sender As Object, e As EventArgs) Handles ComboBoxRstCodCli.DropDown
        ' The code list is reloaded each time the dropdown opens.
        CarregaCodCliente()
    End Sub

#End Region

#Region "Detalhes"
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim Form As New FormRst3VisualizaDesenho

        ' The preview opens only when an image has loaded, and the dialog is disposed either way.
        If Not PictureBox1.Image Is Nothing Then
            ' The dialog reloads the image from the path for the current drawing code instead of
            ' reusing the loaded Image.
            Form.PictureBox1.ImageLocation = getImageLocation(ComboBoxRstCodDesenho.Text)
            Form.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

            Form.ShowDialog()
        End If
        Form.Dispose()
    End Sub

    Private Sub ComboBoxDesenhoPrincipal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDesenhoPrincipal.SelectedIndexChanged
        ' Changing the main drawing reloads the percentage drawings and then the versions.
        CarregaDesenhosPercentagem(ComboBoxDesenhoPrincipal.Text)
        CarregaVersoes()
    End Sub

#End Region

#Region "_Quadros"

    Private Sub BtnAdicionarQuadro_Click(sender As Object, e As EventArgs) Handles BtnAdicionarQuadro.Click
        Dim CodMotivo As Integer
        Dim CodCamada As Integer
        Dim TipoQuadro As Integer

        Try
            ' A Nothing or non-numeric Tag fails conversion, and a 0 is thrown on purpose. Both
            ' end in the same "no layer" message and abort.
            CodCamada = LabelRstCamadaInfo.Tag
            If CodCamada = 0 Then Throw New Exception
        Catch ex As Exception
            XtraMessageBox.Show("Nenhuma camada selecionada.", "Erro")
            Exit Sub
        End Try

        Try
            ' A null or non-numeric EditValue throws on the Integer conversion and aborts the add.
            CodMotivo = gcQuadrosMotivos.EditValue
        Catch ex As Exception
            XtraMessageBox.Show("Nenhum motivo selecionado.", "Erro")
            Exit Sub
        End Try

        Try
            ' A late-bound Value on the selected item; with nothing selected, the resulting
            ' exception is caught here.
            TipoQuadro = ComboBoxRstTipoQuadro.SelectedItem.Value
        Catch ex As Exception
            XtraMessageBox.Show("Nenhum tipo selecionado.", "Erro")
            Exit Sub
        End Try

        GerarQuadro(CodCamada, CodMotivo, TipoQuadro, TextBoxQuadrosObservacoes.Text)
        ' After saving, the grid is reloaded for the same layer so the new quadro appears.
        CarregaQuadrosPorProcesso(CodCamada)
    End Sub
    Private Sub BtnEliminarQuadro_Click(sender As Object, e As EventArgs) Handles BtnEliminarQuadro.Click
        Dim handle As Integer
        Dim CodCamada As Integer

        Try
            ' Both checks use the same message, and only the first selected row is deleted.
            If gvQuadros.SelectedRowsCount = 0 Then Throw New Exception("Nenhuma linha selecionado para eliminar.")

            handle = gvQuadros.GetSelectedRows(0)
            If Not gvQuadros.IsValidRowHandle(handle) Then Throw New Exception("Nenhuma linha selecionado para eliminar.")

            DeleteQuadro(gvQuadros, handle)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Erro")
        End Try

        ' This check runs even if the deletion failed, so the grid is refreshed whenever a layer
        ' is selected.
        Try
            CodCamada = LabelRstCamadaInfo.Tag
            If CodCamada = 0 Then Throw New Exception
        Catch ex As Exception
            XtraMessageBox.Show("Nenhuma camada selecionada.", "Erro")
            Exit Sub
        End Try

        CarregaQuadrosPorProcesso(CodCamada)
    End Sub

#End Region


    Private Sub DesativaGroupboxDetalhes(Ativo As Boolean, Optional AtivoComboBoxTipo As Boolean = False)

        ' False means "follow Ativo", so the tipo combo can be enabled while the other editors are
        ' disabled, but not the opposite.
        If AtivoComboBoxTipo = False Then AtivoComboBoxTipo = Ativo

        ' Only direct children of the group box are visited. Controls nested in inner containers,
        ' and types other than ComboBox, CheckBox and TextBox, keep their state.
        For Each ctrl As Control In GroupBoxDetalhes.Controls
            If TypeOf ctrl Is XtraEditors.ComboBox Then
                If ctrl.Name = "ComboBoxRstTipoQuadro" Then
                    CType(ctrl, XtraEditors.ComboBox).Enabled = AtivoComboBoxTipo
                Else
                    CType(ctrl, XtraEditors.ComboBox).Enabled = Ativo
                End If
            ElseIf TypeOf ctrl Is CheckBox Then
                CType(ctrl, CheckBox).Enabled = Ativo
            ElseIf TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = Ativo
            End If
        Next

    End Sub

End Class

Partial Public Class FormRst2EntradaForn
    Inherits Form

    ''' <summary>
    ''' Both radio buttons share this handler, so one switch runs it twice. Each run reads only
    ''' RadioButton6_sim, so the last run always leaves the final state. The group box Tag stores
    ''' the answer as "SIM" or "NÃO".
    ''' </summary>
    Private Sub RadioButton6_sim_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6_sim.CheckedChanged, RadioButton6_nao.CheckedChanged
        If RadioButton6_sim.Checked = True Then
            GroupBoxP6.Tag = "SIM"
            ' Yes shows the whole group in light grey (230). No shows it in darker grey (170).
            GroupBoxP6.BackColor = Color.FromArgb(230, 230, 230)
            Label_Parametro6.BackColor = Color.FromArgb(230, 230, 230)
            Label67.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton6_sim.BackColor = Color.FromArgb(230, 230, 230)
            RadioButton6_nao.BackColor = Color.FromArgb(230, 230, 230)
        Else
            GroupBoxP6.Tag = "NÃO"
            GroupBoxP6.BackColor = Color.FromArgb(170, 170, 170)
            Label_Parametro6.BackColor = Color.FromArgb(170, 170, 170)
            Label67.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton6_sim.BackColor = Color.FromArgb(170, 170, 170)
            RadioButton6_nao.BackColor = Color.FromArgb(170, 170, 170)
        End If
    End Sub

    ''' <summary>
    ''' The supplier code is confirmed with Enter, which runs the supplier lookup.
    ''' </summary>
    Private Sub TextBoxRstFornecedor_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxRstFornecedor.MouseClick
        ' This is the only field here that passes the extra True argument to callTeclado.
        Class_RstGlobais.callTeclado(sender, True)
    End Sub

    Private Sub TextBoxRstTeclado_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxRstLoteForn.MouseClick, TextBoxRstMatricula.MouseClick, TextBoxRstNumDoc.MouseClick, TextBoxRstQtdSSCC.MouseClick
        ' Four entry fields share this handler, and sender is whichever text box was clicked.
        Class_RstGlobais.callTeclado(sender)
    End Sub

End Class

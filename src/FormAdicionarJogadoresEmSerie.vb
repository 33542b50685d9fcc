''' <summary>
''' Adds a series of players to a team at once: one player per shirt number in the range, named
''' after the base name and the number.
''' </summary>
Public Class FormAdicionarJogadoresEmSerie

    Private Sub FormAdicionarJogadoresEmSerie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxEquipa.DisplayMember = "Nome"
        ' Teams show "Nome" and store "Código", so SelectedValue below gives the team code.
        ComboBoxEquipa.ValueMember = "Código"
        ComboBoxEquipa.DataSource = Class_RstEquipa.getLista(False)
    End Sub

    Private Sub ButtonAdicionar_Click(sender As Object, e As EventArgs) Handles ButtonAdicionar.Click
        If ComboBoxEquipa.SelectedIndex < 0 Then
            MsgBox("Selecione a equipa.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If
        ' Equal start and end numbers pass this check and create one player.
        If NumericUpDownAte.Value < NumericUpDownDe.Value Then
            MsgBox("O número final é inferior ao inicial.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If

        Dim criados As Integer = 0
        ' Both ends are included, so from 5 to 7 creates players 5, 6 and 7.
        For numero As Integer = CInt(NumericUpDownDe.Value) To CInt(NumericUpDownAte.Value)
            Dim jogador As New Class_RstJogador
            jogador.Codigo = Class_RstJogador.getCodigo().ToString
            ' The outer Trim covers an empty base name: "" with 7 gives "7", while "Jogador" with
            ' 7 gives "Jogador 7".
            jogador.Nome = (TextBoxNome.Text.Trim & " " & numero).Trim
            jogador.Numero_Camisola = numero.ToString
            jogador.Cod_Equipa = Convert.ToString(ComboBoxEquipa.SelectedValue)
            ' The loop stops at the first failed save, and players saved before it stay saved.
            If Not jogador.gravar() Then
                MsgBox("Erro ao gravar o jogador " & numero & ": " & jogador.message, MsgBoxStyle.Critical, "BE TRACE")
                Exit For
            End If
            criados += 1
        Next
        ' The count covers only saved players, including after a failure.
        MsgBox(criados & " jogador(es) adicionado(s).", MsgBoxStyle.Information, "BE TRACE")
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

End Class

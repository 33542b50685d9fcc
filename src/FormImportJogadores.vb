Imports System.IO

''' <summary>
''' Imports the players of a team (CodEquipa when the caller gives one) from a CSV file with one
''' player a line: name; shirt name; shirt number; goalkeeper (S/N). The lines are shown for
''' checking before Importar saves them.
''' </summary>
Public Class FormImportJogadores

    ''' <summary>
    ''' Loads the teams into the combo on Load and preselects CodEquipa when it is given. The user
    ''' then picks a CSV file, whose lines fill the grid. Importar saves each grid row as a player
    ''' of the selected team. The grid is the state shared by these steps, so rows can be edited
    ''' before saving. Saving stops at the first player that fails to save.
    ''' </summary>
    Public Property CodEquipa As String = String.Empty

    Private Sub FormImportJogadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxEquipa.DisplayMember = "Nome"
        ComboBoxEquipa.ValueMember = "Código"
        ComboBoxEquipa.DataSource = Class_RstEquipa.getLista(False)
        ' SelectedValue is set after DataSource, so the code is matched against the loaded teams.
        If CodEquipa <> "" Then ComboBoxEquipa.SelectedValue = CodEquipa
    End Sub

    Private Sub ButtonAbrir_Click(sender As Object, e As EventArgs) Handles ButtonAbrir.Click
        Using dialogo As New OpenFileDialog
            dialogo.Filter = "CSV|*.csv;*.txt"
            If dialogo.ShowDialog <> DialogResult.OK Then Exit Sub
            DataGridViewJogadores.Rows.Clear()
            LabelFicheiro.Text = dialogo.FileName
            For Each texto As String In File.ReadAllLines(dialogo.FileName, System.Text.Encoding.Default)
                ' A line containing ';' is split on ';', otherwise on ','. For example,
                ' "Ana;Ana;7;S" gives four fields, and "Rui,Rui,9" gives three, so Rui is not a
                ' goalkeeper.
                Dim campos As String() = texto.Split(If(texto.Contains(";"), ";"c, ","c))
                ' A header line, if any, is skipped.
                If campos(0).Trim = "" OrElse campos(0).Trim.Equals("Nome", StringComparison.OrdinalIgnoreCase) Then Continue For
                ' The goalkeeper text is uppercased, so "s", "Sim", "1" and "true" all count as
                ' goalkeeper. Anything else, or a missing column, means not a goalkeeper.
                Dim guardaRedes As String = If(campos.Length > 3, campos(3).Trim.ToUpper, "")
                DataGridViewJogadores.Rows.Add(campos(0).Trim, If(campos.Length > 1, campos(1).Trim, ""), If(campos.Length > 2, campos(2).Trim, ""),
                                               guardaRedes = "S" OrElse guardaRedes = "SIM" OrElse guardaRedes = "1" OrElse guardaRedes = "TRUE")
            Next
        End Using
    End Sub

    Private Sub ButtonImportar_Click(sender As Object, e As EventArgs) Handles ButtonImportar.Click
        If ComboBoxEquipa.SelectedIndex < 0 Then
            MsgBox("Selecione a equipa.", MsgBoxStyle.Exclamation, "BE TRACE")
            Exit Sub
        End If
        Dim importados As Integer = 0
        For Each linha As DataGridViewRow In DataGridViewJogadores.Rows
            ' Skipped rows are not counted in importados.
            If linha.IsNewRow OrElse Convert.ToString(linha.Cells("Nome").Value).Trim = "" Then Continue For
            Dim jogador As New Class_RstJogador
            jogador.Codigo = Class_RstJogador.getCodigo().ToString
            jogador.Nome = Convert.ToString(linha.Cells("Nome").Value).Trim
            jogador.Nome_Camisola = Convert.ToString(linha.Cells("NomeCamisola").Value)
            jogador.Numero_Camisola = Convert.ToString(linha.Cells("NumeroCamisola").Value)
            ' An empty cell gives False.
            jogador.Guarda_Redes = linha.Cells("GuardaRedes").Value IsNot Nothing AndAlso CBool(linha.Cells("GuardaRedes").Value)
            jogador.Cod_Equipa = Convert.ToString(ComboBoxEquipa.SelectedValue)
            If Not jogador.gravar() Then
                MsgBox("Erro ao gravar o jogador " & jogador.Nome & ": " & jogador.message, MsgBoxStyle.Critical, "BE TRACE")
                ' Players saved before the failure stay saved and are counted in the message.
                Exit For
            End If
            importados += 1
        Next
        MsgBox(importados & " jogador(es) importado(s).", MsgBoxStyle.Information, "BE TRACE")
        ' Once anything was saved, all rows are cleared, including any that were never reached.
        If importados > 0 Then DataGridViewJogadores.Rows.Clear()
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

End Class

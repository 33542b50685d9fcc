''' <summary>
''' Changes the piece of an SSCC to another piece of its article (T99_0204_SubArtTam).
''' </summary>
Public Class FormRst3AlterarPeca

    Private ReadOnly sscc As String

    Public Sub New(sscc As String)
        InitializeComponent()
        ' Kept for Peca_Click, which writes the chosen piece back to this SSCC.
        Me.sscc = sscc
        LabelSSCC.Text = "SSCC: " & sscc
        Dim artigo As String = String.Empty
        Dim peca As String = String.Empty
        Dim tamanho As String = String.Empty
        ' The SSCC is read through the shared members of FormRst3AlterarTamanho. When it is not
        ' found, the current-piece label and the panel stay empty.
        If FormRst3AlterarTamanho.LeSSCC(sscc, artigo, peca, tamanho) Then
            LabelAtual.Text = "Peça atual: " & peca
            ' The query leaves out the current piece, so each button offers a different piece of
            ' the same article.
            FormRst3AlterarTamanho.CriaBotoes(FlowLayoutPanelPecas, "SELECT DISTINCT [StrCodSubArtigo] FROM [T99_0204_SubArtTam] WHERE [StrCodArtigo] = @Artigo AND ISNULL([BitEliminado], 0) = 0 AND [StrCodSubArtigo] <> @Peca ORDER BY [StrCodSubArtigo]",
                                              artigo, peca, AddressOf Peca_Click)
        End If
    End Sub

    Private Sub Peca_Click(sender As Object, e As EventArgs)
        Dim peca As String = CType(sender, Button).Text
        If MsgBox("Alterar a peça do SSCC para " & peca & "?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
            ' The form closes only when the update succeeds. After an error it stays open for
            ' another choice.
            If FormRst3AlterarTamanho.Altera(sscc, "StrPeça", peca) Then Me.Close()
        End If
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class

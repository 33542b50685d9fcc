Imports System.Data.SqlClient

''' <summary>
''' Changes the size of an SSCC to another size of its article and piece (T99_0204_SubArtTam).
''' The shared members serve FormRst3AlterarPeca too.
''' </summary>
Public Class FormRst3AlterarTamanho

    ''' <summary>
    ''' Kept for Tamanho_Click, which writes the chosen size back to this SSCC.
    ''' </summary>
    Private ReadOnly sscc As String

    Public Sub New(sscc As String)
        InitializeComponent()
        Me.sscc = sscc
        LabelSSCC.Text = "SSCC: " & sscc
        Dim artigo As String = String.Empty
        Dim peca As String = String.Empty
        Dim tamanho As String = String.Empty
        ' When LeSSCC fails it has already shown its message, and the form opens with no size
        ' buttons.
        If LeSSCC(sscc, artigo, peca, tamanho) Then
            LabelAtual.Text = "Tamanho atual: " & tamanho
            ' Unlike the piece query in FormRst3AlterarPeca, this one does not leave out the
            ' current size, so the current size appears among the buttons too.
            CriaBotoes(FlowLayoutPanelTamanhos, "SELECT DISTINCT [StrCodTamanho] FROM [T99_0204_SubArtTam] WHERE [StrCodArtigo] = @Artigo AND [StrCodSubArtigo] = @Peca AND ISNULL([BitEliminado], 0) = 0 ORDER BY [StrCodTamanho]",
                       artigo, peca, AddressOf Tamanho_Click)
        End If
    End Sub

    Private Sub Tamanho_Click(sender As Object, e As EventArgs)
        ' sender is one of the buttons built by CriaBotoes, and its text is the size value itself.
        Dim tamanho As String = CType(sender, Button).Text
        If MsgBox("Alterar o tamanho do SSCC para " & tamanho & "?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
            ' Closes only after a successful update, so after an error the user can pick again.
            If Altera(sscc, "StrTamanho", tamanho) Then Me.Close()
        End If
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Article, piece and size of the SSCC; False when it does not exist.
    ''' </summary>
    Friend Shared Function LeSSCC(sscc As String, ByRef artigo As String, ByRef peca As String, ByRef tamanho As String) As Boolean
        ' Each shared method opens its own connection and closes it in Finally on every return
        ' path, including the early return when no row is found.
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Try
            con.Open()
            Dim cmd As New SqlCommand("SELECT [strArtigoCodigo], [StrPeça], [StrTamanho] FROM [M01_SSCC_Cab] WHERE [strIA_00_SSCC] = @SSCC", con)
            cmd.Parameters.AddWithValue("@SSCC", sscc)
            Using dr As SqlDataReader = cmd.ExecuteReader
                ' No row means the code is unknown, and the ByRef values are then left as the
                ' caller set them.
                If Not dr.Read Then
                    MsgBox("SSCC inválido.", MsgBoxStyle.Critical, "Be-Trace")
                    Return False
                End If
                ' ToString turns a NULL column into an empty string.
                artigo = dr("strArtigoCodigo").ToString
                peca = dr("StrPeça").ToString
                tamanho = dr("StrTamanho").ToString
            End Using
            Return True
        Catch ex As Exception
            MsgBox("Erro ao carregar SSCC!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            Return False
        Finally
            con.Close()
        End Try
    End Function

    ''' <summary>
    ''' One button in painel per value of the first column of query (parameters @Artigo, @Peca).
    ''' </summary>
    Friend Shared Sub CriaBotoes(painel As Control, query As String, artigo As String, peca As String, handler As EventHandler)
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Try
            con.Open()
            Dim cmd As New SqlCommand(query, con)
            cmd.Parameters.AddWithValue("@Artigo", artigo)
            cmd.Parameters.AddWithValue("@Peca", peca)
            ' Buttons are added while the rows are read, so after an error partway through, the
            ' ones already added stay in the panel.
            Using dr As SqlDataReader = cmd.ExecuteReader
                While dr.Read
                    Dim b As New Button
                    b.Text = dr(0).ToString
                    b.Size = New Size(140, 60)
                    b.Font = New Font("Microsoft Sans Serif", 14.25!)
                    b.UseVisualStyleBackColor = True
                    ' All buttons share one handler, which tells them apart by their text.
                    AddHandler b.Click, handler
                    painel.Controls.Add(b)
                End While
            End Using
        Catch ex As Exception
            MsgBox("Erro ao carregar opções!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes valor to column coluna of the SSCC, with who changed it and when.
    ''' </summary>
    Friend Shared Function Altera(sscc As String, coluna As String, valor As String) As Boolean
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Try
            con.Open()
            ' The column name goes into the statement text because SQL parameters carry values
            ' only. The callers pass StrPeça or StrTamanho.
            Dim cmd As New SqlCommand("UPDATE [M01_SSCC_Cab] SET [" & coluna & "] = @Valor, [dtmDataAlteracao] = GETDATE(), [strUserAlteracao] = @User WHERE [strIA_00_SSCC] = @SSCC", con)
            cmd.Parameters.AddWithValue("@Valor", valor)
            ' A Nothing user is written as an empty string.
            cmd.Parameters.AddWithValue("@User", If(Class_RstGlobais.GlobalUtilizador, ""))
            cmd.Parameters.AddWithValue("@SSCC", sscc)
            cmd.ExecuteNonQuery()
            ' True means the statement ran without error, whatever number of rows it changed.
            Return True
        Catch ex As Exception
            MsgBox("Erro ao alterar SSCC!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            Return False
        Finally
            con.Close()
        End Try
    End Function

End Class

Imports System.Data.SqlClient

Partial Public Class FormRst3Pecas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a SELECT with parameters given as name/value pairs and returns the rows. On any error
    ''' it shows the message and returns the table as far as it was filled, often empty, so callers
    ''' just see no rows.
    ''' </summary>
    Private Function LerTabela(query As String, ParamArray parametros() As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                Dim da As New SqlDataAdapter(query, cn)
                ' Reads pairs at i and i+1. ("@Artigo","A1","@Peca","P1") binds two parameters,
                ' and an odd last element is ignored: with three elements the loop runs only for
                ' i=0.
                For i As Integer = 0 To parametros.Length - 2 Step 2
                    ' A Nothing value is sent as DBNull, so the SQL gets NULL rather than a
                    ' missing parameter.
                    da.SelectCommand.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
                Next
                da.Fill(dt)
            End Using
        Catch ex As Exception
            MsgBox("ERRO: " & ex.Message, MsgBoxStyle.Exclamation, "Be-Trace")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The active articles into ComboBox_ArtigoCodigo; the article typed stays.
    ''' </summary>
    Private Sub CarregaListaArtigos()
        ' Saved before the list is cleared and written back afterwards, so the reload keeps the
        ' code being typed.
        Dim atual As String = ComboBox_ArtigoCodigo.Text
        ComboBox_ArtigoCodigo.Items.Clear()
        ' Deleted articles are excluded, and an article with NULL BitActivo counts as active.
        For Each r As DataRow In LerTabela("SELECT StrCodigo FROM T01_Artigos WHERE ISNULL(BitEliminado, 0) = 0 AND ISNULL(BitActivo, 1) = 1 ORDER BY StrCodigo").Rows
            ComboBox_ArtigoCodigo.Items.Add(CStr(r(0)))
        Next
        ComboBox_ArtigoCodigo.Text = atual
    End Sub

    ''' <summary>
    ''' The drawings of the article's client into ComboBoxCodDesenho.
    ''' </summary>
    Private Sub CarregaListaDesenhos()
        ComboBoxCodDesenho.Items.Clear()
        ' Filtered by the client label, so that label must already hold the article's client.
        ' Newest codes come first.
        For Each r As DataRow In LerTabela("SELECT StrCodDesenho FROM T030_DesenhosCab WHERE StrCodCliente = @Cliente AND ISNULL(BitEliminado, 0) = 0 ORDER BY StrCodDesenho DESC",
                                           "@Cliente", LabelCodCliente.Text).Rows
            ComboBoxCodDesenho.Items.Add(CStr(r(0)))
        Next
    End Sub

    ''' <summary>
    ''' The variants (sub-article, drawing, size) of the article, narrowed to the piece when one is
    ''' chosen.
    ''' </summary>
    Private Sub CarregaListagemVariantes()
        ' An empty piece label matches every sub-article of the article. "P1" matches "P1.02.1"
        ' and also "P10...".
        DataGridViewVariantes.DataSource = LerTabela("SELECT StrCodSubArtigo, StrCodDesenho, StrCodTamanho, StrCodTpPeca, StrCodCor, StrDescricaoDesenho, FltLargura, FltAltura " &
                                                     "FROM View_ListagemVariantes WHERE StrCodArtigo = @Artigo AND StrCodSubArtigo LIKE @Peca + '%' ORDER BY StrCodSubArtigo",
                                                     "@Artigo", ComboBox_ArtigoCodigo.Text, "@Peca", LabelCodPeca.Text)
    End Sub

    ''' <summary>
    ''' Loads the piece LabelCodPeca when it exists (CheckBox1 then marks it as one to update);
    ''' otherwise the fields stay as proposed for a new piece.
    ''' </summary>
    Private Sub CarregaPeca()
        Dim dt As DataTable = LerTabela("SELECT StrDescricao, StrObs, StrTipoMaterial, BitFechado, BitActivo, StrTpTamanho FROM T02_SubArtigos " &
                                        "WHERE StrCodArtigoPai = @Artigo AND StrCodArtigoFilho = @Peca", "@Artigo", ComboBox_ArtigoCodigo.Text, "@Peca", LabelCodPeca.Text)
        ' Checked only when the piece row exists, which marks it as one to update.
        CheckBox1.Checked = dt.Rows.Count > 0
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' A NULL description leaves the proposed text, while notes and material below are blanked.
        If Not IsDBNull(r("StrDescricao")) Then TextBox_SubArtigoDescricao.Text = CStr(r("StrDescricao"))
        TextBox_SubArtigoObs.Text = If(IsDBNull(r("StrObs")), "", CStr(r("StrObs")))
        TextBoxSubArtigoMaterial.Text = If(IsDBNull(r("StrTipoMaterial")), "", CStr(r("StrTipoMaterial")))
        ' NULL closed counts as not closed, while NULL active below counts as active.
        CheckBox_ArtigoConcluido.Checked = Not IsDBNull(r("BitFechado")) AndAlso CBool(r("BitFechado"))
        CheckBox_ArtigoActivo.Checked = IsDBNull(r("BitActivo")) OrElse CBool(r("BitActivo"))
        ' Rebuilds the size grid only when the stored size type differs, since CarregaGrelha
        ' clears all ticks.
        If Not IsDBNull(r("StrTpTamanho")) AndAlso CStr(r("StrTpTamanho")) <> ComboBoxTpTamanhos.Text Then
            ComboBoxTpTamanhos.Text = CStr(r("StrTpTamanho"))
            CarregaGrelha(ComboBoxTpTamanhos.Text)
        End If
    End Sub

    ''' <summary>
    ''' Width and height of the sample: those of the ordered version of the drawing, or of its last
    ''' version.
    ''' </summary>
    Private Sub CarregaTamanhoAmostra()
        ' Cleared first, so a drawing with no versions, or a failed query, leaves both boxes
        ' empty.
        TextBoxLarguraAmo.Text = ""
        TextBoxAlturaAmo.Text = ""
        ' The ordered version comes first, then the highest number. With version 1 ordered and
        ' version 3 not, version 1 is used; with none ordered, version 3.
        Dim dt As DataTable = LerTabela("SELECT TOP 1 v.FltLargura, v.FltAltura FROM T031_DesenhosVersoes v JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho " &
                                        "WHERE d.StrCodDesenho = @Desenho ORDER BY ISNULL(v.BitVersaoEncomendada, 0) DESC, v.IntNumVersao DESC", "@Desenho", ComboBoxCodDesenho.Text)
        If dt.Rows.Count = 0 Then Exit Sub
        ' CStr formats the number with the current culture's decimal separator.
        If Not IsDBNull(dt.Rows(0)("FltLargura")) Then TextBoxLarguraAmo.Text = CStr(dt.Rows(0)("FltLargura"))
        If Not IsDBNull(dt.Rows(0)("FltAltura")) Then TextBoxAlturaAmo.Text = CStr(dt.Rows(0)("FltAltura"))
    End Sub

End Class

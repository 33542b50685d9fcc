''' <summary>
''' The article register (T01_Artigos) of one client, the client chosen from View_ListaClientes.
''' Gravar changes the article (Obj_Artigos.Actualiza) when its code is one of the client's listed
''' articles and creates it (Obj_Artigos.Nova) otherwise; Eliminar marks it deleted
''' (Obj_Artigos.EliminaArtigo). The menu text in Tag goes to the methods as the module.
''' </summary>
Public Class FormRst3Artigos

    ' The listed articles of the chosen client.
    Private artigos As New DataTable

    ''' <summary>
    ''' Each client is stored with its name as text and intCodigo as the Id that later filters
    ''' T01_Artigos.
    ''' </summary>
    Private Sub FormRst3Artigos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each r As DataRow In Tabela("SELECT intCodigo, strNome FROM View_ListaClientes ORDER BY strNome").Rows
            ComboBoxCliente.Items.Add(New ComboboxItem(r("strNome").ToString, CInt(r("intCodigo"))))
        Next
    End Sub

    Private Function Cliente() As ComboboxItem
        Return CType(ComboBoxCliente.SelectedItem, ComboboxItem)
    End Function

    Private Sub ComboBoxCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCliente.SelectedIndexChanged
        ' Clears the entry fields first so nothing of the previous client's article stays on
        ' screen, then lists the new client's articles with none chosen.
        ButtonNovo.PerformClick()
        CarregaArtigos("")
    End Sub

    Private Sub CarregaArtigos(codigoSelecionado As String)
        ' codigoSelecionado names the row made current after the reload. Gravar passes the saved
        ' code so that row stays selected.
        DataGridViewArtigos.Rows.Clear()
        If Cliente() Is Nothing Then Exit Sub
        ' The table is kept in artigos, and both the grid rows and the entry fields are taken from
        ' it.
        artigos = Tabela("SELECT StrCodigo, StrDescricao, StrObs, FltQtdPrevista, BitActivo, BitFechado, StrEstado, strTipo FROM T01_Artigos " &
                         "WHERE StrCodCliente = @Cliente AND ISNULL(BitEliminado, 0) = 0 ORDER BY StrCodigo", "@Cliente", Cliente.Id.ToString)
        For Each r As DataRow In artigos.Rows
            Dim i As Integer = DataGridViewArtigos.Rows.Add(r("StrCodigo").ToString, r("StrDescricao").ToString)
            If r("StrCodigo").ToString = codigoSelecionado Then DataGridViewArtigos.CurrentCell = DataGridViewArtigos.Rows(i).Cells("Codigo")
        Next
        ' A row can become current while it is added, before its values are set: the fields are filled now.
        DataGridViewArtigos_SelectionChanged(DataGridViewArtigos, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A linear search over the listed articles. Nothing means the code is not one of this client's
    ''' non-deleted articles, which Gravar reads as a new article and Eliminar as nothing to delete.
    ''' </summary>
    Private Function Artigo(codigo As String) As DataRow
        For Each r As DataRow In artigos.Rows
            If r("StrCodigo").ToString = codigo Then Return r
        Next
        Return Nothing
    End Function

    Private Sub DataGridViewArtigos_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewArtigos.SelectionChanged
        Dim linha As DataGridViewRow = DataGridViewArtigos.CurrentRow
        ' A row being added can be current before its code is set, and ButtonNovo clears the
        ' current cell. Both cases leave the fields as they are.
        If linha Is Nothing OrElse linha.Cells("Codigo").Value Is Nothing Then Exit Sub
        Dim r As DataRow = Artigo(linha.Cells("Codigo").Value.ToString)
        If r Is Nothing Then Exit Sub
        TextBoxCodigo.Text = r("StrCodigo").ToString
        TextBoxDescricao.Text = r("StrDescricao").ToString
        TextBoxObs.Text = r("StrObs").ToString
        ' A NULL planned quantity shows as an empty box, which Gravar saves back as 0.
        TextBoxQtdPrevista.Text = If(IsDBNull(r("FltQtdPrevista")), "", CDbl(r("FltQtdPrevista")).ToString)
        TextBoxEstado.Text = r("StrEstado").ToString
        TextBoxTipo.Text = r("strTipo").ToString
        ' NULL counts as active here and as not closed below, matching the defaults ButtonNovo
        ' sets.
        CheckBoxActivo.Checked = IsDBNull(r("BitActivo")) OrElse CBool(r("BitActivo"))
        CheckBoxFechado.Checked = Not IsDBNull(r("BitFechado")) AndAlso CBool(r("BitFechado"))
    End Sub

    Private Sub ButtonNovo_Click(sender As Object, e As EventArgs) Handles ButtonNovo.Click
        ' With no current cell the selection handler exits at once, so it cannot refill the fields
        ' being cleared.
        DataGridViewArtigos.CurrentCell = Nothing
        ' Only text boxes placed directly on the form are cleared. Text boxes inside containers
        ' keep their text.
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox Then c.Text = ""
        Next
        CheckBoxActivo.Checked = True
        CheckBoxFechado.Checked = False
        TextBoxCodigo.Select()
    End Sub

    Private Sub ButtonGravar_Click(sender As Object, e As EventArgs) Handles ButtonGravar.Click
        If Cliente() Is Nothing Then
            MsgBox("Escolha o cliente.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim codigo As String = TextBoxCodigo.Text.Trim
        If codigo = "" Then
            MsgBox("Indique o código do artigo.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim qtd As Double = 0
        ' An empty box means 0. Otherwise the text must parse in the current culture's number
        ' format.
        If TextBoxQtdPrevista.Text.Trim <> "" AndAlso Not Double.TryParse(TextBoxQtdPrevista.Text, qtd) Then
            MsgBox("Quantidade prevista inválida: " & TextBoxQtdPrevista.Text, MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim erro As String = ""
        Dim obj As New Obj_Artigos
        ' An existing listed code updates the article, including the closed flag. Any other code
        ' creates a new one, and Nova takes no closed flag.
        If Artigo(codigo) IsNot Nothing Then
            obj.Actualiza(codigo, TextBoxDescricao.Text, TextBoxObs.Text, Cliente.Id.ToString, Cliente.DisplayText, qtd, CheckBoxActivo.Checked, CheckBoxFechado.Checked,
                          TextBoxEstado.Text, TextBoxTipo.Text, CStr(Me.Tag), erro)
        Else
            obj.Nova(codigo, TextBoxDescricao.Text, TextBoxObs.Text, Cliente.Id.ToString, Cliente.DisplayText, qtd, CheckBoxActivo.Checked,
                     TextBoxEstado.Text, TextBoxTipo.Text, CStr(Me.Tag), erro)
        End If
        If erro <> "" Then MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
        ' The list is reloaded even after an error, so the grid shows what is stored.
        CarregaArtigos(codigo)
    End Sub

    Private Sub ButtonEliminar_Click(sender As Object, e As EventArgs) Handles ButtonEliminar.Click
        Dim codigo As String = TextBoxCodigo.Text.Trim
        ' A code not among the listed articles, such as one typed but not saved, is ignored
        ' without a message.
        If Artigo(codigo) Is Nothing Then Exit Sub
        If MsgBox("Eliminar o artigo " & codigo & "?", MsgBoxStyle.YesNo, "Be-Trace") <> MsgBoxResult.Yes Then Exit Sub
        Dim erro As String = ""
        Dim obj As New Obj_Artigos
        obj.EliminaArtigo(codigo, erro)
        If erro <> "" Then MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace")
        ButtonNovo.PerformClick()
        CarregaArtigos("")
    End Sub

    Private Sub ButtonFechar_Click(sender As Object, e As EventArgs) Handles ButtonFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rows of query on the program's catalog; p holds parameter names and values in turn.
    ''' </summary>
    Private Shared Function Tabela(query As String, ParamArray p() As Object) As DataTable
        ' The parameter pairs are passed on as they are, and the same error message serves both
        ' the client and the article loads.
        Return Class_RstGlobais.Tabela(Class_RstGlobais.conexao, "Erro ao carregar artigos!", query, p)
    End Function

End Class

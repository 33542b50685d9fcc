Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class FormMapas
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub FormMapas_Load(sender As Object, e As EventArgs) Handles Me.Load
        CarregarPermissoes(Me.Name)

        glueFamilia.Properties.DataSource = LerTabela("SELECT DISTINCT strFamilia AS Familia FROM Tbl_Mapas WHERE bitEliminado = 0 ORDER BY strFamilia")
        glueFamilia.Properties.DisplayMember = "Familia"
        glueFamilia.Properties.ValueMember = "Familia"
        glueFamilia.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.True

        glueViews.Properties.DataSource = LerTabela("SELECT TABLE_NAME AS [View] FROM INFORMATION_SCHEMA.VIEWS ORDER BY TABLE_NAME")
        glueViews.Properties.DisplayMember = "View"
        glueViews.Properties.ValueMember = "View"

        carregarMapas()
    End Sub

    Private Function LerTabela(query As String) As DataTable
        Dim dt As New DataTable
        Try
            Using da As New SqlDataAdapter(query, Class_RstGlobais.conexao)
                da.Fill(dt)
            End Using
        Catch ex As Exception
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Reloads the tree of maps and saved views of the user's profile in the background.
    ''' </summary>
    Private Sub carregarMapas()
        If bwTreeMapas.IsBusy Then Exit Sub
        ppTreeMapas.Show()
        bwTreeMapas.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs the map's query (with its filters) in the background and then applies the saved
    ''' layout.
    ''' </summary>
    Private Sub CarregarMapa(select_ As String, layout As String)
        If bwGridMapa.IsBusy Then Exit Sub
        ppGridMapas.Show()
        bwGridMapa.RunWorkerAsync(New List(Of String) From {select_, If(layout, String.Empty)})
    End Sub

    Private Sub LimparMapa()
        gcMapa.DataSource = Nothing
        Mapa = New DataTable
        gc_gvMapa.Columns.Clear()
        gbCaminhoMapa.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the focused map's path (family > map > view) above the data.
    ''' </summary>
    Private Sub AtualizarCaminho()
        Dim node = tlMapas.FocusedNode
        Dim caminho As String = String.Empty
        While node IsNot Nothing
            caminho = CStr(node.GetValue("col_mapa")) & If(caminho = "", "", " > " & caminho)
            node = node.ParentNode
        End While
        gbCaminhoMapa.Text = caminho
    End Sub

    ''' <summary>
    ''' Builds the filter editors of the map (family, name): its filters are read in the
    ''' background, and the applied filter is put back into them once they exist.
    ''' </summary>
    Private Sub CarregarFiltros(familia As String, nome As String)
        tnpFiltros.Clear()
        Dim idMapa As Integer = 0
        Class_RstMapa.GetId(idMapa, familia, nome)
        If idMapa = 0 OrElse bwFiltros.IsBusy Then Exit Sub
        tabFiltros.SelectedTabPage = tnpFiltrosLoading
        bwFiltros.RunWorkerAsync(idMapa)
    End Sub

    Private Sub bwFiltros_ReporFiltroAplicado(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwFiltros.RunWorkerCompleted
        If Not bwFiltros2.IsBusy AndAlso Not String.IsNullOrWhiteSpace(FiltroAplicado) Then bwFiltros2.RunWorkerAsync(FiltroAplicado)
    End Sub

    ''' <summary>
    ''' One editor for a filter of the map, named after its column: a check box for a Boolean
    ''' column, a text box otherwise. Its Tag tells whether it must be filled.
    ''' </summary>
    Private Sub adicionarFiltros(tipo As String, descricao As String, coluna As String, obrigatorio As Boolean)
        Dim y As Integer = tnpFiltros.Items.Count \ 2 * 28 + 5
        Dim lbl As New Label With {.Name = "lbl_" & coluna, .Text = descricao & If(obrigatorio, " *", ""), .Location = New Point(5, y + 3), .AutoSize = True}
        Dim editor As BaseEdit
        If tipo = "Boolean" Then
            editor = New CheckEdit With {.Text = descricao}
        Else
            editor = New TextEdit
        End If
        editor.Name = coluna
        editor.Tag = obrigatorio
        editor.Location = New Point(180, y)
        editor.Width = 250
        lcFiltros.Controls.Add(lbl)
        lcFiltros.Controls.Add(editor)
        tnpFiltros.AddItem("", lbl)
        tnpFiltros.AddItem(descricao, editor)
    End Sub

    ''' <summary>
    ''' The WHERE clause of the chosen date range and filled filters, written so CarregarFiltrosView
    ''' can read it back: " WHERE col BETWEEN 'start' AND 'end' AND col2 = 'value'". Returns "ERRO"
    ''' when a compulsory filter is empty or a value holds an apostrophe (values are quoted
    ''' literals, so none may hold one).
    ''' </summary>
    Private Function aplicarFiltros() As String
        Dim partes As New List(Of String)
        Const FormatoData As String = "yyyy-MM-ddTHH:mm:ss"

        If glueColunaData.EditValue IsNot Nothing AndAlso CStr(glueColunaData.EditValue) <> "" Then
            If dtpDataInicio.EditValue Is Nothing OrElse CStr(dtpDataInicio.EditValue) = "" Then
                MsgBox("Preencha a data de início.", MsgBoxStyle.Exclamation, "BE TRACE")
                Return "ERRO"
            End If
            Dim fim As String = "GETDATE()"
            If dtpDataFim.EditValue IsNot Nothing AndAlso CStr(dtpDataFim.EditValue) <> "" Then fim = "'" & CDate(dtpDataFim.EditValue).ToString(FormatoData) & "'"
            partes.Add(CStr(glueColunaData.EditValue) & " BETWEEN '" & CDate(dtpDataInicio.EditValue).ToString(FormatoData) & "' AND " & fim)
        End If

        For Each c As Control In lcFiltros.Controls
            Dim editor = TryCast(c, BaseEdit)
            If editor Is Nothing Then Continue For
            Dim valor As String
            If TypeOf editor Is CheckEdit Then
                valor = If(DirectCast(editor, CheckEdit).Checked, "True", "")
            Else
                valor = If(editor.EditValue Is Nothing, "", CStr(editor.EditValue)).Trim
            End If
            If valor = "" Then
                If CBool(editor.Tag) Then
                    MsgBox("Preencha o filtro obrigatório '" & editor.Name & "'.", MsgBoxStyle.Exclamation, "BE TRACE")
                    Return "ERRO"
                End If
                Continue For
            End If
            If valor.Contains("'") OrElse Not System.Text.RegularExpressions.Regex.IsMatch(editor.Name, "^\w+$") Then
                MsgBox("Valor inválido no filtro '" & editor.Name & "'.", MsgBoxStyle.Exclamation, "BE TRACE")
                Return "ERRO"
            End If
            partes.Add(editor.Name & " = '" & valor & "'")
        Next

        If partes.Count = 0 Then Return String.Empty
        Return " WHERE " & String.Join(" AND ", partes)
    End Function

    ''' <summary>
    ''' Row menu "Carregar ...": opens the screen named by the identifying column (the item's Tag)
    ''' with the focused row's value of that column.
    ''' </summary>
    Private Sub MenuContext(sender As Object, e As EventArgs)
        Dim formulario As String = CStr(DirectCast(sender, DevExpress.Utils.Menu.DXMenuItem).Tag)
        Dim valor As String = String.Empty
        For Each r As DataRow In ColunasIdent.Rows
            If CStr(r("Formulário")) = formulario Then
                valor = CStr(If(gc_gvMapa.GetFocusedRowCellValue(CStr(r("Coluna"))), ""))
                Exit For
            End If
        Next
        If valor = "" Then Exit Sub

        Select Case formulario
            Case "Encomendas de Cliente"
                Dim f As New FormEncomendas
                f.MdiParent = Me.MdiParent
                f.Show()
                f.txtNumero.Text = valor
                f.txtNumero.Focus()
            Case Else
                MsgBox("O formulário '" & formulario & "' não está disponível." & vbNewLine & "Valor: " & valor, MsgBoxStyle.Information, "BE TRACE")
        End Select
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnAtualizar_Click(sender As Object, e As EventArgs) Handles btnAtualizar.Click
        btnAplicarFiltros_Click(sender, e)
    End Sub

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        Dim dialog As New SaveFileDialog()
        dialog.FileName = "Mapa - " & Date.Now.ToString("yyyyMMdd-HHmmss")
        dialog.Filter = "Excel | *.xlsx|PDF | *.pdf"
        If dialog.ShowDialog <> DialogResult.Cancel Then
            If dialog.FileName.EndsWith(".pdf") Then
                gc_gvMapa.ExportToPdf(dialog.FileName)
            Else
                gc_gvMapa.ExportToXlsx(dialog.FileName)
            End If
        End If
    End Sub

End Class

Imports System.Data.SqlClient

Partial Public Class Form2Expedicao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picking of a client's expedition: its header is a Mov_Expedicao_Cab row (client in
    ''' strCodConfecao), each picked SSCC a Mov_Expedicao_Lin row and, on the SSCC itself,
    ''' IntIdExpedicao. Closing the expedition ships the SSCCs (their stock goes to 0).
    ''' </summary>
    Private Const SSCCsParaExpedir As String =
        "FROM M01_SSCC_Cab s JOIN T01_Artigos a ON a.StrCodigo = s.strArtigoCodigo WHERE a.StrCodCliente = @Cliente AND ISNULL(s.bitEliminado, 0) = 0 " &
        "AND ISNULL(s.bitBloqueado, 0) = 0 AND s.fltQtdActual > 0 AND s.IntIdExpedicao IS NULL AND s.dtmFimProducao IS NOT NULL "

    ''' <summary>
    ''' The weighing mode is kept in TextBoxPeso.Tag and read by TimerBalanca_Tick. NaoAplicavel is
    ''' set by Pesagens_HideAll, with the timer off. NaoDefinido is set by Pesagens_Reset: the timer
    ''' runs but computes nothing until btnCarro or btnPalete picks Carro or Palete.
    ''' </summary>
    Private Enum TipoPesagem
        NaoAplicavel = -1
        NaoDefinido = 0
        Carro = 1
        Palete = 2
    End Enum

    Private Function LerTabela(query As String, ParamArray parametros() As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                Dim da As New SqlDataAdapter(query, cn)
                ' Stepping by 2 up to Length - 2 pairs each name with the value after it. A
                ' trailing name with no value is ignored.
                For i As Integer = 0 To parametros.Length - 2 Step 2
                    da.SelectCommand.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
                Next
                da.Fill(dt)
            End Using
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Uses the same name/value pairing as LerTabela, but runs on the caller's connection and
    ''' transaction and does not catch errors. A failure reaches the caller's Catch before Commit,
    ''' so the caller's work is not committed. Button11_Click passes Nothing as the transaction.
    ''' </summary>
    Private Shared Sub Executa(cn As SqlConnection, trans As SqlTransaction, query As String, ParamArray parametros() As Object)
        Dim cmd As New SqlCommand(query, cn, trans)
        For i As Integer = 0 To parametros.Length - 2 Step 2
            cmd.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
        Next
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The open expedition's intId is kept in TextBoxNumExpedicao.Tag. CarregaExpedicao sets it and
    ''' LimpaExpedicao clears it, so 0 means no expedition is open. Picking, closing, printing and
    ''' cancelling all check for 0 first.
    ''' </summary>
    Private ReadOnly Property IdExpedicao As Integer
        Get
            Return If(TextBoxNumExpedicao.Tag Is Nothing, 0, CInt(TextBoxNumExpedicao.Tag))
        End Get
    End Property

    ''' <summary>
    ''' The button captions are set at run time. Pesagens_HideAll runs before the client buttons
    ''' load, so the scale timer starts off and no weighing mode is active.
    ''' </summary>
    Private Sub Form2Expedicao_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        Button2.Text = "Sair"
        Button6.Text = "Nova Expedição"
        Button11.Text = "Fechar Expedição"
        Button13.Text = "Atualizar"
        Button14.Text = "Limpar"
        Button15.Text = "Resumo"
        Button16.Text = "Imprimir Lista"
        Button17.Text = "Anular Expedição"

        TpDocs = New List(Of Class_ERP.TipoDocumento)
        ComboBoxTpDoc.Items.Clear()
        Try
            ' The first column of each row is both the combo item and the code of a new
            ' TipoDocumento, so TpDocs stays in the same order as the combo items. If loading
            ' fails partway, the entries added so far are kept.
            For Each r As DataRow In Class_ERP.TipoDocumento.getListaVendas().Rows
                ComboBoxTpDoc.Items.Add(CStr(r(0)))
                TpDocs.Add(New Class_ERP.TipoDocumento(CStr(r(0))))
            Next
        Catch ex As Exception
        End Try

        Pesagens_HideAll()
        CarregaBotoesClientes()
    End Sub

#Region "Cliente, expedição, carros"

    ''' <summary>
    ''' Each client gets one button whose Tag holds the client code and whose text is the code, a
    ''' line break, then the name. RespondeBotoesClientes relies on that layout.
    ''' </summary>
    Private Sub CarregaBotoesClientes()
        FlowLayoutPanelClientes.Controls.Clear()
        For Each r As DataRow In LerTabela("SELECT StrCodCliente, StrNomeCliente FROM view_ClientesRecepcao ORDER BY StrNomeCliente").Rows
            Dim btn As New Button With {.Tag = r("StrCodCliente"), .Width = 200, .Height = 60, .BackColor = Color.LightCyan,
                                        .Text = CStr(r("StrCodCliente")) & vbCrLf & CStr(r("StrNomeCliente"))}
            AddHandler btn.Click, AddressOf RespondeBotoesClientes
            FlowLayoutPanelClientes.Controls.Add(btn)
        Next
    End Sub

    ''' <summary>
    ''' The previous expedition is cleared first, so nothing picked afterwards can go to an
    ''' expedition of another client.
    ''' </summary>
    Private Sub RespondeBotoesClientes(sender As Object, e As EventArgs)
        LimpaExpedicao()
        Dim btn As Button = DirectCast(sender, Button)
        TextBoxCodCliente.Text = CStr(btn.Tag)
        ' The name is the text after the first line break. For "C01" & vbCrLf & "ABC", IndexOf
        ' gives 3 and Substring(5) gives "ABC".
        TextBoxNomeCliente.Text = btn.Text.Substring(btn.Text.IndexOf(vbCrLf) + 2)
        CarregaExpedicoesPendentes()
        CarregaParaExpedir()
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' The client's expeditions not yet closed, one button each.
    ''' </summary>
    Private Sub CarregaExpedicoesPendentes()
        ' Only headers neither completed nor deleted are listed, newest intId first. Each button's
        ' handler reads the number from the clicked button's Tag, not from the loop row.
        FlowLayoutPanelExpedicoesPendentes.Controls.Clear()
        For Each r As DataRow In LerTabela("SELECT strNumero, dtmDataRegisto FROM Mov_Expedicao_Cab WHERE strCodConfecao = @Cliente AND ISNULL(bitCompleto, 0) = 0 " &
                                           "AND ISNULL(bitEliminado, 0) = 0 ORDER BY intId DESC", "@Cliente", TextBoxCodCliente.Text).Rows
            Dim btn As New Button With {.Tag = r("strNumero"), .Width = 150, .Height = 50, .BackColor = Color.LightYellow,
                                        .Text = CStr(r("strNumero")) & vbCrLf & If(IsDBNull(r("dtmDataRegisto")), "", CDate(r("dtmDataRegisto")).ToString("yyyy-MM-dd"))}
            AddHandler btn.Click, Sub(s, a)
                                      TextBoxNumExpedicao.Text = CStr(DirectCast(s, Button).Tag)
                                      CarregaExpedicao(TextBoxNumExpedicao.Text)
                                  End Sub
            FlowLayoutPanelExpedicoesPendentes.Controls.Add(btn)
        Next
    End Sub

    ''' <summary>
    ''' What the client has ready to ship: pieces per article/piece/size, and the trolleys.
    ''' </summary>
    Private Sub CarregaParaExpedir()
        ' SSCCsParaExpedir already ends in a WHERE clause with a trailing space, so anything
        ' appended must start with "AND", GROUP BY or ORDER BY. Both queries filter on @Cliente.
        DataGridViewResPecasPorExp.DataSource = LerTabela("SELECT s.strArtigoCodigo AS Artigo, s.[StrPeça] AS Peca, s.StrTamanho AS Tamanho, COUNT(*) AS SSCCs, " &
                                                          "SUM(s.fltQtdActual) AS Qtd " & SSCCsParaExpedir & "GROUP BY s.strArtigoCodigo, s.[StrPeça], s.StrTamanho " &
                                                          "ORDER BY s.strArtigoCodigo, s.[StrPeça], s.StrTamanho", "@Cliente", TextBoxCodCliente.Text)
        FlowLayoutPanelCarrosParaExpedir.Controls.Clear()
        ' Only SSCCs that have a cart are grouped here. Clicking a cart button loads that cart's
        ' SSCCs into the detail grid.
        For Each r As DataRow In LerTabela("SELECT s.StrCarro, COUNT(*) AS SSCCs " & SSCCsParaExpedir & "AND ISNULL(s.StrCarro, '') <> '' GROUP BY s.StrCarro ORDER BY s.StrCarro",
                                           "@Cliente", TextBoxCodCliente.Text).Rows
            Dim btn As New Button With {.Tag = r("StrCarro"), .Width = 90, .Height = 50, .BackColor = Color.LightYellow,
                                        .Text = CStr(r("StrCarro")) & vbCrLf & CStr(r("SSCCs")) & " SSCC"}
            AddHandler btn.Click, Sub(s, a)
                                      LabelNumCarro.Text = CStr(DirectCast(s, Button).Tag)
                                      CarregaDetalheParaExpedir("AND s.StrCarro = @Filtro ", LabelNumCarro.Text)
                                  End Sub
            FlowLayoutPanelCarrosParaExpedir.Controls.Add(btn)
        Next
    End Sub

    Private Sub CarregaDetalheParaExpedir(filtro As String, valor As String)
        DataGridViewDetalheSSCCsParaExpedir.DataSource = LerTabela("SELECT s.strIA_00_SSCC AS SSCC, s.strArtigoCodigo AS Artigo, s.[StrPeça] AS Peca, s.StrTamanho AS Tamanho, " &
                                                                   "s.fltQtdActual AS Qtd, s.StrCarro AS Carro " & SSCCsParaExpedir & filtro & "ORDER BY s.strIA_00_SSCC",
                                                                   "@Cliente", TextBoxCodCliente.Text, "@Filtro", valor)
    End Sub

    ''' <summary>
    ''' A row index below 0 is a header click. The piece code kept here is also used by the
    ''' reference-weight calculation. The detail grid is then filtered by piece only, not by size.
    ''' </summary>
    Private Sub DataGridViewResPecasPorExp_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewResPecasPorExp.CellClick
        If e.RowIndex < 0 Then Exit Sub
        SSCCPicked_CodPeca = CStr(DataGridViewResPecasPorExp.Rows(e.RowIndex).Cells("Peca").Value)
        LabelTamanho.Text = CStr(DataGridViewResPecasPorExp.Rows(e.RowIndex).Cells("Tamanho").Value)
        CarregaDetalheParaExpedir("AND s.[StrPeça] = @Filtro ", SSCCPicked_CodPeca)
    End Sub

    Private Sub TextBoxNumExpedicao_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxNumExpedicao.KeyDown
        ' Enter on an empty box creates a new expedition for the chosen client. Any other text is
        ' loaded as an expedition number.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TextBoxNumExpedicao.Text.Trim = "" Then
            NovaExpedicao()
        Else
            CarregaExpedicao(TextBoxNumExpedicao.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Loads expedition numero (its client, plate, ERP document and picked SSCCs); an unknown
    ''' number is offered as a new expedition of the chosen client.
    ''' </summary>
    Private Sub CarregaExpedicao(numero As String)
        ' Deleted headers are excluded, so the number of a cancelled expedition is treated as
        ' unknown and a new one is offered.
        Dim dt = LerTabela("SELECT intId, strCodConfecao, strDescConfecao, strMatricula, strCodDocERP, StrNumDocERP, bitCompleto FROM Mov_Expedicao_Cab " &
                           "WHERE strNumero = @Numero AND ISNULL(bitEliminado, 0) = 0", "@Numero", numero)
        If dt.Rows.Count = 0 Then
            If MsgBox("A expedição " & numero & " não existe. Criar uma nova?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then NovaExpedicao()
            Exit Sub
        End If
        Dim r As DataRow = dt.Rows(0)
        TextBoxNumExpedicao.Text = numero
        ' Setting the Tag here is what makes IdExpedicao non-zero and enables picking.
        TextBoxNumExpedicao.Tag = CInt(r("intId"))
        TextBoxCodCliente.Text = If(IsDBNull(r("strCodConfecao")), "", CStr(r("strCodConfecao")))
        TextBoxNomeCliente.Text = If(IsDBNull(r("strDescConfecao")), "", CStr(r("strDescConfecao")))
        TextBoxMatricula.Text = If(IsDBNull(r("strMatricula")), "", CStr(r("strMatricula")))
        ComboBoxTpDoc.Text = If(IsDBNull(r("strCodDocERP")), "", CStr(r("strCodDocERP")))
        TextBoxDocERP.Text = If(IsDBNull(r("StrNumDocERP")), "", CStr(r("StrNumDocERP")))
        CarregaSSCCsExpedidos()
        CarregaParaExpedir()
        TabControl1.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' The new number counts every header whose number starts with "EXP", the current year and "/",
    ''' deleted ones included, and adds 1, padded to five digits. With 41 such headers the next
    ''' number is "EXP" &amp; year &amp; "/00042". The count and the insert share one transaction.
    ''' </summary>
    Private Sub NovaExpedicao()
        If TextBoxCodCliente.Text = "" Then MsgBox("Selecione o cliente.") : Exit Sub
        Dim ano As String = Date.Now.ToString("yyyy")
        Dim numero As String = String.Empty
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                Dim trans = cn.BeginTransaction()
                Dim cmd As New SqlCommand("SELECT COUNT(*) FROM Mov_Expedicao_Cab WHERE strNumero LIKE @Ano", cn, trans)
                cmd.Parameters.AddWithValue("@Ano", "EXP" & ano & "/%")
                numero = "EXP" & ano & "/" & (CInt(cmd.ExecuteScalar()) + 1).ToString("00000")
                Executa(cn, trans, "INSERT INTO Mov_Expedicao_Cab (strNumero, strCodConfecao, strDescConfecao, strMatricula, dtmDataRegisto, strUserRegisto, bitCompleto, bitEliminado) " &
                        "VALUES (@Numero, @Cliente, @Nome, @Matricula, GETDATE(), @User, 0, 0)",
                        "@Numero", numero, "@Cliente", TextBoxCodCliente.Text, "@Nome", TextBoxNomeCliente.Text, "@Matricula", TextBoxMatricula.Text, "@User", Class_RstGlobais.GlobalUtilizador)
                trans.Commit()
            End Using
        Catch ex As Exception
            MsgBox("Erro ao criar a expedição: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try
        ' CarregaExpedicao is called with the new number so the Tag and grids are set the same way
        ' as when an existing expedition is opened.
        CarregaExpedicoesPendentes()
        CarregaExpedicao(numero)
    End Sub

    Private Sub CarregaSSCCsExpedidos()
        ' Lines are read by expedition number, not by id, newest pick first. The summary grid is
        ' rebuilt from the same lines.
        DataGridViewSSCCExpedidos.DataSource = LerTabela("SELECT strSSCC AS SSCC, strCodArtigo AS Artigo, strTamanho AS Tamanho, fltQtd AS Qtd FROM Mov_Expedicao_Lin " &
                                                         "WHERE strNumExpedicao = @Numero AND ISNULL(bitEliminado, 0) = 0 ORDER BY dtmDataRegisto DESC", "@Numero", TextBoxNumExpedicao.Text)
        CriaGrelhaResumo()
    End Sub

    ''' <summary>
    ''' Summary of the expedition per article and size.
    ''' </summary>
    Private Sub CriaGrelhaResumo()
        DataGridViewResumoEntrega.DataSource = LerTabela("SELECT strCodArtigo AS Artigo, strTamanho AS Tamanho, COUNT(*) AS SSCCs, SUM(fltQtd) AS Qtd FROM Mov_Expedicao_Lin " &
                                                         "WHERE strNumExpedicao = @Numero AND ISNULL(bitEliminado, 0) = 0 GROUP BY strCodArtigo, strTamanho ORDER BY strCodArtigo, strTamanho",
                                                         "@Numero", TextBoxNumExpedicao.Text)
    End Sub

    ''' <summary>
    ''' Clearing the Tag makes IdExpedicao 0. The weighing state is also reset, so a half-done
    ''' weighing does not carry over to the next expedition.
    ''' </summary>
    Private Sub LimpaExpedicao()
        TextBoxNumExpedicao.Text = ""
        TextBoxNumExpedicao.Tag = Nothing
        TextBoxMatricula.Text = ""
        TextBoxDocERP.Text = ""
        TextBoxObs.Text = ""
        TextBoxSSCC.Text = ""
        LabelNumCarro.Text = ""
        LabelTamanho.Text = ""
        SSCCPicked_CodPeca = ""
        SSCCPicked_NecessitaPesagem = False
        DataGridViewSSCCExpedidos.DataSource = Nothing
        DataGridViewResumoEntrega.DataSource = Nothing
        DataGridViewDetalheSSCCsParaExpedir.DataSource = Nothing
        Pesagens_HideAll()
    End Sub

#End Region

#Region "Picking"

    Private Sub TextBoxSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxSSCC.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' An empty result from ValidaSSCC means no pick is attempted. The focus goes back to the
        ' box either way.
        Dim sscc As String = Class_RstGlobais.ValidaSSCC(TextBoxSSCC.Text)
        If sscc <> "" Then AdicionaSSCC(sscc)
        TextBoxSSCC.Focus()
    End Sub

    ''' <summary>
    ''' Picks one SSCC of the client into the open expedition. An SSCC whose article type must be
    ''' weighed is picked only once its weight is on screen.
    ''' </summary>
    Private Function AdicionaSSCC(sscc As String) As Boolean
        ' The shared filter accepts only SSCCs of this client that are not deleted or blocked,
        ' have stock above 0, have finished production and belong to no expedition. An SSCC
        ' already picked is therefore reported as unavailable. Pesagem is null when the article's
        ' type has no row in T19_TiposProducao.
        If IdExpedicao = 0 Then MsgBox("Abra ou crie uma expedição.") : Return False
        Dim dt = LerTabela("SELECT s.strIA_00_SSCC, s.strArtigoCodigo, s.[StrPeça] AS Peca, s.StrTamanho, s.fltQtdActual, " &
                           "(SELECT CAST(t.bitNecessitaPesagem AS INT) FROM T19_TiposProducao t WHERE t.strCodigo = a.strTipo) AS Pesagem " &
                           SSCCsParaExpedir & "AND s.strIA_00_SSCC = @SSCC", "@Cliente", TextBoxCodCliente.Text, "@SSCC", sscc)
        If dt.Rows.Count = 0 Then
            MsgBox("SSCC " & sscc & " não está disponível para expedir a este cliente.", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxSSCC.Text = ""
            Return False
        End If
        Dim r As DataRow = dt.Rows(0)
        Dim peso As Double = 0
        If Not IsDBNull(r("Pesagem")) AndAlso CInt(r("Pesagem")) = 1 Then
            ' Weighing takes two scans. The first scan keeps the SSCC in TextBoxSSCC.Tag, shows
            ' the weighing controls and returns False. A later scan of the same SSCC passes only
            ' if the shown weight is at least 0.1. Scanning a different SSCC starts the weighing
            ' over for that one.
            If Not (SSCCPicked_NecessitaPesagem AndAlso TextBoxSSCC.Tag IsNot Nothing AndAlso CStr(TextBoxSSCC.Tag) = sscc AndAlso Val(TextBoxPeso.Text) >= 0.1) Then
                SSCCPicked_NecessitaPesagem = True
                SSCCPicked_CodPeca = CStr(r("Peca"))
                TextBoxSSCC.Tag = sscc
                LabelTamanho.Text = CStr(If(IsDBNull(r("StrTamanho")), "", r("StrTamanho")))
                TextBoxQtd.Text = CStr(r("fltQtdActual"))
                LabelNecessarioPesagem.Text = "1"
                Pesagens_Reset()
                MsgBox("Este SSCC necessita de pesagem. Pese-o e volte a confirmar o SSCC.", MsgBoxStyle.Information, "Be-Trace")
                Return False
            End If
            ' The weight is taken from the text on screen, as computed by TimerBalanca_Tick.
            peso = CDbl(TextBoxPeso.Text)
        End If

        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                Dim trans = cn.BeginTransaction()
                ' The expedition line and the SSCC update are committed together, so an SSCC is
                ' never marked for an expedition without its line, or the reverse.
                Executa(cn, trans, "INSERT INTO Mov_Expedicao_Lin (strNumExpedicao, strSSCC, strCodArtigo, strTamanho, fltQtd, strCodConfecao, strDescConfecao, dtmDataRegisto, strUserRegisto, bitEliminado) " &
                        "VALUES (@Numero, @SSCC, @Artigo, @Tamanho, @Qtd, @Cliente, @Nome, GETDATE(), @User, 0)",
                        "@Numero", TextBoxNumExpedicao.Text, "@SSCC", sscc, "@Artigo", r("strArtigoCodigo"), "@Tamanho", r("StrTamanho"), "@Qtd", r("fltQtdActual"),
                        "@Cliente", TextBoxCodCliente.Text, "@Nome", TextBoxNomeCliente.Text, "@User", Class_RstGlobais.GlobalUtilizador)
                ' @Peso is always passed, but the SET clause uses it only when a weight above 0
                ' was read. Unweighed SSCCs keep their stored weight.
                Executa(cn, trans, "UPDATE M01_SSCC_Cab SET IntIdExpedicao = @Id, strUserRespExpedicao = @User, dtmDataAlteracao = GETDATE()" & If(peso > 0, ", fltPeso = @Peso", "") &
                        " WHERE strIA_00_SSCC = @SSCC", "@Id", IdExpedicao, "@User", Class_RstGlobais.GlobalUtilizador, "@Peso", peso, "@SSCC", sscc)
                trans.Commit()
            End Using
        Catch ex As Exception
            MsgBox("Erro ao expedir o SSCC " & sscc & ": " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            Return False
        End Try

        ' After a successful pick the weighing state is cleared and both grids are reloaded, so
        ' the picked SSCC moves from the to-ship list to the expedition.
        TextBoxSSCC.Text = ""
        TextBoxSSCC.Tag = Nothing
        SSCCPicked_NecessitaPesagem = False
        Pesagens_HideAll()
        CarregaSSCCsExpedidos()
        CarregaParaExpedir()
        Return True
    End Function

    Private Sub ButtonExpedirCarro_Click(sender As Object, e As EventArgs) Handles ButtonExpedirCarro.Click
        If LabelNumCarro.Text = "" Then MsgBox("Selecione o carro.") : Exit Sub
        ' Each SSCC is picked in its own transaction. The loop stops at the first refusal, for
        ' example an SSCC that needs weighing, and SSCCs picked before it stay in the expedition.
        For Each r As DataRow In LerTabela("SELECT s.strIA_00_SSCC " & SSCCsParaExpedir & "AND s.StrCarro = @Carro", "@Cliente", TextBoxCodCliente.Text, "@Carro", LabelNumCarro.Text).Rows
            If Not AdicionaSSCC(CStr(r(0))) Then Exit For
        Next
    End Sub

    Private Sub ButtonEliminarSSCC_Click(sender As Object, e As EventArgs) Handles ButtonEliminarSSCC.Click
        If DataGridViewSSCCExpedidos.CurrentRow Is Nothing OrElse DataGridViewSSCCExpedidos.CurrentRow.IsNewRow Then Exit Sub
        Dim sscc As String = CStr(DataGridViewSSCCExpedidos.CurrentRow.Cells("SSCC").Value)
        If MsgBox("Retirar o SSCC " & sscc & " da expedição?", MsgBoxStyle.YesNo, "Be-Trace") <> MsgBoxResult.Yes Then Exit Sub
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                Dim trans = cn.BeginTransaction()
                ' Deleting the line and clearing IntIdExpedicao together returns the SSCC to the
                ' to-ship list.
                Executa(cn, trans, "DELETE FROM Mov_Expedicao_Lin WHERE strSSCC = @SSCC AND strNumExpedicao = @Numero", "@SSCC", sscc, "@Numero", TextBoxNumExpedicao.Text)
                Executa(cn, trans, "UPDATE M01_SSCC_Cab SET IntIdExpedicao = NULL, strUserRespExpedicao = NULL, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strIA_00_SSCC = @SSCC",
                        "@User", Class_RstGlobais.GlobalUtilizador, "@SSCC", sscc)
                trans.Commit()
            End Using
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
        CarregaSSCCsExpedidos()
        CarregaParaExpedir()
    End Sub

    ''' <summary>
    ''' Closes the expedition: its SSCCs leave stock (quantity 0, with the expedition in their
    ''' notes) and the header keeps the plate and the ERP document type and number.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' Checks are made in order: an open expedition, at least one real grid row, then the
        ' operator's confirmation.
        If IdExpedicao = 0 Then MsgBox("Abra uma expedição.") : Exit Sub
        ' All returns True for a grid with no rows, or with only the new-row placeholder.
        If DataGridViewSSCCExpedidos.Rows.Cast(Of DataGridViewRow).All(Function(x) x.IsNewRow) Then MsgBox("A expedição não tem SSCCs.") : Exit Sub
        If MsgBox("Fechar e expedir a expedição " & TextBoxNumExpedicao.Text & "?", MsgBoxStyle.YesNo, "Be-Trace") <> MsgBoxResult.Yes Then Exit Sub

        Dim mov As New obj_RstMovSSCC
        ' For example, "Expedição " plus the number, then " - " and the observation text when that
        ' box is not empty.
        Dim nota As String = "Expedição " & TextBoxNumExpedicao.Text & If(TextBoxObs.Text = "", "", " - " & TextBoxObs.Text)
        ' Each SSCC's quantity is set to 0 one at a time. The first error stops the loop: SSCCs
        ' already handled stay at 0, and the header is not marked complete.
        For Each row As DataGridViewRow In DataGridViewSSCCExpedidos.Rows
            If row.IsNewRow Then Continue For
            Dim erro As String = String.Empty
            mov.AtualizaQTDExpedida(CStr(row.Cells("SSCC").Value), 0, nota, erro)
            If erro <> "" Then MsgBox(erro, MsgBoxStyle.Critical, "Be-Trace") : Exit Sub
        Next
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                ' The header and lines are updated on one connection without a transaction, and
                ' only after every SSCC has been set to 0.
                Executa(cn, Nothing, "UPDATE Mov_Expedicao_Cab SET bitCompleto = 1, dtmDataExpedicao = GETDATE(), strMatricula = @Matricula, strCodDocERP = @TpDoc, StrNumDocERP = @NumDoc, " &
                        "dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE intId = @Id",
                        "@Matricula", TextBoxMatricula.Text, "@TpDoc", ComboBoxTpDoc.Text, "@NumDoc", TextBoxDocERP.Text, "@User", Class_RstGlobais.GlobalUtilizador, "@Id", IdExpedicao)
                Executa(cn, Nothing, "UPDATE Mov_Expedicao_Lin SET dtmDataExpedicao = GETDATE() WHERE strNumExpedicao = @Numero", "@Numero", TextBoxNumExpedicao.Text)
            End Using
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try
        ' After closing, the form is cleared and the pending and to-ship lists are reloaded.
        MsgBox("Expedição " & TextBoxNumExpedicao.Text & " expedida.", MsgBoxStyle.Information, "Be-Trace")
        LimpaExpedicao()
        CarregaExpedicoesPendentes()
        CarregaParaExpedir()
    End Sub

    ''' <summary>
    ''' Cancels the open expedition: its SSCCs go back to stock to ship.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' The SSCCs are released, the lines deleted and the header marked deleted in one
        ' transaction. The header row is kept, so its number still counts when NovaExpedicao
        ' numbers the next one. The form is cleared even when an error is shown.
        If IdExpedicao = 0 Then Exit Sub
        If MsgBox("Anular a expedição " & TextBoxNumExpedicao.Text & "?", MsgBoxStyle.YesNo, "Be-Trace") <> MsgBoxResult.Yes Then Exit Sub
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                Dim trans = cn.BeginTransaction()
                Executa(cn, trans, "UPDATE M01_SSCC_Cab SET IntIdExpedicao = NULL, strUserRespExpedicao = NULL WHERE IntIdExpedicao = @Id", "@Id", IdExpedicao)
                Executa(cn, trans, "DELETE FROM Mov_Expedicao_Lin WHERE strNumExpedicao = @Numero", "@Numero", TextBoxNumExpedicao.Text)
                Executa(cn, trans, "UPDATE Mov_Expedicao_Cab SET bitEliminado = 1, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE intId = @Id",
                        "@User", Class_RstGlobais.GlobalUtilizador, "@Id", IdExpedicao)
                trans.Commit()
            End Using
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
        LimpaExpedicao()
        CarregaExpedicoesPendentes()
        CarregaParaExpedir()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        NovaExpedicao()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' With no client chosen, only the client buttons are reloaded.
        If TextBoxCodCliente.Text = "" Then CarregaBotoesClientes() : Exit Sub
        CarregaExpedicoesPendentes()
        CarregaParaExpedir()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Clears both the expedition and the client, then returns to the first tab.
        LimpaExpedicao()
        TextBoxCodCliente.Text = ""
        TextBoxNomeCliente.Text = ""
        FlowLayoutPanelExpedicoesPendentes.Controls.Clear()
        FlowLayoutPanelCarrosParaExpedir.Controls.Clear()
        DataGridViewResPecasPorExp.DataSource = Nothing
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        CriaGrelhaResumo()
    End Sub

    ''' <summary>
    ''' Prints the expedition's list of SSCCs on the default printer.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' The first two lines are a header with the number, print time, client and plate, followed
        ' by a blank line. Each grid row becomes one line with its cell values joined by three
        ' spaces, and a null value printed as empty text.
        If IdExpedicao = 0 OrElse DataGridViewSSCCExpedidos.Rows.Count = 0 Then Exit Sub
        Dim linhas As New List(Of String) From {"Expedição " & TextBoxNumExpedicao.Text & "   " & Date.Now.ToString("yyyy-MM-dd HH:mm"),
                                                "Cliente " & TextBoxCodCliente.Text & " - " & TextBoxNomeCliente.Text & "   Matrícula " & TextBoxMatricula.Text, ""}
        For Each row As DataGridViewRow In DataGridViewSSCCExpedidos.Rows
            If row.IsNewRow Then Continue For
            linhas.Add(String.Join("   ", row.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(If(c.Value, "")))))
        Next
        ' proxima is captured by the PrintPage handler and survives between pages, so each page
        ' starts at the first line not yet printed.
        Dim proxima As Integer = 0
        Dim doc As New Drawing.Printing.PrintDocument
        AddHandler doc.PrintPage, Sub(s, a)
                                      Dim fonte As New Font("Arial", 9)
                                      Dim y As Single = a.MarginBounds.Top
                                      ' Lines are drawn while the next one still fits above the
                                      ' bottom margin. HasMorePages asks for another page while
                                      ' lines remain.
                                      While proxima < linhas.Count AndAlso y + fonte.Height <= a.MarginBounds.Bottom
                                          a.Graphics.DrawString(linhas(proxima), fonte, Brushes.Black, a.MarginBounds.Left, y)
                                          y += fonte.Height
                                          proxima += 1
                                      End While
                                      a.HasMorePages = proxima < linhas.Count
                                  End Sub
        Try
            doc.Print()
        Catch ex As Exception
            MsgBox("Erro ao imprimir: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The same handler serves the plate and observation boxes and passes the clicked box to
    ''' callTeclado.
    ''' </summary>
    Private Sub TextBoxMatricula_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxMatricula.MouseClick, TextBoxObs.MouseClick
        Class_RstGlobais.callTeclado(sender)
    End Sub

#End Region

#Region "Pesagens"

    ''' <summary>
    ''' The weight is recomputed on every tick. For Palete it is the reference weight times the
    ''' quantity, so 0.25 × 40 gives 10.0000, and text that will not convert gives 0. For Carro it
    ''' is the base minus the current scale reading, so a base of 120 and a reading of 35 give
    ''' 85.0000.
    ''' </summary>
    Private Sub TimerBalanca_Tick(sender As Object, e As EventArgs) Handles TimerBalanca.Tick
        If TextBoxPeso.Tag Is Nothing Then Exit Sub
        ' A Tag of NaoAplicavel or NaoDefinido matches neither branch, so the weight text is left
        ' as it is.
        If CInt(TextBoxPeso.Tag) = TipoPesagem.Palete Then
            Try
                TextBoxPeso.Text = FormatNumber(New Decimal(CDbl(TextBoxPesoRef.Text)) * CDbl(TextBoxQtd.Text), 4)
            Catch ex As Exception
                TextBoxPeso.Text = FormatNumber(0, 4)
            End Try
        ElseIf CInt(TextBoxPeso.Tag) = TipoPesagem.Carro Then
            TextBoxPeso.Text = FormatNumber(Val(TextBoxPesoBase.Text) - FormRst0Principal.PesoBalanca, 4)
        End If
    End Sub

    ''' <summary>
    ''' Clearing the weight text here means a later scan cannot pass the 0.1 check in AdicionaSSCC
    ''' until the weight is computed again.
    ''' </summary>
    Private Sub Pesagens_HideAll()
        LabelPesoRef.Visible = False
        TextBoxPesoRef.Visible = False
        LabelPesoBase.Visible = False
        TextBoxPesoBase.Visible = False
        LabelPeso.Visible = False
        TextBoxPeso.Visible = False
        TextBoxPeso.Text = ""
        TextBoxPeso.Tag = TipoPesagem.NaoAplicavel
        btnCarro.Visible = False
        btnPalete.Visible = False
        TimerBalanca.Enabled = False
    End Sub

    ''' <summary>
    ''' Both mode buttons are offered and the timer runs, but the NaoDefinido tag keeps the weight
    ''' unchanged until a mode is picked.
    ''' </summary>
    Private Sub Pesagens_Reset()
        Pesagens_HideAll()
        btnCarro.Visible = True
        btnCarro.Enabled = True
        btnPalete.Visible = True
        btnPalete.Enabled = True
        TextBoxPeso.Tag = TipoPesagem.NaoDefinido
        TimerBalanca.Enabled = True
    End Sub

    ''' <summary>
    ''' Reset runs first so that switching modes hides the other mode's fields. Only this button is
    ''' disabled, so the operator can still switch to Palete.
    ''' </summary>
    Private Sub btnCarro_Click(sender As Object, e As EventArgs) Handles btnCarro.Click
        Pesagens_Reset()
        LabelPesoBase.Visible = True
        TextBoxPesoBase.Visible = True
        LabelPeso.Visible = True
        TextBoxPeso.Visible = True
        btnCarro.Enabled = False
        TextBoxPeso.Tag = TipoPesagem.Carro
    End Sub

    Private Sub btnPalete_Click(sender As Object, e As EventArgs) Handles btnPalete.Click
        ' A piece code is needed because the reference weight is calculated per piece.
        If String.IsNullOrEmpty(SSCCPicked_CodPeca) Then
            MessageBox.Show("Leia o SSCC a pesar.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Pesagens_Reset()
        LabelPesoRef.Visible = True
        TextBoxPesoRef.Visible = True
        LabelPeso.Visible = True
        TextBoxPeso.Visible = True
        btnPalete.Enabled = False
        TextBoxPeso.Tag = TipoPesagem.Palete
        ' The reference calculation opens only when no reference weight is entered yet. Clicking
        ' LabelPesoRef opens it again.
        If Val(TextBoxPesoRef.Text) = 0 Then CalculoPesoReferencia()
    End Sub

    Private Sub LabelPesoRef_Click(sender As Object, e As EventArgs) Handles LabelPesoRef.Click
        If String.IsNullOrEmpty(SSCCPicked_CodPeca) Then
            MessageBox.Show("Leia o SSCC a pesar.", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        CalculoPesoReferencia()
    End Sub

    Private Sub LabelPesoBase_Click(sender As Object, e As EventArgs) Handles LabelPesoBase.Click
        ' The current scale reading becomes the base that Carro weighing subtracts from.
        TextBoxPesoBase.Text = FormatNumber(FormRst0Principal.PesoBalanca, 4)
    End Sub

    Private Sub CalculoPesoReferencia()
        ' The dialog gets the piece code, the quantity and the size. Its reference weight is
        ' copied only when it closes with OK.
        Dim formPesoReferencia As New FormPesoReferenciaCalculo(SSCCPicked_CodPeca, Val(TextBoxQtd.Text), LabelTamanho.Text)
        If formPesoReferencia.ShowDialog = DialogResult.OK Then
            TextBoxPesoRef.Text = formPesoReferencia.TextBoxPesoRef.Text
        End If
    End Sub

#End Region

End Class

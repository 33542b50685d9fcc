Imports System.Data.SqlClient

Partial Public Class FormRst3Planeamento
    Inherits System.Windows.Forms.Form

    Private Function LerTabela(query As String, ParamArray parametros() As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                Dim da As New SqlDataAdapter(query, cn)
                ' Steps two at a time through the pairs. The upper bound Length - 2 keeps i + 1
                ' inside the array: with 8 items i takes 0, 2, 4 and 6.
                For i As Integer = 0 To parametros.Length - 2 Step 2
                    da.SelectCommand.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
                Next
                da.Fill(dt)
            End Using
        Catch ex As Exception
            MsgBox("ERRO: " & ex.Message, MsgBoxStyle.Critical, "BE TRACE")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The order matters here: carregaComboMaquinas reads the maqs list that carregaMaquinas fills,
    ''' and novoDocumento reads the year, company and document combos loaded by the first three
    ''' calls.
    ''' </summary>
    Private Sub FormRst3Planeamento_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregaAnos()
        carregaEmpresas()
        carregaDocumentos()
        carregaMaquinas()
        carregaComboMaquinas()
        ' The customer list is kept in clientes, because selecionaCliente later looks up names in
        ' it without going back to the database.
        clientes = New cliente().getClientes()
        cbCliente.Items.Clear()
        For Each c In clientes
            cbCliente.Items.Add(c.codigo)
        Next
        novoDocumento()
    End Sub

#Region "Documento"

    ''' <summary>
    ''' Empties the order on screen and proposes the next free number for the chosen year, company
    ''' and document.
    ''' </summary>
    Private Sub novoDocumento()
        ' An empty lblHash marks the screen as a new, unsaved order. tsbGuardarDoc_Click and
        ' alteraEstadoDocumento both test it.
        lblHash.Text = ""
        txtStrNumero.Text = ""
        ' Clearing both stamps means a new order has nothing to compare in documentoAlterado until
        ' a saved order is loaded.
        updateStampCab = Nothing
        updateStampLin = Nothing
        ckbEliminado.Checked = False
        limpaClientes()
        dtpInicio.Value = DateTime.Now
        nudSetup.Value = 0
        ' Emptying the quantities makes txtQtdPrevista_TextChanged run, and that handler blanks
        ' lblDuracao.
        txtQtdPrevista.Text = ""
        txtQtdPecasHoras.Text = ""
        lblDuracao.Text = ""
        ' Turning the filter on lists every machine, whatever the number of layers.
        chkMaquinas.Checked = True
        cbMaquina.SelectedIndex = -1
        cbMaquina.Enabled = True
        tsbAssociarProd.Visible = False
        tsbFinalizarOrdem.Visible = False
        tlpCabOrdem.Enabled = True
        pnlLinha.Enabled = True
        ' Proposes the next free number for the selected year, company and document as the number
        ' of the new order.
        txtNumero.Text = CStr(getNumeroLivre(cbAno.Text, findCodigoEmpresa(cbEmpresa.Text), findCodigoDocumento(cbDocumento.Text)))
    End Sub

    ''' <summary>
    ''' strNumero of the order with this year, company, document and number, or "" when none.
    ''' </summary>
    Private Function findStrNumero(ano As String, emp As String, doc As String, num As Integer) As String
        ' Looks up the order by its key of year, company, document and number, and reads only the
        ' first row.
        Dim dt = LerTabela("SELECT strNumero FROM M01_PLN_OrdensFabrico_Cab WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc AND intNumero = @num",
                           "@ano", ano, "@emp", emp, "@doc", doc, "@num", num)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return ""
        Return CStr(dt.Rows(0)(0))
    End Function

    Private Sub txtNumero_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumero.KeyDown
        ' Only acts on Enter, and only when the number box holds a numeric value.
        If e.KeyCode <> Keys.Enter OrElse Not IsNumeric(txtNumero.Text) Then Exit Sub
        Dim numero As String = findStrNumero(cbAno.Text, findCodigoEmpresa(cbEmpresa.Text), findCodigoDocumento(cbDocumento.Text), CInt(txtNumero.Text))
        ' If the number is unknown, or the order fails to load, only the client and drawing fields
        ' are cleared. Year, company, document and the typed number stay.
        If numero = "" OrElse carregaOrdemByNumero(numero) = False Then
            limpaClientes()
        End If
    End Sub

    Private Sub tsbNovoDoc_Click(sender As Object, e As EventArgs) Handles tsbNovoDoc.Click
        novoDocumento()
    End Sub

    Private Sub tsbDocAnterior_Click(sender As Object, e As EventArgs) Handles tsbDocAnterior.Click
        navegaDocumento("<", "DESC")
    End Sub

    Private Sub tsbDocSeguinte_Click(sender As Object, e As EventArgs) Handles tsbDocSeguinte.Click
        navegaDocumento(">", "ASC")
    End Sub

    ''' <summary>
    ''' Loads the order before (comparacao "&lt;") or after ("&gt;") the number on screen, for the same
    ''' year, company and document.
    ''' </summary>
    Private Sub navegaDocumento(comparacao As String, ordem As String)
        ' A number box that is not numeric counts as 0.
        Dim num As Integer = If(IsNumeric(txtNumero.Text), CInt(txtNumero.Text), 0)
        ' The operator and the sort are pasted into the SQL text, and the two buttons only ever
        ' pass "<" with DESC or ">" with ASC. For example, on number 5 "<" loads the highest
        ' number below 5, which is 3 if 4 does not exist.
        Dim dt = LerTabela("SELECT TOP 1 strNumero FROM M01_PLN_OrdensFabrico_Cab WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc AND intNumero " &
                           comparacao & " @num ORDER BY intNumero " & ordem,
                           "@ano", cbAno.Text, "@emp", findCodigoEmpresa(cbEmpresa.Text), "@doc", findCodigoDocumento(cbDocumento.Text), "@num", num)
        ' When there is no neighbour, the screen stays as it is.
        If dt.Rows.Count > 0 Then carregaOrdemByNumero(CStr(dt.Rows(0)(0)))
    End Sub

    ''' <summary>
    ''' True when the order on screen was changed by someone else since it was loaded; the plan of
    ''' the machine is then reloaded.
    ''' </summary>
    Private Function documentoAlterado(ano As String, emp As String, doc As String, num As Integer) As Boolean
        ' Compares the row versions kept when the order was loaded with the ones in the database
        ' now. If either the header or the line differs, the save is refused. Two Nothing values
        ' count as equal.
        If ArraysEqual(updateStampCab, getStampCab(ano, emp, doc, num)) AndAlso ArraysEqual(updateStampLin, getStampLin(ano, emp, doc, num)) Then Return False
        MsgBox("Alterações efetuados ao documento por outro utilizador. Impossivel gravar o documento, por favor volte a carregar o documento.", vbOKOnly & vbExclamation)
        recarregaPlaneamento()
        Return True
    End Function

    Private Sub recarregaPlaneamento()
        Dim maq As String = findCodigoMaquina(cbMaquina.Text)
        ' If no machine is picked in the combo, it falls back to the last two characters of
        ' lblMaquina, which the machine buttons fill.
        If maq = "" AndAlso lblMaquina.Text <> "" Then maq = Strings.Right(lblMaquina.Text, 2)
        If maq <> "" Then carregaPlaneamentoMaquina(maq)
    End Sub

    Private Sub tsbGuardarDoc_Click(sender As Object, e As EventArgs) Handles tsbGuardarDoc.Click
        Dim ano As String = cbAno.Text
        Dim emp As String = findCodigoEmpresa(cbEmpresa.Text)
        Dim doc As String = findCodigoDocumento(cbDocumento.Text)
        Dim maq As String = findCodigoMaquina(cbMaquina.Text)

        ' The checks run in this order and stop at the first one that fails. The CDbl calls below
        ' rely on the numeric checks having passed.
        If ano = "" OrElse emp = "" OrElse doc = "" OrElse Not IsNumeric(txtNumero.Text) Then MsgBox("Preencha o ano, a empresa, o documento e o número.") : Exit Sub
        If cbCliente.Text = "" OrElse cbDesenhos.Text = "" Then MsgBox("Selecione o cliente e o desenho.") : Exit Sub
        If maq = "" Then MsgBox("Selecione a máquina.") : Exit Sub
        If Not IsNumeric(txtQtdPrevista.Text) OrElse Not IsNumeric(txtQtdPecasHoras.Text) OrElse CDbl(txtQtdPecasHoras.Text) <= 0 Then
            MsgBox("Preencha a quantidade prevista e as peças por hora.") : Exit Sub
        End If
        Dim num As Integer = CInt(txtNumero.Text)
        ' A blank hash means the order was never saved, so it is inserted. Otherwise the stored
        ' order is updated after a check that no one else changed it.
        Dim novo As Boolean = lblHash.Text = ""
        If Not novo AndAlso documentoAlterado(ano, emp, doc, num) Then Exit Sub

        ' A new order builds its display number from its parts. For example, doc "OF", year "24",
        ' company "1" and number 7 give "OF 24/1/7". An existing order keeps the number it was
        ' loaded with.
        Dim strNumero As String = If(novo, doc & " " & ano & "/" & emp & "/" & num, txtStrNumero.Text)
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim trans As SqlTransaction = Nothing
        Try
            cn.Open()
            trans = cn.BeginTransaction()
            ' One command inside the transaction carries the whole parameter set, and every
            ' statement below reuses it.
            Dim cmd As New SqlCommand With {.Connection = cn, .Transaction = trans}
            cmd.Parameters.AddWithValue("@ano", ano)
            cmd.Parameters.AddWithValue("@emp", emp)
            cmd.Parameters.AddWithValue("@doc", doc)
            cmd.Parameters.AddWithValue("@num", num)
            cmd.Parameters.AddWithValue("@strNumero", strNumero)
            cmd.Parameters.AddWithValue("@desenho", cbDesenhos.Text)
            cmd.Parameters.AddWithValue("@ref", cbReferencias.Text)
            cmd.Parameters.AddWithValue("@cliente", cbCliente.Text)
            cmd.Parameters.AddWithValue("@encomenda", cbEncomendas.Text)
            cmd.Parameters.AddWithValue("@qtd", CDbl(txtQtdPrevista.Text))
            cmd.Parameters.AddWithValue("@pecasHora", CDbl(txtQtdPecasHoras.Text))
            cmd.Parameters.AddWithValue("@setup", CInt(nudSetup.Value))
            cmd.Parameters.AddWithValue("@maq", maq)
            cmd.Parameters.AddWithValue("@inicio", dtpInicio.Value)
            cmd.Parameters.AddWithValue("@fim", dtpFim.Value)
            If novo Then
                ' Checks inside the transaction that the number is still free, because the number
                ' proposed by novoDocumento may have been taken since.
                cmd.CommandText = "SELECT COUNT(*) FROM M01_PLN_OrdensFabrico_Cab WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc AND intNumero = @num"
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    ' The Finally block still closes the connection after this early exit.
                    trans.Rollback()
                    MsgBox("Já existe o documento " & num & ". Carregue-o ou escolha outro número.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' The new order gets a GUID as its hash. alteraEstadoDocumento later finds the
                ' header by that hash.
                cmd.Parameters.AddWithValue("@hash", Guid.NewGuid.ToString)
                cmd.CommandText = "INSERT INTO M01_PLN_OrdensFabrico_Cab (strAno, chrEmp, strDoc, intNumero, strNumero, strHash, strCodDesenho, strRefCliente, strCodCliente, " &
                                  "strEncomenda, fltQtdPrevista, fltPecasHora, intTempoSetup) VALUES (@ano, @emp, @doc, @num, @strNumero, @hash, @desenho, @ref, @cliente, " &
                                  "@encomenda, @qtd, @pecasHora, @setup)"
                cmd.ExecuteNonQuery()
                ' The line's intOrdem is one more than the highest intOrdem already on that
                ' machine across all orders, or 1 for the machine's first line. Because this runs
                ' in the same transaction, the header and the line are saved together.
                cmd.CommandText = "INSERT INTO M01_PLN_OrdensFabrico_Lin (strAno, chrEmp, strDoc, intNumero, strCodMaquina, intOrdem, dtmInicio, dtmFim) " &
                                  "SELECT @ano, @emp, @doc, @num, @maq, ISNULL(MAX(l.intOrdem), 0) + 1, @inicio, @fim FROM M01_PLN_OrdensFabrico_Lin l " &
                                  "WHERE l.strCodMaquina = @maq"
                cmd.ExecuteNonQuery()
            Else
                cmd.CommandText = "UPDATE M01_PLN_OrdensFabrico_Cab SET strCodDesenho = @desenho, strRefCliente = @ref, strCodCliente = @cliente, strEncomenda = @encomenda, " &
                                  "fltQtdPrevista = @qtd, fltPecasHora = @pecasHora, intTempoSetup = @setup WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc AND intNumero = @num"
                cmd.ExecuteNonQuery()
                ' Moves every line of the order to the chosen machine and times.
                cmd.CommandText = "UPDATE M01_PLN_OrdensFabrico_Lin SET strCodMaquina = @maq, dtmInicio = @inicio, dtmFim = @fim " &
                                  "WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc AND intNumero = @num"
                cmd.ExecuteNonQuery()
            End If
            trans.Commit()
        Catch ex As Exception
            Try
                ' trans is still Nothing if Open or BeginTransaction failed. The rollback is
                ' wrapped so that a failure there does not hide the original error message.
                trans?.Rollback()
            Catch
            End Try
            MsgBox("Erro ao gravar documento." & vbNewLine & "ERRO: " & ex.Message, vbOKOnly & vbCritical)
            Exit Sub
        Finally
            cn.Close()
        End Try

        ' After a commit, the machine's plan is reloaded and the order is loaded again by its
        ' number, so the screen shows what was saved.
        carregaPlaneamentoMaquina(maq)
        carregaOrdemByNumero(strNumero)
    End Sub

    Private Sub tsbEliminarDoc_Click(sender As Object, e As EventArgs) Handles tsbEliminarDoc.Click
        alteraEstadoDocumento("bitEliminado", "Deseja eliminar o documento " & txtStrNumero.Text & "?")
    End Sub

    Private Sub tsbFinalizarOrdem_Click(sender As Object, e As EventArgs) Handles tsbFinalizarOrdem.Click
        alteraEstadoDocumento("bitConcluido", "Deseja finalizar a ordem " & txtStrNumero.Text & "?")
    End Sub

    ''' <summary>
    ''' Sets flag campo (bitEliminado or bitConcluido) on the order on screen after confirmation.
    ''' </summary>
    Private Sub alteraEstadoDocumento(campo As String, pergunta As String)
        ' Needs a saved order, shown by a non-empty hash.
        If lblHash.Text = "" Then MsgBox("Selecione o documento.") : Exit Sub
        If MsgBox(pergunta, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' The row-version check runs after the user confirms, so it compares against the newest
        ' state.
        If documentoAlterado(cbAno.Text, findCodigoEmpresa(cbEmpresa.Text), findCodigoDocumento(cbDocumento.Text), CInt(txtNumero.Text)) Then Exit Sub
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                ' Only the two literal column names can end up in the SQL text, and any other
                ' value of campo falls back to bitEliminado.
                Dim cmd As New SqlCommand("UPDATE M01_PLN_OrdensFabrico_Cab SET " & If(campo = "bitConcluido", "bitConcluido", "bitEliminado") & " = 1 WHERE strHash = @hash", cn)
                cmd.Parameters.AddWithValue("@hash", lblHash.Text)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("ERRO: " & ex.Message, vbOKOnly & vbCritical)
            Exit Sub
        End Try
        ' The plan is reloaded and the screen emptied, because a deleted or finished order should
        ' no longer be edited.
        recarregaPlaneamento()
        novoDocumento()
    End Sub

    Private Sub tsbFinalizarOrdem_VisibleChanged(sender As Object, e As EventArgs) Handles tsbFinalizarOrdem.VisibleChanged
        ' The separator next to the finish button shows and hides with it.
        tss1.Visible = tsbFinalizarOrdem.Visible
    End Sub

    ''' <summary>
    ''' Returns the header's updateStamp as bytes, or Nothing when the row or the value is missing.
    ''' A read error from LerTabela also ends as Nothing.
    ''' </summary>
    Private Function getStampCab(ano As String, emp As String, doc As String, num As Integer) As Byte()
        Dim dt = LerTabela("SELECT updateStamp FROM M01_PLN_OrdensFabrico_Cab WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc AND intNumero = @num",
                           "@ano", ano, "@emp", emp, "@doc", doc, "@num", num)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return Nothing
        Return CType(dt.Rows(0)(0), Byte())
    End Function

    Private Function getStampLin(ano As String, emp As String, doc As String, num As Integer) As Byte()
        ' Only the first line row's stamp is read.
        Dim dt = LerTabela("SELECT updateStamp FROM M01_PLN_OrdensFabrico_Lin WHERE strAno = @ano AND chrEmp = @emp AND strDoc = @doc AND intNumero = @num",
                           "@ano", ano, "@emp", emp, "@doc", doc, "@num", num)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return Nothing
        Return CType(dt.Rows(0)(0), Byte())
    End Function

    Private Function ArraysEqual(a As Byte(), b As Byte()) As Boolean
        ' If either array is Nothing, they are equal only when both are Nothing. Otherwise they
        ' are compared byte by byte.
        If a Is Nothing OrElse b Is Nothing Then Return a Is b
        Return a.SequenceEqual(b)
    End Function

#End Region

#Region "Cliente, desenho, referência, encomenda"

    ''' <summary>
    ''' Clears the client, then calls limpaDesenho to clear everything that depends on the drawing.
    ''' </summary>
    Private Sub limpaClientes()
        cbCliente.Text = ""
        txtNomeCliente.Text = ""
        cbDesenhos.Items.Clear()
        cbDesenhos.Text = ""
        limpaDesenho()
    End Sub

    Private Sub limpaDesenho()
        cbReferencias.Items.Clear()
        cbReferencias.Text = ""
        cbEncomendas.Items.Clear()
        cbEncomendas.Text = ""
        picDesenho.ImageLocation = Nothing
        picDesenho.Image = Nothing
        lblTamanhosDesenho.Text = ""
        lblQtdFalta.Text = ""
        lblQtdCamadas.Text = ""
        lblLargQuadro.Text = ""
        lblAltQuadro.Text = ""
        flpCamadas.Controls.Clear()
        ' Resetting camadas to an empty list makes carregaComboMaquinas treat the drawing as
        ' having 0 layers.
        camadas = New List(Of camada)
    End Sub

    Private Sub selecionaCliente(codigo As String)
        cbCliente.Text = codigo
        ' The name stays empty when the code is not in clientes, and validaCliente uses that empty
        ' name as the "not found" signal.
        txtNomeCliente.Text = ""
        If clientes Is Nothing Then Exit Sub
        For Each c In clientes
            If c.codigo = codigo Then
                txtNomeCliente.Text = c.nome
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The client's drawings into cbDesenhos.
    ''' </summary>
    Private Sub carregaDesenhos()
        cbDesenhos.Items.Clear()
        cbDesenhos.Text = ""
        limpaDesenho()
        ' A NULL BitEliminado counts as not deleted here. Codes are listed in descending text
        ' order.
        For Each r As DataRow In LerTabela("SELECT StrCodDesenho FROM T030_DesenhosCab WHERE StrCodCliente = @cliente AND ISNULL(BitEliminado, 0) = 0 ORDER BY StrCodDesenho DESC",
                                           "@cliente", cbCliente.Text).Rows
            cbDesenhos.Items.Add(CStr(r(0)))
        Next
    End Sub

    Private Sub cbCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles cbCliente.KeyDown
        If e.KeyCode = Keys.Enter Then validaCliente()
    End Sub

    Private Sub cbCliente_Leave(sender As Object, e As EventArgs) Handles cbCliente.Leave
        validaCliente()
    End Sub

    Private Sub validaCliente()
        ' Typing over an existing value with blanks is ignored, so the current drawings stay.
        Dim codigo As String = cbCliente.Text.Trim
        If codigo = "" Then Exit Sub
        selecionaCliente(codigo)
        If txtNomeCliente.Text = "" Then
            MsgBox("Cliente " & codigo & " não existe.", MsgBoxStyle.Exclamation)
            limpaClientes()
            Exit Sub
        End If
        carregaDesenhos()
    End Sub

    ''' <summary>
    ''' Shows what the drawing in cbDesenhos needs on the machine: its references, picture, sizes,
    ''' quantity still to print, layers and frame size, then its orders.
    ''' </summary>
    Private Sub selecionaDesenho()
        Dim desenho As String = cbDesenhos.Text
        ' The previous drawing's data is cleared before anything is checked, so an empty drawing
        ' leaves the panel blank.
        limpaDesenho()
        If desenho = "" Then Exit Sub

        For Each r As DataRow In LerTabela("SELECT DISTINCT StrCodArtigoCliente FROM T03_Desenhos WHERE StrCodDesenho = @desenho AND StrCodArtigoCliente IS NOT NULL",
                                           "@desenho", desenho).Rows
            cbReferencias.Items.Add(CStr(r(0)))
        Next
        ' A single reference is selected automatically. That fires
        ' cbReferencias_SelectedIndexChanged, which reloads the orders.
        If cbReferencias.Items.Count = 1 Then cbReferencias.SelectedIndex = 0

        picDesenho.SizeMode = PictureBoxSizeMode.Zoom
        picDesenho.ImageLocation = getImageLocation(desenho)
        lblTamanhosDesenho.Text = String.Join(" - ", carregaTamanhosDesenho(desenho))
        lblQtdFalta.Text = CStr(carregaQtdFalta(desenho))

        camadas = New camada().getCamadas(desenho)
        ' Layers are shown in ascending ordem, whatever order getCamadas returned them in.
        camadas.Sort(Function(x, y) x.ordem.CompareTo(y.ordem))
        For Each c In camadas
            Dim lbl As New Label With {.Text = c.ordem & " " & c.nome, .Width = 120, .Height = 22, .BorderStyle = BorderStyle.FixedSingle, .TextAlign = ContentAlignment.MiddleCenter}
            Try
                ' c.cor is read as an HTML colour. A value that cannot be parsed throws and leaves
                ' the label's default colour.
                lbl.BackColor = ColorTranslator.FromHtml(c.cor)
            Catch ex As Exception
            End Try
            flpCamadas.Controls.Add(lbl)
        Next
        lblQtdCamadas.Text = CStr(camadas.Count)

        ' Frame size is taken from the processes of the ordered version. When getVersaoEncomendada
        ' returns 0 and nothing matches, MAX without GROUP BY still gives one row of NULLs, so
        ' both labels go blank.
        Dim quadro = LerTabela("SELECT MAX(p.FltLarguraQuadro) AS Larg, MAX(p.FltAlturaQuadro) AS Alt FROM View_ListaProcessos p WHERE p.IntIdVersao = @versao AND p.IntNumOrdem IS NOT NULL",
                               "@versao", getVersaoEncomendada(desenho))
        If quadro.Rows.Count > 0 Then
            lblLargQuadro.Text = If(IsDBNull(quadro.Rows(0)("Larg")), "", CStr(quadro.Rows(0)("Larg")))
            lblAltQuadro.Text = If(IsDBNull(quadro.Rows(0)("Alt")), "", CStr(quadro.Rows(0)("Alt")))
        End If

        ' The machine combo is rebuilt because the layer count used by its filter has just
        ' changed.
        carregaComboMaquinas()
        carregaEncomendas()
    End Sub

    Private Sub selecionaReferencia()
        carregaEncomendas()
    End Sub

    ''' <summary>
    ''' The client's open orders into cbEncomendas.
    ''' </summary>
    Private Sub carregaEncomendas()
        ' Keeps the typed or picked order across the reload. The blank first item allows saving
        ' without an order.
        Dim atual As String = cbEncomendas.Text
        cbEncomendas.Items.Clear()
        cbEncomendas.Items.Add("")
        ' Lists every open order of the client with quantity still open, not only those for this
        ' drawing or reference.
        For Each r As DataRow In LerTabela("SELECT strNumero FROM View_ListaENCCLAbertas WHERE CodCliente = @cliente AND fltQtdAberta > 0 ORDER BY strNumero DESC",
                                           "@cliente", cbCliente.Text).Rows
            cbEncomendas.Items.Add(CStr(r(0)))
        Next
        cbEncomendas.Text = atual
    End Sub

    ''' <summary>
    ''' Also runs on Leave, so a drawing code typed rather than picked is loaded too.
    ''' </summary>
    Private Sub cbDesenhos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDesenhos.SelectedIndexChanged, cbDesenhos.Leave
        selecionaDesenho()
    End Sub

    Private Sub cbReferencias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbReferencias.SelectedIndexChanged
        selecionaReferencia()
    End Sub

    ''' <summary>
    ''' The version of the drawing that was ordered (the last one when several were), or 0.
    ''' </summary>
    Public Shared Function getVersaoEncomendada(desenho As String) As Integer
        ' Any error returns 0, and a drawing with no ordered version also returns 0 because MAX
        ' gives DBNull.
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                cn.Open()
                Dim cmd As New SqlCommand("SELECT MAX(v.IntIdVersao) FROM T031_DesenhosVersoes v JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho " &
                                          "WHERE d.StrCodDesenho = @desenho AND v.BitVersaoEncomendada = 1", cn)
                ' A Nothing drawing is sent as an empty string, which matches no code.
                cmd.Parameters.AddWithValue("@desenho", If(desenho, String.Empty))
                Dim res As Object = cmd.ExecuteScalar()
                If res IsNot Nothing AndAlso Not IsDBNull(res) Then Return CInt(res)
            End Using
        Catch ex As Exception
        End Try
        Return 0
    End Function

#End Region

#Region "Máquina e tempos"

    Private Function findCodigoMaquina(nome As String) As String
        If maqs Is Nothing Then Return String.Empty
        For Each m In maqs
            ' Matches by display name and returns the first machine's code. No match, or no list
            ' loaded, gives an empty string, and the save refuses that.
            If m.nome = nome Then Return m.codigo
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Every machine when chkMaquinas is checked; otherwise only those with at least as many
    ''' pallets as the drawing has layers.
    ''' </summary>
    Private Sub carregaComboMaquinas()
        Dim atual As String = cbMaquina.Text
        cbMaquina.Items.Clear()
        If maqs Is Nothing Then Exit Sub
        ' With no drawing loaded, the layer count is 0, so every machine passes the pallet test.
        Dim nCamadas As Integer = If(camadas Is Nothing, 0, camadas.Count)
        For Each m In maqs
            ' For example, with the filter off and a drawing of 4 layers, a machine with 3 pallets
            ' is left out and one with 4 is listed.
            If chkMaquinas.Checked OrElse m.tabuleiros >= nCamadas Then cbMaquina.Items.Add(m.nome)
        Next
        ' Reselects the previous machine if it is still listed. IndexOf gives -1 otherwise, which
        ' clears the selection.
        cbMaquina.SelectedIndex = cbMaquina.Items.IndexOf(atual)
    End Sub

    Private Sub chkMaquinas_CheckedChanged(sender As Object, e As EventArgs) Handles chkMaquinas.CheckedChanged
        carregaComboMaquinas()
    End Sub

    ''' <summary>
    ''' Duration = setup minutes + planned quantity / pieces per hour, shown as h:mm; the end is
    ''' the start plus that duration.
    ''' </summary>
    Private Sub txtQtdPrevista_TextChanged(sender As Object, e As EventArgs) Handles txtQtdPrevista.TextChanged, txtQtdPecasHoras.TextChanged
        ' Only these two text boxes trigger the recalculation, so changing setup or start alone
        ' does not update the duration or end.
        If Not IsNumeric(txtQtdPrevista.Text) OrElse Not IsNumeric(txtQtdPecasHoras.Text) OrElse CDbl(txtQtdPecasHoras.Text) <= 0 Then
            lblDuracao.Text = ""
            Exit Sub
        End If
        ' Production minutes are rounded up to whole minutes, then setup is added. For example,
        ' 900 pieces at 400 per hour give 135 minutes, and a setup of 20 makes 155. At 70 per
        ' hour, 100 pieces give 85.7 minutes, which becomes 86.
        Dim minutos As Integer = CInt(nudSetup.Value) + CInt(Math.Ceiling(CDbl(txtQtdPrevista.Text) / CDbl(txtQtdPecasHoras.Text) * 60))
        Dim duracao As New TimeSpan(0, minutos, 0)
        ' Hours are not wrapped at 24: 155 minutes shows "2:35", and 1500 minutes shows "25:00".
        lblDuracao.Text = Fix(duracao.TotalHours) & ":" & duracao.Minutes.ToString("D2")
        dtpFim.Value = dtpInicio.Value.AddMinutes(minutos)
    End Sub

#End Region

End Class

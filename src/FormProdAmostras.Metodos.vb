Imports System.Data.SqlClient

Partial Public Class FormProdAmostras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sample lines joined to their header and their SSCC; the date columns are those the history
    ''' filter and the state colours use.
    ''' </summary>
    Private Const QueryAmostras As String =
        "SELECT l.intIdSSCCAmostra, s.intIdCabSSCC, s.strIA_00_SSCC, s.strIA_10_Lote, s.strArtigoCodigo, c.strCodCliente, c.strCodDesenho, " &
        "c.strRefCliente, c.intNumCamadas, l.intIdVersao, l.dtmRegisto, l.dtmInicioProd, l.dtmFimProd, l.dtmAmostraEntregue, l.fltQtdOperadores, " &
        "l.strObs, l.strUserRegisto, s.fltQuantidadeInicial, s.fltQuantidadeEstampada " &
        "FROM M17_AmostrasLin l JOIN M16_AmostrasCab c ON c.intId = l.intIdCab JOIN M01_SSCC_Cab s ON s.intIdCabSSCC = l.intIdSSCCAmostra " &
        "WHERE ISNULL(l.bitEliminado, 0) = 0 "

    Private Function LerTabela(query As String, ParamArray parametros() As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using cn As New SqlConnection(Class_RstGlobais.conexao)
                Dim da As New SqlDataAdapter(query, cn)
                ' Steps two at a time up to Length-2. With three elements Length-2 is 1, so only i
                ' = 0 runs and the third element is never read.
                For i As Integer = 0 To parametros.Length - 2 Step 2
                    ' Nothing is sent as DBNull.Value, because SqlClient treats a parameter whose
                    ' value is Nothing as not supplied.
                    da.SelectCommand.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
                Next
                ' Fill opens a closed connection itself and closes it again, so the Using only has
                ' to dispose it.
                da.Fill(dt)
            End Using
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Fills the filter controls first, then the three button panels, each from its own query.
    ''' </summary>
    Private Sub FormProdAmostras_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized

        ' The date columns the history can be filtered on, by the values CarregaHistoricoBotao reads.
        For Each rg As DevExpress.XtraEditors.RadioGroup In {rgInicio, rgFim}
            ' Items are added only when the designer left the group empty, so they are never
            ' duplicated.
            If rg.Properties.Items.Count = 0 Then
                rg.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Registo"))
                rg.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Início Produção"))
                rg.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Fim Produção"))
                rg.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(4, "Entrega"))
            End If
            ' Both groups start on their first item, Registo.
            rg.SelectedIndex = 0
        Next
        ' Both ends of the history range start at today.
        deInicio.DateTime = Date.Today
        deFim.DateTime = Date.Today
        ' teVerMais shows the batch size that CarregaBotoesDesenhosPai pages by.
        teVerMais.Text = CStr(LoadSize)

        ComboBoxAno.Items.Clear()
        ' The empty first entry stands for no year, which CarregaBotoesDesenhosPai reads as no
        ' year filter. The years that follow come only from drawings with a registration date,
        ' newest first.
        ComboBoxAno.Items.Add("")
        For Each r As DataRow In LerTabela("SELECT DISTINCT YEAR(DtmDataRegisto) AS Ano FROM T030_DesenhosCab WHERE DtmDataRegisto IS NOT NULL ORDER BY Ano DESC").Rows
            ComboBoxAno.Items.Add(CStr(r("Ano")))
        Next

        CarregaBotoesClientes()
        CarregaBotoesProducao()
        CarregaBotoesLotesAmostras()
    End Sub

#Region "Clientes"

    ''' <summary>
    ''' Clients that have drawings: one button each on the first tab, and the code and name lists
    ''' kept index for index.
    ''' </summary>
    Private Sub CarregaBotoesClientes()
        ComboBoxCodCliente.Items.Clear()
        ComboBoxNomeCliente.Items.Clear()
        FlowLayoutPanelClientes.Controls.Clear()

        ' Each row adds one code, one name and one button in the same order, so index n of
        ' ComboBoxCodCliente and index n of ComboBoxNomeCliente are the same client. A null name
        ' becomes "" so both lists keep the same length.
        For Each r As DataRow In LerTabela("SELECT intCodigo, strNome FROM View_ListaClientesDesenho ORDER BY strNome").Rows
            Dim cod As String = CStr(r("intCodigo"))
            Dim nome As String = If(IsDBNull(r("strNome")), "", CStr(r("strNome")))
            ComboBoxCodCliente.Items.Add(cod)
            ComboBoxNomeCliente.Items.Add(nome)

            Dim btn As New Button
            ' The Tag holds the client code that RespondeBotoesClientes reads back.
            btn.Tag = cod
            btn.Text = cod & vbCrLf & nome
            DefineAspetoBotao(btn)
            btn.Width = 200
            FlowLayoutPanelClientes.Controls.Add(btn)
            AddHandler btn.Click, AddressOf RespondeBotoesClientes
        Next
    End Sub

    ''' <summary>
    ''' Sets the client code, looks up its name, clears the drawing shown, reloads that client's
    ''' drawings from the first batch and switches to the second tab.
    ''' </summary>
    Private Sub RespondeBotoesClientes(sender As Object, e As EventArgs)
        ComboBoxCodCliente.Text = CStr(DirectCast(sender, Button).Tag)
        CarregaClienteNome()
        LimpaDetalhesDesenho()
        CarregaBotoesDesenhosPai(False)
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Puts the name of the client typed in ComboBoxCodCliente into ComboBoxNomeCliente.
    ''' </summary>
    Private Sub CarregaClienteNome()
        ' The comparison is done as text, casting intCodigo to nvarchar. A typed " 12 " matches
        ' after Trim, but "012" does not match code 12.
        Dim dt As DataTable = LerTabela("SELECT intCodigo, strNome FROM View_ListaClientesDesenho WHERE CAST(intCodigo AS nvarchar(20)) = @Cliente",
                                        "@Cliente", ComboBoxCodCliente.Text.Trim)
        If dt.Rows.Count = 0 Then
            ' When nothing matches, the typed code is left as it is and only the name is emptied.
            ' The callers still go on to clear and reload the drawing panels.
            MsgBox("O Cliente que inseriu não tem Desenhos.")
            ComboBoxNomeCliente.Text = ""
            Exit Sub
        End If
        ' The code is written back as the database holds it.
        ComboBoxCodCliente.Text = CStr(dt.Rows(0)("intCodigo"))
        ComboBoxNomeCliente.Text = If(IsDBNull(dt.Rows(0)("strNome")), "", CStr(dt.Rows(0)("strNome")))
    End Sub

    Private Sub ComboBoxCodCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxCodCliente.KeyDown
        ' Enter does the same as a client button, except for switching tabs.
        If e.KeyCode = Keys.Enter Then
            CarregaClienteNome()
            LimpaDetalhesDesenho()
            CarregaBotoesDesenhosPai(False)
        End If
    End Sub

    Private Sub ComboBoxCodCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCodCliente.SelectedIndexChanged
        ' Keeps the name list on the same index. A code that is not in the list gives -1, which
        ' also clears the name selection.
        ComboBoxNomeCliente.SelectedIndex = ComboBoxCodCliente.SelectedIndex
        ' -1 means no item is selected, so nothing is loaded.
        If ComboBoxCodCliente.SelectedIndex < 0 Then Exit Sub
        LimpaDetalhesDesenho()
        CarregaBotoesDesenhosPai(False)
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub ComboBoxNomeCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxNomeCliente.SelectedIndexChanged
        ' Selecting a name selects the code at the same index, and that code's handler then loads
        ' the client's drawings.
        ComboBoxCodCliente.SelectedIndex = ComboBoxNomeCliente.SelectedIndex
    End Sub

#End Region

#Region "Desenhos"

    ''' <summary>
    ''' The client's principal drawings (no parent, or their own code as parent), LoadSize at a time; verMais adds the next batch
    ''' to the ones shown instead of starting again. The year chosen in ComboBoxAno narrows them
    ''' to drawings of that year.
    ''' </summary>
    Private Sub CarregaBotoesDesenhosPai(verMais As Boolean)
        ' With verMais, the buttons already shown are kept and Offset moves one batch on.
        ' Otherwise both panels are emptied and Offset restarts at 0.
        If verMais Then
            Offset += LoadSize
        Else
            Offset = 0
            FlowLayoutPanelDesenhosPai.Controls.Clear()
            FlowLayoutPanelDesenhosTam.Controls.Clear()
        End If
        ' This check comes after the clearing, so an empty client code leaves both panels empty.
        If ComboBoxCodCliente.Text = "" Then Exit Sub

        Dim query As String = "SELECT StrCodDesenho, StrDescricaoDesenho FROM View_ListaDesenhosAtivos WHERE StrCodCliente = @Cliente " &
                              "AND (ISNULL(StrDesenhoPai, '') = '' OR StrDesenhoPai = StrCodDesenho) "
        ' @Ano is referenced only when a year is chosen. The 0 passed otherwise is bound but not
        ' used.
        If ComboBoxAno.Text <> "" Then query &= "AND IntIdDesenho IN (SELECT IntIdDesenho FROM T030_DesenhosCab WHERE YEAR(DtmDataRegisto) = @Ano) "
        query &= "ORDER BY StrCodDesenho DESC"

        ' Every matching drawing is read on each call, and only the slice for this batch becomes
        ' buttons.
        Dim dt As DataTable = LerTabela(query, "@Cliente", ComboBoxCodCliente.Text, "@Ano", If(ComboBoxAno.Text = "", 0, Val(ComboBoxAno.Text)))
        ' Shows rows Offset to Offset+LoadSize-1, cut at the last row. With LoadSize 20 and 45
        ' rows, the calls show rows 0-19, then 20-39, then 40-44.
        For i As Integer = Offset To Math.Min(dt.Rows.Count, Offset + LoadSize) - 1
            FlowLayoutPanelDesenhosPai.Controls.Add(NovoBotaoDesenho(dt.Rows(i), AddressOf RespondeBotoesDesenhosPai))
        Next
        ' Stays enabled only while rows remain beyond this batch. With 45 rows, 45 > 20 and 45 >
        ' 40 keep it on, and 45 > 60 turns it off.
        btnVerMais.Enabled = dt.Rows.Count > Offset + LoadSize
    End Sub

    ''' <summary>
    ''' Builds one drawing button: a picture with a caption label laid over it. Both carry the
    ''' drawing code in Tag and share the handler, so a click on either reaches resposta with a
    ''' sender whose Tag is the code.
    ''' </summary>
    Private Function NovoBotaoDesenho(r As DataRow, resposta As EventHandler) As PictureBox
        Dim cod As String = CStr(r("StrCodDesenho"))
        Dim pic As New PictureBox
        pic.Tag = cod
        pic.Width = 150
        pic.Height = 130
        pic.SizeMode = PictureBoxSizeMode.Zoom
        pic.ImageLocation = Class_RstGlobais.getImageLocation(cod)
        Dim lbl As New Label
        DefineAspetoPictureBtn(lbl)
        lbl.Text = cod & vbCrLf & If(IsDBNull(r("StrDescricaoDesenho")), "", CStr(r("StrDescricaoDesenho")))
        lbl.Tag = cod
        pic.Controls.Add(lbl)
        AddHandler pic.Click, resposta
        AddHandler lbl.Click, resposta
        Return pic
    End Function

    ''' <summary>
    ''' A parent drawing: it and its child drawings go to the sizes panel, and it is loaded.
    ''' </summary>
    Private Sub RespondeBotoesDesenhosPai(sender As Object, e As EventArgs)
        ' The sender may be the picture or its label; both hold the code.
        Dim cod As String = CStr(DirectCast(sender, Control).Tag)
        FlowLayoutPanelDesenhosTam.Controls.Clear()
        ' The parent matches on its own code and its children match on StrDesenhoPai, so the
        ' parent is listed among its sizes too, all in code order.
        For Each r As DataRow In LerTabela("SELECT StrCodDesenho, StrDescricaoDesenho FROM View_ListaDesenhosAtivos WHERE StrCodDesenho = @Desenho OR StrDesenhoPai = @Desenho ORDER BY StrCodDesenho",
                                           "@Desenho", cod).Rows
            FlowLayoutPanelDesenhosTam.Controls.Add(NovoBotaoDesenho(r, AddressOf RespondeBotoesDesenhos))
        Next
        ' Then loads the parent itself, reusing the same sender.
        RespondeBotoesDesenhos(sender, e)
    End Sub

    Private Sub RespondeBotoesDesenhos(sender As Object, e As EventArgs)
        ' The code is written before the details are cleared, because LimpaDetalhesDesenho leaves
        ' this text box alone and CarregaDadosDesenho reads it.
        TextBoxCodDesenho.Text = CStr(DirectCast(sender, Control).Tag)
        LimpaDetalhesDesenho()
        CarregaDadosDesenho(TextBoxCodDesenho.Text)
    End Sub

    ''' <summary>
    ''' Clears what was loaded for a drawing; the typed drawing code itself stays.
    ''' </summary>
    Private Sub LimpaDetalhesDesenho()
        ' A Tag of Nothing marks that no drawing is loaded, and CarregaDadosVersao refuses to load
        ' a version while it is Nothing.
        TextBoxCodDesenho.Tag = Nothing
        TextBoxNomeDesenho.Text = ""
        TextBoxRefCliente.Text = ""
        TextBoxArtigo.Text = ""
        TextBoxObsDesenho.Text = ""
        TextBoxPercentagem.Text = ""
        TextBoxLocalizacao.Text = ""
        TextBoxMarca.Text = ""
        TextBoxCadernoEncargos.Text = ""
        ComboBoxVersao.Items.Clear()
        ComboBoxVersao.Text = ""
        TextBoxVersao.Text = ""
        TextBoxDescricaoVersao.Text = ""
        TextBoxNumCamadas.Text = ""
        ' Both ImageLocation and Image are cleared, so no picture of the previous drawing stays on
        ' screen.
        PictureBoxDesenho.ImageLocation = Nothing
        PictureBoxDesenho.Image = Nothing
        PictureBoxDesenhoTH.ImageLocation = Nothing
        PictureBoxDesenhoTH.Image = Nothing
    End Sub

    ''' <summary>
    ''' Loads the drawing's header (its id into TextBoxCodDesenho.Tag) and its versions, and shows
    ''' the ordered version, or the last one.
    ''' </summary>
    Private Sub CarregaDadosDesenho(codigo As String)
        ' Deleted drawings are treated as not found. In that case the Tag stays Nothing, as
        ' LimpaDetalhesDesenho left it, and no version is loaded.
        Dim dt As DataTable = LerTabela("SELECT IntIdDesenho, StrDescricaoDesenho, StrCodDesenhoCliente, StrObs, FltPercentagem, StrLocalizacaoEstampado, " &
                                        "StrCodMarca, StrCodCaderno FROM T030_DesenhosCab WHERE StrCodDesenho = @Desenho AND ISNULL(BitEliminado, 0) = 0", "@Desenho", codigo)
        If dt.Rows.Count = 0 Then
            MsgBox("Desenho " & codigo & " não encontrado.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim r As DataRow = dt.Rows(0)
        ' The numeric id is kept in the Tag for the version queries below.
        TextBoxCodDesenho.Tag = CInt(r("IntIdDesenho"))
        TextBoxNomeDesenho.Text = Texto(r("StrDescricaoDesenho"))
        TextBoxRefCliente.Text = Texto(r("StrCodDesenhoCliente"))
        TextBoxObsDesenho.Text = Texto(r("StrObs"))
        ' Texto turns nulls into "" and numbers into their text.
        TextBoxPercentagem.Text = Texto(r("FltPercentagem"))
        TextBoxLocalizacao.Text = Texto(r("StrLocalizacaoEstampado"))
        TextBoxMarca.Text = Texto(r("StrCodMarca"))
        TextBoxCadernoEncargos.Text = Texto(r("StrCodCaderno"))
        PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
        PictureBoxDesenho.ImageLocation = Class_RstGlobais.getImageLocation(codigo)
        PictureBoxDesenhoTH.SizeMode = PictureBoxSizeMode.Zoom
        ' Both picture boxes point at the same image file.
        PictureBoxDesenhoTH.ImageLocation = PictureBoxDesenho.ImageLocation

        ComboBoxVersao.Items.Clear()
        Dim escolhida As String = ""
        For Each v As DataRow In LerTabela("SELECT IntNumVersao, BitVersaoEncomendada FROM T031_DesenhosVersoes WHERE IntIdDesenho = @Id ORDER BY IntNumVersao",
                                           "@Id", TextBoxCodDesenho.Tag).Rows
            ComboBoxVersao.Items.Add(CStr(v("IntNumVersao")))
            ' The first row is taken as a default and every version marked as ordered replaces it,
            ' so the last ordered one wins. With versions 1, 2 and 3 and only 2 marked, escolhida
            ' goes 1, then 2, and stays 2. With none marked it stays 1.
            If escolhida = "" OrElse (Not IsDBNull(v("BitVersaoEncomendada")) AndAlso CBool(v("BitVersaoEncomendada"))) Then escolhida = CStr(v("IntNumVersao"))
        Next
        ComboBoxVersao.Text = escolhida
        ' The id and error that CarregaDadosVersao returns are discarded here. A drawing with no
        ' versions leaves the version fields empty.
        If escolhida <> "" Then CarregaDadosVersao(escolhida, TextBoxCodDesenho.Tag, 0, "")
    End Sub

    ''' <summary>
    ''' Shows version versao of drawing idDesenho (description, number of layers) and gives its id
    ''' in idVersao; erro receives the reason when it does not exist.
    ''' </summary>
    Private Sub CarregaDadosVersao(versao As String, idDesenho As Object, ByRef idVersao As Integer, ByRef erro As String)
        ' The outputs and version fields are reset first, so any early exit leaves idVersao at 0
        ' and no stale version on screen.
        idVersao = 0
        TextBoxVersao.Text = ""
        TextBoxDescricaoVersao.Text = ""
        TextBoxNumCamadas.Text = ""
        ' IsNumeric guards the CInt below, and an id of Nothing means no drawing is loaded.
        If versao = "" OrElse idDesenho Is Nothing OrElse Not IsNumeric(versao) Then
            erro = "Versão inválida."
            Exit Sub
        End If
        ' QtdCamadas counts the version's process rows whose BitEliminado is null, and that count
        ' is shown as the number of layers.
        Dim dt As DataTable = LerTabela("SELECT v.IntIdVersao, v.IntNumVersao, v.StrDescritivoVersao, " &
                                        "(SELECT COUNT(*) FROM T032_DesenhosProcesso p WHERE p.IntIdVersao = v.IntIdVersao AND p.BitEliminado IS NULL) AS QtdCamadas " &
                                        "FROM T031_DesenhosVersoes v WHERE v.IntIdDesenho = @Id AND v.IntNumVersao = @Versao",
                                        "@Id", CInt(idDesenho), "@Versao", CInt(versao))
        If dt.Rows.Count = 0 Then
            erro = "Versão " & versao & " não existe."
            Exit Sub
        End If
        idVersao = CInt(dt.Rows(0)("IntIdVersao"))
        TextBoxVersao.Text = versao
        TextBoxDescricaoVersao.Text = Texto(dt.Rows(0)("StrDescritivoVersao"))
        TextBoxNumCamadas.Text = CStr(dt.Rows(0)("QtdCamadas"))
    End Sub

#End Region

#Region "Amostras"

    ''' <summary>
    ''' Tells GetEstado which of the three dates are missing, in the order start, end, delivery. The
    ''' result sets the colour of the sample buttons.
    ''' </summary>
    Private Function Estado(r As DataRow) As Integer
        Return GetEstado(IsDBNull(r("dtmInicioProd")), IsDBNull(r("dtmFimProd")), IsDBNull(r("dtmAmostraEntregue")))
    End Function

    ''' <summary>
    ''' Samples in production (started, not finished): a picture of the drawing each.
    ''' </summary>
    Private Sub CarregaBotoesProducao()
        FlowLayoutPanelEmProducao.Controls.Clear()
        ' Started but not finished, oldest start first.
        For Each r As DataRow In LerTabela(QueryAmostras & "AND l.dtmInicioProd IS NOT NULL AND l.dtmFimProd IS NULL ORDER BY l.dtmInicioProd").Rows
            Dim pic As New PictureBox
            ' The Tag holds the SSCC header id, which RespondeBotoesAmostras reads with CInt.
            pic.Tag = r("intIdCabSSCC")
            pic.Width = 150
            pic.Height = 130
            pic.SizeMode = PictureBoxSizeMode.Zoom
            pic.ImageLocation = Class_RstGlobais.getImageLocation(Texto(r("strCodDesenho")))
            Dim lbl As New Label
            ' The state colour goes on the label laid over the picture.
            DefineAspetoPictureBtn(lbl, Estado(r))
            lbl.Text = Texto(r("strCodDesenho")) & vbCrLf & Texto(r("strIA_00_SSCC"))
            lbl.Tag = pic.Tag
            pic.Controls.Add(lbl)
            AddHandler pic.Click, AddressOf RespondeBotoesAmostras
            AddHandler lbl.Click, AddressOf RespondeBotoesAmostras
            FlowLayoutPanelEmProducao.Controls.Add(pic)
        Next
    End Sub

    ''' <summary>
    ''' Samples not yet delivered, one button each coloured by its state.
    ''' </summary>
    Private Sub CarregaBotoesLotesAmostras()
        FlowLayoutPanelLotesAmostras.Controls.Clear()
        ' Every undelivered sample, whatever its production state, newest registration first.
        ' Samples in production therefore appear both here and in FlowLayoutPanelEmProducao.
        For Each r As DataRow In LerTabela(QueryAmostras & "AND l.dtmAmostraEntregue IS NULL ORDER BY l.dtmRegisto DESC").Rows
            Dim btn As New Button
            btn.Tag = r("intIdCabSSCC")
            ' The caption is the drawing code, then the lot and the last six characters of the
            ' SSCC, or the whole SSCC if it is shorter.
            btn.Text = Texto(r("strCodDesenho")) & vbCrLf & Texto(r("strIA_10_Lote")) & " - " & Strings.Right(Texto(r("strIA_00_SSCC")), 6)
            DefineAspetoBotao(btn, Estado(r))
            AddHandler btn.Click, AddressOf RespondeBotoesAmostras
            FlowLayoutPanelLotesAmostras.Controls.Add(btn)
        Next
    End Sub

    ''' <summary>
    ''' Shows the details of the sample whose SSCC id is the sender's Tag.
    ''' </summary>
    Private Sub RespondeBotoesAmostras(sender As Object, e As EventArgs)
        ' Old details are cleared first, so an unknown id leaves the panel empty.
        LimpaDetalhesAmostra()
        ' QueryAmostras ends on an open WHERE condition, so this filter joins it with AND.
        Dim dt As DataTable = LerTabela(QueryAmostras & "AND s.intIdCabSSCC = @Id", "@Id", CInt(DirectCast(sender, Control).Tag))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' SSCC is the form field that CarregaDadosEtiqueta reads, so the label follows the last
        ' sample shown.
        SSCC = Texto(r("strIA_00_SSCC"))
        TextBoxSSCCAmostra.Text = SSCC
        TextBoxSSCCAmostra.Tag = r("intIdCabSSCC")
        TextBoxLoteAmostra.Text = Texto(r("strIA_10_Lote"))
        TextBoxRegisto.Text = Texto(r("dtmRegisto"))
        TextBoxInicio.Text = Texto(r("dtmInicioProd"))
        TextBoxFim.Text = Texto(r("dtmFimProd"))
        TextBoxEntrega.Text = Texto(r("dtmAmostraEntregue"))
        TextBoxNumOperadores.Text = Texto(r("fltQtdOperadores"))
        TextBoxQtdRec.Text = Texto(r("fltQuantidadeInicial"))
        TextBoxQtdEnt.Text = Texto(r("fltQuantidadeEstampada"))
        TextBoxObsAmostra.Text = Texto(r("strObs"))
    End Sub

    ''' <summary>
    ''' TextBoxObsAmostra is not cleared here. RespondeBotoesAmostras overwrites it, and
    ''' BtnClear_Click clears it itself.
    ''' </summary>
    Private Sub LimpaDetalhesAmostra()
        TextBoxSSCCAmostra.Text = ""
        TextBoxSSCCAmostra.Tag = Nothing
        TextBoxLoteAmostra.Text = ""
        TextBoxRegisto.Text = ""
        TextBoxInicio.Text = ""
        TextBoxFim.Text = ""
        TextBoxEntrega.Text = ""
        TextBoxNumOperadores.Text = ""
        TextBoxQtdRec.Text = ""
        TextBoxQtdEnt.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the drawing, the sample and the quantity, and resets IdSSCC and SSCC so a later label
    ''' cannot pick up the previous sample.
    ''' </summary>
    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        TextBoxCodDesenho.Text = ""
        TextBoxQtd.Text = ""
        TextBoxObsAmostra.Text = ""
        LimpaDetalhesDesenho()
        LimpaDetalhesAmostra()
        IdSSCC = 0
        SSCC = String.Empty
    End Sub

    ''' <summary>
    ''' Samples registered or dated between dataDe and dataAte, startField and endField being the
    ''' date columns (fixed names chosen in CarregaHistoricoBotao) the range applies to.
    ''' </summary>
    Private Sub CarregaHistorico(startField As String, endField As String, dataDe As Date, dataAte As Date)
        If startField = "" OrElse endField = "" Then
            MsgBox("Selecione as datas a filtrar.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        ' The lower bound uses startField and the upper bound uses endField, which may be
        ' different columns. The upper bound is exclusive, so a row stamped exactly at dataAte is
        ' left out.
        Dim query As String = QueryAmostras & "AND l." & startField & " >= @De AND l." & endField & " < @Ate"
        ' The client filter applies only when a client code is typed, although @Cliente is always
        ' bound.
        If ComboBoxCodCliente.Text <> "" Then query &= " AND c.strCodCliente = @Cliente"
        gcHistorico.DataSource = LerTabela(query & " ORDER BY l.dtmRegisto DESC", "@De", dataDe, "@Ate", dataAte, "@Cliente", ComboBoxCodCliente.Text)
        ' PopulateColumns rebuilds the grid columns from the new table, and BestFitColumns then
        ' sizes them to their contents.
        gc_gvHistorico.PopulateColumns()
        gc_gvHistorico.BestFitColumns()
    End Sub

#End Region

#Region "Etiqueta"

    ''' <summary>
    ''' Resets every field that CarregaDadosEtiqueta fills.
    ''' </summary>
    Private Sub LimpaEtiqueta()
        FormRst9EtiquetaAmostrasCydaro.BarcodeProfessional2.Code = 0
        FormRst9EtiquetaAmostrasCydaro.LabelArtigoCodigo.Text = ""
        FormRst9EtiquetaAmostrasCydaro.LabelArtigoDescricao.Text = ""
        FormRst9EtiquetaAmostrasCydaro.LabelClienteCod.Text = ""
        FormRst9EtiquetaAmostrasCydaro.LabelNomeCliente.Text = ""
        FormRst9EtiquetaAmostrasCydaro.LabelData.Text = ""
        FormRst9EtiquetaAmostrasCydaro.LabelLote.Text = ""
        FormRst9EtiquetaAmostrasCydaro.LabelPecaDescricao.Text = ""
        FormRst9EtiquetaAmostrasCydaro.LabelQtd.Text = ""
        FormRst9EtiquetaAmostrasCydaro.Label_SSCC_NUM.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the sample label from the sample whose SSCC is in the form field SSCC: design,
    ''' customer reference, version, quantity and sheet batch.
    ''' </summary>
    Private Sub CarregaDadosEtiqueta()
        ' The sample is found by the SSCC text in the form field, not by id. No match leaves the
        ' label as it was.
        Dim dt As DataTable = LerTabela(QueryAmostras & "AND s.strIA_00_SSCC = @SSCC", "@SSCC", SSCC)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        Dim nomeCliente As String = ""
        ' Looks the name up in View_ListaClientes, comparing the code as text as
        ' CarregaClienteNome does. No match leaves the name empty.
        Dim cli As DataTable = LerTabela("SELECT strNome FROM View_ListaClientes WHERE CAST(intCodigo AS nvarchar(20)) = @Cliente", "@Cliente", Texto(r("strCodCliente")))
        If cli.Rows.Count > 0 Then nomeCliente = Texto(cli.Rows(0)(0))
        Dim versao As String = ""
        Dim ver As DataTable = LerTabela("SELECT IntNumVersao, StrDescritivoVersao FROM T031_DesenhosVersoes WHERE IntIdVersao = @Id", "@Id", r("intIdVersao"))
        ' The version text is "V", the version number, a space and the description: number 2 with
        ' description "Azul" gives "V2 Azul".
        If ver.Rows.Count > 0 Then versao = "V" & Texto(ver.Rows(0)(0)) & " " & Texto(ver.Rows(0)(1))

        ' The barcode content puts the application identifier 00 in brackets before the SSCC.
        FormRst9EtiquetaAmostrasCydaro.BarcodeProfessional2.Code = "(00)" & SSCC
        FormRst9EtiquetaAmostrasCydaro.LabelArtigoCodigo.Text = Texto(r("strCodDesenho"))
        FormRst9EtiquetaAmostrasCydaro.LabelArtigoDescricao.Text = Texto(r("strRefCliente"))
        FormRst9EtiquetaAmostrasCydaro.LabelClienteCod.Text = Texto(r("strCodCliente"))
        FormRst9EtiquetaAmostrasCydaro.LabelNomeCliente.Text = nomeCliente
        ' The registration date is printed as year-month-day.
        FormRst9EtiquetaAmostrasCydaro.LabelData.Text = Format(CDate(r("dtmRegisto")), "yyyy-MM-dd")
        FormRst9EtiquetaAmostrasCydaro.LabelLote.Text = Texto(r("strIA_10_Lote"))
        FormRst9EtiquetaAmostrasCydaro.LabelPecaDescricao.Text = versao
        FormRst9EtiquetaAmostrasCydaro.LabelQtd.Text = Texto(r("fltQuantidadeInicial"))
        ' Shows the last 16 characters of the SSCC, or all of it if it is shorter.
        FormRst9EtiquetaAmostrasCydaro.Label_SSCC_NUM.Text = Strings.Right(SSCC, 16)
    End Sub

#End Region

    ''' <summary>
    ''' Returns "" for Nothing and DBNull and CStr's text for anything else, so nullable columns can
    ''' go straight into Text properties.
    ''' </summary>
    Private Shared Function Texto(valor As Object) As String
        Return If(valor Is Nothing OrElse IsDBNull(valor), "", CStr(valor))
    End Function

End Class

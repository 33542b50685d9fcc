' Loads the layers (camadas) of a drawing version and the frame (quadro) data of a selected layer
' from SQL Server, opening a new connection for each query from the shared connection string. A
' click on a version button reads that version's sizes and its finalised flag into the form-level
' VersaoFinalizada. It may then open FormRst3QuadrosVersao modally, rebuild the layer buttons and
' the frame-type combo, and set which edit controls are enabled. A click on a layer button clears
' the layer fields, reads one process row, selects the matching combo item, redraws the layer list
' and fills the frames grid. GroupBoxVersoes.Tag holds the open version id and
' LabelRstCamadaInfo.Tag holds the selected process id; the reload methods read both back. Frames
' are inserted and deleted through stored procedures, and the width and height boxes normalise
' their decimal text when they lose focus.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports Eticadata.Tables
Imports BETRACEDLL.Class_RstGlobais
Imports System.Globalization
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Filtering
Imports System.Security.AccessControl
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.Utils.Extensions


Partial Public Class FormRst3QuadroCamada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles clicks on the version buttons, whose Tag must hold the version id. VersaoFinalizada
    ''' is kept at form level and is also read by RespondeBotoesCamadas. When the query returns no
    ''' row or fails, VersaoFinalizada keeps its previous value and both sizes stay 0.
    ''' </summary>
    Private Sub RespondeBotoesVersoes(sender As Object, e As EventArgs)
        Dim Botao As Button = DirectCast(sender, Button)
        ' The Tag is stored before the query runs, so the reload below and the catch fallback in
        ' RespondeBotoesCamadas see this version even if the query fails.
        GroupBoxVersoes.Tag = Botao.Tag  'guarda na tag da Groupbox o número da Versão aberta
        Dim UsrConn As SqlClient.SqlConnection = New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim AlturaDesenho As Double = 0
        Dim LarguraDesenho As Double = 0

        Try
            UsrConn.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = UsrConn
            cmd.CommandText = "SELECT [FltLargura],[FltAltura],[BitVersaoFinalizada] FROM [View_ListaVersoes] WHERE [IntIdVersao] = @IntIdVersao"
            cmd.Parameters.AddWithValue("@IntIdVersao", Botao.Tag)

            Dim Reader As SqlClient.SqlDataReader = cmd.ExecuteReader()

            ' Only the first matching row is read; any further rows are ignored.
            If Reader.HasRows = True Then
                Reader.Read()

                Try
                    ' Each size has its own Try, so a null value leaves only that size at 0.
                    AlturaDesenho = Reader.Item("FltAltura") 'não esquecer de tratar de posíveis DBNulls no reader quando se vai buscar o registo
                Catch ex As Exception

                End Try

                Try
                    LarguraDesenho = Reader.Item("FltLargura")

                Catch ex As Exception

                End Try

                Try
                    ' A null value or one that cannot be cast counts as not finalised. This flag
                    ' decides both the prompt below and which buttons are enabled at the end.
                    VersaoFinalizada = Reader.Item("BitVersaoFinalizada")
                Catch ex As Exception
                    VersaoFinalizada = False
                End Try

                ' Concatenating a Double uses the current culture, so 12.5 shows as "12,5" under a
                ' comma-decimal culture, followed by a second line "(cm)".
                LabelRstLargDesenho.Text = LarguraDesenho & vbNewLine & "(cm)"
                LabelRstAltDesenho.Text = AlturaDesenho & vbNewLine & "(cm)"
                'preenche o formulário principal
                PictureBox2.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(ComboBoxRstCodDesenho.Text)
                PictureBox2.SizeMode = PictureBoxSizeMode.Zoom

            Else
                ' With no version row, placeholder captions and the picture box's initial image
                ' are shown instead of sizes.
                LabelRstLargDesenho.Text = "largura (cm)"
                LabelRstAltDesenho.Text = "altura (cm)"
                PictureBox2.Image = PictureBox2.InitialImage
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            ' The reader is never closed explicitly; closing the connection in Finally releases
            ' it.
            UsrConn.Close()

        End Try

        ' The prompt also runs after a failed query, using the earlier VersaoFinalizada and sizes
        ' of 0.
        If VersaoFinalizada = False Then
            'pergunta se pretende atribuir os valores do desenho a todas as camadas desta versão
            If MsgBox("Deseja preencher os dados para todas as camadas?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
                'abre o formulário para introduzir medidas, e observações p camadas

                Dim FormDadosCamadas As FormRst3QuadrosVersao = New FormRst3QuadrosVersao

                'preenche o formulário filho
                FormDadosCamadas.LblCodCliente.Text = ComboBoxRstCodCli.Text
                FormDadosCamadas.LblNomeCliente.Text = ComboBoxRstNomeCli.Text
                FormDadosCamadas.LblCodDesenho.Text = ComboBoxRstCodDesenho.Text
                FormDadosCamadas.LblDescDesenho.Text = TextBoxRstDescDesenho.Text
                FormDadosCamadas.LblObsDesenho.Text = TextBoxRstObs.Text

                ' The child form receives the version id through LblCodVersao.Tag and shows the
                ' button caption as its text.
                FormDadosCamadas.LblCodVersao.Tag = Botao.Tag
                FormDadosCamadas.LblCodVersao.Text = Botao.Text
                FormDadosCamadas.LblAlturaVersao.Text = AlturaDesenho
                FormDadosCamadas.LblLarguraVersao.Text = LarguraDesenho

                ' The child gets PictureBox1's image, not the location just loaded into
                ' PictureBox2.
                FormDadosCamadas.PictureBox1.Image = PictureBox1.Image
                FormDadosCamadas.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

                FormDadosCamadas.LblAltVersao.Text = AlturaDesenho & vbNewLine & "(cm)"
                FormDadosCamadas.LblLargVersao.Text = LarguraDesenho & vbNewLine & "(cm)"

                ' ShowDialog blocks, so the reloads below run only after the child form has
                ' closed. A form shown modally is not disposed on close, hence the explicit
                ' Dispose.
                FormDadosCamadas.ShowDialog()
                FormDadosCamadas.Dispose()

            End If
        End If


        ' LimpaCamadaInfo resets LabelRstCamadaInfo.Tag to 0 before CarregaCamadas runs, so no
        ' previously selected layer stays highlighted. CarregaQuadros runs twice in this sequence,
        ' once inside LimpaCamadaInfo and again below.
        LimpaCamadaInfo()
        CarregaVersoes()
        ' GroupBoxVersoes.Tag is an Object and is converted to Integer through late binding.
        CarregaCamadas(GroupBoxVersoes.Tag) 'vai buscar o id da versão
        CarregaQuadros()

        ' A finalised version gets DesativaGroupboxDetalhes(False, True) with Button2, Button3 and
        ' Button9 disabled; otherwise the arguments and the button states are reversed.
        If VersaoFinalizada Then
            DesativaGroupboxDetalhes(False, True)
            Button2.Enabled = False
            Button3.Enabled = False
            Button9.Enabled = False
        Else
            DesativaGroupboxDetalhes(True, False)
            Button2.Enabled = True
            Button3.Enabled = True
            Button9.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The controls are copied into an array first because Clear only detaches them from the panel;
    ''' it does not dispose them. A panel with 4 buttons gives an array of 4. An empty panel gives
    ''' Dim (-1), a zero-length array, so nothing is queued.
    ''' </summary>
    Private Sub LimpaBotoes(Painel As FlowLayoutPanel)
        Dim BotoesAntigos(Painel.Controls.Count - 1) As Control
        Painel.Controls.CopyTo(BotoesAntigos, 0)
        Painel.Controls.Clear()
        If BotoesAntigos.Length > 0 Then
            ' The old buttons are released after the current click finishes, since one of them may be its sender.
            BeginInvoke(New MethodInvoker(Sub()
                                              For Each BotaoAntigo As Control In BotoesAntigos
                                                  BotaoAntigo.Dispose()
                                              Next
                                          End Sub))
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds one button per layer of the version, using only rows whose BitEliminado is NULL.
    ''' Each added button is wired to RespondeBotoesCamadas, and the button whose id equals
    ''' LabelRstCamadaInfo.Tag is coloured light blue.
    ''' </summary>
    Private Sub CarregaCamadas(IntVersao As Integer)
        LimpaBotoes(FlowLayoutPanelRstCamadas)


        Dim userConn As SqlConnection = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As SqlCommand
        Dim reader As SqlDataReader

        Try
            userConn.Open()

            cmd = New SqlCommand
            cmd.Connection = userConn
            cmd.CommandText = "SELECT [IntIdProcesso],[StrCamada],[IntNumOrdem] FROM [View_ListaProcessosVersoes] WHERE [BitEliminado] IS NULL AND [IntIdVersao] = @IntIdVersao"
            cmd.Parameters.AddWithValue("@IntIdVersao", IntVersao)
            reader = cmd.ExecuteReader()

            ' With no rows, a message is shown and the panel's Enabled state is left as it was.
            ' The outer loop walks every result set, though this query returns one.
            If reader.HasRows Then
                'preenche
                Do
                    Do While reader.Read()

                        Dim IntIdProcesso As Integer = 0
                        Dim StrNomeCamada As String = ""

                        ' A failure stops the remaining reads in this block. A null IntIdProcesso
                        ' gives a button with Tag 0 and empty text, while a null StrCamada keeps
                        ' the id already read and leaves the text empty.
                        Try
                            IntIdProcesso = reader.Item("IntIdProcesso")
                            StrNomeCamada = reader.Item("StrCamada")
                            Dim NumOrdemCamada As Integer = reader.Item("IntNumOrdem")
                        Catch ex As Exception

                        End Try


                        Dim NovaCamada As Button = New Button

                        NovaCamada.Tag = IntIdProcesso
                        NovaCamada.Text = StrNomeCamada
                        NovaCamada.Width = 175
                        NovaCamada.Height = 25

                        ' Both Tags are Objects compared by late binding, so an Integer 15 here
                        ' matches the 15 that RespondeBotoesCamadas copied from the clicked
                        ' button.
                        If NovaCamada.Tag = LabelRstCamadaInfo.Tag Then
                            NovaCamada.BackColor = Color.LightBlue
                        End If

                        ' Buttons named SECADOR or COLA are created but never added or wired, so
                        ' those layers cannot be clicked from this panel.
                        If StrNomeCamada <> "SECADOR" And StrNomeCamada <> "COLA" Then
                            'adiciona a lista das camadas existentes, destacando a preto se for a camada de trabalho
                            'As camadas SECADOR e COLA já não são usadas desde Dez 2020. apenas visíveis para efeito de pesquisa
                            FlowLayoutPanelRstCamadas.Controls.Add(NovaCamada)
                            AddHandler NovaCamada.Click, AddressOf RespondeBotoesCamadas

                        End If

                    Loop
                Loop While reader.NextResult()
                ' The panel is enabled only when rows were found.
                FlowLayoutPanelRstCamadas.Enabled = True
                reader.Close()

            Else
                MsgBox("Nenhuma Camada Criada!", MsgBoxStyle.OkOnly, "Be-Trace")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            userConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Resets the selected frame and layer ids to 0 and blanks the detail fields. It refills the
    ''' type combo with no selection and unbinds the frames grid. Width and height go to "0", while
    ''' angle and line count go to "".
    ''' </summary>
    Private Sub LimpaCamadaInfo()
        LabelRstQuadro.Tag = 0
        LabelRstCamadaInfo.Tag = 0
        LabelRstCamadaInfo.Text = ""
        CarregaQuadros()
        TextBoxRstAltura.Text = "0"
        TextBoxRstLargura.Text = "0"
        TextBoxRstObservacoes.Text = ""
        LabelRstUserCamada.Text = ""
        TextBoxRstAngulo.Text = ""
        TextBoxRstNumLinhas.Text = ""
        LimpaQuadrosPorProcesso()
    End Sub

    ''' <summary>
    ''' The clicked button's Tag is the process id. The fields are cleared first, so any column that
    ''' is null below leaves an empty field instead of the previous layer's value.
    ''' </summary>
    Private Sub RespondeBotoesCamadas(sender As Object, e As EventArgs)

        LimpaCamadaInfo()

        Dim Botao As Button = DirectCast(sender, Button)
        Dim IntIdVersao As Integer = 0

        Dim UsrConn As SqlConnection = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As SqlCommand
        Dim reader As SqlDataReader

        Try
            UsrConn.Open()
            cmd = New SqlCommand
            cmd.Connection = UsrConn
            cmd.CommandText = "SELECT [IntIdVersao],[StrCamada],[IntIdTpQuadro],[FltAlturaQuadro],[FltLarguraQuadro],[StrObsQuadro],[StrUserCamada],[IntIdFormula],[BitVersaoDuplicada],[StrUserAlteracaoQuadro],[BitCamadaDuplicadaGravura],[StrAngulo],[IntNumLinhas] FROM [View_ListaProcessos] WHERE [IntIdProcesso] = @IntIdProcesso"
            cmd.Parameters.AddWithValue("@IntIdProcesso", Botao.Tag)

            reader = cmd.ExecuteReader()

            Dim NomeCamada As String = ""
            Dim idTipoQuadro As Integer = 0
            Dim AlturaQuadro As Double = 0
            Dim LarguraQuadro As Double = 0
            Dim ObsQuadro As String = ""
            Dim UserLote As String = ""
            Dim IntIdFormula As Integer = 0
            Dim bitVersaoDuplicada As Boolean = False
            Dim strUserAlteracaoQuadro As String = ""
            Dim bitCamadaDuplicadaGravura As Boolean = False
            Dim strAngulo As String = ""
            Dim intNumLinhas As Integer = 0

            ' The result of Read is not checked. With no row, every Item access below throws and
            ' is swallowed, so all values keep their defaults and IntIdVersao stays 0.
            reader.Read()

            ' Each column is read in its own Try, so a DBNull that fails the cast leaves only that
            ' variable at its default.
            Try
                IntIdVersao = reader.Item("IntIdVersao")
            Catch ex As Exception

            End Try

            Try
                NomeCamada = reader.Item("StrCamada")
            Catch ex As Exception

            End Try

            Try
                idTipoQuadro = reader.Item("IntIdTpQuadro")
            Catch ex As Exception

            End Try

            Try
                AlturaQuadro = reader.Item("FltAlturaQuadro")
            Catch ex As Exception

            End Try

            Try
                LarguraQuadro = reader.Item("FltLarguraQuadro")
            Catch ex As Exception

            End Try

            Try
                ObsQuadro = reader.Item("StrObsQuadro")
            Catch ex As Exception

            End Try

            Try
                UserLote = reader.Item("StrUserCamada")
            Catch ex As Exception

            End Try

            Try
                IntIdFormula = reader.Item("IntIdFormula")
            Catch ex As Exception
                IntIdFormula = 0
            End Try

            Try
                strUserAlteracaoQuadro = reader.Item("StrUserAlteracaoQuadro")
            Catch ex As Exception

            End Try

            Try
                bitVersaoDuplicada = reader.Item("BitVersaoDuplicada")
            Catch ex As Exception
                bitVersaoDuplicada = False
            End Try

            Try
                bitCamadaDuplicadaGravura = reader.Item("BitCamadaDuplicadaGravura")
            Catch ex As Exception
                bitCamadaDuplicadaGravura = False
            End Try

            Try
                strAngulo = reader.Item("StrAngulo")
            Catch ex As Exception
                strAngulo = ""
            End Try

            Try
                intNumLinhas = reader.Item("IntNumLinhas")
            Catch ex As Exception
                intNumLinhas = 0
            End Try


            For i As Integer = 0 To ComboBoxRstTipoQuadro.Items.Count - 1
                ' Items are built in CarregaQuadros as "id / code-desc", so the id and its separator
                ' are matched as a prefix and the first match wins. With no match, the combo stays empty because
                ' LimpaCamadaInfo already cleared it.
                If ComboBoxRstTipoQuadro.Items(i).Text.ToString.StartsWith(idTipoQuadro & " / ") Then 'não há um valor para o idtipo no combo com a mesma BD, porque lê da class registada na BD
                    ComboBoxRstTipoQuadro.SelectedIndex = i
                    Exit For
                End If
            Next

            ' The process id is stored here and read back by CarregaCamadas to highlight this
            ' button; the frame type id is kept in LabelRstQuadro.Tag.
            LabelRstCamadaInfo.Tag = Botao.Tag
            LabelRstCamadaInfo.Text = NomeCamada
            LabelRstQuadro.Tag = idTipoQuadro
            TextBoxRstAltura.Text = AlturaQuadro
            TextBoxRstLargura.Text = LarguraQuadro
            TextBoxRstObservacoes.Text = ObsQuadro
            LabelRstUserCamada.Text = UserLote

            CheckBoxDuplicadoGravura.Checked = bitCamadaDuplicadaGravura

            TextBoxRstNumLinhas.Text = intNumLinhas
            TextBoxRstAngulo.Text = strAngulo

            ' The duplicated-version warning shows only when all three hold: the version is
            ' duplicated, no user has altered the frame, and a frame type is set.
            If bitVersaoDuplicada And strUserAlteracaoQuadro = "" And
                idTipoQuadro <> 0 Then
                LabelVersaoDuplicada.Visible = True
            Else
                LabelVersaoDuplicada.Visible = False
            End If


            ' When the version is not finalised, Button3 is enabled if there is no formula (id 0)
            ' or the version is duplicated. For example, formula 7 on a non-duplicated version
            ' disables it. In this branch Button2 and Button9 keep the state set by the version
            ' click.
            If VersaoFinalizada Then
                Button2.Enabled = False
                Button3.Enabled = False
                Button9.Enabled = False
            Else
                If IntIdFormula = 0 Then
                    Button3.Enabled = True
                Else
                    If bitVersaoDuplicada Then
                        Button3.Enabled = True
                    Else
                        Button3.Enabled = False
                    End If
                End If
            End If

            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            ' On failure the layer list reloads for the version stored in GroupBoxVersoes.Tag.
            IntIdVersao = GroupBoxVersoes.Tag
        Finally
            UsrConn.Close()
        End Try

        ' Reloads the layer list so the button for this layer is highlighted. If the query fails the
        ' open version is used; if IntIdVersao could not be read from the row it stays 0.
        CarregaCamadas(IntIdVersao)

        ' The frames grid is filled even when the query above failed, using the button's process
        ' id.
        CarregaQuadrosPorProcesso(Botao.Tag)

    End Sub

    ''' <summary>
    ''' Binds the grid to the frames of one process whose BitEliminado is 0. The inner joins leave
    ''' out any frame whose motive or frame-type row is missing.
    ''' </summary>
    Private Sub CarregaQuadrosPorProcesso(idProcesso As Integer)

        Dim dt As New DataTable
        Dim query As String
        Dim UsrConn As SqlConnection
        Dim cmd As SqlCommand


        query = "SELECT   qdr.IntId,
		                                qdr.IntIdMotivo,
                                        qdr.IntIdProcesso,
                                        qdr.IntIdTpQuadro,
                                        tbl_q.IntIdTpQuadro,
                                        tbl_q.StrCodTpQuadro,
                                        qdr.FltAlturaQuadro,
                                        qdr.FltLarguraQuadro,
                                        qdr.IntNumLinhas,
                                        qdr.StrAngulo,
                                        qdr.StrObsQuadro,
                                        qdr.StrUserRegisto,
                                        qdr.DtmDataRegisto,
                                        qdr.StrUserEliminado,
                                        qdr.DtmDataEliminado,
                                        qdr.BitEliminado,
                                        qdr.StrObservacoes,
		                                tbl.strMotivo
                                FROM T033_DesenhosQuadros qdr
                                JOIN Tbl_QuadrosMotivos tbl ON qdr.IntIdMotivo = tbl.intId
                                JOIN T033_TiposQuadros tbl_q ON qdr.IntIdTpQuadro = tbl_q.IntIdTpQuadro
                                WHERE qdr.BitEliminado = 0 
                                        AND qdr.IntIdProcesso = @IntIdProcesso"

        UsrConn = New SqlConnection(conexao)
        cmd = New SqlCommand(query, UsrConn)
        cmd.Parameters.AddWithValue("@IntIdProcesso", idProcesso)
        ' A failure in Open or Fill is reported, leaves dt Nothing and empties the grid.
        Try
            UsrConn.Open()
            Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(cmd)
            ' The invariant locale keeps the table's sorting and filtering independent of the
            ' user's culture.
            dt.Locale = CultureInfo.InvariantCulture
            dataAdapter.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            dt = Nothing
        Finally
            UsrConn.Close()
        End Try

        gcQuadros.BeginUpdate()
        gcQuadros.DataSource = dt
        gcQuadros.EndUpdate()
        gvQuadros.RefreshData()
        ' No row is focused after a rebind, so a later action needs a fresh selection.
        gvQuadros.FocusedRowHandle = GridControl.InvalidRowHandle


    End Sub

    ''' <summary>
    ''' Unbinds the grid and clears its focus, matching the state after an empty load.
    ''' </summary>
    Private Sub LimpaQuadrosPorProcesso()

        gcQuadros.BeginUpdate()
        gcQuadros.DataSource = Nothing
        gcQuadros.EndUpdate()
        gvQuadros.RefreshData()
        gvQuadros.FocusedRowHandle = GridControl.InvalidRowHandle

    End Sub


    ''' <summary>
    ''' Inserts a frame through SP_QDR_Insert, recorded under GlobalUtilizador. Open sits outside
    ''' the Try, so a connection failure goes to the caller, while a failure inside the procedure
    ''' only shows a generic message. The grid is not reloaded here.
    ''' </summary>
    Private Sub GerarQuadro(idProcesso As Integer, idMotivo As Integer, idTipo As Integer, obs As String)

        Dim result As String = String.Empty
        Dim sp As String
        Dim conn As SqlConnection
        Dim cmd As SqlCommand

        'cria quadro na BD
        sp = "SP_QDR_Insert"
        conn = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        cmd = New SqlCommand(sp, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("IdProcesso", idProcesso)
        cmd.Parameters.AddWithValue("IdMotivo", idMotivo)
        cmd.Parameters.AddWithValue("UserRegisto", GlobalUtilizador)
        cmd.Parameters.AddWithValue("IdTipo", idTipo)
        cmd.Parameters.AddWithValue("Obs", obs)
        conn.Open()

        Try
            result = cmd.ExecuteScalar()
        Catch ex As Exception
            XtraMessageBox.Show("Erro ao adicionar quadro.", "Erro")
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The parameter gvQuadros shadows the form's grid view of the same name. A row handle whose
    ''' IntId reads as Nothing or 0 converts to 0, raises the error message and exits before any
    ''' database call.
    ''' </summary>
    Private Sub DeleteQuadro(gvQuadros As GridView, rowHandle As Integer)
        Dim idQuadro As Integer

        Dim columnId As GridColumn
        Dim sp As String
        Dim conn As SqlConnection
        Dim cmd As SqlCommand
        Dim result As String

        columnId = gvQuadros.Columns("IntId")
        Try
            idQuadro = gvQuadros.GetRowCellValue(rowHandle, columnId)
            If idQuadro = 0 Then
                Throw New Exception
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Erro ao eliminar quadro.", "Erro")
            Exit Sub
        End Try

        result = String.Empty
        sp = "SP_QDR_Delete"
        conn = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        cmd = New SqlCommand(sp, conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("Id", idQuadro)
        cmd.Parameters.AddWithValue("UserDelete", GlobalUtilizador)
        ' Open sits outside the Try, so a connection failure reaches the caller rather than the
        ' message box.
        conn.Open()

        Try
            result = cmd.ExecuteScalar()
        Catch ex As Exception
            XtraMessageBox.Show("Erro ao eliminar quadro.", "Erro")
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Binds the active motives to the lookup, displaying Motivo and storing Id. A Fill failure
    ''' binds Nothing without a message, and an Open failure goes to the caller.
    ''' </summary>
    Private Sub LoadQuadrosMotivos()

        Dim dt As New DataTable
        Dim query As String
        Dim UsrConn As SqlConnection
        Dim cmd As SqlCommand

        query = "SELECT [intId] as Id,
                                      [strMotivo] as Motivo,
                                      [bitInactivo] as Inativo
                                FROM [Tbl_QuadrosMotivos] 
                                WHERE [bitInactivo] = 0 "

        UsrConn = New SqlConnection(conexao)
        cmd = New SqlCommand(query, UsrConn)
        UsrConn.Open()
        Try
            Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(cmd)
            dt.Locale = CultureInfo.InvariantCulture
            dataAdapter.Fill(dt)
        Catch ex As Exception
            dt = Nothing
        Finally
            UsrConn.Close()
        End Try

        gcQuadrosMotivos.Properties.BeginUpdate()
        gcQuadrosMotivos.Properties.DataSource = dt
        gcQuadrosMotivos.Properties.EndUpdate()
        gcQuadrosMotivos.Properties.DisplayMember = "Motivo"
        gcQuadrosMotivos.Properties.ValueMember = "Id"
        gvQuadrosMotivos.RefreshData()

    End Sub

    ''' <summary>
    ''' Refills the frame-type combo from T033_TiposQuadros rows whose BitEliminado is 0. Errors are
    ''' swallowed by the empty Catch, so a failure part-way leaves the items read so far.
    ''' </summary>
    Private Sub CarregaQuadros()

        ComboBoxRstTipoQuadro.Items.Clear()
        ComboBoxRstTipoQuadro.Text = ""

        Dim UsrConn As SqlConnection
        Dim cmd As SqlCommand
        Dim reader As SqlDataReader

        UsrConn = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            UsrConn.Open()
            cmd = New SqlCommand
            cmd.Connection = UsrConn
            cmd.CommandText = "SELECT [IntIdTpQuadro],[StrCodTpQuadro],[StrDescTpQuadro] FROM [T033_TiposQuadros] WHERE [BitEliminado] = 0"
            reader = cmd.ExecuteReader()

            If reader.HasRows = True Then
                Do
                    Do While reader.Read()

                        Dim IntIdTpQuadro As Integer = 0
                        Dim StrCodTpQuadro As String = ""
                        Dim StrDescTpQuadro As String = ""

                        Try
                            IntIdTpQuadro = reader.Item("IntIdTpQuadro")
                            StrCodTpQuadro = reader.Item("StrCodTpQuadro")
                            StrDescTpQuadro = reader.Item("StrDescTpQuadro")
                        Catch ex As Exception

                        End Try

                        ' Id 3 with code "A" and description "B" gives "3 / A-B";
                        ' RespondeBotoesCamadas matches on the "3 / " prefix.
                        Dim StrComboQuadro As String = IntIdTpQuadro & " / " & StrCodTpQuadro & "-" & StrDescTpQuadro

                        Me.ComboBoxRstTipoQuadro.DisplayMember = "Text"
                        ' Each item is an anonymous object. DisplayMember "Text" makes the combo
                        ' show its Text, and RespondeBotoesCamadas reads that Text through late
                        ' binding.
                        Me.ComboBoxRstTipoQuadro.Items.Add(New With {.Text = StrComboQuadro, .Value = IntIdTpQuadro})

                    Loop
                Loop While reader.NextResult()

                reader.Close()

            Else
                MsgBox("Nenhum Quadro Criado!", MsgBoxStyle.OkOnly, "Be-Trace")
            End If

        Catch ex As Exception

        Finally
            UsrConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Empty text is left as is. Text without a comma has its dots turned into commas, is converted
    ''' to Double with the current culture and is written back in that culture's format, so "12.5"
    ''' becomes "12,5" under a comma-decimal culture.
    ''' </summary>
    Private Sub TextBoxLargura_Leave(sender As Object, e As EventArgs) Handles TextBoxRstLargura.Leave

        If TextBoxRstLargura.Text = "" Then
        Else
            Dim Largura As Double

            If Not TextBoxRstLargura.Text.Contains(",") Then
                TextBoxRstLargura.Text = Replace(TextBoxRstLargura.Text, ".", ",")
            End If

            Try
                Largura = TextBoxRstLargura.Text
                TextBoxRstLargura.Text = Largura
            Catch ex As Exception
                ' Text that cannot be converted shows a message, empties the box and returns focus
                ' to it.
                MsgBox("Largura Inválida!", MsgBoxStyle.Critical, "Be-Trace")
                TextBoxRstLargura.Text = ""
                TextBoxRstLargura.Focus()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same steps as the width handler, applied to the height box.
    ''' </summary>
    Private Sub TextBoxAltura_Leave(sender As Object, e As EventArgs) Handles TextBoxRstAltura.Leave

        If TextBoxRstAltura.Text = "" Then
        Else
            Dim Altura As Double

            If Not TextBoxRstAltura.Text.Contains(",") Then
                TextBoxRstAltura.Text = Replace(TextBoxRstAltura.Text, ".", ",")
            End If

            Try
                Altura = TextBoxRstAltura.Text
                TextBoxRstAltura.Text = Altura
            Catch ex As Exception
                MsgBox("Altura Inválida!", MsgBoxStyle.Critical, "Be-Trace")
                TextBoxRstAltura.Text = ""
                TextBoxRstAltura.Focus()
            End Try

        End If

    End Sub

End Class

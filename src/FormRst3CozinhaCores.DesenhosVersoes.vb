' Fills the form's design panels from database views and drives the selection chain from a design
' thumbnail to its versions and layers. CarregaDesenhosProducao lists the client's designs with
' stamped and received totals. CarregaDesenhosAprov and ButtonMostraMaisAprov_Click page through
' closed designs of the chosen year; they share QtdACarregarAprov as the page size and
' QtdCarregadaAprov as the five-digit suffix of the last design loaded. Every thumbnail click goes
' to RespondeBotoesDesenhoProd, which loads the design, its ordered version and its layers, then
' shows tab index 3. CarregaVersoes builds one colored button per version, and
' RespondeBotoesVersoes loads the chosen version before reloading layers.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports BETRACEDLL.Class_RstGlobais

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the current design and the production panel, then turns each grouped row of
    ''' View_DesenhosParaEstampar_V3 into a 75x75 thumbnail. Rows are ordered newest code first, and
    ''' each label shows the code with "stamped / received" totals.
    ''' </summary>
    Private Sub CarregaDesenhosProducao()

        'LIMPA DESENHO
        LimpaDesenho()

        'LIMPA ARRAY
        LimpaPainelDesenhos(FlowLayoutPanelDesenhosProd)

        ' Every query in this file opens its own connection from Class_RstGlobais.conexao and
        ' closes it in a Finally block, so a failed query still releases it.
        Dim Sqlconn As New SqlConnection(Class_RstGlobais.conexao)

        Try
            'ABRE LIGAÇÂO
            Sqlconn.Open()

            'CRIA UM SQLCOMAND COM A QUERY
            Dim SQLCmd As New SqlCommand

            'DEFINE O SQL COMMAND COMO A CONEXÂO
            SQLCmd.Connection = Sqlconn

            'CRIA UMA STRING C/ A QUERY
            SQLCmd.CommandText = "SELECT [StrCodDesenho],SUM([QtdRececionada]) AS 'QtdRececionada',SUM([QtdEstampada]) AS 'QtdEstampada'" & _
                " FROM [View_DesenhosParaEstampar_V3] WHERE [StrCodCliente] = @StrCodCliente" & _
                " AND [StrCodDesenho] Like @StrCodDesenho GROUP BY [StrCodDesenho] ORDER BY [StrCodDesenho] DESC"
            SQLCmd.Parameters.AddWithValue("@StrCodCliente", LabelCodCliente.Text)
            ' The trailing % makes this a prefix match, so only design codes that begin with
            ' ScrCharEmp are listed.
            SQLCmd.Parameters.AddWithValue("@StrCodDesenho", ScrCharEmp & "%")

            'CRIA UM SQLREADER
            Dim SQLRd As SqlDataReader

            'PASSA O SQLCOMMAND PARA O SQLREADER
            SQLRd = SQLCmd.ExecuteReader

            'SE TIVER ROWS
            If SQLRd.HasRows Then

                ' The outer loop moves through any further result sets with NextResult, and the
                ' inner loop reads the rows of each set. A single SELECT yields one set, so the
                ' outer loop runs once.
                Do

                    'ENQUANTO HOUVER ROWS
                    Do While SQLRd.Read

                        ' These defaults survive when a column read fails, because the empty Catch
                        ' blocks swallow the error. A DBNull total, such as a SUM over only NULLs,
                        ' stays 0, and a missing code stays "".
                        Dim StrCodDesenho As String = ""
                        Dim DblQtdRececionada As Double = 0
                        Dim DblQtdEstampada As Double = 0

                        'VALORES RECEBIDOS
                        Try
                            StrCodDesenho = SQLRd("StrCodDesenho")
                        Catch ex As Exception

                        End Try

                        Try
                            DblQtdRececionada = SQLRd("QtdRececionada")
                        Catch ex As Exception

                        End Try

                        Try
                            DblQtdEstampada = SQLRd("QtdEstampada")
                        Catch ex As Exception

                        End Try

                        Dim LabelDesenho As New System.Windows.Forms.Label
                        Dim PictureBox1 As New PictureBox

                        ' The Tag carries the design code back to RespondeBotoesDesenhoProd, which
                        ' uses it to query the design and to load its image.
                        PictureBox1.Tag = StrCodDesenho
                        PictureBox1.Height = 75
                        PictureBox1.Width = 75
                        PictureBox1.ImageLocation = getImageLocation(StrCodDesenho)
                        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

                        LabelDesenho.Height = 30
                        LabelDesenho.Width = 75
                        ' At y=45 with height 30, the label fills the bottom 30 px of the 75 px
                        ' picture (45+30=75), which leaves room for its two text lines.
                        LabelDesenho.Location = New Point(0, 45)
                        LabelDesenho.TextAlign = ContentAlignment.MiddleCenter
                        LabelDesenho.Text = StrCodDesenho & vbNewLine & _
                        DblQtdEstampada & " / " & DblQtdRececionada
                        LabelDesenho.BorderStyle = BorderStyle.FixedSingle
                        ' Each label gets its own Font instance. LimpaPainelDesenhos disposes
                        ' these fonts when the panel is cleared.
                        LabelDesenho.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, 0)
                        LabelDesenho.BackColor = Color.White
                        PictureBox1.Controls.Add(LabelDesenho)
                        FlowLayoutPanelDesenhosProd.Controls.Add(PictureBox1)
                        ' Production thumbnails and approval thumbnails both share this handler,
                        ' so a click on either kind opens the design in the same way.
                        AddHandler PictureBox1.Click, AddressOf RespondeBotoesDesenhoProd

                    Loop
                Loop While SQLRd.NextResult
            End If
            SQLRd.Close()

        Catch ex As Exception
            ' Shows message, source and stack trace. Thumbnails added before the failure stay in
            ' the panel.
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            Sqlconn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Walks the panel from its last control down to index 0. Disposing a control removes it from
    ''' its parent's collection, which shifts the indices after it; going backward keeps the
    ''' remaining indices valid.
    ''' </summary>
    Private Sub LimpaPainelDesenhos(ByVal Painel As FlowLayoutPanel)
        For i As Integer = Painel.Controls.Count - 1 To 0 Step -1
            Dim Ctrl As Control = Painel.Controls(i)
            Dim Fontes As New System.Collections.Generic.List(Of Font)
            ' Collects child fonts before the parent is disposed. A font that is the same object
            ' as the parent's font is skipped, so a shared font is not disposed through a child.
            For Each Filho As Control In Ctrl.Controls
                If Filho.Font IsNot Ctrl.Font Then Fontes.Add(Filho.Font)
            Next
            Ctrl.Dispose()
            For Each F As Font In Fontes
                F.Dispose()
            Next
        Next
        ' Empties whatever is left in the collection once every control has been disposed.
        Painel.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Loads the first page of closed designs for the current client and the selected year. It
    ''' decides whether ButtonMostraMaisAprov should offer another page.
    ''' </summary>
    Sub CarregaDesenhosAprov()

        'LIMPA ARRAY
        LimpaPainelDesenhos(FlowLayoutPanelDesenhosAprv)

        Dim Sqlconn As New SqlConnection(Class_RstGlobais.conexao)

        Dim AchouPrimeiroDesenho As Boolean = False
        Dim Contador As Integer = 0
        Dim AnoLimit As Integer = 0
        Try
            ' Converts the last two characters of the year text to an Integer. For example, text
            ' ending in "24" gives 24. Empty or non-numeric text throws, which shows the prompt
            ' and leaves the panel empty.
            AnoLimit = Microsoft.VisualBasic.Right(ComboBoxAnoAprov.Text, 2)
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try


        Try
            'ABRE LIGAÇÂO
            Sqlconn.Open()

            'CRIA UM SQLCOMAND COM A QUERY
            Dim SQLCmd As New SqlCommand

            'DEFINE O SQL COMMAND COMO A CONEXÂO
            SQLCmd.Connection = Sqlconn

            'CRIA UMA STRING C/ A QUERY
            If CheckBoxTodosDesenhosAprov.Checked = True Then

                SQLCmd.CommandText = "SELECT TOP " & QtdACarregarAprov & " [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @StrCodCliente AND [BitFechado] = 1 AND [StrCodDesenho] Like @StrCodDesenho ORDER BY [IntIdDesenho] Desc"
            Else

                SQLCmd.CommandText = "SELECT TOP " & QtdACarregarAprov & " [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @StrCodCliente AND [BitFechado] = 1 AND [StrCodDesenho] Like @StrCodDesenho AND [IntDesenhoOrigem] = 0 ORDER BY [IntIdDesenho] Desc"

            End If
            SQLCmd.Parameters.AddWithValue("@StrCodCliente", LabelCodCliente.Text)
            ' The pattern is ScrCharEmp followed by the year number, so only codes with that
            ' prefix and year match.
            SQLCmd.Parameters.AddWithValue("@StrCodDesenho", ScrCharEmp & AnoLimit & "%")

            'CRIA UM SQLREADER
            Dim SQLRd As SqlDataReader

            'PASSA O SQLCOMMAND PARA O SQLREADER
            SQLRd = SQLCmd.ExecuteReader

            'SE TIVER ROWS
            If SQLRd.HasRows Then

                Do

                    'ENQUANTO HOUVER ROWS
                    Do While SQLRd.Read

                        Dim StrCodDesenho As String = ""

                        'VALORES RECEBIDOS
                        Try
                            StrCodDesenho = SQLRd("StrCodDesenho")
                        Catch ex As Exception

                        End Try

                        ' A suffix of "00001" marks the first design of the sequence, so there is
                        ' nothing older left to page to.
                        If Microsoft.VisualBasic.Right(StrCodDesenho, 5) = "00001" Then
                            AchouPrimeiroDesenho = True
                        End If

                        ' Overwritten on every row, so after the loop it holds the suffix of the
                        ' last row read. That is the oldest design on the page by IntIdDesenho,
                        ' and ButtonMostraMaisAprov_Click uses it as the upper bound for the next
                        ' page.
                        QtdCarregadaAprov = Microsoft.VisualBasic.Right(StrCodDesenho, 5)
                        Contador = Contador + 1

                        Dim PictureBox1 As New PictureBox
                        Dim LabelDesenho As New System.Windows.Forms.Label

                        PictureBox1.Tag = StrCodDesenho
                        PictureBox1.Width = 75
                        PictureBox1.Height = 75
                        PictureBox1.ImageLocation = getImageLocation(StrCodDesenho)
                        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                        ' At y=60 with height 15, the label is a single-line strip along the
                        ' bottom of the thumbnail (60+15=75).
                        LabelDesenho.Height = 15
                        LabelDesenho.Width = 75
                        LabelDesenho.Location = New Point(0, 60)
                        LabelDesenho.TextAlign = ContentAlignment.MiddleCenter
                        LabelDesenho.Text = StrCodDesenho
                        LabelDesenho.BorderStyle = BorderStyle.FixedSingle
                        LabelDesenho.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, 0)
                        LabelDesenho.BackColor = Color.White
                        PictureBox1.Controls.Add(LabelDesenho)
                        FlowLayoutPanelDesenhosAprv.Controls.Add(PictureBox1)
                        AddHandler PictureBox1.Click, AddressOf RespondeBotoesDesenhoProd

                    Loop
                Loop While SQLRd.NextResult
                SQLRd.Close()
            Else
                ' With no rows, the panel stays empty, and the check after the Try hides the
                ' button because Contador is 0.
                FlowLayoutPanelDesenhosAprv.Controls.Clear()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Refresh()
            Sqlconn.Close()
            ' Resets the main form's progress bar whether or not the load succeeded.
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End Try

        ' A short page means the view has no more rows. For example, with a page size of 50 and 30
        ' rows returned, the button is hidden even without finding "00001".
        If Contador < QtdACarregarAprov Then
            AchouPrimeiroDesenho = True
        End If

        ' The button is shown only when a full page came back and the first design was not among
        ' its rows.
        If AchouPrimeiroDesenho = False Then
            ButtonMostraMaisAprov.Visible = True
        Else
            ButtonMostraMaisAprov.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Appends the next page to the approval panel without clearing it. It keeps only designs whose
    ''' last five characters compare below QtdCarregadaAprov, then advances that value to the new
    ''' oldest suffix.
    ''' </summary>
    Private Sub ButtonMostraMaisAprov_Click(sender As Object, e As EventArgs) Handles ButtonMostraMaisAprov.Click

        Dim Sqlconn As New SqlConnection(Class_RstGlobais.conexao)

        Dim AchouPrimeiroDesenho As Boolean = False
        Dim Contador As Integer = 0
        Dim AnoLimit As Integer = 0
        Try
            AnoLimit = Microsoft.VisualBasic.Right(ComboBoxAnoAprov.Text, 2)
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try

        Try
            'ABRE LIGAÇÂO
            Sqlconn.Open()

            'CRIA UM SQLCOMAND COM A QUERY
            Dim SQLCmd As New SqlCommand

            'DEFINE O SQL COMMAND COMO A CONEXÂO
            SQLCmd.Connection = Sqlconn

            'CRIA UMA STRING C/ A QUERY
            SQLCmd.CommandText = "SELECT TOP " & QtdACarregarAprov & " [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @StrCodCliente AND [BitFechado] = 1 AND RIGHT([StrCodDesenho],5) < " & QtdCarregadaAprov & " AND [StrCodDesenho] Like @StrCodDesenho" & If(CheckBoxTodosDesenhosAprov.Checked = True, "", " AND [IntDesenhoOrigem] = 0") & " ORDER BY [IntIdDesenho] Desc"
            SQLCmd.Parameters.AddWithValue("@StrCodCliente", LabelCodCliente.Text)
            SQLCmd.Parameters.AddWithValue("@StrCodDesenho", ScrCharEmp & AnoLimit & "%")

            'CRIA UM SQLREADER
            Dim SQLRd As SqlDataReader

            'PASSA O SQLCOMMAND PARA O SQLREADER
            SQLRd = SQLCmd.ExecuteReader

            'SE TIVER ROWS
            If SQLRd.HasRows Then

                Do

                    'ENQUANTO HOUVER ROWS
                    Do While SQLRd.Read

                        Dim StrCodDesenho As String = ""

                        'VALORES RECEBIDOS
                        Try
                            StrCodDesenho = SQLRd("StrCodDesenho")
                        Catch ex As Exception

                        End Try

                        If Microsoft.VisualBasic.Right(StrCodDesenho, 5) = "00001" Then
                            AchouPrimeiroDesenho = True
                        End If

                        ' Moves the paging bound down to this row's suffix, so a further click
                        ' continues below the last design shown.
                        QtdCarregadaAprov = Microsoft.VisualBasic.Right(StrCodDesenho, 5)
                        Contador = Contador + 1

                        Dim PictureBox1 As New PictureBox
                        Dim LabelDesenho As New System.Windows.Forms.Label

                        PictureBox1.Tag = StrCodDesenho
                        PictureBox1.Width = 75
                        PictureBox1.Height = 75
                        PictureBox1.ImageLocation = getImageLocation(StrCodDesenho)
                        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                        LabelDesenho.Height = 15
                        LabelDesenho.Width = 75
                        LabelDesenho.Location = New Point(0, 60)
                        LabelDesenho.TextAlign = ContentAlignment.MiddleCenter
                        LabelDesenho.Text = StrCodDesenho
                        LabelDesenho.BorderStyle = BorderStyle.FixedSingle
                        LabelDesenho.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, 0)
                        LabelDesenho.BackColor = Color.White
                        PictureBox1.Controls.Add(LabelDesenho)
                        FlowLayoutPanelDesenhosAprv.Controls.Add(PictureBox1)
                        AddHandler PictureBox1.Click, AddressOf RespondeBotoesDesenhoProd

                    Loop
                Loop While SQLRd.NextResult
                SQLRd.Close()
            Else
                ' No rows left means paging is finished, so the button is hidden.
                AchouPrimeiroDesenho = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Refresh()
            Sqlconn.Close()
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End Try

        If Contador < QtdACarregarAprov Then
            AchouPrimeiroDesenho = True
        End If

        If AchouPrimeiroDesenho = False Then
            ButtonMostraMaisAprov.Visible = True
        Else
            ButtonMostraMaisAprov.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Handles a click on a design thumbnail. It loads the design's id, caderno and description,
    ''' then its ordered version, then its layers, and finally shows tab index 3.
    ''' </summary>
    Private Sub RespondeBotoesDesenhoProd(sender As Object, e As EventArgs)

        'LIMPA VERSAO
        LimpaVersao()

        'LIMPA CONTROLOS
        FlowLayoutPanelVersoes.Controls.Clear()

        'REAL SENDER
        Dim senderLabel As PictureBox = CType(sender, PictureBox)

        'VALOR CODIGO DESENHO
        LabelCodDesenho.Text = (senderLabel.Tag)
        BitAmostra = False

        PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
        ' The image is found from the code held in the thumbnail's Tag, the same way the thumbnail
        ' itself was loaded.
        PictureBoxDesenho.ImageLocation = getImageLocation(senderLabel.Tag)

        Dim Sqlconn As New SqlConnection(Class_RstGlobais.conexao)

        Try
            'ABRE LIGAÇÂO
            Sqlconn.Open()

            'CRIA UM SQLCOMAND COM A QUERY
            Dim SQLCmd As New SqlCommand

            'DEFINE O SQL COMMAND COMO A CONEXÂO
            SQLCmd.Connection = Sqlconn

            'CRIA UMA STRING C/ A QUERY
            SQLCmd.CommandText = "SELECT [IntIdDesenho],[StrDescricaoDesenho],[IntDesenhoOrigem],StrCodCaderno FROM [View_ListaDesenhosAtivos] WHERE [StrCodDesenho] = @StrCodDesenho"
            SQLCmd.Parameters.AddWithValue("@StrCodDesenho", senderLabel.Tag)

            'CRIA UM SQLREADER
            Dim SQLRd As SqlDataReader

            'PASSA O SQLCOMMAND PARA O SQLREADER
            SQLRd = SQLCmd.ExecuteReader

            ' Reads the first row without checking HasRows. If there is no row, the IntIdDesenho
            ' read throws and the handler exits. Exit Sub inside the Try still runs the Finally,
            ' so the connection is closed.
            SQLRd.Read()

            'SE TIVER ROWS
            Try
                ' LabelCodDesenho.Tag keeps the numeric design id, and the version query below
                ' filters on it.
                LabelCodDesenho.Tag = SQLRd("IntIdDesenho")
            Catch ex As Exception
                MsgBox("Erro ao carregar ID do Desenho!")
                Exit Sub
            End Try

            Try
                ' A NULL caderno or description makes the read throw, and the label is left blank
                ' instead.
                LabelCadernoEncargos.Text = SQLRd("StrCodCaderno")
            Catch ex As Exception
                LabelCadernoEncargos.Text = ""
            End Try

            Try
                LabelDescDesenho.Text = SQLRd("StrDescricaoDesenho")
            Catch ex As Exception
                LabelDescDesenho.Text = ""
            End Try

            SQLRd.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            Sqlconn.Close()
        End Try

        ' Reuses the same SqlConnection object. It was closed in the previous Finally, and a
        ' closed SqlConnection can be opened again.
        Try
            'ABRE LIGAÇÂO
            Sqlconn.Open()

            'CRIA UM SQLCOMAND COM A QUERY
            Dim SQLCmd2 As New SqlCommand

            'DEFINE O SQL COMMAND COMO A CONEXÂO
            SQLCmd2.Connection = Sqlconn

            'CRIA UMA STRING C/ A QUERY
            SQLCmd2.CommandText = "SELECT [IntIdVersao],[ChrTipo],[IntNumVersao] FROM [View_ListaVersoesDesenhoEncomendado] WHERE [IntIdDesenho] = @IntIdDesenho"
            SQLCmd2.Parameters.AddWithValue("@IntIdDesenho", LabelCodDesenho.Tag)

            'CRIA UM SQLREADER
            Dim SQLRd2 As SqlDataReader

            'PASSA O SQLCOMMAND PARA O SQLREADER
            SQLRd2 = SQLCmd2.ExecuteReader

            'SE TIVER ROWS
            If SQLRd2.HasRows Then

                'LEU A ROW
                SQLRd2.Read()

                Dim IntIdVersao As Integer = 0
                Dim ChrTipo As Char = Nothing
                Dim IntNumVersao As Integer = 0

                'VALORES RECEBIDOS
                Try
                    ' All three reads share one Try, so a failure on one field leaves that field
                    ' and the later ones at their defaults.
                    IntIdVersao = SQLRd2("IntIdVersao")
                    ChrTipo = SQLRd2("ChrTipo")
                    IntNumVersao = SQLRd2("IntNumVersao")

                Catch ex As Exception

                End Try

                LabelVersao.Tag = IntIdVersao
                LabelVersao.Text = ChrTipo & IntNumVersao

                Dim ButtonVersao As New Button

                ButtonVersao.Tag = IntIdVersao
                ButtonVersao.Text = ChrTipo & IntNumVersao
                ButtonVersao.Width = 170
                ButtonVersao.Height = 40
                ButtonVersao.BackColor = Color.Aquamarine

                SQLRd2.Close()
            Else
                ' With no ordered version, the message is shown, but layers are still loaded and
                ' the tab still switches below.
                MsgBox("Nenhuma Versão Encomendada!")
            End If

        Catch ex As Exception

        Finally
            Sqlconn.Close()
        End Try

        ' Runs after both queries whatever their outcome, because the second query's Catch is
        ' empty and does not exit.
        CarregaCamadas()

        TabControl1.SelectedIndex = 3

    End Sub

    ''' <summary>
    ''' Rebuilds the version buttons for the design id held in LabelCodDesenhoPai.Tag. Each button
    ''' is colored by status and wired to RespondeBotoesVersoes.
    ''' </summary>
    Private Sub CarregaVersoes()

        'LIMPA VERSAO
        LimpaVersao()

        'LIMPA CONTROLOS
        FlowLayoutPanelVersoes.Controls.Clear()

        Dim Sqlconn2 As New SqlConnection(Class_RstGlobais.conexao)
        Try
            'ABRE LIGAÇÂO
            Sqlconn2.Open()

            'CRIA UM SQLCOMAND COM A QUERY
            Dim SQLCmd2 As New SqlCommand

            'DEFINE O SQL COMMAND COMO A CONEXÂO
            SQLCmd2.Connection = Sqlconn2

            'CRIA UMA STRING C/ A QUERY
            SQLCmd2.CommandText = "SELECT [IntIdVersao],[ChrTipo],[IntNumVersao],[StrDescritivoVersao],[StrObsVersao],[BitVersaoAprovada],[BitVersaoEncomendada] FROM [View_ListaVersoesDesenho] WHERE [IntIdDesenho] = @IntIdDesenho"
            SQLCmd2.Parameters.AddWithValue("@IntIdDesenho", LabelCodDesenhoPai.Tag)

            'CRIA UM SQLREADER
            Dim SQLRd2 As SqlDataReader

            'PASSA O SQLCOMMAND PARA O SQLREADER
            SQLRd2 = SQLCmd2.ExecuteReader

            'SE TIVER ROWS
            If SQLRd2.HasRows Then

                Do

                    'ENQUANTO HOUVER ROWS
                    Do While SQLRd2.Read

                        Dim IntIdVersao As Integer = 0
                        Dim ChrTipo As Char = Nothing
                        Dim IntNumVersao As Integer = 0

                        Dim BitVersaoAprovada As Boolean = False
                        Dim BitVersaoEncomendada As Boolean = False
                        Dim StrDescritivoVersao As String = String.Empty

                        'VALORES RECEBIDOS
                        Try
                            ' These reads share one Try. If the description is NULL, it stays
                            ' empty while the id, type and number already read are kept.
                            IntIdVersao = SQLRd2("IntIdVersao")
                            ChrTipo = SQLRd2("ChrTipo")
                            IntNumVersao = SQLRd2("IntNumVersao")
                            StrDescritivoVersao = SQLRd2("StrDescritivoVersao")
                        Catch ex As Exception

                        End Try

                        Try
                            Dim StrObsVersao As String = SQLRd2("StrObsVersao")
                        Catch ex As Exception

                        End Try

                        Try
                            BitVersaoAprovada = SQLRd2("BitVersaoAprovada")
                        Catch ex As Exception

                        End Try

                        Try
                            BitVersaoEncomendada = SQLRd2("BitVersaoEncomendada")
                        Catch ex As Exception

                        End Try

                        Dim ButtonVersao As New Button

                        Dim newFont As New System.Drawing.Font("Microsoft Sans Serif", 12)
                        ButtonVersao.Font = newFont

                        ButtonVersao.Tag = IntIdVersao
                        ' Button text joins type, number and description. For example, "A", 2 and
                        ' "Base" give "A2 - Base".
                        ButtonVersao.Text = ChrTipo & IntNumVersao & " - " & StrDescritivoVersao
                        ButtonVersao.Width = 170
                        ButtonVersao.Height = 70

                        ' Ordered takes precedence over approved: an ordered version is green
                        ' whatever its approval. Otherwise an approved version is yellow-green and
                        ' any other version is red.
                        If BitVersaoEncomendada = True Then
                            ButtonVersao.BackColor = Color.Green
                        ElseIf BitVersaoAprovada = True Then
                            ButtonVersao.BackColor = Color.GreenYellow
                        ElseIf BitVersaoAprovada = False Then
                            ButtonVersao.BackColor = Color.Red
                        End If

                        FlowLayoutPanelVersoes.Controls.Add(ButtonVersao)
                        ' The button's Tag holds IntIdVersao, which RespondeBotoesVersoes reads
                        ' back.
                        AddHandler ButtonVersao.Click, AddressOf RespondeBotoesVersoes

                    Loop
                Loop While SQLRd2.NextResult
                SQLRd2.Close()
            Else
                MsgBox("Nenhuma Versão Criada!")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Sqlconn2.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Handles a click on a version button. It makes that version current in LabelVersao, loads its
    ''' description and finalized flag, then reloads the layers.
    ''' </summary>
    Private Sub RespondeBotoesVersoes(sender As Object, e As EventArgs)

        Dim senderLabel As Button = CType(sender, Button)

        'VALOR ID VERSAO
        LabelVersao.Tag = (senderLabel.Tag)

        'VALOR CODIGO VERSAO
        LabelVersao.Text = (senderLabel.Text)

        Dim Sqlconn2 As New SqlConnection(Class_RstGlobais.conexao)

        Dim BitVersaoFinalizada As Boolean = False

        Try
            'ABRE LIGAÇÂO
            Sqlconn2.Open()

            'CRIA UM SQLCOMAND COM A QUERY
            Dim SQLCmd2 As New SqlCommand("SELECT [StrDescritivoVersao],[BitVersaoFinalizada] FROM [View_ListaVersoes] WHERE [IntIdVersao] = @IntIdVersao", Sqlconn2)
            SQLCmd2.Parameters.AddWithValue("@IntIdVersao", senderLabel.Tag)

            'CRIA UM SQLREADER
            Dim SQLRd2 As SqlDataReader

            'PASSA O SQLCOMMAND PARA O SQLREADER
            SQLRd2 = SQLCmd2.ExecuteReader

            'RECEBE VALORES DA BASE DE DADOS
            SQLRd2.Read()

            'SE TIVER ROWS
            'VALORES RECEBIDOS

            Try
                ' If no row was read, this read throws and the label falls back to "". The same
                ' happens for the finalized flag below, which falls back to False.
                LabelObsVersao.Text = SQLRd2("StrDescritivoVersao")
            Catch ex As Exception
                LabelObsVersao.Text = ""
            End Try

            Try
                BitVersaoFinalizada = SQLRd2("BitVersaoFinalizada")
            Catch ex As Exception
                BitVersaoFinalizada = False
            End Try

            SQLRd2.Close()

        Catch ex As Exception

        Finally
            Sqlconn2.Close()
        End Try

        ' Set after the connection is closed, so it holds False whenever the query or its read
        ' failed.
        LabelObsVersao.Tag = BitVersaoFinalizada

        ' The current layer is cleared before the layers are reloaded for the newly selected
        ' version.
        LimpaCamada()
        CarregaCamadas()

        ' Switches to the same tab that RespondeBotoesDesenhoProd shows after loading a design.
        TabControl1.SelectedIndex = 3

    End Sub

End Class

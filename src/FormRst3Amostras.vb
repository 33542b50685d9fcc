' Lets the user choose a customer by code or by name, then one of that customer's active drawings,
' then a version of the drawing, and shows that version's layers as buttons on the numbered trays
' of a machine. Control moves through chained selection handlers: the customer loads the drawings,
' the drawing loads its description, image and version buttons, a version button loads the
' machines, and the chosen machine draws one button per tray. The current selection lives in
' control Tags (GroupBoxDesenho, GroupBoxVersoes, GroupBoxCamadas, TextBoxDescMaq,
' TextBoxNumOrdem, ComboBoxTpRegua) and in the BitVersaoFinalizada field. Later handlers read
' those Tags, so each level has to be selected before the next one works. Changes (reordering,
' adding dryer or glue, deleting, finalizing) go to Obj_RstDesenho, which reports failure through
' a by-reference error string, and the tray buttons are then rebuilt.
Imports BETRACEDLL

Public Class FormRst3Amostras

    'Variáveis locais
    Dim BitVersaoFinalizada As Boolean = False

    ''' <summary>
    ''' Returns the intCodigo of the customer whose strNome matches exactly, and only the first row
    ''' is read if several match. A Nothing name is sent as an empty string. The result is "0" when
    ''' no row matches, because reading the column of an unread reader throws, and also when the
    ''' connection or query fails.
    ''' </summary>
    Private Function ProcuraCodCliente(ByVal NomeCliente As String) As String
        Try
            'Cria uma conexão
            Dim MinhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
            MinhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand("SELECT [intCodigo] FROM [View_ListaClientes] WHERE [strNome] = @Nome", MinhaConnection)
            meucomando.Parameters.AddWithValue("@Nome", If(NomeCliente, ""))
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()

            ' The result of Read is not checked. With no rows, the indexer on the next lines
            ' throws and the inner Catch supplies "0".
            Datareader.Read()
            Try
                ProcuraCodCliente = Datareader("intCodigo")
            Catch ex As Exception
                ProcuraCodCliente = "0"
            End Try
            MinhaConnection.Close()
            Datareader.Close()
        Catch ex As Exception
            ProcuraCodCliente = "0"
        End Try
    End Function

    ''' <summary>
    ''' Reverse of ProcuraCodCliente: returns the strNome for an intCodigo. It falls back to the
    ''' string "0" in the same cases: no match, or a connection or query failure.
    ''' </summary>
    Private Function ProcuraNomeCliente(ByVal CodCliente As String) As String
        Try
            'Cria uma conexão
            Dim MinhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
            MinhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand("SELECT [strNome] FROM [View_ListaClientes] WHERE [intCodigo] = @CodCliente", MinhaConnection)
            meucomando.Parameters.AddWithValue("@CodCliente", If(CodCliente, ""))
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()

            Datareader.Read()
            Try
                ProcuraNomeCliente = Datareader("strNome")
            Catch ex As Exception
                ProcuraNomeCliente = "0"
            End Try
            MinhaConnection.Close()
            Datareader.Close()
        Catch ex As Exception
            ProcuraNomeCliente = "0"
        End Try
    End Function

    ''' <summary>
    ''' Load only sets Normal. Maximizing and loading the customers happen in Shown, so the window
    ''' is already on screen while the lists fill under the wait cursor.
    ''' </summary>
    Private Sub FormRstDesign_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub FormRstDesign_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Cursor.Current = Cursors.WaitCursor
        Me.WindowState = FormWindowState.Maximized
        CarregaClientes()
        ' Repaints the maximized form after the combos are filled.
        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the code combo and the name combo in the same loop, so the Nth code and the Nth name
    ''' come from the same row. The query runs twice: the first pass only counts rows, so the second
    ''' pass can show progress as a percentage on the main form's ToolStripProgressBar1.
    ''' </summary>
    Private Sub CarregaClientes()
        ComboBoxRstCodCli.Items.Clear()
        ComboBoxRstNomeCli.Items.Clear()
        Cursor.Current = Cursors.WaitCursor
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [intCodigo],[strNome] FROM [View_ListaClientes]"
            Dim regists As Integer = 0
            Dim Linha As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            While Linha.Read
                regists = regists + 1
            End While
            Linha.Close()
            Dim Counter As Integer = 1
            Linha = meucomando.ExecuteReader()
            If Linha.HasRows Then
                While Linha.Read
                    ' Counter starts at 1, so the last row gives exactly 100. Example with 3
                    ' customers: 33.33, 66.67 and 100, which become 33, 67 and 100 when assigned
                    ' to the integer Value. The HasRows check means regists is not zero when this
                    ' runs.
                    Dim percentual As Double = Counter * 100 / regists
                    FormRst0Principal.ToolStripProgressBar1.Value = percentual
                    Dim CodCli As String = ""
                    Dim NomeCli As String = ""
                    ' One Try covers both reads. If the name read fails, the code that was already
                    ' read is still added with an empty name, which keeps both lists the same
                    ' length.
                    Try
                        CodCli = Linha("intCodigo")
                        NomeCli = Linha("strNome")
                    Catch ex As Exception
                    End Try
                    ComboBoxRstCodCli.Items.Add(CodCli)
                    ComboBoxRstNomeCli.Items.Add(NomeCli)
                    Counter = Counter + 1
                End While
            End If
            Linha.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        Finally
            minhaConnection.Close()
            Cursor.Current = Cursors.Default
        End Try
        ' The progress bar goes back to 0 on the normal path as well as in the Catch.
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' The Focused check limits the cascade to user selections. When the name handler or the
    ''' Validating handlers set SelectedItem from code, this handler does nothing.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstCodCli.SelectedIndexChanged
        If ComboBoxRstCodCli.Focused Then
            If Not ComboBoxRstCodCli.Text = "" Then
                Cursor.Current = Cursors.WaitCursor
                Try
                    ' LimpaCab empties the header, drawing details and version state. The tray
                    ' panel is cleared next, and then the code text is written back from
                    ' SelectedItem.
                    LimpaCab()
                    FlowLayoutPanelCamadas.Controls.Clear()

                    ComboBoxRstCodCli.Text = ComboBoxRstCodCli.SelectedItem
                    ComboBoxRstNomeCli.Text = ""
                    ' The matching name comes from a database lookup, not from the position in the
                    ' list. The lookup gives "0" when it fails.
                    ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(ComboBoxRstCodCli.SelectedItem)
                    ' Loads the drawings for the chosen code. Focus then moves to the drawing
                    ' combo, the next step in the selection order.
                    CarregaDesenhosCliente(ComboBoxRstCodCli.SelectedItem.ToString)

                    ComboBoxRstCodDesenho.Focus()
                    ' The old drawing's description, image and version buttons are cleared again
                    ' after the new drawing list is in place.
                    LimpaDadosDesenho()
                    LimpaVersao()
                Catch ex As Exception
                Finally
                    Cursor.Current = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the code handler. The name is looked up to get the code, the code combo is set
    ''' from it, and the drawings are loaded from the code combo's text. Any exception in the chain
    ''' is discarded and only the cursor is restored.
    ''' </summary>
    Private Sub ComboBoxRstNomeCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstNomeCli.SelectedIndexChanged
        If ComboBoxRstNomeCli.Focused Then
            If Not ComboBoxRstNomeCli.Text = "" Then
                Cursor.Current = Cursors.WaitCursor
                Try
                    LimpaCab()
                    FlowLayoutPanelCamadas.Controls.Clear()

                    ComboBoxRstNomeCli.Text = ComboBoxRstNomeCli.SelectedItem
                    ComboBoxRstCodCli.Text = ""
                    ComboBoxRstCodCli.SelectedItem = ProcuraCodCliente(ComboBoxRstNomeCli.SelectedItem)
                    ' The code combo's Text is read here. The two lines above have just emptied it
                    ' and then set SelectedItem to the looked-up code.
                    CarregaDesenhosCliente(ComboBoxRstCodCli.Text)

                    LimpaDadosDesenho()
                    LimpaVersao()
                Catch ex As Exception
                Finally
                    Cursor.Current = Cursors.Default
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lists the active drawings of one customer whose code starts with
    ''' Class_RstGlobais.ScrCharEmp, newest first by descending IntIdDesenho. For example, a prefix
    ''' "X" becomes the LIKE pattern "X%". It uses the same count-then-read two-pass progress
    ''' reporting as CarregaClientes.
    ''' </summary>
    Private Sub CarregaDesenhosCliente(ByVal CodCli As String)
        ComboBoxRstCodDesenho.Items.Clear()

        Cursor.Current = Cursors.WaitCursor

        'Cria uma conexão
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @CodCli AND StrCodDesenho Like @PrefixoDesenho ORDER BY [IntIdDesenho] Desc"
            meucomando.Parameters.AddWithValue("@CodCli", If(CodCli, ""))
            meucomando.Parameters.AddWithValue("@PrefixoDesenho", Class_RstGlobais.ScrCharEmp & "%")
            Dim regists As Integer = 0
            Dim Linha As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            While Linha.Read
                regists = regists + 1
            End While
            Linha.Close()
            Dim Counter As Integer = 1
            Linha = meucomando.ExecuteReader()
            ' With no matching drawings, the combo is emptied and disabled so no drawing handler
            ' can run, and the user is told.
            If Linha.HasRows Then
                While Linha.Read
                    Dim percentual As Double = Counter * 100 / regists
                    FormRst0Principal.ToolStripProgressBar1.Value = percentual
                    Dim CodDesenho As String = ""
                    Try
                        ' A null drawing code still adds an empty item, so the count of items
                        ' matches the count of rows.
                        CodDesenho = Linha("StrCodDesenho")
                    Catch ex As Exception
                    End Try
                    ComboBoxRstCodDesenho.Items.Add(CodDesenho)
                    Counter = Counter + 1
                End While
                ComboBoxRstCodDesenho.Enabled = True
            Else
                ComboBoxRstCodDesenho.Items.Clear()
                ComboBoxRstCodDesenho.Enabled = False
                MsgBox("Nenhum Desenho Encontrado!")
            End If
            Linha.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        Finally
            Cursor.Current = Cursors.Default
            minhaConnection.Close()
        End Try
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Runs only for user selections (Focused). LimpaVersao runs first, so the previous drawing's
    ''' version buttons and trays are gone before the new data loads.
    ''' </summary>
    Private Sub ComboBoxRstCodDesenho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstCodDesenho.SelectedIndexChanged
        If ComboBoxRstCodDesenho.Focused Then
            LimpaVersao()
            Cursor.Current = Cursors.WaitCursor

            'Cria uma conexão
            Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
            Try
                minhaConnection.Open()
                'Cria um Comando
                Dim meucomando As New SqlClient.SqlCommand
                meucomando.Connection = minhaConnection
                meucomando.CommandText = "SELECT [StrDescricaoDesenho],[StrObs] FROM [View_ListaDesenhosAtivos] WHERE [StrCodDesenho] = @CodDesenho"
                meucomando.Parameters.AddWithValue("@CodDesenho", Convert.ToString(ComboBoxRstCodDesenho.SelectedItem))
                'Cria um dataReader
                Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
                Datareader.Read()
                ' Description and observation share one Try. A null description skips both
                ' assignments, while a null observation keeps the description that was already
                ' set.
                Try
                    TextBoxRstDescDesenho.Text = Datareader.Item("StrDescricaoDesenho")
                    TextBoxRstObs.Text = Datareader.Item("StrObs")
                Catch ex As Exception
                End Try
                Datareader.Close()

                'Carrega imagem
                PictureBox1.ImageLocation = Class_RstGlobais.getImageLocation(ComboBoxRstCodDesenho.SelectedItem)
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

                ' CarregaVersoes reads the same ComboBoxRstCodDesenho.SelectedItem to find the
                ' drawing id.
                CarregaVersoes()
            Catch ex As Exception
            Finally
                Cursor.Current = Cursors.Default
                minhaConnection.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the version buttons of the selected drawing in two steps. First the drawing code is
    ''' turned into IntIdDesenho, which is stored in GroupBoxDesenho.Tag. Then every version with
    ''' that id becomes a button. The procedure is Public, and RespondeBotoesVersoes calls it again
    ''' after a click so the highlight moves to the clicked version.
    ''' </summary>
    Public Sub CarregaVersoes()
        ' Dispose removes a control from its parent's collection, so this loop ends when the panel
        ' is empty and every old button is released.
        Do While FlowLayoutPanelVersoes.Controls.Count > 0
            FlowLayoutPanelVersoes.Controls(0).Dispose()
        Loop
        Cursor.Current = Cursors.WaitCursor
        'Cria uma conexão
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [IntIdDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodDesenho] = @CodDesenho"
            meucomando.Parameters.AddWithValue("@CodDesenho", Convert.ToString(ComboBoxRstCodDesenho.SelectedItem))
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            Datareader.Read()
            Try
                GroupBoxDesenho.Tag = Datareader.Item("IntIdDesenho")
            Catch ex As Exception
                ' When the drawing id cannot be read, the procedure stops here. Exit Sub still
                ' runs the outer Finally, which closes the connection, but the cursor is reset by
                ' hand because the second block is never reached.
                MsgBox("Erro ao carregar ID do Desenho!")
                Cursor.Current = Cursors.Default
                Exit Sub
            End Try
            Datareader.Close()
        Catch ex As Exception
            LimpaVersao()
        Finally
            minhaConnection.Close()
        End Try

        ' The same SqlConnection object is reopened. A closed SqlConnection can be opened again
        ' with its connection string.
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [IntIdVersao],[ChrTipo],[IntNumVersao],[BitVersaoFinalizada] FROM [View_ListaVersoesDesenho] WHERE [IntIdDesenho] = @IdDesenho"
            meucomando.Parameters.AddWithValue("@IdDesenho", GroupBoxDesenho.Tag)
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            If Datareader.HasRows Then
                While Datareader.Read
                    ' Defaults used when the id, type or number columns are null: id 0, an empty
                    ' Char, number 0.
                    Dim VersaoId As Integer = 0, VersaoTipo As Char = Nothing, VersaoNum As Integer = 0, VersFinalizada As Boolean = Nothing
                    'Verifica Id da versão
                    Try
                        VersaoId = Datareader.Item("IntIdVersao")
                        VersaoTipo = Datareader.Item("ChrTipo")
                        VersaoNum = Datareader.Item("IntNumVersao")
                    Catch ex As Exception
                    End Try
                    'Verifica se e versao finalizada
                    Try
                        VersFinalizada = Datareader.Item("BitVersaoFinalizada")
                    Catch ex As Exception
                        VersFinalizada = False
                    End Try
                    'Cria botao
                    Dim NewButton As New Button
                    NewButton.Tag = VersaoId
                    ' The label is the type character followed by the number. For example, type
                    ' "A" and number 3 give "A3".
                    NewButton.Text = VersaoTipo & VersaoNum
                    NewButton.Width = 170
                    NewButton.Height = 25
                    ' Orange marks a finalized version. The LightBlue test comes second, so the
                    ' selected version shows LightBlue even when it is finalized.
                    If VersFinalizada = True Then
                        NewButton.BackColor = Color.Orange
                    End If
                    ' GroupBoxVersoes.Tag holds the id of the selected version, or 0 after
                    ' LimpaVersao, so normally nothing is highlighted after a new drawing is
                    ' picked.
                    If NewButton.Tag = GroupBoxVersoes.Tag Then
                        NewButton.BackColor = Color.LightBlue
                    End If
                    FlowLayoutPanelVersoes.Controls.Add(NewButton)
                    ' All version buttons share one handler, which finds the version through the
                    ' button's Tag.
                    AddHandler NewButton.Click, AddressOf RespondeBotoesVersoes

                End While
            End If
            Datareader.Close()
        Catch ex As Exception
            LimpaVersao()
        Finally
            Cursor.Current = Cursors.Default
            minhaConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Selects a version. It stores the version id in GroupBoxVersoes.Tag, which ValidaGravacao,
    ''' CarregaCamadas and the edit buttons all read. It then finds whether a machine is already
    ''' assigned, reads the finalized flag, and fills the machine list. LimpaCamada runs first, so
    ''' the trays, machine text and details of the previous version are cleared before any new
    ''' query.
    ''' </summary>
    Private Sub RespondeBotoesVersoes(ByVal sender As Object, ByVal e As EventArgs)
        LimpaCamada()

        Dim BtVersao As Button = CType(sender, Button)

        GroupBoxVersoes.Tag = BtVersao.Tag
        Dim TotalCamadas As Integer = 0
        Dim StrMaq As String = ""
        Dim BitCamadasLimpas As Boolean = False

        Cursor.Current = Cursors.WaitCursor

        'Verifica se existe maquina, e se existir carrega-a
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        ' Looks for any process row of this version with a machine code. A row found means the
        ' version already has a machine, and that machine will be preselected and locked.
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [StrCodMaquina] FROM [T032_DesenhosProcesso] WHERE [StrCodMaquina] IS NOT NULL AND [IntIdVersao] = @IdVersao"
            meucomando.Parameters.AddWithValue("@IdVersao", BtVersao.Tag)
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            Datareader.Read()
            ' HasRows does not depend on the Read call above. It reports whether the query
            ' returned any row.
            If Datareader.HasRows Then
                Try
                    StrMaq = Datareader.Item("StrCodMaquina")
                Catch ex As Exception
                End Try
                ' True here means a machine row exists. The False branch is the one where the user
                ' can still pick a machine.
                BitCamadasLimpas = True
            Else
                BitCamadasLimpas = False
            End If
            Datareader.Close()
        Catch ex As Exception
        Finally
            minhaConnection.Close()
        End Try

        'Carrega estado da versão
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [BitVersaoFinalizada] FROM [View_ListaVersoesDesenho] WHERE [IntIdVersao] = @IdVersao AND [StrCodDesenho] = @CodDesenho"
            meucomando.Parameters.AddWithValue("@IdVersao", BtVersao.Tag)
            meucomando.Parameters.AddWithValue("@CodDesenho", Convert.ToString(ComboBoxRstCodDesenho.SelectedItem))
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            Datareader.Read()
            Try
                ' A null or missing flag counts as not finalized. The value goes into the form
                ' field, which the layer handlers read later.
                BitVersaoFinalizada = Datareader.Item("BitVersaoFinalizada")
            Catch ex As Exception
                BitVersaoFinalizada = False
            End Try
            Datareader.Close()
        Catch ex As Exception
        Finally
            minhaConnection.Close()
        End Try

        'Verifica se layout da versão está limpo
        If BitCamadasLimpas = False Then
            'Carrega Nº de camadas
            Try
                minhaConnection.Open()
                'Cria um Comando
                Dim meucomando As New SqlClient.SqlCommand
                meucomando.Connection = minhaConnection
                meucomando.CommandText = "SELECT [QtdCamadas] FROM [View_ListaTotalCamadasPorVersao] WHERE [IntIdVersao] = @IdVersao AND [StrCodDesenho] = @CodDesenho"
                meucomando.Parameters.AddWithValue("@IdVersao", BtVersao.Tag)
                meucomando.Parameters.AddWithValue("@CodDesenho", Convert.ToString(ComboBoxRstCodDesenho.SelectedItem))
                'Cria um dataReader
                Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
                Datareader.Read()
                Try
                    TotalCamadas = Datareader.Item("QtdCamadas")
                Catch ex As Exception
                End Try
                Datareader.Close()
            Catch ex As Exception
            Finally
                minhaConnection.Close()
            End Try

            ' CarregaVersoes disposes all version buttons, including the one that was clicked, so
            ' BtVersao must not be used after this call. All of its Tag reads happen above.
            CarregaVersoes()
            CarregaMaquina(TotalCamadas)
            ComboBoxMaq.Enabled = True
        Else
            ' Here TotalCamadas is still 0, so every machine of type 1 is listed. Setting
            ' SelectedItem then raises ComboBoxMaq_SelectedIndexChanged, which has no Focused
            ' guard and draws the trays. In the other branch no tray appears until the user picks
            ' a machine.
            CarregaVersoes()
            CarregaMaquina(TotalCamadas)
            ComboBoxMaq.SelectedItem = StrMaq
            ComboBoxMaq.Enabled = False
        End If
        ' A finalized version has its detail box, tray box and finalize button (Button1) disabled.
        If BitVersaoFinalizada = True Then
            GroupBoxDetalhes.Enabled = False
            GroupBoxTabuleiro.Enabled = False
            Button1.Enabled = False
        Else
            GroupBoxDetalhes.Enabled = True
            GroupBoxTabuleiro.Enabled = True
            Button1.Enabled = True
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the machine combo with type-1 machines that have at least QtdCamadas trays. A
    ''' QtdCamadas of 0 lets every type-1 machine through.
    ''' </summary>
    Private Sub CarregaMaquina(ByVal QtdCamadas As Integer)
        ComboBoxMaq.Items.Clear()

        Cursor.Current = Cursors.WaitCursor
        'Cria uma conexão
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand

            'Obtem modelos corretos
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [StrCodMaquina] FROM [T07_Maquinas] WHERE [intTipoMaquina] = 1 AND [IntQtdCamadas] >= @QtdCamadas"
            meucomando.Parameters.AddWithValue("@QtdCamadas", QtdCamadas)
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            If Datareader.HasRows = True Then
                While Datareader.Read
                    Dim strMaquina As String = ""
                    Try
                        strMaquina = Datareader.Item("StrCodMaquina")
                    Catch ex As Exception
                    End Try
                    ' A null machine code still adds an empty entry.
                    ComboBoxMaq.Items.Add(strMaquina)
                End While
            Else
                MsgBox("Nenhuma Máquina Criada!")
            End If
            Datareader.Close()
        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.WaitCursor
            minhaConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Draws the trays of the chosen machine and then checks the frame data of the current version.
    ''' The check only warns: 2 means a layer has no frame recorded, 1 means a duplicated frame is
    ''' not yet confirmed, and 0 shows nothing. Work can continue either way.
    ''' </summary>
    Private Sub ComboBoxMaq_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxMaq.SelectedIndexChanged

        CarregaMaqCamadas(ComboBoxMaq.SelectedItem)
        Dim Validagrav As Integer = ValidaGravacao()

        If Validagrav = 2 Then
            MsgBox("Falta gravar informações sobre os quadros desta versão." & vbNewLine & "Poderá trabalhar nela, mas no final não a conseguirá finalizar, por favor avise para a gravura preencher os dados.", , "Be-Trace")
        ElseIf Validagrav = 1 Then
            MsgBox("Falta confirmar informações sobre os quadros desta versão.", , "Be-Trace")
        End If

    End Sub

    ''' <summary>
    ''' Checks the non-deleted process rows of the current version, leaving out SECADOR and COLA
    ''' layers. It returns 2 if any row lacks frame data, otherwise 1 if a duplicated row has no
    ''' confirming user, otherwise 0. Example: one row with no frame and another duplicated and
    ''' unconfirmed gives 2, because the missing frame is checked first. If the query fails, both
    ''' flags stay True and the result is 0.
    ''' </summary>
    Private Function ValidaGravacao() As Integer
        'Primeiro Valor, Gravador ja gravou os quadros nas camadas
        'Segundo Valor, Adm tem que confirmar quadros duplicados

        Dim Val1 As Boolean = True
        Dim Val2 As Boolean = True
        ValidaGravacao = 0

        Cursor.Current = Cursors.WaitCursor

        'Confirma Quadros
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [IntIdTpQuadro],[StrUserGravura],[BitVersaoDuplicada],[StrUserAlteracaoQuadro] FROM [T032_DesenhosProcesso] WHERE [BitEliminado] IS NULL AND [IntIdVersao] = @IdVersao AND (NOT [StrCamada] = 'SECADOR' AND NOT [StrCamada] = 'COLA')"
            meucomando.Parameters.AddWithValue("@IdVersao", GroupBoxVersoes.Tag)
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()

            If Datareader.HasRows Then
                While Datareader.Read
                    Dim VersaoQuad As Integer = 0, UserGravura As String, VersaoDuplicada As Boolean = False, UserAltQuadro As String = ""
                    Try
                        VersaoQuad = Datareader.Item("IntIdTpQuadro")
                        ' The frame id and the engraving user share one Try. A null StrUserGravura
                        ' therefore also sets VersaoQuad to 0, and the row counts as missing frame
                        ' data even when its frame id was read.
                        UserGravura = Datareader.Item("StrUserGravura")
                    Catch ex As Exception
                        VersaoQuad = 0
                    End Try
                    Try
                        VersaoDuplicada = Datareader.Item("BitVersaoDuplicada")
                    Catch ex As Exception
                        VersaoDuplicada = False
                    End Try
                    Try
                        UserAltQuadro = Datareader.Item("StrUserAlteracaoQuadro")
                    Catch ex As Exception
                        UserAltQuadro = ""
                    End Try
                    If VersaoQuad = 0 Then
                        Val1 = False
                    Else
                        ' The duplicate check applies only to rows that have frame data. A
                        ' duplicated row counts as confirmed once StrUserAlteracaoQuadro is not
                        ' empty.
                        If VersaoDuplicada = True And UserAltQuadro = "" Then
                            Val2 = False
                        End If
                    End If
                End While
            End If
            Datareader.Close()
        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.WaitCursor
            minhaConnection.Close()
        End Try

        If Val1 = False Then
            ValidaGravacao = 2
        ElseIf Val2 = False Then
            ValidaGravacao = 1
        Else
            ValidaGravacao = 0
        End If
    End Function

    ''' <summary>
    ''' Reads the description and tray count of a machine and then draws the trays. The tray count
    ''' goes into TextBoxDescMaq.Tag, which ButtonGravarOrdem and Button12 use as the highest valid
    ''' tray number.
    ''' </summary>
    Private Sub CarregaMaqCamadas(ByVal Maq As String)
        Dim numTab As Integer = 0
        Cursor.Current = Cursors.WaitCursor

        'Verifica se existe maquina e se existir carrega-a
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Dim meucomando As New SqlClient.SqlCommand
        Dim Datareader As SqlClient.SqlDataReader
        Dim strDescMaq As String

        Try
            minhaConnection.Open()
            'Cria um Comando
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [StrDescricao],[IntQtdCamadas] FROM [View_ListaMaquinas] WHERE [StrCodMaquina] = @CodMaquina"
            ' SelectedItem arrives here as an Object turned into a String. Nothing is sent as an
            ' empty code, which matches no machine.
            meucomando.Parameters.AddWithValue("@CodMaquina", If(Maq, ""))
            'Cria um dataReader
            Datareader = meucomando.ExecuteReader()
            strDescMaq = ""
            If Datareader.HasRows Then
                Datareader.Read()
                Try
                    strDescMaq = Datareader.Item("StrDescricao")
                Catch ex As Exception
                End Try
                Try
                    numTab = Datareader.Item("IntQtdCamadas")
                Catch ex As Exception
                    numTab = 0
                End Try
                TextBoxDescMaq.Text = strDescMaq
            End If
            Datareader.Close()
        Catch ex As Exception
        Finally
            ' The tray count is stored in Finally, so an unknown machine or a failed query stores
            ' 0 and CarregaCamadas draws no trays.
            TextBoxDescMaq.Tag = numTab
            Cursor.Current = Cursors.Default
            minhaConnection.Close()
            Datareader = Nothing
            meucomando = Nothing
            minhaConnection = Nothing
        End Try

        CarregaCamadas(TextBoxDescMaq.Tag)
    End Sub

    ''' <summary>
    ''' Draws one button per tray, from 1 to NumTabuleiros, with one query per tray for the process
    ''' at that order in the current version. A tray with a process gets a button tagged with
    ''' IntIdProcesso and handled by RespondeBotoesCamadas. An empty tray gets a plain numbered
    ''' button handled by RespondeBotoesSemCamada. Example: 3 trays with processes at orders 1 and 3
    ''' give a layer button, an empty "2" button, and another layer button.
    ''' </summary>
    Private Sub CarregaCamadas(ByVal NumTabuleiros As Integer)
        Dim numTab As Integer = NumTabuleiros
        ' Disposes each old button and also its Font, because every button gets its own new Font
        ' below. A font that is the panel's own font is left alone, since a control that never set
        ' a font reports its parent's font.
        Do While FlowLayoutPanelCamadas.Controls.Count > 0
            Dim CtrlAntigo As Control = FlowLayoutPanelCamadas.Controls(0)
            Dim FonteAntiga As Font = CtrlAntigo.Font
            CtrlAntigo.Dispose()
            If Not FonteAntiga Is FlowLayoutPanelCamadas.Font Then FonteAntiga.Dispose()
        Loop
        Cursor.Current = Cursors.WaitCursor

        For Counts2 = 1 To numTab

            Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
            Dim meucomando As New SqlClient.SqlCommand
            Dim Datareader As SqlClient.SqlDataReader
            Try
                minhaConnection.Open()
                'Cria um Comando
                meucomando.Connection = minhaConnection
                meucomando.CommandText = "SELECT [IntIdProcesso],[StrCamada],[IntNumOrdem],[StrWebCode],[IntTpRegua] FROM [View_ListaProcessosVersoes] WHERE [BitEliminado] IS NULL AND [IntIdVersao] = @IdVersao AND [IntNumOrdem] = @NumOrdem"
                meucomando.Parameters.AddWithValue("@IdVersao", GroupBoxVersoes.Tag)
                meucomando.Parameters.AddWithValue("@NumOrdem", Counts2)
                'Cria um dataReader
                Datareader = meucomando.ExecuteReader()

                If Datareader.HasRows Then
                    Datareader.Read()
                    ' Id, layer name and order share one Try, so a null in an earlier column
                    ' leaves the later ones at their defaults.
                    Dim Idreg As Integer = 0, NomeCam As String = "", NumOrd As Integer = 0, CorCamd As String = "", TpRegua As Integer = 0
                    Try
                        Idreg = Datareader.Item("IntIdProcesso")
                        NomeCam = Datareader.Item("StrCamada")
                        NumOrd = Datareader.Item("IntNumOrdem")
                    Catch ex As Exception
                    End Try
                    Try
                        CorCamd = Datareader.Item("StrWebCode")
                    Catch ex As Exception
                        ' A missing colour becomes "#E6E6E6". The ink-button code below treats
                        ' that exact string as the marker for showing the error image instead of a
                        ' background colour.
                        CorCamd = "#E6E6E6"
                    End Try
                    Try
                        TpRegua = Datareader.Item("IntTpRegua")
                    Catch ex As Exception
                        TpRegua = 0
                    End Try

                    'Cria botao com dados
                    Dim NewButton As New Button
                    NewButton.Tag = Idreg
                    NewButton.Width = 75
                    NewButton.Height = 75
                    NewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    ' SECADOR and COLA buttons show only the order number. RespondeBotoesCamadas
                    ' depends on this: their text converts with CInt, while "order-name" text does
                    ' not.
                    If NomeCam = "SECADOR" Then
                        NewButton.Text = NumOrd
                        NewButton.BackgroundImage = My.Resources.Secador
                        NewButton.BackgroundImageLayout = ImageLayout.Zoom
                        NewButton.BackColor = Color.White
                        Dim x As Font = New Font("Verdana", 14, FontStyle.Bold)
                        NewButton.Font = x
                    ElseIf NomeCam = "COLA" Then
                        NewButton.Text = NumOrd
                        NewButton.BackgroundImageLayout = ImageLayout.Zoom
                        NewButton.BackColor = Color.Chocolate
                        Dim x As Font = New Font("Verdana", 14, FontStyle.Bold)
                        NewButton.Font = x
                    Else
                        NewButton.Text = NumOrd & "-" & NomeCam
                        NewButton.BackgroundImage = My.Resources.Tinta
                        NewButton.BackgroundImageLayout = ImageLayout.Zoom
                        If CorCamd = "#E6E6E6" Then
                            NewButton.BackgroundImage = My.Resources.ErrorImage
                        Else
                            NewButton.BackColor = System.Drawing.ColorTranslator.FromHtml(CorCamd)
                        End If
                        NewButton.ForeColor = Color.White
                        Dim x As Font = New Font("Verdana", 8, FontStyle.Regular)
                        NewButton.TextAlign = ContentAlignment.TopCenter
                        NewButton.Font = x
                        ' The border is green when the layer has a non-zero IntTpRegua, and black
                        ' when it is 0 or null.
                        If TpRegua = 0 Then
                            NewButton.FlatAppearance.BorderColor = Color.Black
                        Else
                            NewButton.FlatAppearance.BorderColor = Color.ForestGreen
                        End If
                        NewButton.FlatAppearance.BorderSize = 3
                    End If

                    FlowLayoutPanelCamadas.Controls.Add(NewButton)
                    AddHandler NewButton.Click, AddressOf RespondeBotoesCamadas
                Else
                    'Cria botao sem dados
                    Dim NewButton As New Button
                    ' The tray number becomes the button text. The button has no Tag, and
                    ' RespondeBotoesSemCamada reads the number back from the text.
                    NewButton.Text = Counts2
                    NewButton.Width = 75
                    NewButton.Height = 75
                    Dim x As Font = New Font("Verdana", 14, FontStyle.Bold)
                    NewButton.Font = x
                    NewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    NewButton.BackColor = Color.White
                    FlowLayoutPanelCamadas.Controls.Add(NewButton)
                    AddHandler NewButton.Click, AddressOf RespondeBotoesSemCamada
                End If
                Datareader.Close()
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            Finally
                Cursor.Current = Cursors.Default
                minhaConnection.Close()
                Datareader = Nothing
                meucomando = Nothing
                minhaConnection = Nothing
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Refills the ruler-type combo from T037_TiposRegua. It runs on every layer click and every
    ''' time the list drops down. Clearing the items also drops the current selection.
    ''' </summary>
    Private Sub CarregaReguas()
        ComboBoxTpRegua.Items.Clear()
        Cursor.Current = Cursors.WaitCursor
        'Cria uma conexão
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand

            'Obtem modelos corretos
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [StrCodTpRegua] FROM [T037_TiposRegua]"
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            If Datareader.HasRows = True Then
                While Datareader.Read
                    Dim strMaquina As String = ""
                    Try
                        strMaquina = Datareader.Item("StrCodTpRegua")
                    Catch ex As Exception
                    End Try
                    ComboBoxTpRegua.Items.Add(strMaquina)
                End While
            Else
                MsgBox("Nenhuma Régua Criada!")
            End If
            Datareader.Close()
        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.Default
            minhaConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads one layer's details into the detail box. The layer is identified by the process id in
    ''' the clicked button's Tag, which is copied to GroupBoxCamadas.Tag for later saves, deletes
    ''' and moves. It runs CarregaReguas before the stored ruler is selected further down, so that
    ''' value is in the list.
    ''' </summary>
    Private Sub RespondeBotoesCamadas(ByVal sender As Object, ByVal e As EventArgs)
        LimpaDetalhes()
        CarregaReguas()

        ButtonGravarOrdem.Visible = True
        ButtonDelete.Visible = True
        ButtonAddSecador.Visible = False
        ButtonAddCola.Visible = False
        LabelRst2.Visible = False
        LabelRst3.Visible = False
        ComboBoxTpRegua.Visible = False
        TextBoxQtdRecladas.Visible = False
        TextBoxNumOrdem.ReadOnly = False
        GroupBoxTabuleiro.Enabled = True

        Dim BtCamada As Button = CType(sender, Button)

        GroupBoxCamadas.Tag = BtCamada.Tag

        Dim bitcamadasim As Boolean = True
        ' The text converts to an integer only for SECADOR and COLA buttons (for example "4"). Ink
        ' buttons such as "4-NAME" throw, which sets bitcamadasim to False.
        Try
            Dim ordemCamada As Integer = CInt(BtCamada.Text)
        Catch ex2 As Exception
            bitcamadasim = False
        End Try

        Cursor.Current = Cursors.WaitCursor
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando As New SqlClient.SqlCommand
            meucomando.Connection = minhaConnection
            meucomando.CommandText = "SELECT [StrObsDesenho],[StrObsVersao],[StrCamada],[IntIdTpQuadro],[StrCodTpQuadro],[StrDescTpQuadro],[StrObsQuadro],[StrCodTpRegua],[IntQtdRecladas],[IntNumOrdem] FROM [View_ListaProcessos] WHERE [IntIdProcesso] = @IdProcesso"
            meucomando.Parameters.AddWithValue("@IdProcesso", BtCamada.Tag)
            'Cria um dataReader
            Dim Datareader As SqlClient.SqlDataReader = meucomando.ExecuteReader()
            Dim StrNomeCam As String = ""
            Dim NumOrdem As Integer = 0
            Dim IdQuad As Integer = 0
            Dim CodQuad As String = ""
            Dim NomeQuad As String = ""
            Dim QtdRecl As Integer = 0
            Dim TpReg As String = ""
            Dim StrObs As String = ""
            Dim StrObsDesenho As String = ""
            Datareader.Read()
            Try
                StrNomeCam = Datareader.Item("StrCamada")
            Catch ex As Exception
            End Try
            Try
                NumOrdem = Datareader.Item("IntNumOrdem")
            Catch ex As Exception
            End Try
            Try
                IdQuad = Datareader.Item("IntIdTpQuadro")
            Catch ex As Exception
            End Try
            Try
                CodQuad = Datareader.Item("StrCodTpQuadro")
            Catch ex As Exception
            End Try
            Try
                NomeQuad = Datareader.Item("StrDescTpQuadro")
            Catch ex As Exception
            End Try
            Try
                TpReg = Datareader.Item("StrCodTpRegua")
            Catch ex As Exception
            End Try
            Try
                QtdRecl = Datareader.Item("IntQtdRecladas")
            Catch ex As Exception
            End Try
            Try
                StrObs = Datareader.Item("StrObsVersao")
            Catch ex As Exception
                StrObs = ""
            End Try
            ' Builds the observation text: the version note prefixed "- Versão: " and the frame
            ' note prefixed "- Quadro: ". When both exist they go on separate lines, and when only
            ' one exists it stands alone.
            If Not StrObs = "" Then
                StrObsDesenho = "- Versão: " & StrObs
                StrObs = ""
            End If
            Try
                StrObs = Datareader.Item("StrObsQuadro")
            Catch ex As Exception
                StrObs = ""
            End Try
            If Not StrObs = "" Then
                If StrObsDesenho = "" Then
                    StrObsDesenho = "- Quadro: " & StrObs
                Else
                    StrObsDesenho = StrObsDesenho & vbNewLine & "- Quadro: " & StrObs
                End If
                StrObs = ""
            End If


            LabelCamada.Text = StrNomeCam
            ' The Tag keeps the order as loaded, so ButtonGravarOrdem can tell whether the user
            ' typed a different one.
            TextBoxNumOrdem.Tag = NumOrdem
            TextBoxNumOrdem.Text = NumOrdem

            ' Ink layers get frame, ruler, re-clad count and notes shown, and Delete hidden.
            ' SECADOR and COLA layers keep only the order field and Delete.
            If bitcamadasim = False Then
                TextBoxObs.Text = StrObsDesenho
                ComboBoxTpRegua.SelectedItem = TpReg
                LabelQuadro.Text = CodQuad & "-" & NomeQuad
                LabelQuadro.Tag = IdQuad
                TextBoxQtdRecladas.Text = QtdRecl
                LabelRst2.Visible = True
                LabelRst3.Visible = True
                ComboBoxTpRegua.Visible = True
                TextBoxQtdRecladas.Visible = True
                ButtonDelete.Visible = False
            End If

            Datareader.Close()
        Catch ex As Exception
        Finally
            Cursor.Current = Cursors.Default
            minhaConnection.Close()
        End Try
        If BitVersaoFinalizada = True Then
            GroupBoxDetalhes.Enabled = False
            GroupBoxTabuleiro.Enabled = False
        Else
            GroupBoxDetalhes.Enabled = True
            GroupBoxTabuleiro.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles an empty tray. GroupBoxCamadas.Tag becomes 0, meaning no process, and the tray
    ''' number is copied into a read-only order box. Only the add-dryer and add-glue buttons are
    ''' offered.
    ''' </summary>
    Private Sub RespondeBotoesSemCamada(ByVal sender As Object, ByVal e As EventArgs)
        LimpaDetalhes()
        ButtonGravarOrdem.Visible = False
        ButtonDelete.Visible = False
        ButtonAddSecador.Visible = True
        ButtonAddCola.Visible = True
        LabelRst2.Visible = False
        LabelRst3.Visible = False
        ComboBoxTpRegua.Visible = False
        TextBoxQtdRecladas.Visible = False
        TextBoxNumOrdem.ReadOnly = True
        GroupBoxTabuleiro.Enabled = True
        Dim BtCamada As Button = CType(sender, Button)
        GroupBoxCamadas.Tag = 0
        TextBoxNumOrdem.Tag = BtCamada.Text
        TextBoxNumOrdem.Text = BtCamada.Text

        If BitVersaoFinalizada = True Then
            GroupBoxDetalhes.Enabled = False
            GroupBoxTabuleiro.Enabled = False
        Else
            GroupBoxDetalhes.Enabled = True
            GroupBoxTabuleiro.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves a layer's edits. The machine combo is locked first. The typed order must not exceed
    ''' the tray count in TextBoxDescMaq.Tag: for example, with 6 trays, 7 is refused. Text that is
    ''' not a number makes CInt throw, which reports a validation error.
    ''' </summary>
    Private Sub ButtonGravarOrdem_Click(sender As Object, e As EventArgs) Handles ButtonGravarOrdem.Click
        ComboBoxMaq.Enabled = False
        Dim ObjDesign As New Obj_RstDesenho
        Dim ErroCodErro As String = ""
        If Not TextBoxNumOrdem.Text = "" Then
            Try
                If CInt(TextBoxNumOrdem.Text) > CInt(TextBoxDescMaq.Tag) Then
                    MsgBox("Número de tabuleiro demasiado elevado." & vbNewLine & "Número máximo: " & TextBoxDescMaq.Tag)
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Erro ao validar numero de tabuleiros." & vbNewLine & "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
                Exit Sub
            End Try
            Cursor.Current = Cursors.WaitCursor
            Try
                ' The order is rewritten only when the text differs from the order loaded into the
                ' Tag. The text and Tag are compared through late-bound string comparison.
                If Not TextBoxNumOrdem.Text = TextBoxNumOrdem.Tag Then
                    ObjDesign.AlteraOrdemCamada(GroupBoxCamadas.Tag, GroupBoxVersoes.Tag, TextBoxNumOrdem.Tag, TextBoxNumOrdem.Text, ErroCodErro)
                End If

                If ErroCodErro = "" Then
                    ' Ruler and re-clad data are saved only for ink layers. The ruler is sent as
                    ' the id held in ComboBoxTpRegua.Tag, not as the displayed code.
                    If Not LabelCamada.Text = "SECADOR" And Not LabelCamada.Text = "COLA" Then
                        ObjDesign.EditaTecnica(GroupBoxCamadas.Tag, ComboBoxTpRegua.Tag, Class_RstGlobais.GlobalUtilizador, TextBoxQtdRecladas.Text, ComboBoxMaq.SelectedItem, ErroCodErro)
                        If Not ErroCodErro = "" Then
                            MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Gravar Régua!")
                        End If
                    End If
                    ' The trays are redrawn after a save, so the buttons show the new order.
                    CarregaCamadas(TextBoxDescMaq.Tag)
                Else
                    MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Gravar Número de Tabuleiro!")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Inserts a dryer at the empty tray's number in the current version. On success the trays are
    ''' redrawn and the tray box is disabled until another tray is clicked.
    ''' </summary>
    Private Sub ButtonAddSecador_Click(sender As Object, e As EventArgs) Handles ButtonAddSecador.Click
        ComboBoxMaq.Enabled = False
        If Not TextBoxNumOrdem.Text = "" Then
            Cursor.Current = Cursors.WaitCursor
            Dim ObjDesign As New Obj_RstDesenho
            Dim ErroCodErro As String = ""
            Try
                ObjDesign.AdicionaSecador(GroupBoxVersoes.Tag, Class_RstGlobais.GlobalUtilizador, TextBoxNumOrdem.Text, ErroCodErro)
                If ErroCodErro = "" Then
                    CarregaCamadas(TextBoxDescMaq.Tag)
                    GroupBoxTabuleiro.Enabled = False
                Else
                    MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Adicionar Secador!")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub FormRst3Amostras_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Repaints the whole form on every resize.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Finalizes the current version after the frame check. A result of 2 refuses to finalize. A
    ''' result of 1 asks for confirmation, and OrElse means the question is asked only in that case.
    ''' A result of 0 goes straight on.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ComboBoxMaq.Enabled = True
        Cursor.Current = Cursors.WaitCursor

        'Verifica quadros
        Dim Validagrav As Integer = ValidaGravacao()
        If Validagrav = 2 Then
            MsgBox("Falta gravar informações sobre os quadros desta versão." & vbNewLine & "Impossível finalizar versão.", MsgBoxStyle.Critical, "Be-Trace")
        ElseIf Validagrav <> 1 OrElse MsgBox("Falta confirmar informações sobre os quadros desta versão." & vbNewLine & "Deseja continuar?.", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then

            Dim ObjDesign As New Obj_RstDesenho
            Dim ErroCodErro As String = ""
            Try
                ObjDesign.FinalizaVersao(GroupBoxVersoes.Tag, Class_RstGlobais.GlobalUtilizador, ErroCodErro)
                If ErroCodErro = "" Then
                    ' After success, the trays and details are cleared and the field is set. The
                    ' version buttons are not rebuilt here, so the orange mark appears the next
                    ' time CarregaVersoes runs.
                    LimpaCamada()
                    BitVersaoFinalizada = True
                Else
                    MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Finalizar Versão!")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Top of the clearing chain. Each level clears its own controls and calls the level below:
    ''' header, then drawing data, then version, then layer, then details.
    ''' </summary>
    Private Sub LimpaCab()
        ComboBoxRstCodCli.Text = ""
        ComboBoxRstNomeCli.Text = ""
        ComboBoxRstCodDesenho.SelectedItem = Nothing

        LimpaDadosDesenho()
        LimpaVersao()
    End Sub

    Private Sub LimpaDadosDesenho()
        TextBoxRstDescDesenho.Text = ""
        TextBoxRstObs.Text = ""
        PictureBox1.Image = Nothing
    End Sub

    Private Sub LimpaVersao()
        ' A Tag of 0 means no version is selected. CarregaVersoes compares button Tags against it
        ' to choose the highlight.
        GroupBoxVersoes.Tag = 0
        FlowLayoutPanelVersoes.Controls.Clear()
        LimpaCamada()
    End Sub

    Private Sub LimpaCamada()
        GroupBoxCamadas.Tag = 0
        FlowLayoutPanelCamadas.Controls.Clear()
        ComboBoxMaq.Text = ""
        TextBoxDescMaq.Text = ""
        ' A tray count of 0 here makes any later CarregaCamadas(TextBoxDescMaq.Tag) draw nothing
        ' until a machine is chosen again.
        TextBoxDescMaq.Tag = 0
        LimpaDetalhes()
    End Sub

    Private Sub LimpaDetalhes()
        LabelCamada.Text = ""
        LabelQuadro.Text = ""
        TextBoxObs.Text = ""
        TextBoxNumOrdem.Text = ""
        ComboBoxTpRegua.Text = ""
        TextBoxQtdRecladas.Text = ""
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        LimpaCab()
    End Sub

    ''' <summary>
    ''' Turns the chosen ruler code into its IntTpRegua id and stores it in the combo's Tag, which
    ''' ButtonGravarOrdem passes to EditaTecnica. The Tag is 0 when the code is not found or the
    ''' query fails.
    ''' </summary>
    Private Sub ComboBoxTpRegua_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxTpRegua.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor
        'Cria uma conexão
        Dim minhaConnection As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            minhaConnection.Open()
            'Cria um Comando
            Dim meucomando1 As New SqlClient.SqlCommand
            meucomando1.Connection = minhaConnection
            meucomando1.CommandText = "SELECT [IntTpRegua] FROM [T037_TiposRegua] WHERE [StrCodTpRegua] = @CodTpRegua"
            meucomando1.Parameters.AddWithValue("@CodTpRegua", Convert.ToString(ComboBoxTpRegua.SelectedItem))
            'Cria um dataReader
            Dim datareader1 As SqlClient.SqlDataReader = meucomando1.ExecuteReader()
            If datareader1.HasRows Then
                datareader1.Read()
                Dim TpRegua As Integer = 0
                Try
                    TpRegua = datareader1.Item("IntTpRegua")
                Catch ex As Exception
                End Try
                ComboBoxTpRegua.Tag = TpRegua
            Else
                ComboBoxTpRegua.Tag = 0
            End If
            datareader1.Close()

        Catch ex As Exception
            ComboBoxTpRegua.Tag = 0
        Finally
            Cursor.Current = Cursors.Default
            minhaConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ButtonAddSecador_Click, but adds a glue layer at the empty tray's number.
    ''' </summary>
    Private Sub ButtonAddCola_Click(sender As Object, e As EventArgs) Handles ButtonAddCola.Click
        ComboBoxMaq.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Dim ObjDesign As New Obj_RstDesenho
        Dim ErroCodErro As String = ""
        If Not TextBoxNumOrdem.Text = "" Then
            Try
                ObjDesign.AdicionaCola(GroupBoxVersoes.Tag, Class_RstGlobais.GlobalUtilizador, TextBoxNumOrdem.Text, ErroCodErro)
                If ErroCodErro = "" Then
                    CarregaCamadas(TextBoxDescMaq.Tag)
                    GroupBoxTabuleiro.Enabled = False
                Else
                    MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Adicionar Cola!")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        Cursor.Current = Cursors.WaitCursor
        Dim ObjDesign As New Obj_RstDesenho
        Dim ErroCodErro As String = ""
        ' Deleting is allowed only for SECADOR and COLA layers, as shown in LabelCamada. The
        ' process is found through GroupBoxCamadas.Tag.
        If LabelCamada.Text = "SECADOR" Or LabelCamada.Text = "COLA" Then
            ObjDesign.EliminaCamada(GroupBoxCamadas.Tag, Class_RstGlobais.GlobalUtilizador, False, ErroCodErro)
            If ErroCodErro = "" Then
                CarregaCamadas(TextBoxDescMaq.Tag)
                GroupBoxTabuleiro.Enabled = False
            Else
                MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Adicionar Cola!")
            End If
        Else
            MsgBox("Apenas possui privilégios para eliminar cola ou secador.", , "Be-Trace")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs when the code combo loses focus. The typed text must equal the selected item.
    ''' Otherwise, or if the check or lookup throws, the customer, drawing and version state are all
    ''' cleared. On a match, the name combo is resynchronized from the database.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ComboBoxRstCodCli.Validating
        Try
            If Not ComboBoxRstCodCli.Text = ComboBoxRstCodCli.SelectedItem Then
                MsgBox("Erro ao ler código do cliente!", MsgBoxStyle.Exclamation, "Be-Trace")
                ComboBoxRstCodCli.Text = ""
                ComboBoxRstCodCli.SelectedItem = Nothing
                ComboBoxRstNomeCli.Text = ""
                ComboBoxRstNomeCli.SelectedItem = Nothing
                ComboBoxRstCodDesenho.Text = ""
                FlowLayoutPanelVersoes.Controls.Clear()
                LimpaDadosDesenho()
                LimpaVersao()
            Else
                ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(ComboBoxRstCodCli.SelectedItem)
            End If
        Catch ex As Exception
            MsgBox("Erro ao ler código do cliente!", MsgBoxStyle.Exclamation, "Be-Trace")
            ComboBoxRstCodCli.Text = ""
            ComboBoxRstCodCli.SelectedItem = Nothing
            ComboBoxRstNomeCli.Text = ""
            ComboBoxRstNomeCli.SelectedItem = Nothing
            ComboBoxRstCodDesenho.Text = ""
            FlowLayoutPanelVersoes.Controls.Clear()
            LimpaDadosDesenho()
            LimpaVersao()
            Exit Sub
        End Try
    End Sub

    Private Sub ComboBoxRstCodCli_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxRstCodCli.KeyDown
        ' Enter or Tab moves focus to the drawing combo, which raises the customer combo's
        ' Validating event.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ComboBoxRstCodDesenho.Focus()
        End If
    End Sub

    Private Sub ComboBoxRstNomeCli_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxRstNomeCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ComboBoxRstCodDesenho.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same as the code check, but the comparison ignores case through ToUpper. With nothing
    ''' selected, SelectedItem.ToString throws, and the Catch shows the message and clears
    ''' everything.
    ''' </summary>
    Private Sub ComboBoxRstNomeCli_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ComboBoxRstNomeCli.Validating
        Try
            If Not ComboBoxRstNomeCli.Text.ToUpper = ComboBoxRstNomeCli.SelectedItem.ToString.ToUpper Then
                MsgBox("Erro ao ler nome do cliente!", MsgBoxStyle.Exclamation, "Be-Trace")
                ComboBoxRstNomeCli.Text = ""
                ComboBoxRstNomeCli.SelectedItem = Nothing
                ComboBoxRstCodCli.Text = ""
                ComboBoxRstCodCli.SelectedItem = Nothing
                ComboBoxRstCodDesenho.Text = ""
                FlowLayoutPanelVersoes.Controls.Clear()
                LimpaDadosDesenho()
                LimpaVersao()
            Else
                ComboBoxRstCodCli.SelectedItem = ProcuraCodCliente(ComboBoxRstNomeCli.SelectedItem)
            End If
        Catch ex As Exception
            MsgBox("Erro ao ler nome do cliente!", MsgBoxStyle.Exclamation, "Be-Trace")
            ComboBoxRstNomeCli.Text = ""
            ComboBoxRstNomeCli.SelectedItem = Nothing
            ComboBoxRstCodCli.Text = ""
            ComboBoxRstCodCli.SelectedItem = Nothing
            ComboBoxRstCodDesenho.Text = ""
            FlowLayoutPanelVersoes.Controls.Clear()
            LimpaDadosDesenho()
            LimpaVersao()
            Exit Sub
        End Try
    End Sub

    Private Sub ComboBoxTpRegua_DropDown(sender As Object, e As EventArgs) Handles ComboBoxTpRegua.DropDown
        ' Reloads the ruler types each time the list opens.
        CarregaReguas()
    End Sub

    ''' <summary>
    ''' Moves the selected layer down one tray. It refuses when no layer is selected
    ''' (GroupBoxCamadas.Tag of 0 also covers empty trays), when the order is not a number, or when
    ''' the layer is already on the last tray. For example, tray 3 of 6 becomes 4, and the text and
    ''' Tag are both updated so a later save does not see a change.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim ObjDesign As New Obj_RstDesenho
        Dim ErroCodErro As String = ""
        If TextBoxNumOrdem.Text = "" OrElse GroupBoxCamadas.Tag = 0 Then
            MsgBox("Selecione um tabuleiro.")
            Exit Sub
        ElseIf Not Integer.TryParse(TextBoxNumOrdem.Text, Nothing) Then
            MsgBox("Número de tabuleiro inválido.")
            Exit Sub
        ElseIf CInt(TextBoxNumOrdem.Text) = CInt(TextBoxDescMaq.Tag) Then
            MsgBox("Camada já se encontra na ultima posição.")
            Exit Sub
        Else
            ComboBoxMaq.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Try
                ObjDesign.AlteraOrdemCamada(GroupBoxCamadas.Tag, GroupBoxVersoes.Tag, TextBoxNumOrdem.Text, CInt(TextBoxNumOrdem.Text) + 1, ErroCodErro)
                If ErroCodErro = "" Then
                    TextBoxNumOrdem.Text = CInt(TextBoxNumOrdem.Text) + 1
                    TextBoxNumOrdem.Tag = CInt(TextBoxNumOrdem.Text)
                    CarregaCamadas(TextBoxDescMaq.Tag)
                Else
                    MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Gravar Número de Tabuleiro!")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected layer up one tray, for example from 4 to 3. The first-position check
    ''' compares the text with "1". Non-numeric text makes CInt throw inside the Try, and the error
    ''' is reported.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim ObjDesign As New Obj_RstDesenho
        Dim ErroCodErro As String = ""
        If TextBoxNumOrdem.Text = "" OrElse GroupBoxCamadas.Tag = 0 Then
            MsgBox("Selecione um tabuleiro.")
            Exit Sub
        ElseIf TextBoxNumOrdem.Text = "1" Then
            MsgBox("Camada já se encontra na primeira posição.")
            Exit Sub
        Else
            ComboBoxMaq.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Try
                ObjDesign.AlteraOrdemCamada(GroupBoxCamadas.Tag, GroupBoxVersoes.Tag, TextBoxNumOrdem.Text, CInt(TextBoxNumOrdem.Text) - 1, ErroCodErro)
                If ErroCodErro = "" Then
                    TextBoxNumOrdem.Text = CInt(TextBoxNumOrdem.Text) - 1
                    TextBoxNumOrdem.Tag = CInt(TextBoxNumOrdem.Text)
                    CarregaCamadas(TextBoxDescMaq.Tag)
                Else
                    MsgBox(ErroCodErro, MsgBoxStyle.Critical, "Erro ao Gravar Número de Tabuleiro!")
                End If
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace)
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Opens the larger viewer only when an image is loaded, using the drawing combo's text to find
    ''' the file. The modal form is disposed after it closes, because a form shown with ShowDialog
    ''' is not disposed on closing.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim FormVisualDesenho As New FormRst3VisualizaDesenho
        If Not PictureBox1.Image Is Nothing Then
            FormVisualDesenho.PictureBox1.ImageLocation = Class_RstGlobais.getImageLocation(ComboBoxRstCodDesenho.Text)
            FormVisualDesenho.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            FormVisualDesenho.ShowDialog()
            FormVisualDesenho.Dispose()
        End If
    End Sub
End Class

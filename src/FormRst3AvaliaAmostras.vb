' Runs a Windows form for evaluating drawing versions. The user picks a client by code or by name,
' then one of that client's active drawings, and the form draws one coloured button per version of
' that drawing. Clicking a version button stores the version id in LabelRstVersao.Tag, and
' CarregaVersoes keeps the drawing id in LabelRstIdCab.Text. Every action handler reads these two
' values, and a Tag of 0 means no version is chosen. The buttons approve, reject, create, order,
' un-order, close or reopen the selection, using direct SQL and the Obj_RstDesenho, Obj_Pecas,
' Obj_EnviaEmails and Obj_Alertas objects. Several handlers then rerun CarregaVersoes so the
' button colours match the database.
Imports System.Data.SqlClient
Imports BETRACEDLL

Public Class FormRst3AvaliaAmostras

    ''' <summary>
    ''' Looks up the client code for an exact client name in View_ListaClientes and returns it as a
    ''' string. When no row matches, Read returns False and indexing the reader throws, so the inner
    ''' Catch yields "0". A connection or query failure yields "0" through the outer Catch. Callers
    ''' assign the result to ComboBoxRstCodCli.SelectedItem, so it only selects something when it
    ''' equals a code loaded by CarregaCodCliente.
    ''' </summary>
    Private Function ProcuraCodCliente(NomeCliente As String) As String

        Dim CodCli As String = ""

        Try

            Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)
            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand("SELECT [intCodigo] FROM [View_ListaClientes] WHERE [strNome] = @Nome", sqlConnectionSELECT)
            ' A Nothing name is sent as an empty string, so @Nome always has a value and the query
            ' simply finds no row.
            sqlCommandSELECT.Parameters.AddWithValue("@Nome", If(NomeCliente, String.Empty))

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            ' Only the first row is read, so if several clients share the name, the first one the
            ' view returns is used.
            sqlReaderSELECT.Read()

            Try
                CodCli = sqlReaderSELECT("intCodigo")
            Catch ex As Exception
                CodCli = "0"
            End Try

            sqlConnectionSELECT.Close()
            sqlReaderSELECT.Close()
        Catch ex As Exception
            CodCli = "0"
        End Try

        Return CodCli

    End Function
    ''' <summary>
    ''' Mirror of ProcuraCodCliente that maps a client code to its name. It returns "0" when no row
    ''' matches or the query fails. The client combo handlers use it to keep the name combo in step
    ''' with the code combo.
    ''' </summary>
    Private Function ProcuraNomeCliente(CodCliente As String) As String

        Dim NomeCli As String = ""

        Try

            Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)
            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand("SELECT [strNome] FROM [View_ListaClientes] WHERE [intCodigo] = @Codigo", sqlConnectionSELECT)
            sqlCommandSELECT.Parameters.AddWithValue("@Codigo", If(CodCliente, String.Empty))

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            sqlReaderSELECT.Read()

            Try
                NomeCli = sqlReaderSELECT("strNome")
            Catch ex As Exception
                NomeCli = "0"
            End Try

            sqlConnectionSELECT.Close()
            sqlReaderSELECT.Close()
        Catch ex As Exception
            NomeCli = "0"
        End Try

        Return NomeCli

    End Function


    ''' <summary>
    ''' Maps the description chosen in ComboBoxRstTpAlteracao back to its IntId in
    ''' T038_TiposAlteracoes. Any failure is swallowed and the Integer default 0 is returned, so the
    ''' caller gets 0 instead of an exception. This includes having no selection or no matching row.
    ''' </summary>
    Private Function GetIdTipoAlteracao() As Integer
        Dim IdTipoAlteracao As Integer
        Try

            Dim sqlconnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)
            sqlconnectionSELECT.Open()

            Dim sqlcommandSELECT As New SqlCommand
            sqlcommandSELECT.Connection = sqlconnectionSELECT

            Dim Select_string As String = "SELECT [IntId] FROM [T038_TiposAlteracoes] WHERE [StrDescricao] = @Descricao"
            sqlcommandSELECT.CommandText = Select_string
            ' Convert.ToString turns a missing selection into an empty string, which matches no
            ' description and ends in the 0 result.
            sqlcommandSELECT.Parameters.AddWithValue("@Descricao", Convert.ToString(ComboBoxRstTpAlteracao.SelectedItem))

            Dim sqlreaderSELECT As SqlDataReader = sqlcommandSELECT.ExecuteReader()

            sqlreaderSELECT.Read()

            IdTipoAlteracao = sqlreaderSELECT("IntId")

            sqlreaderSELECT.Close()

            sqlconnectionSELECT.Close()

        Catch ex As Exception

        End Try
        Return IdTipoAlteracao
    End Function


    ''' <summary>
    ''' Returns the highest version number recorded for the drawing whose id is in
    ''' LabelRstIdCab.Text, so CarregaVersoes must have filled that label first. For versions
    ''' numbered 1, 2 and 3 it returns 3. When the drawing has no rows, MAX gives NULL, the
    ''' conversion to Integer throws, and the function returns 0.
    ''' </summary>
    Private Function GetLastNumVersao() As Integer
        Dim IntUltimaVersao As Integer
        Dim sqlconnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)
        Try

            sqlconnectionSELECT.Open()

            Dim sqlcommandSELECT As New SqlCommand
            sqlcommandSELECT.Connection = sqlconnectionSELECT

            Dim Select_string As String = "SELECT MAX([IntNumVersao]) AS 'IntUltimaVersao' FROM [View_ListaTotalCamadasPorVersao] WHERE [IntIdDesenho] = @IdDesenho"
            sqlcommandSELECT.CommandText = Select_string
            sqlcommandSELECT.Parameters.AddWithValue("@IdDesenho", LabelRstIdCab.Text)

            Dim sqlreaderSELECT As SqlDataReader = sqlcommandSELECT.ExecuteReader()

            sqlreaderSELECT.Read()

            IntUltimaVersao = sqlreaderSELECT("IntUltimaVersao")

            sqlreaderSELECT.Close()

            sqlconnectionSELECT.Close()

        Catch ex As Exception

        Finally
            ' Runs on both paths, so the connection is closed even when the read throws. Calling
            ' Close again on a closed SqlConnection does nothing.
            sqlconnectionSELECT.Close()
        End Try
        Return IntUltimaVersao
    End Function

    Private Sub FormRst3AvaliaAmostras_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' The client lists load here, before the form is first shown. The window is set to Normal now
    ''' and maximised only in the Shown handler.
    ''' </summary>
    Private Sub FormRstDesign_Load(sender As Object, e As EventArgs) Handles Me.Load
        WindowState = FormWindowState.Normal
        CarregaCodCliente()
    End Sub

    Private Sub FormRstDesign_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Close()
    End Sub

    ''' <summary>
    ''' Fills the code and name combos in parallel from View_ListaClientes, so index n in one combo
    ''' belongs to index n in the other. The query runs twice: the first reader only counts the
    ''' rows, so the second pass can drive the main form's progress bar as a percentage.
    ''' </summary>
    Private Sub CarregaCodCliente()

        ComboBoxRstCodCli.Items.Clear()
        ComboBoxRstNomeCli.Items.Clear()

        Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)

        Try

            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand
            sqlCommandSELECT.Connection = sqlConnectionSELECT

            sqlCommandSELECT.CommandText = "SELECT [intCodigo],[strNome] FROM [View_ListaClientes]"


            Dim somaRows As Integer = 0
            Dim iRows As Integer = 1

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            While sqlReaderSELECT.Read()
                somaRows = somaRows + 1
            End While

            sqlReaderSELECT.Close()


            sqlReaderSELECT = sqlCommandSELECT.ExecuteReader()

            If sqlReaderSELECT.HasRows Then
                While sqlReaderSELECT.Read()

                    ' Percent climbs from 100/somaRows to 100. With 4 rows it takes 25, 50, 75 and
                    ' 100. With 3 rows it takes 33.3, 66.7 and 100, which the Integer Value
                    ' property receives as 33, 67 and 100. The HasRows check keeps somaRows above
                    ' 0 here.
                    Dim Percent As Double = (iRows * 100) / somaRows
                    FormRst0Principal.ToolStripProgressBar1.Value = Percent

                    Dim Cod As String = ""
                    Dim Nome As String = ""

                    ' If either column fails to convert, its empty default is still added below,
                    ' so both combos keep the same item count and stay aligned by index.
                    Try
                        Cod = sqlReaderSELECT("intCodigo")
                        Nome = sqlReaderSELECT("strNome")
                    Catch ex As Exception

                    End Try

                    ComboBoxRstCodCli.Items.Add(Cod)
                    ComboBoxRstNomeCli.Items.Add(Nome)

                    iRows = iRows + 1

                End While
                sqlReaderSELECT.Close()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        Finally
            sqlConnectionSELECT.Close()
        End Try

        ' The bar is reset after success and failure alike, so it never stays filled once the list
        ' is loaded.
        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' Acts only while the code combo has focus, that is, for a user's choice. The SelectedItem
    ''' change made on the name combo below raises that combo's own event, which returns at once
    ''' because the name combo is not focused. So the two handlers never call each other in a loop.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstCodCli.SelectedIndexChanged

        If ComboBoxRstCodCli.Focused Then
            If ComboBoxRstCodCli.Text <> "" Then
                Cursor.Current = Cursors.WaitCursor
                ComboBoxRstCodCli.Text = ComboBoxRstCodCli.SelectedItem
                ComboBoxRstNomeCli.Text = ""
                ' The name found for the selected code becomes the name combo's selection. A
                ' failed lookup returns "0" instead of a name.
                ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(ComboBoxRstCodCli.SelectedItem)
                ' Choosing a client reloads its drawing list and wipes the version buttons, the
                ' drawing details and the selected version. Nothing from the previous client
                ' remains on screen.
                CarregaDesenhosCliente(ComboBoxRstCodCli.SelectedItem.ToString())
                FlowLayoutPanelVersoes.Controls.Clear()
                LimpaDadosDesenho()
                LimpaVersaoInfo()
                Cursor.Current = Cursors.Default
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow as the code combo handler, driven from the name side. The code is looked up from
    ''' the name, and the drawings are loaded using the code combo's Text, which by then holds that
    ''' code.
    ''' </summary>
    Private Sub ComboBoxRstNomeCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstNomeCli.SelectedIndexChanged

        If ComboBoxRstNomeCli.Focused Then
            If ComboBoxRstNomeCli.Text <> "" Then
                Cursor.Current = Cursors.WaitCursor
                ComboBoxRstNomeCli.Text = ComboBoxRstNomeCli.SelectedItem
                ComboBoxRstCodCli.Text = ""
                ComboBoxRstCodCli.SelectedItem = ProcuraCodCliente(ComboBoxRstNomeCli.SelectedItem)
                CarregaDesenhosCliente(ComboBoxRstCodCli.Text)
                FlowLayoutPanelVersoes.Controls.Clear()
                LimpaDadosDesenho()
                LimpaVersaoInfo()
                Cursor.Current = Cursors.Default
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lists the active drawings of one client, newest first by IntIdDesenho, keeping only codes
    ''' that start with the global ScrCharEmp prefix. An empty result disables the drawing combo and
    ''' reports it, so a client without drawings leaves nothing to choose.
    ''' </summary>
    Private Sub CarregaDesenhosCliente(CodCli As String)

        ComboBoxRstCodDesenho.Items.Clear()

        Cursor.Current = Cursors.WaitCursor

        Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)

        Try
            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand()
            sqlCommandSELECT.Connection = sqlConnectionSELECT

            Dim strSelect As String
            ' The LIKE pattern is built in SQL as the parameter value followed by '%'. With a
            ' prefix of "X", the code "X123" matches and "Y123" does not.
            strSelect = "SELECT [StrCodDesenho] FROM [View_ListaDesenhosAtivos] " &
                        "WHERE [StrCodCliente] = @CodCliente " &
                        "AND StrCodDesenho Like @CharEmp + '%' " &
                        "ORDER BY [IntIdDesenho] Desc"

            sqlCommandSELECT.CommandText = strSelect
            ' A Nothing client code is sent as an empty string, so the parameter always has a
            ' value.
            sqlCommandSELECT.Parameters.AddWithValue("@CodCliente", If(CodCli, String.Empty))
            sqlCommandSELECT.Parameters.AddWithValue("@CharEmp", Convert.ToString(Class_RstGlobais.ScrCharEmp))

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            If sqlReaderSELECT.HasRows Then
                While sqlReaderSELECT.Read()
                    Dim StrCodDesenho As String = ""
                    Try
                        StrCodDesenho = sqlReaderSELECT("StrCodDesenho")
                    Catch ex As Exception

                    End Try

                    ' A row whose code fails to convert is still added, as an empty entry.
                    ComboBoxRstCodDesenho.Items.Add(StrCodDesenho)
                End While
                ' The combo is enabled only when at least one drawing was found.
                ComboBoxRstCodDesenho.Enabled = True
            Else
                ComboBoxRstCodDesenho.Items.Clear()
                ComboBoxRstCodDesenho.Enabled = False
                MsgBox("Nenhum Desenho Encontrado!")
            End If

            sqlReaderSELECT.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        Finally
            sqlConnectionSELECT.Close()
            Cursor.Current = Cursors.Default
        End Try

        FormRst0Principal.ToolStripProgressBar1.Value = 0

    End Sub

    ''' <summary>
    ''' Enables the version and evaluation group boxes only while a drawing is selected, and always
    ''' clears the previous drawing and version details. The database read below runs only for a
    ''' user's choice. It fills the description, notes and picture, then calls CarregaVersoes, which
    ''' also sets LabelRstIdCab.Text for the later actions.
    ''' </summary>
    Private Sub ComboBoxRstCodDesenho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstCodDesenho.SelectedIndexChanged

        If ComboBoxRstCodDesenho.SelectedItem = Nothing Then
            GroupBoxVersoes.Enabled = False
            GroupBoxAvalia.Enabled = False
        Else
            GroupBoxVersoes.Enabled = True
            GroupBoxAvalia.Enabled = True
        End If

        LimpaVersaoInfo()
        LimpaDadosDesenho()

        ' The focus test means that programmatic clears, such as those in the Validating handlers,
        ' only reset the boxes above and load nothing.
        If ComboBoxRstCodDesenho.Focused Then

            Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)

            Try
                Cursor.Current = Cursors.WaitCursor

                sqlConnectionSELECT.Open()

                Dim sqlCommandSELECT As New SqlCommand()
                sqlCommandSELECT.Connection = sqlConnectionSELECT
                sqlCommandSELECT.CommandText = "SELECT [StrDescricaoDesenho],[StrObs] FROM [View_ListaDesenhosAtivos] WHERE [StrCodDesenho] = @CodDesenho"
                sqlCommandSELECT.Parameters.AddWithValue("@CodDesenho", Convert.ToString(ComboBoxRstCodDesenho.SelectedItem))

                Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

                sqlReaderSELECT.Read()

                ' If the description reads but the notes column fails, the description stays and
                ' the notes box remains as LimpaDadosDesenho left it.
                Try
                    TextBoxRstDescDesenho.Text = sqlReaderSELECT("StrDescricaoDesenho")
                    TextBoxRstObs.Text = sqlReaderSELECT("StrObs")
                Catch ex As Exception
                End Try

                sqlReaderSELECT.Close()

                ' The image is loaded from the location returned for the drawing code, and Zoom
                ' keeps its proportions inside the box.
                PictureBox1.ImageLocation = Class_RstGlobais.getImageLocation(ComboBoxRstCodDesenho.SelectedItem)
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

                CarregaVersoes()

            Catch ex As Exception

            Finally
                Cursor.Current = Cursors.Default
                sqlConnectionSELECT.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the row of version buttons for the selected drawing in two steps that must keep
    ''' this order. First the drawing id is read into LabelRstIdCab.Text, then that label becomes
    ''' the parameter of the versions query. Button1, the order button, starts enabled and is
    ''' disabled as soon as any version turns out to be ordered.
    ''' </summary>
    Private Sub CarregaVersoes()

        Button1.Enabled = True

        ' Disposing a control removes it from the panel's Controls, which shifts the later
        ' indexes. The loop therefore runs from the last index down to 0, so every button is
        ' visited once.
        For i As Integer = FlowLayoutPanelVersoes.Controls.Count - 1 To 0 Step -1
            FlowLayoutPanelVersoes.Controls(i).Dispose()
        Next
        FlowLayoutPanelVersoes.Controls.Clear()

        Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)

        Cursor.Current = Cursors.WaitCursor

        Try
            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand()
            sqlCommandSELECT.Connection = sqlConnectionSELECT
            sqlCommandSELECT.CommandText = "SELECT [IntIdDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodDesenho] = @CodDesenho"
            sqlCommandSELECT.Parameters.AddWithValue("@CodDesenho", Convert.ToString(ComboBoxRstCodDesenho.SelectedItem))

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            sqlReaderSELECT.Read()

            Try
                ' This label holds the drawing id used by GetLastNumVersao and by the add-version,
                ' order, un-order, close and reopen actions.
                LabelRstIdCab.Text = sqlReaderSELECT("IntIdDesenho")
            Catch ex As Exception
                MsgBox("Erro ao carregar Desenho!", MsgBoxStyle.Information, "Be-Trace")
                Cursor.Current = Cursors.Default
                ' Exit Sub inside the Try still runs the Finally, so the connection is closed
                ' before leaving.
                Exit Sub
            End Try

            sqlReaderSELECT.Close()

        Catch ex As Exception
        Finally
            sqlConnectionSELECT.Close()
        End Try

        Try

            ' The same SqlConnection object is opened again after being closed in the previous
            ' Finally.
            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand()
            sqlCommandSELECT.Connection = sqlConnectionSELECT
            sqlCommandSELECT.CommandText = "SELECT [IntIdVersao],[ChrTipo],[IntNumVersao],[BitVersaoAprovada]," &
                                    "[BitVersaoEncomendada],[StrDescritivoVersao]" &
                                    " FROM [View_ListaVersoesDesenho] " &
                                    "WHERE [IntIdDesenho] = @IdDesenho"
            sqlCommandSELECT.Parameters.AddWithValue("@IdDesenho", LabelRstIdCab.Text)

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            If sqlReaderSELECT.HasRows Then
                While sqlReaderSELECT.Read()

                    Dim IntIdVersao As Integer = 0
                    Dim ChrTipo As Char = ""
                    Dim IntNumVersao As Integer = 0
                    Dim VersaoAprovada As Integer = 0
                    Dim VersaoEncomendada As Integer = 0
                    Dim VersaoAjuste As String = String.Empty

                    ' The four reads share one Try and stop at the first failure. If
                    ' StrDescritivoVersao is NULL, the id, type and number are kept and only the
                    ' description stays empty. If ChrTipo fails, the number and description keep
                    ' their defaults too.
                    Try
                        IntIdVersao = sqlReaderSELECT("IntIdVersao")
                        ChrTipo = sqlReaderSELECT("ChrTipo")
                        IntNumVersao = sqlReaderSELECT("IntNumVersao")
                        VersaoAjuste = sqlReaderSELECT("StrDescritivoVersao")
                    Catch ex As Exception

                    End Try

                    ' VersaoAprovada is coded 1 for approved and 2 for not approved. It stays 0
                    ' when reading or comparing the column throws, and the colour rules below give
                    ' 0 no approval colour. VersaoEncomendada uses the same coding.
                    Try
                        If sqlReaderSELECT("BitVersaoAprovada") = True Then
                            VersaoAprovada = 1
                        Else
                            VersaoAprovada = 2
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If sqlReaderSELECT("BitVersaoEncomendada") = True Then
                            VersaoEncomendada = 1
                        Else
                            VersaoEncomendada = 2
                        End If
                    Catch ex As Exception

                    End Try

                    Dim VersaoButton As New Button

                    VersaoButton.Tag = IntIdVersao
                    ' A row with ChrTipo "R", IntNumVersao 2 and description "ajuste" gives the
                    ' text "R2 - ajuste". Tag keeps the version id for the click handler.
                    VersaoButton.Text = ChrTipo & IntNumVersao & " - " & VersaoAjuste
                    VersaoButton.Width = 170
                    VersaoButton.Height = 50

                    ' An ordered version is green whatever its approval. Otherwise approved shows
                    ' yellow-green and not approved shows red. Any ordered version turns off the
                    ' order button for the whole drawing.
                    If VersaoEncomendada = 1 Then
                        Button1.Enabled = False
                        VersaoButton.BackColor = Color.Green
                    ElseIf VersaoAprovada = 1 Then
                        VersaoButton.BackColor = Color.GreenYellow
                    ElseIf VersaoAprovada = 2 Then
                        VersaoButton.BackColor = Color.Red
                    End If

                    ' The version currently held in LabelRstVersao.Tag is shown light blue,
                    ' overriding its status colour.
                    If VersaoButton.Tag = LabelRstVersao.Tag Then
                        VersaoButton.BackColor = Color.LightBlue
                    End If

                    FlowLayoutPanelVersoes.Controls.Add(VersaoButton)

                    ' Each refresh creates new buttons and handlers. The old ones are disposed
                    ' at the start of the method.
                    AddHandler VersaoButton.Click, AddressOf RespondeBotoesVersoes

                End While

                ' The evaluation group is enabled only when the drawing has at least one version.
                GroupBoxAvalia.Enabled = True

                sqlReaderSELECT.Close()
            Else
                GroupBoxAvalia.Enabled = False
                MsgBox("Nenhuma Versão Criada!")
            End If

        Catch ex As Exception

        Finally
            Cursor.Current = Cursors.Default
            sqlConnectionSELECT.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the version selection. A Tag of 0 is the value every action handler tests for "no
    ''' version chosen". The approve and reject colours return to neutral and Panel2 is disabled.
    ''' </summary>
    Private Sub LimpaVersaoInfo()
        LabelRstVersao.Tag = 0
        LabelRstVersao.Text = ""
        ButtonAprovar.BackColor = SystemColors.Control
        ButtonRejeitar.BackColor = SystemColors.Control
        Panel2.Enabled = False
    End Sub
    Private Sub LimpaDadosDesenho()
        TextBoxRstDescDesenho.Text = ""
        TextBoxRstObs.Text = ""
        PictureBox1.Image = Nothing
    End Sub

    ''' <summary>
    ''' Shared Click handler that CarregaVersoes attaches to every version button. It makes the
    ''' clicked button's id and text the current selection and loads that version's width, height,
    ''' approval and ordered flags. It then sets the approve and reject colours and Panel2 from
    ''' those flags, and redraws the buttons so the new selection shows in light blue.
    ''' </summary>
    Private Sub RespondeBotoesVersoes(sender As Object, e As EventArgs)

        LimpaVersaoInfo()
        Panel2.Visible = True

        Dim SenderButton As Button = sender
        LabelRstVersao.Tag = SenderButton.Tag
        LabelRstVersao.Text = SenderButton.Text

        ' Approval is a nullable Boolean, so a NULL in the database stays distinct from an
        ' explicit False.
        Dim VersaoAprovada As New Nullable(Of Boolean)

        Dim VersaoEncomendada As Boolean = False

        Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)

        Cursor.Current = Cursors.WaitCursor

        Try

            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand()
            sqlCommandSELECT.Connection = sqlConnectionSELECT
            sqlCommandSELECT.CommandText = "SELECT [FltLargura],[FltAltura],[BitVersaoAprovada],[BitVersaoEncomendada]" &
                                            " FROM [View_ListaVersoes]" &
                                            " WHERE [IntIdVersao] = @IdVersao"
            ' SenderButton.Tag is the IntIdVersao stored by CarregaVersoes, so the query reads
            ' exactly the clicked version.
            sqlCommandSELECT.Parameters.AddWithValue("@IdVersao", SenderButton.Tag)

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            sqlReaderSELECT.Read()

            Dim FltLargura As Double = 0
            Dim FltAltura As Double = 0

            Try
                FltLargura = sqlReaderSELECT("FltLargura")
            Catch ex As Exception

            End Try

            Try
                FltAltura = sqlReaderSELECT("FltAltura")
            Catch ex As Exception

            End Try

            Try
                VersaoAprovada = sqlReaderSELECT("BitVersaoAprovada")
            Catch ex As Exception
                ' A NULL or unreadable approval becomes Nothing, which the checks below treat as
                ' neither approved nor rejected.
                VersaoAprovada = Nothing
            End Try

            Try
                VersaoEncomendada = sqlReaderSELECT("BitVersaoEncomendada")
            Catch ex As Exception
                VersaoEncomendada = False
            End Try


            ' CStr formats the dimensions with the current culture's number format.
            TextBoxRstAlt.Text = CStr(FltAltura)

            TextBoxRstLarg.Text = CStr(FltLargura)

            sqlReaderSELECT.Close()

        Catch ex As Exception

        Finally
            sqlConnectionSELECT.Close()
            Cursor.Current = Cursors.Default
        End Try


        ' An ordered version locks Panel2 and shows green on the approve button. Otherwise the
        ' panel is editable and the nullable flag picks the colour: True gives yellow-green on
        ' approve and False gives red on reject. Nothing makes both comparisons yield Nothing,
        ' which If treats as not true, so both buttons stay neutral.
        If VersaoEncomendada = True Then
            Panel2.Enabled = False
            ButtonAprovar.BackColor = Color.Green
        Else
            Panel2.Enabled = True
            If VersaoAprovada = True Then
                ButtonAprovar.BackColor = Color.GreenYellow
            ElseIf VersaoAprovada = False Then
                ButtonRejeitar.BackColor = Color.Red
            Else
                ButtonAprovar.BackColor = SystemColors.Control
                ButtonRejeitar.BackColor = SystemColors.Control
            End If
        End If

        ' This redraw is what moves the light-blue highlight to the clicked version.
        CarregaVersoes()

    End Sub
    ''' <summary>
    ''' Approves the selected version. The version must be chosen (Tag not 0) and finalised in
    ''' View_ListaVersoesDesenho. A missing row, a NULL flag or a failed query all count as not
    ''' finalised and stop the handler. AvaliaVersao is called with 1 for approval, and a non-empty
    ''' Ok is its error message.
    ''' </summary>
    Private Sub CrystalClearButton1_Click(sender As Object, e As EventArgs) Handles ButtonAprovar.Click

        If LabelRstVersao.Tag = 0 Then
            MsgBox("Por Favor Selecione a Versão!")
            Exit Sub
        End If

        Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)
        Dim VersaoFinalizada As Boolean = False

        Try

            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand()
            sqlCommandSELECT.Connection = sqlConnectionSELECT
            sqlCommandSELECT.CommandText = "SELECT [BitVersaoFinalizada] FROM [View_ListaVersoesDesenho] WHERE [IntIdVersao] = @IdVersao"
            sqlCommandSELECT.Parameters.AddWithValue("@IdVersao", LabelRstVersao.Tag)

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            If sqlReaderSELECT.HasRows Then
                sqlReaderSELECT.Read()
                Try
                    VersaoFinalizada = sqlReaderSELECT("BitVersaoFinalizada")
                Catch ex As Exception
                    VersaoFinalizada = False
                End Try
                sqlReaderSELECT.Close()
            Else
                VersaoFinalizada = False
            End If

        Catch ex As Exception
        Finally
            sqlConnectionSELECT.Close()
        End Try

        If VersaoFinalizada = False Then
            MsgBox("Versão não está finalizada!" & vbNewLine & "Impossivel continuar.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim Ok As String = ""
        Dim AvaliaVersao As New Obj_RstDesenho
        AvaliaVersao.AvaliaVersao(LabelRstVersao.Tag, 1, Class_RstGlobais.GlobalUtilizador, Ok)

        If Ok <> "" Then
            MsgBox(Ok, MsgBoxStyle.Critical, "Erro ao Avaliar Versão!")
            Exit Sub
        End If

        ' On success the selection is cleared before redrawing, so no button is highlighted and
        ' the user must pick a version again.
        LabelRstVersao.Tag = 0

        CarregaVersoes()

    End Sub

    ''' <summary>
    ''' Rejects the selected version, using the same finalised check as the approve handler and
    ''' passing 0 to AvaliaVersao. Rejection leads straight into creating a replacement: the change
    ''' types load, the new-version group is shown, and the order button is disabled.
    ''' </summary>
    Private Sub CrystalClearButton2_Click(sender As Object, e As EventArgs) Handles ButtonRejeitar.Click

        If LabelRstVersao.Tag = 0 Then
            MsgBox("Por Favor Selecione a Versão!")
            Exit Sub
        End If

        Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)
        Dim VersaoFinalizada As Boolean = False

        Try

            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand()
            sqlCommandSELECT.Connection = sqlConnectionSELECT
            sqlCommandSELECT.CommandText = "SELECT [BitVersaoFinalizada] FROM [View_ListaVersoesDesenho] WHERE [IntIdVersao] = @IdVersao"
            sqlCommandSELECT.Parameters.AddWithValue("@IdVersao", LabelRstVersao.Tag)

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            If sqlReaderSELECT.HasRows Then
                sqlReaderSELECT.Read()
                Try
                    VersaoFinalizada = sqlReaderSELECT("BitVersaoFinalizada")
                Catch ex As Exception
                    VersaoFinalizada = False
                End Try
                sqlReaderSELECT.Close()
            Else
                VersaoFinalizada = False
            End If

        Catch ex As Exception
        Finally
            sqlConnectionSELECT.Close()
        End Try

        If VersaoFinalizada = False Then
            MsgBox("Versão não está finalizada!" & vbNewLine & "Impossivel continuar.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim Ok As String = ""
        Dim AvaliaVersao As New Obj_RstDesenho
        AvaliaVersao.AvaliaVersao(LabelRstVersao.Tag, 0, Class_RstGlobais.GlobalUtilizador, Ok)

        If Ok <> "" Then
            MsgBox(Ok, MsgBoxStyle.Critical, "Erro ao Avaliar Versão!")
        Else
            ' These are the colours after a successful rejection. The new-version group below
            ' opens whether or not AvaliaVersao reported an error.
            ButtonRejeitar.BackColor = Color.GreenYellow
            ButtonAprovar.BackColor = SystemColors.Control
        End If

        CarregaTpAlteracao()
        GroupBoxCriarVersoes.Visible = True

        Button1.Enabled = False

    End Sub

    ''' <summary>
    ''' Fills the change-type combo with descriptions from T038_TiposAlteracoes, leaving out those
    ''' whose ChrTipo is 'I'. GetIdTipoAlteracao later maps the chosen description back to its id by
    ''' exact match, using the first row found.
    ''' </summary>
    Private Sub CarregaTpAlteracao()
        'Carrega tipos de alterações

        ComboBoxRstTpAlteracao.Items.Clear()

        Cursor.Current = Cursors.WaitCursor

        Dim sqlconnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)

        Try

            sqlconnectionSELECT.Open()

            Dim sqlcommandSELECT As New SqlCommand
            sqlcommandSELECT.Connection = sqlconnectionSELECT

            Dim Select_string As String = "SELECT [StrDescricao] FROM [T038_TiposAlteracoes] WHERE [ChrTipo] <> 'I'"
            sqlcommandSELECT.CommandText = Select_string

            Dim sqlreaderSELECT As SqlDataReader = sqlcommandSELECT.ExecuteReader()

            While sqlreaderSELECT.Read
                ComboBoxRstTpAlteracao.Items.Add(sqlreaderSELECT("StrDescricao"))
            End While

            sqlreaderSELECT.Close()

        Catch ex As Exception

        Finally

            Cursor.Current = Cursors.Default

            sqlconnectionSELECT.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Opens the new-version group without a rejection, but only while a version is selected.
    ''' Button1 stays disabled while the group is in use.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Not LabelRstVersao.Tag = 0 Then
            CarregaTpAlteracao()
            GroupBoxCriarVersoes.Visible = True
            Button1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Creates a new version of the current drawing from the selected one. The checks run in order:
    ''' selected version, height, width, change type and reason. Each failed check stops with a
    ''' message and focuses the field concerned.
    ''' </summary>
    Private Sub ButtonRstAddVersao_Click(sender As Object, e As EventArgs) Handles ButtonRstAddVersao.Click
        If LabelRstVersao.Tag = 0 Then
            MsgBox("Não selecionou nenhuma versão!" & vbNewLine &
                   "Por favor selecione a versão!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        ' These are text checks only: an empty text, exactly "0", or a leading minus sign is
        ' refused. Anything else goes on to CDbl below.
        If TextBoxRstAlt.Text = "" Or TextBoxRstAlt.Text = "0" Or TextBoxRstAlt.Text.StartsWith("-") Then
            MsgBox("Altura tem de ser maior do que 0!", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxRstAlt.Focus()
            Exit Sub
        End If
        If TextBoxRstLarg.Text = "" Or TextBoxRstLarg.Text = "0" Or TextBoxRstLarg.Text.StartsWith("-") Then
            MsgBox("Largura tem de ser maior do que 0!", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxRstLarg.Focus()
            Exit Sub
        End If
        If ComboBoxRstTpAlteracao.SelectedItem = Nothing Then
            MsgBox("Por Favor Preencha o Tipo de Alteração!", MsgBoxStyle.Exclamation, "Be-Trace")
            ComboBoxRstTpAlteracao.Focus()
            Exit Sub
        End If
        If ComboBoxRstRazao.Text = "" Then
            MsgBox("Por Favor Preencha o Razão de Alteração!", MsgBoxStyle.Exclamation, "Be-Trace")
            ComboBoxRstRazao.Focus()
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim Alt As Double
        Dim Larg As Double
        Dim IdTipoAlteracao As Integer
        Dim ChrTipoAlteracao As Char
        Dim IntNumVersao As Integer

        Dim Criar As New Obj_RstDesenho
        Dim ok As String = ""

        Try
            ' CDbl uses the current culture, which is why the Leave handlers turn a dot into a
            ' comma first.
            Alt = CDbl(TextBoxRstAlt.Text)
            Larg = CDbl(TextBoxRstLarg.Text)
        Catch ex As Exception
            MsgBox("Erro ao Ler Altura e Largura do Desenho!")
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try

        ' A failed lookup gives 0 here instead of an exception, and that 0 is passed on as the
        ' change type id.
        IdTipoAlteracao = GetIdTipoAlteracao()

        ChrTipoAlteracao = CChar(Strings.Left(ComboBoxRstTpAlteracao.SelectedItem.ToString(), 1))

        Try
            ' With no earlier versions the number passed on is 0. With versions up to 3 it is 3.
            IntNumVersao = GetLastNumVersao()
        Catch ex As Exception
        End Try

        ' The arguments are the selected version id from the Tag, the highest version number, the
        ' drawing id from LabelRstIdCab.Text, the change type id, notes, description, current
        ' user, height, width and reason text. ok comes back empty on success.
        Criar.NovaVersaoDesenho(LabelRstVersao.Tag, IntNumVersao,
                                CInt(LabelRstIdCab.Text),
                                IdTipoAlteracao, TextBoxRstObsVersao.Text,
                                TextBoxRstDescritivo.Text, Class_RstGlobais.GlobalUtilizador,
                                Alt, Larg, ComboBoxRstRazao.Text, ok)

        If ok <> "" Then
            MsgBox(ok, MsgBoxStyle.Critical, "Erro ao Criar Nova Versão!")
        End If

        ' The version buttons are cleared but not rebuilt. Hiding GroupBoxCriarVersoes raises its
        ' VisibleChanged handler, which reloads the change types and empties the height, width and
        ' notes boxes.
        FlowLayoutPanelVersoes.Controls.Clear()

        GroupBoxCriarVersoes.Visible = False
        Panel2.Visible = False

        Cursor.Current = Cursors.Default

        Button1.Enabled = True

    End Sub

    ''' <summary>
    ''' Orders the selected version. The version must be finalised; if it is not approved, the user
    ''' may approve it on the spot or cancel. Height and width must parse as numbers.
    ''' VersaoEncomendada then marks the version ordered, and only on success does InsereDesenho add
    ''' the drawing using the client code, drawing code, description, width, height and notes on the
    ''' form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If LabelRstVersao.Tag = 0 Then
            MsgBox("Por Favor Selecione a Versão!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim sqlConnectionSELECT As New SqlConnection(Class_RstGlobais.conexao)
        Dim VersaoFinalizada As Boolean = False
        Dim VersaoAprovada As Boolean = False

        Try

            sqlConnectionSELECT.Open()

            Dim sqlCommandSELECT As New SqlCommand()
            sqlCommandSELECT.Connection = sqlConnectionSELECT
            sqlCommandSELECT.CommandText = "SELECT [BitVersaoFinalizada],[BitVersaoAprovada] FROM [View_ListaVersoesDesenho] WHERE [IntIdVersao] = @IdVersao"
            sqlCommandSELECT.Parameters.AddWithValue("@IdVersao", LabelRstVersao.Tag)

            Dim sqlReaderSELECT As SqlDataReader = sqlCommandSELECT.ExecuteReader()

            If sqlReaderSELECT.HasRows Then
                sqlReaderSELECT.Read()

                Try
                    VersaoFinalizada = sqlReaderSELECT("BitVersaoFinalizada")
                Catch ex As Exception
                    VersaoFinalizada = False
                End Try

                Try
                    VersaoAprovada = sqlReaderSELECT("BitVersaoAprovada")
                Catch ex As Exception
                    VersaoAprovada = False
                End Try

                sqlReaderSELECT.Close()
            Else
                VersaoFinalizada = False
            End If

        Catch ex As Exception
        Finally
            sqlConnectionSELECT.Close()
        End Try

        If VersaoFinalizada = False Then
            MsgBox("Versão não está finalizada!" & vbNewLine & "Impossivel continuar.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        ' A missing row leaves both flags False, but the finalised check has already stopped that
        ' case. This prompt therefore appears only for a finalised version that is not approved.
        If VersaoAprovada = False Then
            If MsgBox("Impossível encomendar versão não aprovada. Deseja aprovar?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
                Dim Ok As String = ""
                Dim AvaliaVersao As New Obj_RstDesenho
                AvaliaVersao.AvaliaVersao(LabelRstVersao.Tag, 1, Class_RstGlobais.GlobalUtilizador, Ok)

                If Ok <> "" Then
                    MsgBox(Ok, MsgBoxStyle.Critical, "Erro ao Aprovar Versão!")
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        Try
            ' These parses only check that the texts are numeric. The parsed values are not used,
            ' because InsereDesenho receives the original texts.
            Dim strAltura As Double = CDbl(TextBoxRstAlt.Text)
        Catch ex As Exception
            MsgBox("Erro ao ler altura, por favor tente novamente!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End Try

        Try
            Dim strLargura As Double = CDbl(TextBoxRstLarg.Text)
        Catch ex As Exception
            MsgBox("Erro ao ler largura, por favor tente novamente!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End Try

        Dim EncomendaOk As String = ""

        Dim Novo_Desenho As New Obj_RstDesenho
        Try
            ' VersaoEncomendada receives the drawing id, version id and user, and EncomendaOk
            ' comes back empty on success.
            Novo_Desenho.VersaoEncomendada(CInt(LabelRstIdCab.Text), LabelRstVersao.Tag, Class_RstGlobais.GlobalUtilizador, EncomendaOk)
            If EncomendaOk <> "" Then
                MsgBox(EncomendaOk, MsgBoxStyle.Critical, "Erro ao Atribuir a Versão à Encomenda!")
            Else
                Dim ErroPeca As String = String.Empty
                Dim CriaPeca As New Obj_Pecas
                CriaPeca.InsereDesenho(ComboBoxRstCodCli.Text, ComboBoxRstCodDesenho.Text, TextBoxRstDescDesenho.Text, TextBoxRstLarg.Text, TextBoxRstAlt.Text, TextBoxRstObs.Text, 0, "00", "", ErroPeca)
                If ErroPeca = "" Then
                    MsgBox("Versão Encomendada!", MsgBoxStyle.Information, "Be-Trace")
                    ' Clearing the Tag before CarregaVersoes leaves no button highlighted. The
                    ' redraw also shows this version green and disables Button1.
                    LabelRstVersao.Tag = 0
                    CarregaVersoes()
                Else
                    MsgBox(ErroPeca, MsgBoxStyle.Critical, "Erro ao Adicionar Obra!")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        End Try

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Normalises the height text when the box loses focus. If there is no comma, every dot becomes
    ''' a comma, and the text is then parsed and written back through CStr. Under a culture with a
    ''' comma decimal separator, "12.5" becomes "12,5", parses to 12.5 and is shown as "12,5". A
    ''' text that fails to parse shows a message and is cleared, so the add-version checks reject
    ''' it.
    ''' </summary>
    Private Sub TextBoxRstAlt_Leave(sender As Object, e As EventArgs) Handles TextBoxRstAlt.Leave

        If TextBoxRstAlt.Text <> "" Then
            'Certifica que o separador é a virgula
            If TextBoxRstAlt.Text.Contains(",") = False Then
                TextBoxRstAlt.Text = Replace(TextBoxRstAlt.Text, ".", ",")
            End If

            Try
                Dim AltD As Double = CDbl(TextBoxRstAlt.Text)
                TextBoxRstAlt.Text = CStr(AltD)
            Catch ex As Exception
                MsgBox("Altura Inválida!")
                TextBoxRstAlt.Text = ""
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same normalisation as for the height box, applied to the width.
    ''' </summary>
    Private Sub TextBoxRstLarg_Leave(sender As Object, e As EventArgs) Handles TextBoxRstLarg.Leave

        If TextBoxRstLarg.Text <> "" Then
            'Certifica que o separador é a virgula
            If TextBoxRstLarg.Text.Contains(",") = False Then
                TextBoxRstLarg.Text = Replace(TextBoxRstLarg.Text, ".", ",")
            End If

            Try
                Dim LargD As Double = CDbl(TextBoxRstLarg.Text)
                TextBoxRstLarg.Text = CStr(LargD)
            Catch ex As Exception
                MsgBox("Largura Inválida!")
                TextBoxRstLarg.Text = ""
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs when the new-version group is hidden, for example after a version is added. The change
    ''' types are reloaded and the height, width and notes boxes emptied, so the next use of the
    ''' group starts blank.
    ''' </summary>
    Private Sub GroupBoxCriarVersoes_VisibleChanged(sender As Object, e As EventArgs) Handles GroupBoxCriarVersoes.VisibleChanged
        If GroupBoxCriarVersoes.Visible = False Then
            CarregaTpAlteracao()
            TextBoxRstAlt.Text = ""
            TextBoxRstLarg.Text = ""
            TextBoxRstObsVersao.Text = ""
        End If
    End Sub

    Private Sub FormRst3AvaliaAmostras_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Forces a full repaint after every resize.
        Refresh()
    End Sub
    ''' <summary>
    ''' Accepts the code combo's text only when it equals the selected item; a match re-syncs the
    ''' name combo from the code. A mismatch, or any exception during the check, clears both client
    ''' combos, the drawing combo and its items, the version buttons, the drawing details and the
    ''' version selection.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ComboBoxRstCodCli.Validating
        Try
            If Not ComboBoxRstCodCli.Text = ComboBoxRstCodCli.SelectedItem Then
                MsgBox("Erro ao ler código do cliente!", MsgBoxStyle.Exclamation, "Be-Trace")
                ComboBoxRstCodCli.Text = ""
                ComboBoxRstCodCli.SelectedItem = Nothing

                ComboBoxRstNomeCli.Text = ""
                ComboBoxRstNomeCli.SelectedItem = Nothing

                ComboBoxRstCodDesenho.Text = ""
                ComboBoxRstCodDesenho.SelectedItem = Nothing

                FlowLayoutPanelVersoes.Controls.Clear()

                LimpaDadosDesenho()

                ComboBoxRstCodDesenho.Items.Clear()

                LimpaVersaoInfo()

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
            ComboBoxRstCodDesenho.SelectedItem = Nothing

            FlowLayoutPanelVersoes.Controls.Clear()

            LimpaDadosDesenho()

            ComboBoxRstCodDesenho.Items.Clear()

            LimpaVersaoInfo()

        End Try
    End Sub

    ''' <summary>
    ''' Enter or Tab moves focus to TextBoxRstObs. Leaving the combo this way runs its Validating
    ''' handler.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxRstCodCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TextBoxRstObs.Focus()
        End If
    End Sub
    Private Sub ComboBoxRstNomeCli_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxRstNomeCli.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            TextBoxRstObs.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same check as for the code combo, but case-insensitive: typed "abc" against a selected "ABC"
    ''' passes. With no selected item, SelectedItem.ToString throws and the Catch performs the same
    ''' full reset.
    ''' </summary>
    Private Sub ComboBoxRstNomeCli_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ComboBoxRstNomeCli.Validating
        Try
            If Not ComboBoxRstNomeCli.Text.ToUpper = ComboBoxRstNomeCli.SelectedItem.ToString.ToUpper Then
                MsgBox("Erro ao ler nome do cliente!", MsgBoxStyle.Exclamation, "Be-Trace")
                ComboBoxRstNomeCli.Text = ""
                ComboBoxRstNomeCli.SelectedItem = Nothing

                ComboBoxRstCodCli.Text = ""
                ComboBoxRstCodCli.SelectedItem = Nothing

                ComboBoxRstCodDesenho.Text = ""
                ComboBoxRstCodDesenho.SelectedItem = Nothing

                FlowLayoutPanelVersoes.Controls.Clear()

                LimpaDadosDesenho()

                ComboBoxRstCodDesenho.Items.Clear()

                LimpaVersaoInfo()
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
            ComboBoxRstCodDesenho.SelectedItem = Nothing

            FlowLayoutPanelVersoes.Controls.Clear()

            LimpaDadosDesenho()

            ComboBoxRstCodDesenho.Items.Clear()

            LimpaVersaoInfo()
        End Try
    End Sub

    ''' <summary>
    ''' Un-orders the selected version through DesencomendarVersao, passing the drawing id, client
    ''' code, drawing code and version id. On success it sends a notification e-mail to the
    ''' recipients loaded by CarregaDestinatariosMail(6) and records an alert. It then clears the
    ''' selection and redraws. On failure, the message returned in Controlo is shown.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If LabelRstVersao.Tag = 0 Then
            MsgBox("Por Favor Selecione a Versão!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim Controlo As String = ""

        Dim Desencomendar As New Obj_RstDesenho
        Try
            Desencomendar.DesencomendarVersao(CInt(LabelRstIdCab.Text), ComboBoxRstCodCli.Text, ComboBoxRstCodDesenho.Text, LabelRstVersao.Tag, Controlo)

            If Controlo <> "" Then
                MsgBox(Controlo, MsgBoxStyle.Critical, "Be-Trace!")
            Else
                MsgBox("Versão já não se encontra encomendada.")

                ' Envio de emails
                Dim StrErro1 As String = String.Empty
                ' E-mail failures, whether returned in StrErro1 or thrown, are only shown, and the
                ' alert below is recorded either way.
                Try
                    Obj_EnviaEmails.CarregaDadosEnvioMails()
                    Obj_EnviaEmails.CarregaDestinatariosMail(6)
                    Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, "OBVATO BeTrace - ALERTAS - Desenho " & ComboBoxRstCodDesenho.Text, "ALERTA : Foi alterado o estado do desenho " & ComboBoxRstCodDesenho.Text & " de encomendado para não encomendado." & vbNewLine & "- Utilizador: " & Class_RstGlobais.GlobalUtilizador & vbNewLine & "- Data: " & Date.Now, "BE TRACE - ALERTA", StrErro1)
                Catch ex As Exception
                    StrErro1 = ex.Message
                End Try
                If Not StrErro1 = String.Empty Then
                    MsgBox(StrErro1)
                End If

                ' Envio de Alertas

                Dim Alert As New Obj_Alertas
                ' The alert carries the same subject and body as the e-mail, plus the current
                ' user, the MacAddress global and the form's Tag.
                Alert.InsertAlert(3, "OBVATO BeTrace - ALERTAS - Desenho " & ComboBoxRstCodDesenho.Text, "ALERTA : Foi alterado o estado do desenho " & ComboBoxRstCodDesenho.Text & " de encomendado para não encomendado." & vbNewLine & "- Utilizador: " & Class_RstGlobais.GlobalUtilizador & vbNewLine & "- Data: " & Date.Now, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)

                LabelRstVersao.Tag = 0
                CarregaVersoes()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Be-Trace")
            ' The buttons are redrawn after an exception too, so they match whatever state the
            ' call left in the database.
            CarregaVersoes()
        End Try

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' A drawing and a version are required. FinalizaVersao runs with the selected version's Tag,
    ''' and only if the UPDATE above succeeded.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' The checks use the drawing combo's text and the version Tag. The row actually updated is
        ' chosen by LabelRstIdCab.Text, which CarregaVersoes set.
        If ComboBoxRstCodDesenho.Text = "" Then
            MsgBox("Selecione o desenho.")
            Exit Sub
        End If

        If LabelRstVersao.Tag = 0 Then
            MsgBox("Por Favor Selecione a Versão!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim sqlConnectionUPDATE As New SqlConnection(Class_RstGlobais.conexao)

        Try
            sqlConnectionUPDATE.Open()

            Dim sqlcommandUPDATE As New SqlCommand
            sqlcommandUPDATE.Connection = sqlConnectionUPDATE

            Dim UpdateString As String
            ' Marks the drawing header closed, stamping the server time and the current user.
            UpdateString = "UPDATE [T030_DesenhosCab] SET " &
                            "[BitFechado] = 1, " &
                            "[DtmDataFechado] = GETDATE(), " &
                            "[StrUserFechado] = @Utilizador " &
                            "WHERE [IntIdDesenho] = @IdDesenho"

            sqlcommandUPDATE.CommandText = UpdateString
            ' A Nothing user is sent as an empty string, so @Utilizador always has a value.
            sqlcommandUPDATE.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            sqlcommandUPDATE.Parameters.AddWithValue("@IdDesenho", LabelRstIdCab.Text)

            sqlcommandUPDATE.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            ' Exit Sub inside the Catch still runs the Finally, so the connection is closed before
            ' leaving.
            Exit Sub
        Finally
            sqlConnectionUPDATE.Close()
        End Try

        ' ----- FINALIZAR ESTADO -----


        Dim finaliza As New Obj_RstDesenho
        Dim Controlo As String = String.Empty

        ' Controlo stays empty on success, and any text it holds is shown as the reason the
        ' version could not be finalised.
        finaliza.FinalizaVersao(LabelRstVersao.Tag, Class_RstGlobais.GlobalUtilizador, Controlo)

        If Not Controlo = "" Then
            MsgBox("Erro ao finalizar versão de desenho. " & vbNewLine & Controlo, MsgBoxStyle.Critical, "Be-Trace")
        End If


    End Sub

    ''' <summary>
    ''' Opens a larger view of the drawing in a modal dialog, but only when an image has actually
    ''' loaded into PictureBox1. A form shown with ShowDialog is not disposed when it closes, so it
    ''' is disposed explicitly afterwards.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

        Dim Form As FormRst3VisualizaDesenho = New FormRst3VisualizaDesenho

        If PictureBox1.Image IsNot Nothing Then
            Form.PictureBox1.ImageLocation = Class_RstGlobais.getImageLocation(ComboBoxRstCodDesenho.Text)
            Form.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            Form.ShowDialog()
            Form.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Reopens a closed drawing and un-finalises the selected version, undoing Button6's closing
    ''' and finalising. It then sends a notification e-mail and records an alert.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        If ComboBoxRstCodDesenho.Text = "" Then
            MsgBox("Selecione o desenho.")
            Exit Sub
        End If

        If LabelRstVersao.Tag = 0 Then
            MsgBox("Por Favor Selecione a Versão!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim sqlConnectionUPDATE As New SqlConnection(Class_RstGlobais.conexao)
        Dim sqlcommandUPDATE As New SqlCommand

        Try
            sqlConnectionUPDATE.Open()

            sqlcommandUPDATE.Connection = sqlConnectionUPDATE

            Dim UpdateString As String
            ' Two UPDATE statements are sent as one batch in a single command and share
            ' @Utilizador. The date and user columns take the reopening time and user even though
            ' the flags go back to 0.
            UpdateString = "UPDATE [T030_DesenhosCab] SET " &
                            "[BitFechado] = 0, " &
                            "[DtmDataFechado] = GETDATE(), " &
                            "[StrUserFechado] = @Utilizador " &
                            "WHERE [IntIdDesenho] = @IdDesenho" & vbNewLine & "UPDATE [T031_DesenhosVersoes] SET " &
                            "[BitVersaoFinalizada] = 0, " &
                            "[DtmDataFinalizada] = GETDATE(), " &
                            "[StrUserFinalizada] = @Utilizador " &
                            "WHERE [IntIdVersao] = @IdVersao"
            sqlcommandUPDATE.CommandText = UpdateString
            sqlcommandUPDATE.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
            sqlcommandUPDATE.Parameters.AddWithValue("@IdDesenho", LabelRstIdCab.Text)
            ' @IdVersao is the selected version's Tag, so only that version is un-finalised. Other
            ' versions of the drawing keep their state.
            sqlcommandUPDATE.Parameters.AddWithValue("@IdVersao", LabelRstVersao.Tag)

            sqlcommandUPDATE.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        Finally
            sqlConnectionUPDATE.Close()
            sqlcommandUPDATE = Nothing
            sqlConnectionUPDATE = Nothing
        End Try

        ' Envio de emails
        Dim StrErro As String = String.Empty
        ' The e-mail and the alert are sent after the Try block, only when the UPDATE
        ' succeeded.
        Obj_EnviaEmails.CarregaDadosEnvioMails()
        Obj_EnviaEmails.CarregaDestinatariosMail(6)
        Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, "OBVATO BeTrace - ALERTAS - Desenho " & ComboBoxRstCodDesenho.Text, "ALERTA : Foi alterado o estado do desenho " & ComboBoxRstCodDesenho.Text & " de concluído para aberto para ser disponibilizado em amostras." & vbNewLine & "- Utilizador: " & Class_RstGlobais.GlobalUtilizador & vbNewLine & "- Data: " & Date.Now, "BE TRACE - ALERTA", StrErro)
        ' A non-empty StrErro returned by EnviarMail is shown to the user.
        If Not StrErro = String.Empty Then
            MsgBox(StrErro)
        End If

        ' Envio de Alertas

        Dim Alert As New Obj_Alertas
        Alert.InsertAlert(3, "OBVATO BeTrace - ALERTAS - Desenho " & ComboBoxRstCodDesenho.Text, "ALERTA : Foi alterado o estado do desenho " & ComboBoxRstCodDesenho.Text & " de concluído para aberto para ser disponibilizado em amostras." & vbNewLine & "- Utilizador: " & Class_RstGlobais.GlobalUtilizador & vbNewLine & "- Data: " & Date.Now, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Me.Tag)


    End Sub
End Class

' Drives the layer and frame editing screen of this form against SQL Server and the ERP. Choosing
' a client by code or by name loads that client's drawing codes and sample parent codes. Choosing
' a drawing enables the version and layer boxes, reads its parent and fills the description, notes
' and picture. Saving checks the selections and sizes, then calls EditaQuadroCamada and then
' EditaLinhas_Angulo, stopping at the first non-empty message. Handlers pass state through control
' Tags (GroupBoxVersoes.Tag, LabelRstQuadro.Tag, LabelRstCamadaInfo.Tag), and the loaders share
' the main form's progress bar.
Imports System.Data.SqlClient, System.IO, System.Resources, System.Globalization.CultureInfo
Imports BETRACEDLL.Class_RstGlobais, BETRACEDLL.Class_RstRegistry
Imports System.Drawing.Imaging.ImageFormat
Imports Eticadata.ERP

Partial Public Class FormRst3QuadroCamada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the chosen frame's size and notes for the selected layer. The checks run in a fixed
    ''' order and stop at the first one that fails, focusing the offending box where there is one,
    ''' so nothing is written unless every check passes.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' A Tag of 0 means no version has been picked; the Tag holds the selected version id, and
        ' Button3_Click reloads layers from it.
        If GroupBoxVersoes.Tag = 0 Then
            MsgBox("Selecione uma Versão!", , "Be-Trace")
            Return
        End If
        If LabelRstCamadaInfo.Text = "" Then
            MsgBox("Selecione uma Camada!", , "Be-Trace")
            Return
        End If

        If LabelRstQuadro.Tag = 0 Then
            MsgBox("Selecione um Quadro!", , "Be-Trace")
            Return
        End If
        ' The empty-string test comes first so OrElse never converts an empty text to a number;
        ' "0" is rejected as well.
        If TextBoxRstAltura.Text = "" OrElse TextBoxRstAltura.Text = 0 Then
            MsgBox("Selecione a Altura!", , "Be-Trace")
            TextBoxRstAltura.Focus()
            Return
        End If
        ' The drawing size labels hold text like "30 (cm)" (CarregaDesenho resets them to "0
        ' (cm)"). IndexOf("(") is 3, so Remove(2) keeps "30", dropping the space and unit before
        ' CDbl. The frame may equal the drawing but not be smaller.
        If CDbl(LabelRstAltDesenho.Text.Remove(LabelRstAltDesenho.Text.IndexOf("(") - 1)) > CDbl(TextBoxRstAltura.Text) Then
            MsgBox("Altura do Quadro não pode ser inferior à do Desenho!", , "Be-Trace")
            TextBoxRstAltura.Focus()
            Return
        End If
        If TextBoxRstLargura.Text = "" OrElse TextBoxRstLargura.Text = 0 Then
            MsgBox("Selecione a Largura!")
            TextBoxRstLargura.Focus()
            Return
        End If
        If CDbl(LabelRstLargDesenho.Text.Remove(LabelRstLargDesenho.Text.IndexOf("(") - 1)) > CDbl(TextBoxRstLargura.Text) Then
            MsgBox("Largura do Quadro não pode ser inferior à do Desenho!", , "Be-Trace")
            TextBoxRstLargura.Focus()
            Return
        End If
        Dim cls As New Obj_RstDesenho
        Dim msg As String = ""
        ' A non-empty msg after the call is taken as failure, and the angle and line count are
        ' then not saved.
        cls.EditaQuadroCamada(LabelRstCamadaInfo.Tag, LabelRstQuadro.Tag, GlobalUtilizador, TextBoxRstAltura.Text, TextBoxRstLargura.Text, TextBoxRstObservacoes.Text, msg)
        If msg <> "" Then
            MsgBox(msg, MsgBoxStyle.Critical, "Erro ao Gravar Camada!")
            Exit Sub
        End If
        ' The duplicate-version notice is hidden only once the frame data has been written.
        LabelVersaoDuplicada.Visible = False
        ' The angle and line count go in a second call on the same layer and reuse msg, which is
        ' still empty if the first call succeeded.
        cls.EditaLinhas_Angulo(LabelRstCamadaInfo.Tag, TextBoxRstAngulo.Text, TextBoxRstNumLinhas.Text, msg)
        If msg <> "" Then
            MsgBox(msg, MsgBoxStyle.Critical, "Erro ao Gravar Camada!")
            Exit Sub
        End If
    End Sub

    Private Sub ComboBoxTipoQuadro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstTipoQuadro.SelectedIndexChanged
        'selecionar o tipo de quadro e colocar o tipo num label 
        LabelRstQuadro.Tag = CInt(Microsoft.VisualBasic.Strings.Left(ComboBoxRstTipoQuadro.SelectedItem.Text, ComboBoxRstTipoQuadro.SelectedItem.Text.ToString.IndexOf(" ")))
        ' Fills the line count and angle boxes with the defaults stored for this frame type.
        carregaQuadro(CInt(LabelRstQuadro.Tag))

    End Sub

    ''' <summary>
    ''' Id 0 means no frame, so nothing is read. Only the first row is used; if there is none,
    ''' reading the fields throws, the inner Catch swallows it and both boxes keep their previous
    ''' text.
    ''' </summary>
    Private Sub carregaQuadro(quadro As Integer)
        If quadro = 0 Then Exit Sub

        Dim conn As New SqlConnection(conexao)
        Dim comm As New SqlCommand
        Dim reader As SqlDataReader
        Try
            conn.Open()
            comm.Connection = conn
            ' The id is an Integer, so the concatenated text can only be digits.
            comm.CommandText = "SELECT intNumeroLinhas, intAngulo FROM T033_TiposQuadros WHERE IntIdTpQuadro = " & quadro
            reader = comm.ExecuteReader()
            reader.Read()
            Try
                TextBoxRstNumLinhas.Text = reader("intNumeroLinhas")
                TextBoxRstAngulo.Text = reader("intAngulo")

            Catch ex As Exception

            End Try
            reader.Close()

        Catch ex As Exception

        Finally
            ' Runs whether or not the query worked, so the connection is closed on every path
            ' through the outer Try.
            conn.Close()
            reader = Nothing
            comm = Nothing
            conn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected layer, but only when CheckBoxDuplicadoGravura is ticked and the user
    ''' confirms. On success the layer list is rebuilt for the version held in GroupBoxVersoes.Tag.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If CheckBoxDuplicadoGravura.Checked = True Then
            If MsgBox("Deseja Eliminar a Camada " & LabelRstCamadaInfo.Text, MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
                Dim cls As New Obj_RstDesenho
                Dim msg As String = ""
                ' The True argument and GlobalUtilizador are passed as they stand; a non-empty msg
                ' means the delete failed.
                cls.EliminaCamada(LabelRstCamadaInfo.Tag, GlobalUtilizador, True, msg)
                If msg = "" Then
                    CarregaCamadas(GroupBoxVersoes.Tag)
                Else
                    MsgBox(msg, MsgBoxStyle.Critical, "Erro ao Eliminar Camada!")
                End If
            Else
                Exit Sub
            End If
        Else
            MsgBox("Apenas pode eliminar camadas que tenham sido criadas na gravura! Impossivel Eliminar.", , "Be-Trace")
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so clicking the drawing code box does not run it unless
    ''' it is wired up elsewhere.
    ''' </summary>
    Private Sub TextBoxRstCodDesenho_MouseClick(sender As Object, e As MouseEventArgs)
        If Teclado = True Then
            Dim frm As New FormRst2Keyboard
            frm.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' When the global Teclado flag is True, clicking opens FormRst2Keyboard as a modal dialog, so
    ''' the click returns only after that form closes.
    ''' </summary>
    Private Sub TextBoxRstLargura_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxRstLargura.MouseClick
        If Teclado = True Then
            Dim frm As New FormRst2Keyboard
            frm.ShowDialog()

        End If
    End Sub

    Private Sub TextBoxRstAltura_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxRstAltura.MouseClick
        If Teclado = True Then
            Dim frm As New FormRst2Keyboard
            frm.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Every change clears the layer info and both panels, but the client is reloaded only while
    ''' this combo has focus. A selection set by the name combo's handler therefore clears the
    ''' panels here without loading twice.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstCodCli.SelectedIndexChanged
        LimpaCamadaInfo()
        FlowLayoutPanelRstCamadas.Controls.Clear()
        FlowLayoutPanelRstVersoes.Controls.Clear()
        If ComboBoxRstCodCli.Focused = True Then
            If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
                Try
                    ComboBoxRstCodCli.Text = ComboBoxRstCodCli.SelectedItem
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ' Selecting the matching name raises the name combo's handler; that combo
                    ' lacks focus, so it only clears panels.
                    ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(ComboBoxRstCodCli.SelectedItem)
                    ComboBoxRstNomeCli.Text = ComboBoxRstNomeCli.SelectedItem
                    If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
                        ' Fills both the drawing list and the sample parent list for this client
                        ' code.
                        CarregaDesenhosCliente(ComboBoxRstCodCli.Text)
                        CarregaDesenhosPrincipais(ComboBoxRstCodCli.Text)
                    End If
                Catch ex As Exception
                    ComboBoxRstCodDesenho.Items.Clear()
                    ComboBoxRstCodCli.SelectedItem = Nothing
                    ComboBoxRstCodCli.Text = ""
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ComboBoxRstNomeCli.Text = ""
                    LimpaCab()
                End Try
            End If
            ' Focus moves to the drawing combo even when no item was selected.
            ComboBoxRstCodDesenho.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Makes two passes over the same query. The first only counts rows so the second can report
    ''' progress: with 4 rows the bar reads 25, 50, 75 and 100. HasRows guards the second pass, so
    ''' Tot is never 0 when used as a divisor.
    ''' </summary>
    Private Sub CarregaDesenhosCliente(ByVal CodCli As String)
        ComboBoxRstCodDesenho.Items.Clear()
        Dim Conn As New SqlConnection(conexao)
        Try
            Conn.Open()
            Dim Cmd As New SqlCommand()
            Cmd.Connection = Conn
            ' LIKE @CharEmp + '%' keeps only codes that start with ScrCharEmp, and the newest
            ' drawing id comes first.
            Cmd.CommandText = "SELECT [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @CodCli AND [StrCodDesenho] Like @CharEmp + '%' ORDER BY [IntIdDesenho] Desc"
            Cmd.Parameters.AddWithValue("@CodCli", CodCli)
            Cmd.Parameters.AddWithValue("@CharEmp", CStr(ScrCharEmp))
            Dim Tot As Integer = 0
            Dim reader As SqlDataReader = Cmd.ExecuteReader
            Do
                While reader.Read
                    Tot += 1
                End While
            Loop While reader.NextResult
            reader.Close()
            Dim x As Integer = 1
            reader = Cmd.ExecuteReader
            If reader.HasRows Then
                Dim percent As Double
                Do
                    While reader.Read
                        percent = (x * 100) / Tot
                        FormRst0Principal.ToolStripProgressBar1.Value = percent
                        Dim StrCodDesenho As String = ""
                        Try
                            ' A field that cannot be read as text is skipped and an empty entry is
                            ' still added, so x stays in step with Tot.
                            StrCodDesenho = reader("StrCodDesenho")
                        Catch ex As Exception

                        End Try
                        ComboBoxRstCodDesenho.Items.Add(StrCodDesenho)
                        x += 1
                    End While
                Loop While reader.NextResult
                ComboBoxRstCodDesenho.Enabled = True
                reader.Close()
            Else
                ' No drawings leaves the combo empty and disabled, which stops a drawing from
                ' being chosen for this client.
                ComboBoxRstCodDesenho.Items.Clear()
                ComboBoxRstCodDesenho.Enabled = False
                MsgBox("Nenhum Desenho Encontrado!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        Finally
            Conn.Close()
        End Try
        ' Also reached after the Catch, so the bar ends at zero on both paths.
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Uses the same count-then-fill pattern as CarregaDesenhosCliente, but reads non-deleted
    ''' sample rows (bitAmostra = 1) and lists StrDesenhoPai rather than the drawing code. Several
    ''' samples sharing a parent give repeated entries.
    ''' </summary>
    Private Sub CarregaDesenhosPrincipais(ByVal CodCli As String)
        ComboBoxDesenhoPrincipal.Items.Clear()
        Dim Conn As New SqlConnection(conexao)
        Try
            Conn.Open()
            Dim Cmd As New SqlCommand()
            Cmd.Connection = Conn
            Cmd.CommandText = "SELECT [StrCodDesenho],[StrDesenhoPai],[bitAmostra] FROM [T030_DesenhosCab] WHERE [StrCodCliente] = @CodCli AND BitEliminado = 0 AND bitAmostra=1 AND [StrCodDesenho] Like @CharEmp + '%' ORDER BY [IntIdDesenho] Desc"
            Cmd.Parameters.AddWithValue("@CodCli", CodCli)
            Cmd.Parameters.AddWithValue("@CharEmp", CStr(ScrCharEmp))
            Dim Tot As Integer = 0
            Dim reader As SqlDataReader = Cmd.ExecuteReader
            Do
                While reader.Read
                    Tot += 1
                End While
            Loop While reader.NextResult
            reader.Close()
            Dim x As Integer = 1
            reader = Cmd.ExecuteReader
            If reader.HasRows Then
                Dim percent As Double
                Do
                    While reader.Read
                        percent = (x * 100) / Tot
                        FormRst0Principal.ToolStripProgressBar1.Value = percent
                        Dim StrCodDesenho As String = ""
                        Try
                            StrCodDesenho = reader("StrDesenhoPai")
                        Catch ex As Exception

                        End Try
                        ComboBoxDesenhoPrincipal.Items.Add(StrCodDesenho)
                        x += 1
                    End While
                Loop While reader.NextResult
                ComboBoxDesenhoPrincipal.Enabled = True
                reader.Close()
            Else
                ComboBoxDesenhoPrincipal.Items.Clear()
                ComboBoxDesenhoPrincipal.Enabled = False
                MsgBox("Nenhum Desenho Encontrado!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        Finally
            Conn.Close()
        End Try
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub


    ''' <summary>
    ''' Mirrors the code combo's handler, looking up the code from the name. It loads only the
    ''' client's drawings, not the sample parent list.
    ''' </summary>
    Private Sub ComboBoxRstNomeCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstNomeCli.SelectedIndexChanged
        LimpaCamadaInfo()
        FlowLayoutPanelRstCamadas.Controls.Clear()
        FlowLayoutPanelRstVersoes.Controls.Clear()
        If ComboBoxRstNomeCli.Focused = True Then
            If Not ComboBoxRstNomeCli.SelectedItem = Nothing Then
                Try
                    ComboBoxRstNomeCli.Text = ComboBoxRstNomeCli.SelectedItem
                    ComboBoxRstCodCli.SelectedItem = Nothing
                    ComboBoxRstCodCli.SelectedItem = ProcuraCodCliente(ComboBoxRstNomeCli.SelectedItem)
                    ComboBoxRstCodCli.Text = ComboBoxRstCodCli.SelectedItem
                    If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
                        CarregaDesenhosCliente(ComboBoxRstCodCli.Text)

                    End If
                Catch ex As Exception
                    ComboBoxRstCodDesenho.Items.Clear()
                    FlowLayoutPanelRstCamadas.Controls.Clear()
                    ComboBoxRstCodCli.SelectedItem = Nothing
                    ComboBoxRstCodCli.Text = ""
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ComboBoxRstNomeCli.Text = ""
                    LimpaCab()
                End Try
            End If
            ComboBoxRstCodDesenho.Focus()

        End If
    End Sub

    ''' <summary>
    ''' A cleared selection disables the version, layer and detail boxes; a selection enables
    ''' versions and layers and calls DesativaGroupboxDetalhes(True, False). Either way the three
    ''' loaders below run.
    ''' </summary>
    Private Sub ComboBoxRstCodDesenho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstCodDesenho.SelectedIndexChanged
        If ComboBoxRstCodDesenho.SelectedItem = Nothing Then
            GroupBoxVersoes.Enabled = False
            GroupBoxCamadas.Enabled = False
            DesativaGroupboxDetalhes(False, False)
            LimpaCamadaInfo()
        Else
            GroupBoxVersoes.Enabled = True
            GroupBoxCamadas.Enabled = True
            DesativaGroupboxDetalhes(True, False)

        End If
        ' The parent list is refilled before the drawing's own parent is read.
        ' CarregaDadosDesenhoPercentagem then sets the combo's text after the Clear at the start
        ' of this call.
        CarregaDesenhosPrincipais(ComboBoxRstCodCli.Text)
        CarregaDadosDesenhoPercentagem(ComboBoxRstCodDesenho.Text)
        CarregaDesenho()


    End Sub

    ''' <summary>
    ''' Resets every drawing field first, so a failed lookup leaves blanks rather than the previous
    ''' drawing's data. The size labels go back to "0 (cm)", the format that Button2_Click parses.
    ''' </summary>
    Private Sub CarregaDesenho()
        FlowLayoutPanelRstCamadas.Controls.Clear()
        PictureBox2.ImageLocation = ""
        LabelRstLargDesenho.Text = "0 (cm)"
        LabelRstAltDesenho.Text = "0 (cm)"
        TextBoxRstDescDesenho.Text = ""
        TextBoxRstObs.Text = ""
        PictureBox1.ImageLocation = ""
        Try
            ' If the ERP item is not found, the error is swallowed, and the description, notes and
            ' picture stay empty.
            Dim art As Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(ComboBoxRstCodDesenho.Text)
            TextBoxRstDescDesenho.Text = art.Descricao
            TextBoxRstObs.Text = art.Observacoes
            ' getImageLocation maps the drawing code to the picture's path, and Zoom scales the
            ' image to fit while keeping its proportions.
            PictureBox1.ImageLocation = getImageLocation(ComboBoxRstCodDesenho.Text)
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Of the columns selected, only StrDesenhoPai is used. It becomes the parent combo's text for
    ''' the chosen drawing code.
    ''' </summary>
    Private Sub CarregaDadosDesenhoPercentagem(ByVal CodDesenhoPercentagem As String)
        Dim conn As New SqlConnection(conexao)
        Try
            conn.Open()
            Dim comm As New SqlCommand
            comm.Connection = conn
            comm.CommandText = "SELECT StrCodDesenho, FltPercentagem, StrDesenhoPai, bitAmostra FROM T030_DesenhosCab where StrCodDesenho=@CodDesenho"
            comm.Parameters.AddWithValue("@CodDesenho", CodDesenhoPercentagem)
            Dim reader As SqlDataReader = comm.ExecuteReader()
            If reader.HasRows = True Then
                Do
                    While reader.Read
                        Try
                            ' A parent value that cannot be read as text clears the parent list
                            ' and the percentage panel instead.
                            ComboBoxDesenhoPrincipal.Text = reader("StrDesenhoPai")
                        Catch ex As Exception
                            ComboBoxDesenhoPrincipal.Items.Clear()
                            FlowLayoutPanelDesenhosPercentagem.Controls.Clear()
                        End Try
                    End While
                Loop While reader.NextResult
                reader.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed here even when there were no rows and the reader was left
            ' open.
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one button per non-deleted drawing under the given parent, ordered by percentage and
    ''' then code, with text like "ABC1 &lt;25&gt;". The Tag keeps the bare code for
    ''' RespondeBotoesDesenhosPercentagem.
    ''' </summary>
    Private Sub CarregaDesenhosPercentagem(ByVal CodDesenhoPrincipal As String)
        FlowLayoutPanelDesenhosPercentagem.Controls.Clear()
        Dim conn As New SqlConnection(conexao)
        ' The bar moves in steps of 10, 10, 30, 30 and 10, then is set to 100, and the Finally
        ' sets it back to 0.
        FormRst0Principal.ToolStripProgressBar1.Increment(10)
        Try
            conn.Open()
            Dim comm As New SqlCommand
            comm.Connection = conn
            comm.CommandText = "SELECT  [StrCodDesenho],[BitFechado], [bitAmostra] ,[StrDesenhoPai], FltPercentagem FROM [T030_DesenhosCab] WHERE BitEliminado = 0 AND [StrDesenhoPai] = @DesenhoPai" & "  " & " ORDER BY fltpercentagem, [StrCodDesenho] "
            comm.Parameters.AddWithValue("@DesenhoPai", CodDesenhoPrincipal)
            Dim reader As SqlDataReader = comm.ExecuteReader
            FormRst0Principal.ToolStripProgressBar1.Increment(10)
            If reader.HasRows Then
                Refresh()
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                Do
                    While reader.Read
                        Dim StrCodDesenho As String = String.Empty
                        Dim StrDesenhoPai As String = String.Empty
                        Dim bitAmostra As Boolean = False
                        Dim PercentagemDesenho As Double = 0
                        Try
                            StrCodDesenho = reader("StrCodDesenho")
                        Catch ex As Exception
                        End Try
                        Try
                            StrDesenhoPai = reader("StrDesenhoPai")
                        Catch ex As Exception
                        End Try
                        Try
                            bitAmostra = reader("bitAmostra")
                        Catch ex As Exception
                        End Try
                        Try
                            PercentagemDesenho = reader("FltPercentagem")
                        Catch ex As Exception
                        End Try

                        Dim bt As New Button
                        bt.Tag = StrCodDesenho
                        bt.Text = StrCodDesenho & " <" & CStr(PercentagemDesenho) & ">"
                        bt.Width = 170
                        bt.Height = 25
                        ' Colours by sample flag and current drawing: a sample that is the current
                        ' drawing is LightSeaGreen, other samples are LightSalmon, and a current
                        ' non-sample is LightBlue. Any other button keeps its default colour.
                        If bitAmostra = True Then
                            ' bt.Tag is an Object, so this is a late-bound comparison with the
                            ' selected drawing code's text.
                            If bt.Tag = ComboBoxRstCodDesenho.Text Then
                                bt.BackColor = Color.LightSeaGreen
                            Else
                                bt.BackColor = Color.LightSalmon
                            End If
                        Else
                            If bt.Tag = ComboBoxRstCodDesenho.Text Then
                                bt.BackColor = Color.LightBlue
                            End If
                        End If

                        FlowLayoutPanelDesenhosPercentagem.Controls.Add(bt)
                        AddHandler bt.Click, AddressOf RespondeBotoesDesenhosPercentagem
                    End While
                Loop While reader.NextResult
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                reader.Close()
                FormRst0Principal.ToolStripProgressBar1.Increment(10)
            Else
                FlowLayoutPanelDesenhosPercentagem.Controls.Clear()
            End If
            FormRst0Principal.ToolStripProgressBar1.Value = 100

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Refresh()
            conn.Close()
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the whole form on every resize.
    ''' </summary>
    Private Sub FormRst3QuadroCamada_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Refresh()
    End Sub

    ''' <summary>
    ''' With text typed, Enter or Tab selects the item equal to that text. This happens while the
    ''' combo still has focus, so its SelectedIndexChanged handler passes its Focused check and
    ''' loads the client before focus moves on.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxRstCodCli.KeyDown
        If Not ComboBoxRstCodCli.Text = "" Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                ComboBoxRstCodCli.SelectedItem = ComboBoxRstCodCli.Text
                ComboBoxRstCodDesenho.Focus()
            End If
        End If
    End Sub

End Class

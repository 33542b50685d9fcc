' Drives a touch-screen goods-receipt screen where the operator picks a client, then an order, an
' article, a piece and a size by pressing buttons built at run time from SQL Server queries. Each
' Carrega routine clears a FlowLayoutPanel, opens its own connection and adds one button per
' returned row, wiring its Click to a Responde handler. That handler writes the chosen value into
' a text box or combo, loads the next level and moves TabControl1 to the matching tab. Later
' queries read earlier selections back from those controls, so the levels must be chosen in order.
' The Limpa routines clear a level and cascade into every level below it, and a set of digit
' buttons edits the quantity box as a keypad.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Deployment.Application
Imports DevExpress.XtraEditors.Mask.MaskProperties
Imports System.Windows.Forms.ListView
Imports BETRACEDLL


Partial Public Class Form2Entradas
    Inherits System.Windows.Forms.Form


#Region "Carregamento das Partidas"
    ''' <summary>
    ''' Lists the distinct client batches recorded against the selected order number, one button
    ''' each; clicking one copies its text into TextBoxPartida.
    ''' </summary>
    Private Sub CarregaPartidas()
        Me.FlowLayoutPanelPartidas.Controls.Clear()
        Dim PartidaCliente As String = String.Empty
        Dim Artigo As String = Me.TextBoxCodArtigo.Text
        Dim Encomenda As String = Me.ComboBoxNumEnc.Text

        Dim ConSSCCCab As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        ConSSCCCab.Open()
        Try
            Dim SQLCabStr As New SqlClient.SqlCommand("SELECT DISTINCT strPartidaCliente FROM M01_SSCC_Cab WHERE strDocEntradaERP = @Encomenda", ConSSCCCab)
            SQLCabStr.Parameters.AddWithValue("@Encomenda", Encomenda)
            Dim RSCab As SqlDataReader
            RSCab = SQLCabStr.ExecuteReader
            ' The outer Do loop walks every result set the reader returns, and the inner While
            ' walks every row within it.
            Do
                While RSCab.Read
                    ' A row whose batch is NULL fails CStr, so it gets no button, and the loop
                    ' carries on with the next row.
                    Try
                        PartidaCliente = CStr(RSCab("strPartidaCliente"))
                        Dim btn As New Button
                        btn.Width = 75
                        btn.Text = PartidaCliente
                        btn.TextAlign = ContentAlignment.MiddleCenter
                        btn.BackColor = Color.LightYellow
                        btn.Height = 50
                        Me.FlowLayoutPanelPartidas.Controls.Add(btn)
                        AddHandler btn.Click, AddressOf RespondeBotoesPartidas

                    Catch ex As Exception

                    End Try
                End While
            Loop While RSCab.NextResult
            RSCab.Close()
        Catch ex As Exception

        End Try
        ConSSCCCab.Close()

    End Sub

    Private Sub RespondeBotoesPartidas(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs)

        Dim btn As Button = DirectCast(sender, Button)
        TextBoxPartida.Text = btn.Text

    End Sub

#End Region

#Region "Carregamento de Botões"

    ''' <summary>
    ''' Builds one size button per distinct size, sub-article and reference-weight row for the
    ''' selected order, article and piece, ordered by sub-article. Each button carries a TagTamanho
    ''' so the click handler can recover the sub-article and weight without another query.
    ''' </summary>
    Private Sub CarregaTamanhos()
        Me.FlowLayoutPanelTamanhos.Controls.Clear()
        Dim PartidaCliente As String = String.Empty
        Dim DescricaoCliente As String = String.Empty
        Dim SubArtigo As String = String.Empty
        Dim Subartigo_Designacao As String = String.Empty

        Dim PesoReferencia As Decimal = 0

        Dim Descricao200 As String = String.Empty

        Dim ConSSCCCab As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        ConSSCCCab.Open()

        Try
            Dim SQLCabStr As New SqlClient.SqlCommand("SELECT DISTINCT [StrCodTamanho],[StrCodSubArtigo], [FltPesoReferencia] FROM [View_ListaTamanhos_ArtigoEncomenda] WHERE [strNumero] = @Numero AND [StrCodArtigo] = @Artigo AND [CodPeca] = @Peca ORDER BY [StrCodSubArtigo]", ConSSCCCab)
            SQLCabStr.Parameters.AddWithValue("@Numero", ComboBoxNumEnc.Text)
            SQLCabStr.Parameters.AddWithValue("@Artigo", Me.TextBoxCodArtigo.Text)
            SQLCabStr.Parameters.AddWithValue("@Peca", Me.TextBoxCodPeca.Text)
            Dim RSCab As SqlDataReader
            RSCab = SQLCabStr.ExecuteReader
            Do
                While RSCab.Read

                    ' A row whose size or sub-article cannot be read as text gets no button.
                    Try
                        Subartigo_Designacao = CStr(RSCab("StrCodTamanho"))
                    Catch ex As Exception
                        Continue While
                    End Try

                    Try
                        SubArtigo = CStr(RSCab("StrCodSubArtigo"))
                    Catch ex As Exception
                        Continue While
                    End Try
                    ' A missing or non-numeric reference weight does not drop the row; the button
                    ' simply carries 0.
                    Try
                        PesoReferencia = CDec(RSCab("FltPesoReferencia"))
                    Catch ex As Exception
                        PesoReferencia = 0
                    End Try

                    Dim btn As New Button
                    btn.Tag = New TagTamanho(Subartigo_Designacao, SubArtigo, PesoReferencia)
                    btn.Width = 75
                    btn.Text = Subartigo_Designacao
                    btn.TextAlign = ContentAlignment.MiddleCenter
                    btn.BackColor = Color.LightYellow
                    btn.Height = 50
                    Me.FlowLayoutPanelTamanhos.Controls.Add(btn)
                    AddHandler btn.Click, AddressOf RespondeBotoesTamanhos
                End While
            Loop While RSCab.NextResult
            RSCab.Close()

        Catch ex As Exception

        End Try

        ConSSCCCab.Close()
        ' Runs after the connection is closed, even when the query failed, so the drawing list is
        ' refreshed whatever buttons were built.
        CarregaListagemDesenhosTamanhos()

    End Sub

    ''' <summary>
    ''' Client button click: clears the piece level downward, takes the client code from the button
    ''' Tag, fills the name, loads that client's orders and shows tab 1.
    ''' </summary>
    Private Sub RespondeBotoesClientes(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs)

        LimpaPeca()

        Dim btn As Button = DirectCast(sender, Button)
        ComboBoxCodCliente.Text = btn.Tag
        CarregaClienteNome()
        CarregaEncomendas()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub RespondeBotoesEncomendas(ByVal sender As System.Object,
                                         ByVal e As System.EventArgs)
        LimpaArtigo()
        ' Picking another order resets the entry header id shown on this label to 0.
        LabelIdCabEntrada.Text = 0
        Dim btn As Button = DirectCast(sender, Button)
        ComboBoxNumEnc.Text = btn.Tag
        CarregaBotoesArtigos()
    End Sub

    ''' <summary>
    ''' Article button click: clears the piece level downward, stores the code from the Tag, shows
    ''' the description and picture, then builds the piece buttons and shows tab 2.
    ''' </summary>
    Private Sub RespondeBotoesArtigos(ByVal sender As System.Object,
                                      ByVal e As System.EventArgs)
        LimpaPeca()

        Dim btn As Button = DirectCast(sender, Button)
        TextBoxCodArtigo.Text = btn.Tag
        PictureBox1.ImageLocation = ""
        Dim con As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        con.Open()

        Dim descArtigo As String = String.Empty

        Try
            ' Only the first matching row is read; when there is none, reading StrDescricao
            ' throws, the Catch absorbs it and the description stays empty.
            Dim adapter As New SqlClient.SqlCommand("select * from View_RecepcaoArtigos where StrCodigo = @Codigo and StrCodCliente = @Cliente", con)
            adapter.Parameters.AddWithValue("@Codigo", Me.TextBoxCodArtigo.Text)
            adapter.Parameters.AddWithValue("@Cliente", Me.ComboBoxCodCliente.Text)
            Dim rs As SqlDataReader = adapter.ExecuteReader

            rs.Read()

            Try
                descArtigo = CStr(rs("StrDescricao"))

            Catch ex As Exception

            End Try


            Try
                ' The image path comes from the article code alone; if this fails, the picture
                ' stays blank because ImageLocation was cleared above.
                Me.PictureBox1.ImageLocation = Class_RstGlobais.getImageLocation(TextBoxCodArtigo.Text)
                Me.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            Catch ex As Exception

            End Try

            rs.Close()
            con.Close()
        Catch ex As Exception

        Finally
            ' Closing again in Finally covers the path where the query threw before the first
            ' Close.
            con.Close()
        End Try


        TextBoxNomeArtigo.Text = descArtigo
        CarregaBotoesPecas()


        TabControl1.SelectedIndex = 2

    End Sub

    Private Function GetNecessarioPesagem(tipoProd As String) As Integer
        ' retorna 1 se bitNecessitaPesagem = True
        ' retorna 0 se False ou sem registo, -1 em caso de erro
        Dim resultado As Integer = -1
        ' If the connection cannot be opened, the outer Catch is taken and -1 is returned.
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try
            cn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = cn
            ' casting para INT (0/1)
            cmd.CommandText = "SELECT CAST(bitNecessitaPesagem AS INT) FROM T19_TiposProducao WHERE strCodigo = @Tipo"
            cmd.Parameters.Add("@Tipo", SqlDbType.NVarChar).Value = tipoProd
            ' se não houver registo, resultado vira 0; se for null, -1
            Try
                resultado = CInt(cmd.ExecuteScalar())
            Catch
                resultado = -1
            End Try
        Catch ex As Exception
            Dim msgError As String = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
        Finally
            cn.Close()
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Size click: keeps the selected size on LabelTamanho, both text and the TagTamanho in its
    ''' Tag, which LimpaTamanhos clears. It then shows the reference weight and loads the drawings
    ''' for the tag's CodPeca.
    ''' </summary>
    Private Sub RespondeBotoesTamanhos(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs)
        Dim btn As Button = DirectCast(sender, Button)
        Dim tag As TagTamanho = DirectCast(btn.Tag, TagTamanho)
        Me.LabelTamanho.Text = btn.Text
        Me.LabelTamanho.Tag = btn.Tag
        Me.TextBoxPesoRef.Text = tag.PesoRef
        CarregaDesenhosTamanho(tag.CodPeca)

    End Sub

    ''' <summary>
    ''' Shows one 75x75 thumbnail per drawing variant of the current article whose sub-article
    ''' matches peca, each captioned with its drawing code. peca is used as a LIKE pattern, so
    ''' wildcards in it widen the match; Nothing becomes an empty pattern, which matches only an
    ''' empty sub-article.
    ''' </summary>
    Private Sub CarregaDesenhosTamanho(peca As String)
        FlowLayoutPanelDesenhos.Controls.Clear()

        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Dim rsDes As SqlDataReader
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "select * from View_ListagemVariantes where StrCodArtigo = @Artigo and StrCodSubArtigo Like @Peca order by StrCodDesenho"
            cmd.Parameters.AddWithValue("@Artigo", Me.TextBoxCodArtigo.Text)
            cmd.Parameters.AddWithValue("@Peca", If(peca, String.Empty))

            rsDes = cmd.ExecuteReader
            Dim strCodDesenho As String = String.Empty

            Do
                While rsDes.Read

                    Try
                        strCodDesenho = CStr(rsDes("StrCodDesenho"))

                        Dim pic As New PictureBox

                        Dim lbldesc As New Label


                        pic.Tag = strCodDesenho
                        pic.Width = 75
                        pic.Height = 75
                        pic.ImageLocation = Class_RstGlobais.getImageLocation(strCodDesenho)
                        pic.SizeMode = PictureBoxSizeMode.Zoom
                        lbldesc.Height = 15
                        lbldesc.Width = 75
                        ' The caption sits at y 60 inside the 75-pixel picture, so it overlays the
                        ' bottom 15 pixels of the thumbnail.
                        lbldesc.Location = New Point(0, 60)
                        lbldesc.TextAlign = ContentAlignment.MiddleCenter
                        lbldesc.Text = strCodDesenho
                        lbldesc.BorderStyle = BorderStyle.FixedSingle
                        lbldesc.Font = New System.Drawing.Font("Arial", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        lbldesc.BackColor = Color.White

                        pic.Controls.Add(lbldesc)
                        FlowLayoutPanelDesenhos.Controls.Add(pic)
                    Catch ex As Exception

                    End Try
                End While
            Loop While rsDes.NextResult
            rsDes.Close()
        Catch ex As Exception

        Finally
            cn.Close()
            rsDes = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

    End Sub


#End Region

    ''' <summary>
    ''' Looks up the code typed in the client combo. When a row is found, both combos get the stored
    ''' code and name; when none is found, the column read throws and the operator gets a message
    ''' instead.
    ''' </summary>
    Private Sub CarregaClienteNome()

        Dim con As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            Dim var As String = Me.ComboBoxCodCliente.Text
            Dim varCliente As String = String.Empty
            con.Open()
            Dim cmd As New SqlClient.SqlCommand("select  StrNomeCliente, StrCodCliente from view_ClientesRecepcao where StrCodCliente = @Cliente", con)
            cmd.Parameters.AddWithValue("@Cliente", var)
            Dim rs As SqlDataReader = cmd.ExecuteReader
            rs.Read()
            Try
                var = CStr(rs("StrCodCliente"))
                varCliente = CStr(rs("StrNomeCliente"))

                Me.ComboBoxNomeCliente.Text = varCliente
                Me.ComboBoxCodCliente.Text = var
            Catch ex As Exception
                MsgBox("O Cliente que inseriu, não Contem Artigos Activos")
            End Try
            con.Close()
            rs.Close()
        Catch ex As Exception

        Finally
            con.Close()
        End Try
    End Sub

#Region "Carregamento de Botões Pecas"

    ''' <summary>
    ''' Piece button click: clears the size level, stores the piece code from the TagPeca, shows its
    ''' description, loads batches and sizes, sets the weighing controls from the piece's production
    ''' type, zeroes the quantity and shows tab 3.
    ''' </summary>
    Private Sub RespondeBotoesPecas(ByVal sender As System.Object,
                                    ByVal e As System.EventArgs)

        LimpaTamanhos()
        Me.TextBoxNomePeca.Text = ""
        Dim btn As Button = DirectCast(sender, Button)
        Dim tag As TagPeca = DirectCast(btn.Tag, TagPeca)
        Me.TextBoxCodPeca.Text = tag.CodPeca
        Dim con As New SqlClient.SqlConnection(Class_RstGlobais.conexao)

        Dim DescArtCli As String = String.Empty

        Try
            con.Open()
            ' The stored Peca is compared with its last three characters removed; for example, a
            ' stored 'P01ABC' matches a selected code 'P01'.
            Dim adapter As New SqlClient.SqlCommand("SELECT * FROM [View_RecepcaoPecas_V3] WHERE [Artigo] = @Artigo and LEFT([Peca], LEN([Peca]) - 3) = @Peca", con)
            adapter.Parameters.AddWithValue("@Artigo", Me.TextBoxCodArtigo.Text)
            adapter.Parameters.AddWithValue("@Peca", Me.TextBoxCodPeca.Text)
            Dim rs As SqlDataReader = adapter.ExecuteReader
            rs.Read()

            Try
                DescArtCli = CStr(rs("StrDescricao"))

                Me.TextBoxNomePeca.Text = DescArtCli
            Catch ex As Exception

            End Try
            rs.Close()
            con.Close()

        Catch ex As Exception

        Finally
            con.Close()
        End Try
        ' CarregaTamanhos reads TextBoxCodPeca, so it has to run after the code is set above.
        CarregaPartidas()
        CarregaTamanhos()

        Dim necesaoPesagem As Integer
        necesaoPesagem = GetNecessarioPesagem(tag.TipoPeca)
        Me.LabelNecessarioPesagem.Text = necesaoPesagem


        ' The Integer is tested as a Boolean. Any nonzero value, including the -1 error result,
        ' takes the reset branch; only 0 hides the weighing controls.
        If necesaoPesagem Then
            Pesagens_Reset()
        Else
            Pesagens_HideAll()
        End If

        Me.TextBoxQtd.Text = 0

        TabControl1.SelectedIndex = 3
    End Sub


#End Region

    ''' <summary>
    ''' Clearing cascades: LimpaArtigo already calls LimpaPeca, which calls LimpaTamanhos, so the
    ''' lower levels are cleared more than once here.
    ''' </summary>
    Private Sub LimpaCliente()
        Me.ComboBoxCodCliente.Text = ""
        Me.ComboBoxCodCliente.SelectedIndex = -1
        Me.ComboBoxNomeCliente.Text = ""
        Me.ComboBoxNomeCliente.SelectedIndex = -1
        LimpaArtigo()
        LimpaPeca()
        LimpaCabEntradas()
    End Sub


    ''' <summary>
    ''' Clears the order number, its buttons and the header fields, then the article level and
    ''' everything below it.
    ''' </summary>
    Private Sub LimpaEncomenda()
        Me.ComboBoxNumEnc.Text = ""
        Me.FlowLayoutPanelEncomendas.Controls.Clear()
        LimpaCabEntradas()
        LimpaArtigo()
    End Sub

    Private Sub LimpaArtigo()
        Me.TextBoxCodArtigo.Text = ""
        Me.TextBoxNomeArtigo.Text = ""
        ' Puts the weighing flag label back to -1, the same value GetNecessarioPesagem returns on
        ' error, and hides the weighing controls until a piece is chosen.
        Me.LabelNecessarioPesagem.Text = "-1"
        Pesagens_HideAll()
        Me.FlowLayoutPanelArtigos.Controls.Clear()
        LimpaPeca()
    End Sub

    Private Sub LimpaPeca()
        Me.TextBoxCodPeca.Text = ""
        Me.TextBoxNomePeca.Text = ""
        Me.FlowLayoutPanelPecas.Controls.Clear()
        LimpaTamanhos()
    End Sub


    Private Sub LimpaTamanhos()
        Me.LabelTamanho.Text = ""
        Me.LabelTamanho.Tag = Nothing
        Me.TextBoxQtd.Text = 0

        Me.FlowLayoutPanelTamanhos.Controls.Clear()
        Me.FlowLayoutPanelDesenhos.Controls.Clear()
        Me.TextBoxPesoRef.Text = 0

        Me.TextBoxPartida.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the lot, cart and entry-document fields and rebuilds the summary grid.
    ''' </summary>
    Private Sub LimpaCabEntradas()
        Me.TextBoxLote.Text = ""
        Me.TextBoxCarro.Text = ""
        Me.TextBoxDocEntrada.Text = ""
        CriaGrelhaResumo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the article level, reloads the article buttons for the current order and shows tab 0.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        LimpaArtigo()
        CarregaBotoesArtigos()
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Load order: exercises first, then a full clear from client level down, then the summary grid
    ''' and the client buttons.
    ''' </summary>
    Private Sub Form2Entradas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        CarregaExercicios()
        LimpaCliente()
        CriaGrelhaResumo()
        CarregaBotoesClientes()

    End Sub

    ''' <summary>
    ''' The client buttons are rebuilt each time the code combo drops down.
    ''' </summary>
    Private Sub ComboBoxCodCliente_DropDown(sender As Object, e As EventArgs) Handles ComboBoxCodCliente.DropDown
        CarregaBotoesClientes()
    End Sub

    ''' <summary>
    ''' Enter validates the typed client code, clears the article level and header, and returns to
    ''' tab 0.
    ''' </summary>
    Private Sub ComboBoxCodCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxCodCliente.KeyDown
        If e.KeyCode = Keys.Enter Then

            CarregaClienteNome()
            LimpaArtigo()
            LimpaCabEntradas()
            TabControl1.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Keeps the name combo on the same index as the code combo, loads the new client's orders and
    ''' clears the levels below.
    ''' </summary>
    Private Sub ComboBoxCodCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCodCliente.SelectedIndexChanged
        Me.ComboBoxNomeCliente.SelectedIndex = Me.ComboBoxCodCliente.SelectedIndex
        CarregaEncomendas()
        LimpaArtigo()
        LimpaCabEntradas()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub ComboBoxNomeCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxNomeCliente.SelectedIndexChanged
        Me.ComboBoxCodCliente.SelectedIndex = Me.ComboBoxNomeCliente.SelectedIndex
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Keypad digit 0: empty text or text equal to zero is replaced by the digit, otherwise the
    ''' digit is appended as text, so '12' becomes '120' and '0' stays '0'. Non-numeric text makes
    ''' CDbl throw.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 0
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 0
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 0
        End If
    End Sub

    ''' <summary>
    ''' Same rule for digit 1: '0.0' counts as zero and becomes '1', while '12' becomes '121'.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 1
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 1
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 1
        End If
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 2
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 2
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 2
        End If
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 3
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 3
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 3
        End If
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 4
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 4
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 4
        End If

    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 5
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 5
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 5
        End If
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 6
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 6
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 6
        End If
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 7
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 7
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 7
        End If
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If Me.TextBoxQtd.Text = "" Then
            Me.TextBoxQtd.Text = 8
        ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
            Me.TextBoxQtd.Text = 8
        Else
            Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 8
        End If
    End Sub

    ''' <summary>
    ''' Digit 9 follows the same rule but catches the exception, so non-numeric text is left
    ''' unchanged.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Try

            If Me.TextBoxQtd.Text = "" Then
                Me.TextBoxQtd.Text = 9
            ElseIf CDbl(Me.TextBoxQtd.Text) = 0 Then
                Me.TextBoxQtd.Text = 9
            Else
                Me.TextBoxQtd.Text = Me.TextBoxQtd.Text & 9
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        Me.TextBoxQtd.Text = 0
    End Sub

    ''' <summary>
    ''' Backspace: removes the last character, so '125' becomes '12' and '5' becomes empty text,
    ''' which the digit keys treat as zero. Text equal to zero is left as it is; empty or
    ''' non-numeric text makes CDbl throw into the empty Catch, so nothing changes.
    ''' </summary>
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Dim str As String = Me.TextBoxQtd.Text
        Try
            If CDbl(str) = 0 Then GoTo Saida
            If str = "" Then
                Me.TextBoxQtd.Text = 0
                str = 0
            Else
                Me.TextBoxQtd.Text = Strings.Left(str, str.Length - 1)
            End If
Saida:
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When the global Teclado flag is set, a click opens the on-screen keyboard as a modal dialog;
    ''' the lot and entry-document boxes below do the same.
    ''' </summary>
    Private Sub TextBoxCarro_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxCarro.MouseClick
        If Class_RstGlobais.Teclado Then
            Dim tecladodigital = New FormRst2Keyboard
            tecladodigital.ShowDialog()
        End If


    End Sub

    Private Sub TextBoxLote_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxLote.MouseClick
        If Class_RstGlobais.Teclado Then
            Dim tecladodigital = New FormRst2Keyboard
            tecladodigital.ShowDialog()
        End If
    End Sub

    Private Sub TextBoxDocEntrada_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxDocEntrada.MouseClick
        If Class_RstGlobais.Teclado Then
            Dim tecladodigital = New FormRst2Keyboard
            tecladodigital.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class

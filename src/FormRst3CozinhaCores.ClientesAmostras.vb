' Loads client buttons from the database. Clicking a client shows its name, fills the sample panel
' with drawing thumbnails for the year chosen in ComboBoxAno, and opens tab index 1. Clicking a
' sample shows its image and description and lists the drawings whose parent it is, with their
' percentages. Clicking one of those loads its versions and opens tab index 2. The sample list is
' paged: each load keeps the last five characters of the last code shown in QtdCarregadaAmost, and
' the show-more button asks for codes below that value. Every query opens its own connection from
' conexao and closes it in Finally.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports BETRACEDLL.Class_RstGlobais
Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "Declaraçao de variaveis"
    '______________________________________________________________

    '______________________________________________________________


#End Region


#Region "Carrega clientes"
    ''' <summary>
    ''' Rebuilds the client panel from scratch, with one button per row of View_ListaClientesDesenho
    ''' in name order. Each button's Tag holds the client code, which RespondeBotoesClientes reads
    ''' back.
    ''' </summary>
    Private Sub CarregaClientes()

        ' Clearing first keeps repeated calls from stacking duplicate buttons in the panel.
        FlowLayoutPanelClientes.Controls.Clear()

        Dim con As New SqlConnection(conexao)

        ' Any connection or query error is shown in a message and leaves the panel empty.
        Try
            ' Temporarios
            Dim StrCodCliente As String = String.Empty
            Dim StrNomeCliente As String = String.Empty
            'Sqls
            con.Open()

            Dim cmd As New SqlCommand("select  [intCodigo],[strNome] from [View_ListaClientesDesenho] ORDER BY [strNome]", con)

            Dim reader As SqlDataReader = cmd.ExecuteReader()

            ' The Do/Loop While NextResult walks every result set the command returns. With this
            ' single SELECT the outer loop runs once.
            Do
                While reader.Read

                    Try
                        ' carregar as colunas para variaveis
                        StrCodCliente = reader("intCodigo")
                        StrNomeCliente = reader("strNome")

                        ' Cria butttons no Painel
                        Dim btnCliente As New Button
                        btnCliente.Tag = StrCodCliente
                        btnCliente.Width = 200
                        ' The button text shows the code on the first line and the name on the
                        ' second, which is why the height is 60.
                        btnCliente.Text = StrCodCliente & vbCrLf & StrNomeCliente
                        btnCliente.BackColor = Color.LightCyan
                        btnCliente.Height = 60
                        ' Qund adiciono esta liniha no componente pai a posisao JÁ é definida.
                        FlowLayoutPanelClientes.Controls.Add(btnCliente)
                        ' The handler is attached per button, so every client button shares
                        ' RespondeBotoesClientes and tells itself apart by sender.
                        AddHandler btnCliente.Click, AddressOf RespondeBotoesClientes
                    Catch ex As Exception
                    End Try

                End While
            Loop While reader.NextResult()
            con.Close()
            reader.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & _
                             "Fonte:" & ex.Source & vbLf & _
                             "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            ' Close is repeated in Finally so the connection is also closed when the query fails.
            ' Closing an already closed SqlConnection does nothing.
            con.Close()
        End Try
    End Sub

#End Region

#Region "Responde aos botões dos clientes"

    ''' <summary>
    ''' Takes the client code from the clicked button's Tag and confirms the name against
    ''' View_ListaClientes. It then refreshes the sample and drawing lists that depend on
    ''' LabelCodCliente and switches to tab index 1.
    ''' </summary>
    Private Sub RespondeBotoesClientes(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btnCliente As Button
        btnCliente = CType(sender, Button)

        LabelCodCliente.Text = btnCliente.Tag


        Dim con As New SqlConnection(conexao)
        'isto serve para buscar o nome do cliente , ver se esta tudo bem
        Try
            con.Open()
            Dim cmd As New SqlCommand("SELECT [strNome] FROM [View_ListaClientes] WHERE [intCodigo] = @intCodigo", con)
            cmd.Parameters.AddWithValue("@intCodigo", btnCliente.Tag)
            Dim read As SqlDataReader = cmd.ExecuteReader
            ' The result of Read is ignored. If no row matches, reading strNome throws, and the
            ' inner Catch leaves the name label empty.
            read.Read()
            Try
                LabelNomeCliente.Text = read("strNome")
            Catch ex As Exception
                LabelNomeCliente.Text = ""
            End Try
            read.Close()
        Catch ex As Exception
        Finally
            con.Close()
        End Try
        '--------------------------------------------
        CarregaAmostras()
        ' These calls must come after LabelCodCliente is set, because CarregaAmostras filters by
        ' that label's text.
        CarregaDesenhosProducao()
        CarregaDesenhosAprov()
        TabControl1.SelectedIndex = 1
    End Sub

#End Region

#Region "Carrega Anos de trabalho"


    ''' <summary>
    ''' The year list is cleared and refilled each time the drop-down opens, so it reflects
    ''' CarregaAnosTrabalho at that moment and never holds duplicates.
    ''' </summary>
    Private Sub ComboBoxAno_DropDown(sender As Object, e As EventArgs) Handles ComboBoxAno.DropDown
        ComboBoxAno.Items.Clear()
        Dim ListaAnos As List(Of String) = CarregaAnosTrabalho()

        For i = 0 To ListaAnos.Count - 1
            ComboBoxAno.Items.Add(ListaAnos(i))
        Next
    End Sub

    Private Sub ComboBoxAnoAprov_DropDown(sender As Object, e As EventArgs) Handles ComboBoxAnoAprov.DropDown
        ComboBoxAnoAprov.Items.Clear()
        Dim ListaAnos As List(Of String) = CarregaAnosTrabalho()

        For i = 0 To ListaAnos.Count - 1
            ComboBoxAnoAprov.Items.Add(ListaAnos(i))
        Next
    End Sub

#End Region

#Region "Combo Box Do ármazem"

    ''' <summary>
    ''' The warehouse list is reloaded by CarregaArmazens each time the drop-down opens.
    ''' </summary>
    Private Sub ComboBoxArmazem_DropDown(sender As Object, e As EventArgs) Handles ComboBoxArmazem.DropDown
        CarregaArmazens()
    End Sub

#End Region


#Region "carrega amostras"

    ''' <summary>
    ''' Fills the sample panel with the first page of the current client's drawings for the selected
    ''' year, newest code first. It also decides whether the show-more button appears.
    ''' </summary>
    Private Sub CarregaAmostras()

        LimpaDesenho()
        'limpar a flowpanelamostras
        LimpaPainelDesenhos(FlowLayoutPanelAmostras)

        Dim con As New SqlConnection(conexao)

        Dim SegueBuscar As Boolean = False
        Dim Contador As Integer = 0

        '-------------------------
        Dim AnoAbreviado As Integer = 0
        Try
            ' The last two characters of the year text are converted to Integer. For example,
            ' "2024" gives 24. Empty or non-numeric text throws, so the user is asked to pick a
            ' year and nothing is loaded.
            AnoAbreviado = Strings.Right(ComboBoxAno.Text, 2)
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Return
        End Try
        '------------------------------------

        Try
            con.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = con

            ' When the check box is ticked, all active drawings are listed. Otherwise only rows
            ' with IntDesenhoOrigem = 0 and bitAmostra = 1 are listed. QtdACarregarAmost is
            ' concatenated into TOP, while the client and the code pattern go in as parameters.
            If CheckBoxTodosDesenhos.Checked = True Then

                cmd.CommandText = "SELECT TOP " & QtdACarregarAmost & " [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @StrCodCliente AND [StrCodDesenho] Like @CodDesenhoAno ORDER BY [StrCodDesenho] DESC"
            Else

                'Sql para trazer unicamente as amostras
                cmd.CommandText = "SELECT TOP " & QtdACarregarAmost & " [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @StrCodCliente AND [StrCodDesenho] Like @CodDesenhoAno AND [IntDesenhoOrigem] = 0 and [bitAmostra]=1 ORDER BY [StrCodDesenho] DESC"

            End If
            cmd.Parameters.AddWithValue("@StrCodCliente", LabelCodCliente.Text)
            ' The LIKE pattern is ScrCharEmp followed by the two-digit year and a wildcard. For
            ' example, year 24 matches codes starting with ScrCharEmp & "24".
            cmd.Parameters.AddWithValue("@CodDesenhoAno", Class_RstGlobais.ScrCharEmp & AnoAbreviado & "%")

            Dim reader As SqlDataReader = cmd.ExecuteReader()

            If reader.HasRows = True Then

                Do
                    While reader.Read
                        Dim res As String = ""

                        Try
                            res = reader("StrCodDesenho")
                        Catch ex As Exception

                        End Try

                        ' A code ending in 00001 is the lowest sequence for that prefix, so there
                        ' is nothing older to page to.
                        If Strings.Right(res, 5) = "00001" Then SegueBuscar = True

                        ' Rows arrive in descending order, so after the loop this holds the last
                        ' five characters of the smallest code shown.
                        ' ButtonMostraMaisAmostras_Click uses it as the upper bound for the next
                        ' page.
                        QtdCarregadaAmost = Strings.Right(res, 5)

                        Contador += 1

                        Dim picDesenho As New PictureBox
                        Dim Label As New Label

                        picDesenho.Tag = res
                        picDesenho.Width = 75
                        picDesenho.Height = 75

                        picDesenho.ImageLocation = getImageLocation(res)
                        picDesenho.SizeMode = PictureBoxSizeMode.Zoom

                        Label.Height = 15
                        Label.Width = 75
                        ' The 15-pixel label sits at y = 60 inside the 75-pixel picture. It
                        ' overlays the bottom strip with the drawing code.
                        Label.Location = New Point(0, 60)
                        Label.TextAlign = ContentAlignment.MiddleCenter
                        Label.Text = res
                        Label.BorderStyle = BorderStyle.FixedSingle
                        Label.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        Label.BackColor = Color.White
                        picDesenho.Controls.Add(Label)
                        FlowLayoutPanelAmostras.Controls.Add(picDesenho)

                        ' The Tag holds the drawing code, which RespondeBotoesAmostra reads back
                        ' when the thumbnail is clicked.
                        AddHandler picDesenho.Click, AddressOf RespondeBotoesAmostra

                    End While
                Loop While reader.NextResult()
                reader.Close()
            Else
                MsgBox("Nenhum Desenho Encontrado!")

            End If

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & _
                             "Fonte:" & ex.Source & vbLf & _
                             "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")

        Finally
            con.Close()

        End Try

        ' A page shorter than QtdACarregarAmost means the list is exhausted. For example, with a
        ' page size of 20, 12 rows hide the button, while 20 rows ending at code sequence 00021
        ' leave it visible. A failed query leaves Contador at 0, which also hides it.
        If Contador < QtdACarregarAmost Then SegueBuscar = True

        If SegueBuscar = False Then ButtonMostraMaisAmostras.Visible = True Else ButtonMostraMaisAmostras.Visible = False

    End Sub


    'carrega os desenhos na percetagem
    Private Sub CarregaAmostrasPercentagem(ByVal desenhoPai As String)

        LimpaDesenho()
        FlowLayoutDesenhosPercentagem.Controls.Clear()

        Dim con As New SqlConnection(conexao)

        '-------------------------
        Dim AnoAbreviado As Integer = 0
        Dim desenhoAmostra As Boolean = False
        Try
            ' AnoAbreviado is not used by this query. The parse only stops the method when no
            ' valid year is selected.
            AnoAbreviado = Strings.Right(ComboBoxAno.Text, 2)
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Return
        End Try
        '------------------------------------

        Try
            con.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = con

            Dim Percentagem As String

            cmd.CommandText = "SELECT TOP " & QtdACarregarAmost & " [StrCodDesenho], fltPercentagem, bitamostra FROM [View_ListaDesenhosAtivos] WHERE  StrDesenhoPai = @DesenhoPai  ORDER BY [StrCodDesenho] DESC"
            cmd.Parameters.AddWithValue("@DesenhoPai", desenhoPai)

            Dim reader As SqlDataReader = cmd.ExecuteReader()

            If reader.HasRows = True Then

                Do
                    While reader.Read
                        Dim res As String = ""
                        ' Percentagem is reset for each row, so a NULL percentage shows as " %"
                        ' instead of repeating the previous row's value.
                        Percentagem = String.Empty

                        Try
                            res = reader("StrCodDesenho")
                        Catch ex As Exception

                        End Try
                        ' A NULL bitamostra fails the conversion, and the Catch treats it as not a
                        ' sample.
                        Try
                            desenhoAmostra = reader("bitamostra")
                        Catch ex As Exception
                            desenhoAmostra = False
                        End Try

                        Try
                            Percentagem = reader("fltPercentagem")
                        Catch ex As Exception
                        End Try

                        Dim picDesenho As New PictureBox
                        Dim Label As New Label

                        picDesenho.Tag = res
                        picDesenho.Width = 75
                        picDesenho.Height = 90
                        picDesenho.ImageLocation = getImageLocation(res)
                        picDesenho.SizeMode = PictureBoxSizeMode.Zoom
                        ' The picture is 90 high and the 30-pixel label at y = 60 fills its
                        ' bottom, leaving room for two lines: the code and the percentage.
                        Label.Height = 30
                        Label.Width = 75
                        Label.Location = New Point(0, 60)
                        Label.TextAlign = ContentAlignment.MiddleCenter
                        Label.Text = res & vbCrLf & Percentagem & " %"
                        Label.BorderStyle = BorderStyle.FixedSingle
                        Label.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        If desenhoAmostra Then
                            Label.BackColor = Color.LightBlue
                        Else
                            Label.BackColor = Color.White
                        End If

                        picDesenho.Controls.Add(Label)
                        FlowLayoutDesenhosPercentagem.Controls.Add(picDesenho)

                        ' These thumbnails use a separate handler that loads versions, unlike the
                        ' sample thumbnails, which load child drawings.
                        AddHandler picDesenho.Click, AddressOf RespondeBotoesAmostraPercentagem

                    End While
                Loop While reader.NextResult()
                reader.Close()
            Else
                MsgBox("Nenhum Desenho Encontrado!")

            End If

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & _
                             "Fonte:" & ex.Source & vbLf & _
                             "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")

        Finally
            con.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Appends the next page to the sample panel without clearing it. It uses the same filters as
    ''' CarregaAmostras plus an upper bound on the code's last five characters.
    ''' </summary>
    Private Sub ButtonMostraMaisAmostras_Click(sender As Object, e As EventArgs) Handles ButtonMostraMaisAmostras.Click
        Dim con As New SqlConnection(conexao)

        Dim SegueBuscar As Boolean = False
        Dim Contador As Integer = 0

        '-------------------------
        Dim AnoAbreviado As Integer = 0
        Try
            AnoAbreviado = Strings.Right(ComboBoxAno.Text, 2)
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Return
        End Try
        '------------------------------------

        Try
            con.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = con

            If CheckBoxTodosDesenhos.Checked = True Then
                ' RIGHT([StrCodDesenho],5) < QtdCarregadaAmost keeps only codes below the last one
                ' already shown. With descending order and TOP, the page continues exactly where
                ' the previous one stopped. The value is concatenated into the SQL text rather
                ' than passed as a parameter.
                cmd.CommandText = "SELECT TOP " & QtdACarregarAmost & " [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @StrCodCliente AND RIGHT([StrCodDesenho],5) < " & QtdCarregadaAmost & " AND [StrCodDesenho] Like @CodDesenhoAno ORDER BY [StrCodDesenho] DESC"
            Else
                'Sql para trazer unicamente as amostras
                cmd.CommandText = "SELECT TOP " & QtdACarregarAmost & " [StrCodDesenho] FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @StrCodCliente AND RIGHT([StrCodDesenho],5) < " & QtdCarregadaAmost & " AND [StrCodDesenho] Like @CodDesenhoAno AND [IntDesenhoOrigem] = 0 and [bitAmostra]=1 ORDER BY [StrCodDesenho] DESC"
            End If
            cmd.Parameters.AddWithValue("@StrCodCliente", LabelCodCliente.Text)
            cmd.Parameters.AddWithValue("@CodDesenhoAno", Class_RstGlobais.ScrCharEmp & AnoAbreviado & "%")

            Dim reader As SqlDataReader = cmd.ExecuteReader()

            If reader.HasRows = True Then

                Do
                    While reader.Read
                        Dim res As String = ""

                        Try
                            res = reader("StrCodDesenho")
                        Catch ex As Exception

                        End Try

                        If Strings.Right(res, 5) = "00001" Then SegueBuscar = True

                        ' QtdCarregadaAmost moves down with every page, so repeated clicks keep
                        ' walking toward sequence 00001.
                        QtdCarregadaAmost = Strings.Right(res, 5)

                        Contador += 1

                        Dim picDesenho As New PictureBox
                        Dim Label As New Label

                        picDesenho.Tag = res
                        picDesenho.Width = 75
                        picDesenho.Height = 75

                        picDesenho.ImageLocation = getImageLocation(res)
                        picDesenho.SizeMode = PictureBoxSizeMode.Zoom

                        Label.Height = 15
                        Label.Width = 75
                        Label.Location = New Point(0, 60)
                        Label.TextAlign = ContentAlignment.MiddleCenter
                        Label.Text = res
                        Label.BorderStyle = BorderStyle.FixedSingle
                        Label.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        Label.BackColor = Color.White
                        picDesenho.Controls.Add(Label)
                        FlowLayoutPanelAmostras.Controls.Add(picDesenho)

                        AddHandler picDesenho.Click, AddressOf RespondeBotoesAmostra

                    End While
                Loop While reader.NextResult()
                reader.Close()

            Else
                MsgBox("Nenhum Desenho Encontrado!")

            End If

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & _
                         "Fonte:" & ex.Source & vbLf & _
                         "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")

        Finally
            con.Close()

        End Try

        ' The same end-of-list rule as in CarregaAmostras decides whether another page can be
        ' requested.
        If Contador < QtdACarregarAmost Then SegueBuscar = True

        If SegueBuscar = False Then
            ButtonMostraMaisAmostras.Visible = True
        Else
            ButtonMostraMaisAmostras.Visible = False
        End If

        FlowLayoutPanelAmostras.VerticalScroll.Maximum = FlowLayoutPanelAmostras.Height

    End Sub


    ' Evento dos botões das amostras
    Private Sub RespondeBotoesAmostra(ByVal sender As Object, ByVal e As System.EventArgs)
        LimpaVersao()
        LabelQtdPlaneada.Text = "0"
        ' mostrando a imagem colocando-a no PictureBox
        Dim picDesenho As PictureBox
        picDesenho = CType(sender, PictureBox)

        LabelCodDesenho.Text = picDesenho.Tag
        ' BitAmostra is a shared flag set here to True for the selection.
        BitAmostra = True

        PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
        PictureBoxDesenho.ImageLocation = getImageLocation(picDesenho.Tag)
        '-------------------------------------------------------------------
        'Buscar a descrição do desenho na T030_D
        Dim con As New SqlConnection(conexao)
        Try
            con.Open()
            Dim cmd As New SqlCommand("SELECT [IntIdDesenho],[StrDescricaoDesenho] FROM [T030_DesenhosCab] WHERE [StrCodDesenho] = @StrCodDesenho AND [BitEliminado] = 0", con)
            cmd.Parameters.AddWithValue("@StrCodDesenho", picDesenho.Tag)
            Dim reader As SqlDataReader = cmd.ExecuteReader()
            ' If no undeleted header matches, the reads below throw. The description becomes
            ' empty, and this code does not set the tags.
            reader.Read()
            ' o try faz com que o pgm nao caia sem nenhuma argumentação
            Try
                LabelCodDesenho.Tag = reader("IntIdDesenho")
                ' The same id is stored as both the current drawing and the parent. Selecting a
                ' child later changes only LabelCodDesenho, so the parent context survives.
                LabelCodDesenhoPai.Tag = reader("IntIdDesenho")
            Catch ex As Exception
            End Try

            Try
                LabelDescDesenho.Text = reader("StrDescricaoDesenho")
            Catch ex As Exception
                LabelDescDesenho.Text = ""
            End Try
            reader.Close()
        Catch ex As Exception
        Finally
            con.Close()
        End Try

        '---------------------------------------------------------------------------------------------
        LabelCodDesenhoPai.Text = picDesenho.Tag
        ' This must follow the parent label update because the child list is keyed by this
        ' drawing's code.
        CarregaAmostrasPercentagem(picDesenho.Tag)

    End Sub

    'responde aos botões dos desenhos na porcentagem
    Private Sub RespondeBotoesAmostraPercentagem(ByVal sender As Object, ByVal e As System.EventArgs)
        LimpaVersao()
        LabelQtdPlaneada.Text = "0"
        ' mostrando a imagem colocando-a no PictureBox
        Dim picDesenho As PictureBox
        picDesenho = CType(sender, PictureBox)

        LabelCodDesenho.Text = picDesenho.Tag
        BitAmostra = True

        PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
        PictureBoxDesenho.ImageLocation = getImageLocation(picDesenho.Tag)
        '-------------------------------------------------------------------
        'Buscar a descrição do desenho na T030_D
        Dim con As New SqlConnection(conexao)
        Try
            con.Open()
            Dim cmd As New SqlCommand("SELECT [IntIdDesenho],[StrDescricaoDesenho], [StrCodCaderno] FROM [T030_DesenhosCab] WHERE [StrCodDesenho] = @StrCodDesenho AND [BitEliminado] = 0", con)
            cmd.Parameters.AddWithValue("@StrCodDesenho", picDesenho.Tag)
            Dim reader As SqlDataReader = cmd.ExecuteReader()
            reader.Read()
            ' o try faz com que o pgm nao caia sem nenhuma argumentação
            Try
                LabelCodDesenho.Tag = reader("IntIdDesenho")
            Catch ex As Exception
            End Try

            Try
                LabelDescDesenho.Text = reader("StrDescricaoDesenho")
            Catch ex As Exception
                LabelDescDesenho.Text = ""
            End Try

            Try
                ' A missing row or a NULL StrCodCaderno leaves the label empty, so a stale value
                ' from an earlier drawing is not shown.
                LabelCadernoEncargos.Text = reader("StrCodCaderno")
            Catch ex As Exception
                LabelCadernoEncargos.Text = ""
            End Try

            reader.Close()
        Catch ex As Exception
        Finally
            con.Close()
        End Try

        'Carragar as versões desse desenho
        CarregaVersoes()

        TabControl1.SelectedIndex = 2

    End Sub
#End Region

End Class

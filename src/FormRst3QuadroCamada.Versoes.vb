' Drives the drawing screen for versions, layers and frames, reading from and writing to SQL
' Server through the shared connection string conexao. The lookup helpers each open their own
' connection and return 0 or "0" when a query fails or finds no row. The selected version is kept
' in GroupBoxVersoes.Tag and the selected layer in LabelRstCamadaInfo.Text and Tag. LimpaCab and
' CarregaVersoes fill or reset that state. The duplicate button reads it, appends a copied layer
' through Obj_RstDesenho, and reloads the layer list.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports BETRACEDLL.Class_RstGlobais

Partial Public Class FormRst3QuadroCamada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the highest IntNumOrdem among the layers of a version, found by sorting descending
    ''' and taking the first row; any failure leaves the result at 0.
    ''' </summary>
    Private Function GetOrdem(ByVal IdVersao As Integer) As Integer
        GetOrdem = Nothing
        Dim TMPcon3 As New SqlConnection
        Try
            TMPcon3.ConnectionString = conexao
            TMPcon3.Open()

            Dim datareader As SqlDataReader
            Dim TMPcomm As SqlCommand
            TMPcomm = New SqlCommand
            TMPcomm.Connection = TMPcon3
            TMPcomm.CommandText = "SELECT TOP 1 [IntNumOrdem] FROM [T032_DesenhosProcesso] WHERE [IntIdVersao] = " & IdVersao & " ORDER BY [IntNumOrdem] DESC"
            datareader = TMPcomm.ExecuteReader
            ' When the version has no layers, Read returns False and the column read below throws,
            ' so the caught exception leaves the result at 0 and Finally still closes the
            ' connection.
            datareader.Read()
            GetOrdem = datareader("IntNumOrdem")
            datareader.Close()
            TMPcon3.Close()
        Catch ex As Exception
        Finally
            TMPcon3.Close()
        End Try
    End Function

    ''' <summary>
    ''' Looks up a client code by exact name in View_ListaClientes and returns "0" both when no row
    ''' matches and when the connection or query fails.
    ''' </summary>
    Private Function ProcuraCodCliente(ByVal NomeCliente As String) As String
        Try
            Dim TMPcon3 As New SqlConnection
            TMPcon3.ConnectionString = conexao
            TMPcon3.Open()
            Dim TMPcomm As New SqlCommand("SELECT [intCodigo] FROM [View_ListaClientes] WHERE [strNome] = @NomeCliente", TMPcon3)
            ' A Nothing name is sent as an empty string, so the parameter always carries a value.
            TMPcomm.Parameters.AddWithValue("@NomeCliente", If(NomeCliente, ""))
            Dim TMPdataread As SqlDataReader = TMPcomm.ExecuteReader
            TMPdataread.Read()
            Try
                ProcuraCodCliente = TMPdataread("intCodigo")
            Catch ex As Exception
                ProcuraCodCliente = "0"
            End Try
            TMPcon3.Close()
            TMPdataread.Close()
        Catch ex As Exception
            ProcuraCodCliente = "0"
        End Try
    End Function

    ''' <summary>
    ''' Mirror of ProcuraCodCliente that maps a code to a name; it also returns "0" on a miss, so a
    ''' caller cannot tell a miss from a client actually named "0".
    ''' </summary>
    Private Function ProcuraNomeCliente(ByVal CodCliente As String) As String
        Try
            Dim TMPcon3 As New SqlConnection
            TMPcon3.ConnectionString = conexao
            TMPcon3.Open()
            Dim TMPcomm As New SqlCommand("SELECT [strNome] FROM [View_ListaClientes] WHERE [intCodigo] = @CodCliente", TMPcon3)
            TMPcomm.Parameters.AddWithValue("@CodCliente", If(CodCliente, ""))
            Dim TMPdataread As SqlDataReader = TMPcomm.ExecuteReader
            TMPdataread.Read()
            Try
                ProcuraNomeCliente = TMPdataread("strNome")
            Catch ex As Exception
                ProcuraNomeCliente = "0"
            End Try
            TMPcon3.Close()
            TMPdataread.Close()
        Catch ex As Exception
            ProcuraNomeCliente = "0"
        End Try
    End Function

    ''' <summary>
    ''' Finds the IntIdProcesso of the newest layer in the version created by GlobalUtilizador,
    ''' sorted by DtmDataCamada; Button9 uses it right after inserting a duplicate to reach the row
    ''' it just created, and 0 comes back when nothing matches.
    ''' </summary>
    Private Function GetIdCamadaDuplicada(ByVal IdVersao As Integer) As Integer
        GetIdCamadaDuplicada = Nothing
        Dim TMPcon11 As New SqlConnection(conexao)
        Try
            TMPcon11.Open()
            Dim TMPcomm12 As SqlCommand
            TMPcomm12 = New SqlCommand
            TMPcomm12.Connection = TMPcon11
            TMPcomm12.CommandText = "SELECT TOP 1 [IntIdProcesso] FROM [T032_DesenhosProcesso] WHERE [IntIdVersao] = " & IdVersao & " AND [StrUserCamada] = @Utilizador ORDER BY [DtmDataCamada] DESC"
            TMPcomm12.Parameters.AddWithValue("@Utilizador", If(GlobalUtilizador, ""))
            Dim TMPdataread12 As SqlDataReader = TMPcomm12.ExecuteReader
            TMPdataread12.Read()
            GetIdCamadaDuplicada = TMPdataread12("IntIdProcesso")
            TMPdataread12.Close()
        Catch ex As Exception
        Finally
            TMPcon11.Close()
        End Try
    End Function

    ''' <summary>
    ''' Resets every header, version, layer and frame field so the screen shows no drawing, then
    ''' clears the frames per process.
    ''' </summary>
    Private Sub LimpaCab()
        ComboBoxRstCodDesenho.Controls.Clear()
        ComboBoxRstCodCli.Text = ""
        ComboBoxRstNomeCli.Text = ""
        ComboBoxRstCodDesenho.Text = ""
        TextBoxRstDescDesenho.Text = ""
        TextBoxRstObs.Text = ""
        PictureBox1.ImageLocation = ""
        PictureBox2.ImageLocation = ""
        FlowLayoutPanelRstVersoes.Controls.Clear()
        ' A Nothing tag means no version is selected, which Button9 checks before duplicating.
        GroupBoxVersoes.Tag = Nothing
        FlowLayoutPanelRstCamadas.Controls.Clear()
        LabelRstCamadaInfo.Text = ""
        LabelRstCamadaInfo.Tag = 0
        LabelRstQuadro.Tag = 0
        ComboBoxRstTipoQuadro.Text = ""
        TextBoxRstAltura.Text = ""
        TextBoxRstLargura.Text = ""
        LabelRstLargDesenho.Text = "0 (cm)"
        LabelRstAltDesenho.Text = "0 (cm)"
        TextBoxRstObservacoes.Text = ""

        LimpaQuadrosPorProcesso()
    End Sub

    ''' <summary>
    ''' Restores the normal window state while loading, fills the client combos and loads the frame
    ''' reasons; the Shown handler maximizes the window afterwards.
    ''' </summary>
    Private Sub FormRst3QuadroCamada_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        CarregaCodCliente()
        LoadQuadrosMotivos()
    End Sub
    Private Sub FormRst3QuadroCamada_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the client code and client name combos in parallel, so item i of one matches item i of
    ''' the other, and advances the main form's progress bar as it goes.
    ''' </summary>
    Private Sub CarregaCodCliente()

        Me.ComboBoxRstCodCli.Items.Clear()
        Me.ComboBoxRstNomeCli.Items.Clear()
        Dim TMPcon11 As New SqlConnection(conexao)
        Try
            TMPcon11.Open()
            Dim TMPcomm17 As SqlCommand
            TMPcomm17 = New SqlCommand
            TMPcomm17.Connection = TMPcon11
            TMPcomm17.CommandText = "SELECT [intCodigo],[strNome] FROM [View_ListaClientes]"
            ' The first pass only counts the rows, giving the denominator for the percentage in
            ' the second pass.
            Dim Contador As Integer = 0
            Dim datareader15 As SqlDataReader = TMPcomm17.ExecuteReader
            While datareader15.Read
                Contador += 1
            End While
            datareader15.Close()
            Dim Pct As Integer = 1
            ' The same command runs again to read the data. If the count was 0 this reader has no
            ' rows, so the division below never runs.
            Dim datareader11 As SqlDataReader = TMPcomm17.ExecuteReader
            If datareader11.HasRows Then
                While datareader11.Read
                    ' With 4 clients, Pct runs 1 to 4 and gives 25, 50, 75 and 100. The Double is
                    ' converted to the bar's Integer value, so 33.33 becomes 33.
                    Dim Percentagem As Double = ((Pct * 100) / Contador)
                    FormRst0Principal.ToolStripProgressBar1.Value = Percentagem
                    Dim CodCliente As String = ""
                    Dim NomeCliente As String = ""
                    ' If either field cannot be read, empty strings are still added to both
                    ' combos, which keeps the two lists aligned.
                    Try
                        CodCliente = datareader11("intCodigo")
                        NomeCliente = datareader11("strNome")
                    Catch ex As Exception
                    End Try
                    ComboBoxRstCodCli.Items.Add(CodCliente)
                    ComboBoxRstNomeCli.Items.Add(NomeCliente)
                    Pct += 1
                End While
                datareader11.Close()
            End If

        Catch EX As Exception
            MsgBox(EX.Message, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            TMPcon11.Close()
            ' The bar is reset to 0 whether loading succeeded or not.
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Duplicates the selected layer into the same version as a new last layer, marks the copy's
    ''' frame with an observation, and reloads the layers.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click


        If GroupBoxVersoes.Tag = Nothing Then
            MsgBox("Selecione uma Versão!", MsgBoxStyle.OkOnly, "Be-Trace")
            Exit Sub
        End If

        If LabelRstCamadaInfo.Text = "" Then
            MsgBox("Selecione uma Camada!", MsgBoxStyle.OkOnly, "Be-Trace")
            Exit Sub
        End If

        Dim DuplicaCamadas As MsgBoxResult = (MsgBox("Deseja Duplicar a Camada " & LabelRstCamadaInfo.Text, MsgBoxStyle.YesNo, ))
        If DuplicaCamadas = MsgBoxResult.Yes Then

            ' The user's answer is upper-cased before saving; cancelling the InputBox yields an
            ' empty name, and the duplication still goes ahead.
            Dim TextoDuplicarCamada As String = InputBox("Nome da Camada Duplicada?", , "")

            Dim IdVersao As Integer = GroupBoxVersoes.Tag

            Dim TMPcon11 As New SqlConnection(conexao)
            Dim IntNumLinhas As Double = 0
            Dim StrAngulo As String = ""

            Try
                TMPcon11.Open()
                Dim TMPcomm12 As SqlCommand
                Dim datareader12 As SqlDataReader
                TMPcomm12 = New SqlCommand
                TMPcomm12.Connection = TMPcon11
                TMPcomm12.CommandText = "SELECT [IntNumLinhas],[StrAngulo] FROM [T032_DesenhosProcesso] WHERE [IntIdProcesso] = @IdProcesso"
                ' LabelRstCamadaInfo.Tag holds the IntIdProcesso of the selected layer, which is
                ' the source row of the copy.
                TMPcomm12.Parameters.AddWithValue("@IdProcesso", If(CStr(LabelRstCamadaInfo.Tag), ""))
                datareader12 = TMPcomm12.ExecuteReader
                datareader12.Read()
                ' A missing or null value leaves the defaults 0 lines and an empty angle, which
                ' are then copied as they are.
                Try
                    IntNumLinhas = datareader12("IntNumLinhas")
                Catch ex As Exception
                End Try
                Try
                    StrAngulo = datareader12("StrAngulo")
                Catch ex As Exception
                End Try
                datareader12.Close()

            Catch EX As Exception
            Finally
                TMPcon11.Close()
            End Try

            'RST_CAMADAS_DUPLICACAO***********************************************************************************************************************************************
            Dim TMPObjCamada As New Obj_RstDesenho
            Dim RETURNCam As String = ""
            Dim IntOrdem As Integer = 0
            ' The copy goes after the current last layer. With a maximum order of 5 it gets 6, and
            ' in a version with no layers GetOrdem returns 0, so it gets 1.
            IntOrdem = GetOrdem(IdVersao) + 1

            TMPObjCamada.DuplicaCamada(2, IdVersao, UCase(TextoDuplicarCamada), Date.Now, StrAngulo, IntNumLinhas, GlobalUtilizador, "", "", "", "", _
                                  "", "", "", "", "", "", IntOrdem, "", "", "", "", _
                                  "", "", "", "", "True", RETURNCam)
            ' An empty RETURNCam after DuplicaCamada means the insert succeeded; otherwise it
            ' holds the error text.
            If RETURNCam <> "" Then
                MsgBox("Erro ao Duplicar Camada!" & vbNewLine & RETURNCam, MsgBoxStyle.Critical, "Be-Trace")
            Else
                'ACRESCENTAR NUM REGISTO OS QUADROS******************************************************************************************************************************
                Dim IdCamada As Integer = GetIdCamadaDuplicada(IdVersao)
                ' The new layer's id is looked up by user and date right after the insert.
                ' EditaQuadroCamada is then called for that id with the observation "Camada
                ' Duplicada na Gravura!", and its own error text is reported separately.
                TMPObjCamada.EditaQuadroCamada(IdCamada, "[IntIdTpQuadro]", GlobalUtilizador, "[FltAlturaQuadro]", "[FltLarguraQuadro]", "Camada Duplicada na Gravura!", RETURNCam)
                If RETURNCam <> "" Then
                    MsgBox(RETURNCam, MsgBoxStyle.Critical, "Erro ao Acrescentar Observação do Quadro Camada!")
                End If
            End If

            ' Layers are reloaded whether or not the duplication succeeded, so the panel reflects
            ' the database.
            CarregaCamadas(IdVersao)
        End If

    End Sub

    ''' <summary>
    ''' Resolves the drawing id from the code typed or picked in ComboBoxRstCodDesenho, then builds
    ''' one button per version of that drawing in FlowLayoutPanelRstVersoes.
    ''' </summary>
    Private Sub CarregaVersoes()

        'CARREGA VERSOES ************************************************************************************************************************
        LimpaBotoes(FlowLayoutPanelRstVersoes)
        Dim IdDesenho As Integer = 0
        Try
            'OBTEM ID DESENHO*********************************************************************************************************
            Dim TMPcon3 As New SqlConnection
            TMPcon3.ConnectionString = conexao
            TMPcon3.Open()
            Dim TMPdataread As SqlDataReader
            Dim TMPcomm As SqlCommand
            TMPcomm = New SqlCommand
            TMPcomm.Connection = TMPcon3
            TMPcomm.CommandText = "SELECT [IntIdDesenho] FROM [View_ListaDesenhosAtivos] " & _
                                  "WHERE [StrCodDesenho] = @CodDesenho"
            TMPcomm.Parameters.AddWithValue("@CodDesenho", ComboBoxRstCodDesenho.Text)
            TMPdataread = TMPcomm.ExecuteReader


            TMPdataread.Read()
            Try
                ' If no active drawing has that code, the field read throws, the message is shown
                ' and the method leaves before any version is listed.
                IdDesenho = TMPdataread("IntIdDesenho")
            Catch ex As Exception
                MsgBox("Erro ao carregar ID do Desenho!", MsgBoxStyle.Critical, "Be-Trace")
                TMPdataread.Close()
                TMPcon3.Close()
                Exit Sub
            End Try

            TMPdataread.Close()
            TMPcon3.Close()
        Catch ex As Exception
        End Try

        'CARREGA VERSOES*********************************************************************************************************
        Try
            ' If the first block failed for another reason, such as the connection, its exception
            ' was swallowed and IdDesenho is still 0 when this query runs.
            Dim TMPcon3 As New SqlConnection
            TMPcon3.ConnectionString = conexao
            TMPcon3.Open()
            Dim TMPdataread As SqlDataReader
            Dim TMPcomm As SqlCommand

            TMPcomm = New SqlCommand
            TMPcomm.Connection = TMPcon3
            TMPcomm.CommandText = "SELECT [IntIdVersao],[ChrTipo],[IntNumVersao],[StrDescritivoVersao],[BitVersaoFinalizada] FROM [View_ListaVersoesDesenho] " & _
                                  "WHERE [IntIdDesenho] = " & IdDesenho
            TMPdataread = TMPcomm.ExecuteReader

            If TMPdataread.HasRows Then
                While TMPdataread.Read
                    Dim Ini_IdVersao As Integer = 0
                    Dim Ini_ChrTipo As Char = ""
                    Dim Ini_IntNumVersao As Integer = 0
                    Dim Ini_StrDescritivoVersao As String = String.Empty
                    Dim Ini_StrFinalizado As Boolean = False
                    Try
                        Ini_IdVersao = TMPdataread("IntIdVersao")
                        Ini_ChrTipo = TMPdataread("ChrTipo")
                        Ini_IntNumVersao = TMPdataread("IntNumVersao")
                        Ini_StrDescritivoVersao = TMPdataread("StrDescritivoVersao")
                    Catch ex As Exception
                    End Try
                    ' The finalized flag is read in its own Try, so a null flag falls back to
                    ' False without discarding the fields read above.
                    Try
                        Ini_StrFinalizado = TMPdataread("BitVersaoFinalizada")
                    Catch ex As Exception
                        Ini_StrFinalizado = False
                    End Try

                    Dim BtnVer As New Button
                    BtnVer.Tag = Ini_IdVersao
                    ' The caption joins type, number and description; for example, type V, number
                    ' 2 and description Base give "V2 - Base".
                    BtnVer.Text = Ini_ChrTipo & Ini_IntNumVersao & " - " & Ini_StrDescritivoVersao
                    BtnVer.Width = 170
                    BtnVer.Height = 25

                    If Ini_StrFinalizado = True Then
                        BtnVer.BackColor = Color.LightSalmon
                    End If

                    ' This check runs after the finalized colour, so the currently selected
                    ' version shows light blue even when it is finalized.
                    If BtnVer.Tag = GroupBoxVersoes.Tag Then
                        BtnVer.BackColor = Color.LightBlue
                    End If
                    FlowLayoutPanelRstVersoes.Controls.Add(BtnVer)
                    ' Each version button carries its IntIdVersao in Tag for RespondeBotoesVersoes
                    ' to read.
                    AddHandler BtnVer.Click, AddressOf RespondeBotoesVersoes
                End While
                TMPdataread.Close()
                TMPcon3.Close()
            Else
                TMPdataread.Close()
                TMPcon3.Close()
                MsgBox("Nenhuma Versão Criada!", MsgBoxStyle.OkOnly, "Be-Trace")
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Handles a drawing button whose Tag holds the drawing code. The code is placed in
    ''' ComboBoxRstCodDesenho before CarregaDesenho runs, then the percentage data is loaded for the
    ''' same code.
    ''' </summary>
    Private Sub RespondeBotoesDesenhosPercentagem(sender As Object, e As EventArgs)

        Dim Btn As Button = sender
        ComboBoxRstCodDesenho.Text = Btn.Tag
        CarregaDesenho()

        CarregaDadosDesenhoPercentagem(Btn.Tag)

    End Sub

End Class

' Loads an open paint bucket, identified by its SSCC, into the colour-kitchen form, and saves
' either a sample formula or client production. RespondeBotoesBaldesEmAbertos first reads the
' client, drawing, version, layer and formula from a view. It then reads the bucket's header row
' from M01_SSCC_Cab, reconciles the recorded quantity against a weighed or typed gross weight, and
' enables the editing panels. It sets BitAmostra to True, and ButtonGrava_Click reads that flag to
' choose between saving a coloured sample formula and saving production. The save path also reads
' LabelCamada.Tag and LabelTotalBalanca as they were set during loading.
#Region "Imports"

Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Imports BETRACEDLL.Obj_RastreioFuncoes
Imports BETRACEDLL.Obj_RstDesenho

#End Region

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "*** Pesquisas ***"
    ''' <summary>
    ''' Handles the click of a button whose Tag holds an SSCC. Two queries run in sequence on one
    ''' connection, which each Finally closes and the second block reopens. Any Exit Sub before the
    ''' end leaves the panels in whatever enabled state they had before.
    ''' </summary>
    Private Sub RespondeBotoesBaldesEmAbertos(sender As Object, e As EventArgs)

        Dim NumeroSSCC As String
        NumeroSSCC = CStr(CType(sender, Button).Tag)

        'Variáveis da NR
        Dim IdCabecalho As Integer = 0
        Dim Quantidade, PesoBalde As Double
        Quantidade = 0
        PesoBalde = 0
        Dim Artigo As String = String.Empty

        Dim ConnectionSQL As New SqlConnection(conexao)
        Dim CommandSQL As SqlCommand
        Dim ReaderSQL As SqlDataReader

        Try
            ' Set before anything can fail, so it stays True even when loading aborts, and
            ' ButtonGrava_Click will take the sample branch.
            BitAmostra = True
            ConnectionSQL.Open()
            CommandSQL = New SqlCommand
            CommandSQL.Connection = ConnectionSQL
            CommandSQL.CommandText = "SELECT [StrCodCliente],[strNome],[IntIdDesenho],[StrCodDesenho],[StrDescricaoDesenho],[IntIdVersao]," &
                                    "[StrCodVersao],[StrObsVersao],[IntIdProcesso],[StrCamada],[IntIdFormula] " &
                                    "FROM [View_ListaBaldes_CarregaDados] WHERE [StrSSCC] = @SSCC"
            CommandSQL.Parameters.AddWithValue("@SSCC", NumeroSSCC)
            ReaderSQL = CommandSQL.ExecuteReader
            Dim strcodcliente As String = ""
            Dim strNomeCliente As String = ""
            Dim IntIdDesenho As Integer = 0
            Dim StrCodDesenho As String = ""
            Dim StrDescricaoDesenho As String = ""
            Dim IntIdVersao As Integer = 0
            Dim StrCodVersao As String = ""
            Dim StrObsVersao As String = ""
            Dim IntIdProcesso As Integer = 0
            Dim StrCamada As String = ""
            Dim IntIdFormula As Integer = 0

            ' When the SSCC has no row, the first Item call throws, so the outer Catch reports it
            ' and the second query never runs.
            ReaderSQL.Read()
            ' These assignments have no guard, so a NULL in any of these columns aborts the load
            ' the same way; only the description and observation below fall back to empty text.
            strcodcliente = ReaderSQL.Item("StrCodCliente")
            strNomeCliente = ReaderSQL.Item("strNome")
            IntIdDesenho = ReaderSQL.Item("IntIdDesenho")
            StrCodDesenho = ReaderSQL.Item("StrCodDesenho")
            IntIdVersao = ReaderSQL.Item("IntIdVersao")
            StrCodVersao = ReaderSQL.Item("StrCodVersao")
            IntIdProcesso = ReaderSQL.Item("IntIdProcesso")
            StrCamada = ReaderSQL.Item("StrCamada")
            IntIdFormula = ReaderSQL.Item("IntIdFormula")

            Try
                StrDescricaoDesenho = ReaderSQL.Item("StrDescricaoDesenho")
            Catch ex As Exception
            End Try
            Try
                StrObsVersao = ReaderSQL.Item("StrObsVersao")
            Catch ex As Exception
            End Try
            ReaderSQL.Close()
            LabelCodCliente.Text = strcodcliente
            LabelNomeCliente.Text = strNomeCliente
            ' Loaders and labels are interleaved: the drawing Tag and text are set after
            ' CarregaAmostras, the version after CarregaVersoes, and LabelCamada.Tag before
            ' CarregaCamadas but its text after.
            CarregaAmostras()
            LabelCodDesenho.Tag = IntIdDesenho
            LabelCodDesenho.Text = StrCodDesenho
            LabelDescDesenho.Text = StrDescricaoDesenho
            'Imagem
            PictureBoxDesenho.ImageLocation = getImageLocation(StrCodDesenho)
            PictureBoxDesenho.SizeMode = PictureBoxSizeMode.Zoom
            CarregaVersoes()
            LabelVersao.Tag = IntIdVersao
            LabelVersao.Text = StrCodVersao

            LabelObsVersao.Text = StrObsVersao

            LabelCamada.Tag = IntIdProcesso
            CarregaCamadas()
            LabelCamada.Text = StrCamada
            LabelFormula.Text = IntIdFormula
            LabelFormula.Tag = IntIdFormula
        Catch ex As Exception
            MsgBox("Erro ao carregar dados." + vbCrLf + ex.Message + vbCrLf + ex.Source + vbCrLf + ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        Finally
            ' Also runs on the Exit Sub in the Catch, so the connection is always closed before
            ' the second Open.
            ConnectionSQL.Close()
        End Try

        Try
            ConnectionSQL.Open()
            CommandSQL = New SqlCommand
            CommandSQL.Connection = ConnectionSQL
            ' LIKE with the bare SSCC and no wildcards behaves as an exact match, unless the value
            ' itself contains % or _.
            CommandSQL.CommandText = "SELECT [intIdCabSSCC],[strArtigoCodigo],[fltQtdActual],[fltPeso] " &
                                        "FROM [M01_SSCC_Cab] WHERE [strIA_00_SSCC] Like @SSCC"
            CommandSQL.Parameters.AddWithValue("@SSCC", NumeroSSCC)
            ReaderSQL = CommandSQL.ExecuteReader
            ' With no header row the user only sees an error, and the panels are not enabled.
            If ReaderSQL.HasRows Then
                ReaderSQL.Read()
                ' Each column has its own Try, so a NULL keeps the default of 0 or empty; a NULL
                ' fltPeso thus counts the bucket as weighing nothing.
                Try
                    IdCabecalho = ReaderSQL.Item("intIdCabSSCC")
                Catch ex As Exception
                End Try
                Try
                    Artigo = ReaderSQL.Item("strArtigoCodigo")
                Catch ex As Exception
                End Try
                Try
                    Quantidade = ReaderSQL.Item("fltQtdActual")
                Catch ex As Exception
                End Try
                Try
                    PesoBalde = ReaderSQL.Item("fltPeso")
                Catch ex As Exception
                End Try
                ' When BitBalanca is set, the gross weight comes from LabelPesoBalanca's text;
                ' otherwise the user types it.
                If BitBalanca Then
                    Dim TotalBalanca As Double
                    ' Net paint is gross minus the bucket's own weight, e.g. 12.5 read with
                    ' fltPeso 0.5 gives 12.
                    TotalBalanca = CDbl(LabelPesoBalanca.Text) - PesoBalde
                    ' Compared as 4-decimal formatted strings, so 12 and 12.00001 both render
                    ' 12.0000 and match without a prompt; any visible difference asks the user to
                    ' confirm.
                    If FormatNumber(TotalBalanca, 4) = FormatNumber(Quantidade, 4) Then
                        LabelTotalBalanca.Text = FormatNumber(TotalBalanca, 4)
                        LabelRstPesoBalde.Text = CStr(PesoBalde)
                    Else
                        ' The second figure is the recorded gross, quantity plus bucket weight:
                        ' quantity 11.8 and weight 0.5 show 12.3 against the 12.5 read.
                        If MsgBox("Peso atual do balde é: " + LabelPesoBalanca.Text + "(Kg). " +
                          vbCrLf + "Última quantidade registada: " + CStr(Quantidade + PesoBalde) + "(Kg)." +
                          vbCrLf + "Confirma?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
                            Dim Msgerro As String = ""
                            Dim Data As New Obj_RstDesenho
                            ' On Yes, the net weight is passed with the SSCC and current user to
                            ' DesperdicioProdTinta before the labels take the new figures.
                            Data.DesperdicioProdTinta(NumeroSSCC, TotalBalanca, GlobalUtilizador, Msgerro)

                            LabelTotalBalanca.Text = FormatNumber(TotalBalanca, 4)
                            LabelRstPesoBalde.Text = CStr(PesoBalde)
                        Else
                            ' Declining ends the load without enabling the panels; the Finally
                            ' still closes the connection.
                            Exit Sub
                        End If
                    End If
                Else
                    ' Cancelling returns an empty string, which CDbl rejects below, ending the
                    ' load with an error message.
                    Dim strPesoMax As String = InputBox("Introduza o peso do balde: ", "Be-Trace")
                    Dim PesoMax, TotalBalanca As Double
                    Try
                        ' Turns a typed dot into a comma before CDbl, which parses with the
                        ' current culture, so "12.5" reads as 12.5 where the comma is the decimal
                        ' separator.
                        strPesoMax = strPesoMax.Replace(".", ",")
                        PesoMax = CDbl(strPesoMax)
                    Catch ex As Exception
                        MsgBox("Erro ao ler peso do balde.", MsgBoxStyle.Critical, "Be-Trace")
                        Exit Sub
                    End Try
                    ' Same reconciliation as the scale branch, with the typed value as gross
                    ' weight.
                    TotalBalanca = PesoMax - PesoBalde
                    If FormatNumber(TotalBalanca, 4) = FormatNumber(Quantidade, 4) Then
                        LabelTotalBalanca.Text = FormatNumber(TotalBalanca, 4)
                        LabelRstPesoBalde.Text = CStr(PesoBalde)
                    Else
                        If MsgBox("Peso atual do balde é: " + CStr(PesoMax) + "(Kg). " +
                          vbCrLf + "Última quantidade registada: " + CStr(Quantidade + PesoBalde) + "(Kg)." +
                          vbCrLf + "Confirma?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
                            Dim Msgerro As String = ""
                            Dim Data As New Obj_RstDesenho
                            Data.DesperdicioProdTinta(NumeroSSCC, TotalBalanca, GlobalUtilizador, Msgerro)

                            LabelTotalBalanca.Text = FormatNumber(TotalBalanca, 4)
                            LabelRstPesoBalde.Text = CStr(PesoBalde)
                        Else
                            Exit Sub
                        End If
                    End If
                End If
                ReaderSQL.Close()
                ' The header id goes into LabelSSCC.Tag and the SSCC text into LabelSSCC.
                LabelSSCC.Tag = IdCabecalho
                LabelSSCC.Text = NumeroSSCC
                LabelArtigo.Text = Artigo
                GroupBox6.Enabled = True
                GroupBox5.Enabled = True
                Panel2.Enabled = True
                BtnEliminaSSCC.Enabled = True
                ' Formulas and consumptions are loaded only after the SSCC labels are set and the
                ' panels are enabled; then the tab at index 3 is shown.
                CarregaFormulas()
                CarregaConsumos()
                TabControl1.SelectedIndex = 3
            Else
                MsgBox("Erro ao ler SSCC", MsgBoxStyle.Critical, "Be-Trace")
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox("Erro ao carregar dados." + vbCrLf + ex.Message + vbCrLf + ex.Source + vbCrLf + ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        Finally
            ConnectionSQL.Close()
        End Try

    End Sub

#End Region

#Region "*** Gravação ***"


    ''' <summary>
    ''' Saves either a sample formula with a colour or client production, depending on BitAmostra
    ''' from the last bucket load; each guard below can end the save before anything is written.
    ''' </summary>
    Private Sub ButtonGrava_Click(sender As Object, e As EventArgs) Handles ButtonGrava.Click
        If DataGridViewConsumos.RowCount <= 0 Then
            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")
            Exit Sub
        End If

        ' Both the plain "0" and the 4-decimal zero text count as no net weight and block saving.
        If LabelTotalBalanca.Text = "0" OrElse LabelTotalBalanca.Text = FormatNumber(0, 4) Then
            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")
            Exit Sub
        End If
        ' Only an explicit Yes continues; No and Cancel both abandon the save.
        If ValidaTolerancias() = False Then
            If MsgBox("Existem componentes que não cumprem as suas tolerâncias. Pretende continuar com a gravação?",
                  MsgBoxStyle.YesNoCancel, "Alerta") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        If BitAmostra Then
            'AMOSTRA
            Dim strPantone As String = ""
            Dim R, G, B As String
            R = "0"
            G = "0"
            B = "0"
            Dim ConnectionSQL As New SqlConnection(conexao)
            Try
                ConnectionSQL.Open()
                Dim CommandSQL As New SqlCommand
                CommandSQL.Connection = ConnectionSQL
                ' The process id stored in LabelCamada.Tag during loading selects the layer's
                ' Pantone code.
                CommandSQL.CommandText = "SELECT [StrPantone] FROM [T032_DesenhosProcesso] WHERE [IntIdProcesso] = @IdProcesso"
                CommandSQL.Parameters.AddWithValue("@IdProcesso", Convert.ToString(LabelCamada.Tag))
                Dim ReaderSQL As SqlDataReader
                ReaderSQL = CommandSQL.ExecuteReader
                If ReaderSQL.HasRows Then
                    ReaderSQL.Read()
                    Dim StrCodigoPantone As String = ""
                    Try
                        StrCodigoPantone = ReaderSQL.Item("StrPantone")
                    Catch ex As Exception
                    End Try
                    ReaderSQL.Close()
                    If StrCodigoPantone <> "" Then
                        'Routine para cores PANTONE
                        CommandSQL.Connection = ConnectionSQL
                        ' The same command object is reused, so @IdProcesso stays in its
                        ' parameters alongside @Pantone.
                        CommandSQL.CommandText = "SELECT [StrWebCode],[StrRGB] FROM [T000_CoresPantone] WHERE [StrCodigoPantone] = @Pantone"
                        CommandSQL.Parameters.AddWithValue("@Pantone", StrCodigoPantone)
                        Dim Reader As SqlDataReader
                        Reader = CommandSQL.ExecuteReader
                        If Reader.HasRows Then
                            Reader.Read()
                            Dim my_strRGB As String = ""
                            Try
                                strPantone = Reader.Item("StrWebCode")
                            Catch ex As Exception
                                strPantone = ""
                            End Try
                            Try
                                my_strRGB = Reader.Item("StrRGB")
                            Catch ex As Exception
                                my_strRGB = ""
                            End Try
                            ' StrRGB is cut by position into characters 2-4, characters 6-8 and
                            ' the three before the last; "(255,128,064)" yields 255, 128 and 064.
                            R = Strings.Right(Strings.Left(my_strRGB, 4), 3)
                            G = Strings.Right(Strings.Left(my_strRGB, 8), 3)
                            B = Strings.Left(Strings.Right(my_strRGB, 4), 3)
                        End If
                        Reader.Close()
                    End If
                End If
                ReaderSQL.Close()
            Catch ex As Exception
                ' A failure only warns: strPantone stays empty, so the colour dialog below is
                ' offered instead.
                MsgBox("Erro ao carregar Pantone!" + vbCrLf + "Erro: " + ex.Message + Chr(10) + "Fonte:" _
                + ex.Source + Chr(10) + "Detalhe:" + ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
            Finally
                ConnectionSQL.Close()
            End Try
            ' With no Pantone web code the user picks a colour, whose bytes become a hex code
            ' prefixed with "#" for GravarFormula; cancelling the dialog saves nothing.
            If strPantone = "" Then
                'Cor a escolher Manualmente
                Dim ColorDialog1 As New ColorDialog()
                ColorDialog1.AllowFullOpen = True
                ColorDialog1.ShowHelp = True
                If ColorDialog1.ShowDialog() = DialogResult.OK Then
                    R = ColorDialog1.Color.R
                    G = ColorDialog1.Color.G
                    B = ColorDialog1.Color.B
                    strPantone = "#" & VBHexColor(R, G, B)
                    GravarFormula(strPantone)
                Else
                    Exit Sub
                End If
            Else
                GravarFormula(strPantone)
            End If
        Else
            'CLIENTE
            Dim GridViewConsumos As Integer = DataGridViewConsumos.Rows.Count - 1
            Dim GridViewFormula As Integer = DataGridViewFormula.Rows.Count - 1
            Dim ExitBit As Boolean = False

            Dim TotalConsumo As Double = 0
            ' TotalConsumo sums the Qtd column over every consumption row index from 0 to Count -
            ' 1.
            For i As Integer = 0 To GridViewConsumos
                TotalConsumo += CDbl(DataGridViewConsumos.Rows(i).Cells("Qtd").Value)
            Next
            ' Per-article shortfalls are checked only when the total is under the planned
            ' quantity: planned 1000 with 980 consumed runs the check, while 1000 or more skips
            ' it.
            If TotalConsumo < CDbl(LabelQtdPlaneada.Text) Then
                For i As Integer = 0 To GridViewFormula
                    Dim StrArtigo As String = CStr(DataGridViewFormula.Rows(i).Cells("Art").Value)
                    Dim Consumido As Double = 0
                    For n As Integer = 0 To GridViewConsumos
                        ' This sums every consumption row with the same article. An article split
                        ' over rows 0 and 2 with 30 and 20 gives 50, checked once against its
                        ' formula line.
                        If DataGridViewConsumos.Rows(n).Cells("Artigo").Value = StrArtigo Then
                            Consumido += CDbl(DataGridViewConsumos.Rows(n).Cells("Qtd").Value)
                        End If
                    Next
                    ' The 0.001 margin means planned 250 against consumed 249.9995 passes, while
                    ' 249.998 prompts with 0.0020g.
                    If Consumido < CDbl(DataGridViewFormula.Rows(i).Cells("Quantidade").Value) - 0.001 Then
                        Dim FaltaConsumir As Double = CDbl(DataGridViewFormula.Rows(i).Cells("Quantidade").Value) - Consumido
                        If MsgBox("Falta inserir " + FormatNumber(FaltaConsumir, 4) + "g do Artigo '" + StrArtigo + "'" _
                                  & vbCrLf & "Deseja continuar?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                            ' A No sets ExitBit, but the loop still asks about the remaining
                            ' articles before the save is dropped.
                            ExitBit = True
                        End If
                    End If

                Next
            End If
            If ExitBit Then Exit Sub
            ' Reached only when every shortfall prompt was answered Yes or none was needed;
            ' production is saved with the summed consumption.
            GravaProducao(TotalConsumo)
        End If
    End Sub


#End Region
End Class

' Builds and drives the layer list for the version held in LabelVersao.Tag. CarregaCamadas turns
' each active layer into a button. Clicking one runs RespondeBotoesCamadas, which loads that
' layer's formula, SSCC, article and document number into the labels, opens or locks the editing
' group boxes, then reloads the layers, formulas and, when BitAmostra is set, consumptions. The
' chosen layer's process id lives in LabelCamada.Tag and its formula id in LabelFormula.Tag, and
' the associate, dissociate, bucket-weight and edit handlers read them, so a layer has to be
' selected first. The remaining handlers write the bucket weight to M01_SSCC_Cab, set or clear the
' formula on T032_DesenhosProcesso, and list open buckets outside COR01.
Imports BETRACEDLL

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "Formulação"
    ''' <summary>
    ''' Rebuilds the layer buttons from scratch and empties both grids each time.
    ''' RespondeBotoesCamadas calls it last, so the newly chosen layer comes back highlighted.
    ''' </summary>
    Private Sub CarregaCamadas()
        LimpaPainelDesenhos(FlowLayoutPanelCamadas)
        DataGridViewFormula.Rows.Clear()
        DataGridViewConsumos.Rows.Clear()
        'Carrega as camadas associadas à versão
        Dim oComando As SqlClient.SqlCommand
        Dim oLeitor As SqlClient.SqlDataReader
        Dim esteComando As String
        ' contem e executa comandos sql
        Dim Sc As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            'abre a ligação à  base de dados
            Sc.Open()
            ' Only layers whose BitEliminado is NULL are listed, filtered by the version id kept
            ' in LabelVersao.Tag.
            esteComando = "SELECT [IntIdProcesso],[StrCamada],[IntNumOrdem] FROM [View_ListaProcessosVersoes] WHERE [IntIdVersao] = @IdVersao AND [BitEliminado] IS NULL"

            'atribui o comando que está em "estecomando" var. à ligação Sc
            oComando = New SqlClient.SqlCommand With {
                .Connection = Sc,
                .CommandText = esteComando
            }
            oComando.Parameters.AddWithValue("@IdVersao", LabelVersao.Tag)
            oLeitor = oComando.ExecuteReader
            'vai ler os dados
            If oLeitor.HasRows Then
                ' The outer loop walks every result set the reader returns; with this single
                ' SELECT it runs once.
                Do
                    Do While oLeitor.Read
                        Dim IntID As Integer = 0
                        Dim StrCamada As String = ""
                        Dim IntNumOrdem As Integer = 0
                        ' The three reads share one Try, so a NULL in IntIdProcesso skips the
                        ' other two and the button ends up with Tag 0 and empty text.
                        Try
                            IntID = oLeitor.Item("IntIdProcesso")
                            StrCamada = oLeitor.Item("StrCamada")
                            IntNumOrdem = oLeitor.Item("IntNumOrdem")
                        Catch ex As Exception

                        End Try
                        Dim Bt As New Button
                        Bt.Tag = IntID
                        Bt.Text = StrCamada
                        Bt.Width = 170
                        Bt.Height = 50
                        Bt.BackColor = SystemColors.Control
                        ' The button whose process id matches the selected layer in
                        ' LabelCamada.Tag is painted Aquamarine, so the current choice stays
                        ' visible after each reload.
                        If Bt.Tag = LabelCamada.Tag Then
                            Bt.BackColor = Color.Aquamarine
                        End If
                        ' SECADOR and COLA layers still get a Button object, but it is never added
                        ' to the panel or wired to a handler, so those layers cannot be picked
                        ' here.
                        If StrCamada <> "SECADOR" And StrCamada <> "COLA" Then
                            FlowLayoutPanelCamadas.Controls.Add(Bt)
                            AddHandler Bt.Click, AddressOf RespondeBotoesCamadas
                        End If

                    Loop
                Loop While oLeitor.NextResult
                FlowLayoutPanelCamadas.Enabled = True
                oLeitor.Close()
            ElseIf oLeitor.HasRows = False Then
                MsgBox("Nenhuma Camada Criada!")
            End If
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            'fecha a ligação à  base de dados para libertar o sistema
            Sc.Close()
        End Try
        ' These two are hidden on every call, including after an error.
        Label21.Visible = False
        LabelQtdPlaneada.Visible = False
    End Sub
    ''' <summary>
    ''' Works by position only. For a 20-character SSCC, Substring(7, 12) keeps characters 8 to 19,
    ''' dropping seven leading characters and the last one. The kept text is converted to Integer
    ''' implicitly, so a string under eight characters, a non-numeric remainder or a value beyond
    ''' Integer range throws.
    ''' </summary>
    Function Converte_SSCC_String_Para_ID(SSCC As String) As Integer
        'Devolve o ID do SSCC tirando-lhe o 37 à esquerda e o check digit à direita
        'Par contar os caracteres apaga 8 à direita
        Converte_SSCC_String_Para_ID = SSCC.Substring(7, SSCC.Length - 8)
    End Function
    ''' <summary>
    ''' Click handler that CarregaCamadas attaches to each layer button; the button's Tag is the
    ''' IntIdProcesso used as the query key.
    ''' </summary>
    Private Sub RespondeBotoesCamadas(sender As Object, e As EventArgs)
        Dim Bt As Button = CType(sender, Button)
        LabelCamada.Tag = Bt.Tag
        LabelCamada.Text = Bt.Text
        ' Weight and SSCC labels are reset before the query, so a failure leaves them cleared
        ' rather than showing the previous layer.
        LabelPesoAssociado.Text = "0"
        LabelSSCCAssociado.Text = String.Empty
        '*****************************************************************************************************
        ' detalhes das camadas
        Dim oComando As SqlClient.SqlCommand
        Dim oLeitor As SqlClient.SqlDataReader
        Dim esteComando As String
        ' contem e executa comandos sql
        Dim Sc As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
        Try
            'abre a ligação à  base de dados
            Sc.Open()
            esteComando = "SELECT [IntIdFormula],[StrSSCC],[strArtigoCodigo],[StrObsQuadro],[StrNumEti] FROM [View_ListaProcessos] WHERE [IntIdProcesso] = @IdProcesso"

            'atribui o comando que está em "estecomando" var. à ligação Sc
            oComando = New SqlClient.SqlCommand With {
                .Connection = Sc,
                .CommandText = esteComando
            }
            oComando.Parameters.AddWithValue("@IdProcesso", Bt.Tag)
            oLeitor = oComando.ExecuteReader
            'vai ler os dados
            Dim IntIdFormula As Integer = 0
            Dim StrSSCC As String = ""
            Dim StrArtigoCodigo As String = ""
            Dim StrObsQuadro As String = ""
            Dim StrNumEti As String = ""
            ' The result of Read is ignored. With no matching row each Item call below throws, the
            ' empty Catches swallow it, and the labels receive the defaults 0 and empty strings.
            oLeitor.Read()
            ' Each column has its own Try, so a NULL (DBNull cannot be cast) leaves only that
            ' value at its default.
            Try
                IntIdFormula = oLeitor.Item("IntIdFormula")
            Catch ex As Exception

            End Try
            Try
                StrSSCC = oLeitor.Item("StrSSCC")
            Catch ex As Exception

            End Try
            Try
                StrArtigoCodigo = oLeitor.Item("strArtigoCodigo")
            Catch ex As Exception

            End Try
            Try
                StrObsQuadro = oLeitor.Item("StrObsQuadro")
            Catch ex As Exception

            End Try
            Try
                StrNumEti = oLeitor.Item("StrNumEti")
            Catch ex As Exception

            End Try
            ' This Tag is the formula id that ButtonDesassociarFormula tests against 0.
            LabelFormula.Tag = IntIdFormula
            LabelFormula.Text = IntIdFormula
            LabelSSCC.Text = StrSSCC
            LabelArtigo.Text = StrArtigoCodigo
            LabelDocEti.Text = StrNumEti
            ' Both values are shown with four decimals, e.g. 2.5 becomes 2.5000 with the current
            ' culture's separators.
            LabelRstPesoBalde.Text = FormatNumber(GetPesoBalde(StrSSCC), 4)
            LabelTotalBalanca.Text = FormatNumber(GetQtdTinta(StrSSCC), 4)
            ' With no SSCC on the layer there is no id to convert, so the consumption total shows 0.
            If StrSSCC <> "" Then
                ' If the conversion throws, the outer empty Catch skips everything after it,
                ' including the group box state set below.
                LabelPesoDesperdicioMisturador.Text = FormatNumber(GetTotalConsumos(Converte_SSCC_String_Para_ID(StrSSCC)), 4)
            Else
                LabelPesoDesperdicioMisturador.Text = FormatNumber(0, 4)
            End If
            oLeitor.Close()
            DataGridViewFormula.Rows.Clear()
            DataGridViewConsumos.Rows.Clear()
            ' With BitAmostra set, editing is open when LabelObsVersao.Tag is True or the layer
            ' has no document number yet. Once StrNumEti is filled, the two group boxes lock while
            ' BtnEliminaSSCC stays enabled.
            If BitAmostra = True Then
                If LabelObsVersao.Tag = True Then
                    GroupBox6.Enabled = True
                    GroupBox5.Enabled = True
                Else
                    If StrNumEti = "" Then
                        GroupBox6.Enabled = True
                        GroupBox5.Enabled = True
                        BtnEliminaSSCC.Enabled = True
                    Else
                        GroupBox6.Enabled = False
                        GroupBox5.Enabled = False
                        BtnEliminaSSCC.Enabled = True
                    End If
                End If
            Else
                ' Without BitAmostra, the SSCC data just shown is cleared and the planned-quantity
                ' panel is brought forward for a new entry.
                LabelSSCC.Tag = 0
                LabelSSCC.Text = ""
                LabelRstPesoBalde.Text = "0"
                LabelTotalBalanca.Text = "0"
                LabelDocEti.Text = ""
                GroupBox6.Enabled = True
                GroupBox5.Enabled = True
                BtnEliminaSSCC.Enabled = True
                Label21.Text = "Quantidade Planeada (Kg):"
                Me.TextBoxQtdPlaneada.Text = ""
                PanelQtdPlaneada.BringToFront()
                PanelQtdPlaneada.Visible = True
            End If
        Catch ex As Exception

        Finally
            'fecha a ligação à  base de dados para libertar o sistema
            Sc.Close()
        End Try
        '*****************************************************************************************************
        CarregaCamadas()
        ' These reloads run after the Try, so they happen even when the detail query failed.
        ' CarregaCamadas just above repaints the highlight and hides Label21 and LabelQtdPlaneada.
        CarregaFormulas()
        ' Consumptions load only with BitAmostra set, the same case in which the SSCC above is
        ' kept.
        If BitAmostra = True Then
            CarregaConsumos()
        End If

    End Sub
    ''' <summary>
    ''' Acts only on Enter with at least 18 characters. Text already starting with "3" plus
    ''' CodPaisEAN, or with CodPaisEAN, is taken as is. Otherwise the text from the first occurrence
    ''' of either marker onward is taken, dropping whatever precedes it.
    ''' </summary>
    Private Sub TextBoxCodArtigo_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxCodArtigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Len(TextBoxCodArtigo.Text) >= 18 Then
                If Microsoft.VisualBasic.Left(TextBoxCodArtigo.Text, 4) = "3" & Class_RstGlobais.CodPaisEAN Then
                    Dim ValorEan As String = TextBoxCodArtigo.Text
                ElseIf Microsoft.VisualBasic.Left(TextBoxCodArtigo.Text, 3) = Class_RstGlobais.CodPaisEAN Then
                    Dim ValorEan As String = TextBoxCodArtigo.Text
                Else
                    Dim mystringarray(2) As String
                    ' Contains returns a Boolean that Left turns into "True" or "False" and the If
                    ' converts back, so the test reduces to whether the marker appears. Split with
                    ' a limit of 2 leaves everything after the first marker in element 1.
                    If Microsoft.VisualBasic.Left(TextBoxCodArtigo.Text.Contains("3" & Class_RstGlobais.CodPaisEAN), 8) Then
                        mystringarray = Split(TextBoxCodArtigo.Text, "3" & Class_RstGlobais.CodPaisEAN, 2)
                        Dim ValorEan As String = "3" & Class_RstGlobais.CodPaisEAN & mystringarray(1)
                    ElseIf Microsoft.VisualBasic.Left(TextBoxCodArtigo.Text.Contains(Class_RstGlobais.CodPaisEAN), 7) Then
                        mystringarray = Split(TextBoxCodArtigo.Text, Class_RstGlobais.CodPaisEAN, 2)
                        Dim ValorEan As String = Class_RstGlobais.CodPaisEAN & mystringarray(1)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' A nonzero bucket weight is required first; a label that does not parse as a number counts as
    ''' 0.
    ''' </summary>
    Private Sub TextBoxCodArtigo_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBoxCodArtigo.MouseClick
        Dim PesoBalde As Double = 0
        'Seleciona o pesixe a associar os consumos
        Try
            PesoBalde = LabelRstPesoBalde.Text
        Catch ex As Exception
            PesoBalde = 0
        End Try
        If PesoBalde = 0 Then
            MsgBox("Selecione primeiro o peso do balde!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim CodSelecionado As String
        Dim ecra As New FormRst3ArtigosMP
        ' ShowDialog blocks until the picker closes. CodArtigo is read before Dispose, and an
        ' empty code leaves the text box untouched.
        ecra.ShowDialog()
        CodSelecionado = ecra.CodArtigo
        If CodSelecionado <> "" Then
            TextBoxCodArtigo.Text = CodSelecionado
        End If
        ecra.Dispose()
    End Sub
    Private Sub ButtonBalde_Click(sender As Object, e As EventArgs) Handles ButtonBalde.Click
        If LabelCamada.Text = "" Then
            MsgBox("Selecione a Camada!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Dim PesoBalde As Double = 0
        Try
            ' Converted with the current culture; text that is not a number becomes 0 and is
            ' rejected below.
            PesoBalde = LabelUltimaAdicao.Text
        Catch ex As Exception
            PesoBalde = 0
        End Try
        ' Only zero is rejected, so negative weights pass. The label is set and the pending
        ' addition reset before the confirmation below, so answering No keeps the new label value
        ' but writes nothing to the database.
        If PesoBalde <> 0 Then
            LabelRstPesoBalde.Text = FormatNumber(CDbl(LabelUltimaAdicao.Text), 4)
            LabelUltimaAdicao.Text = "0"
        Else
            MsgBox("Impossível adicionar 0 Kg ao peso do balde!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        'Vamos gravar o peso do balde na BD
        If LabelSSCC.Text <> "" Then
            ' The database write happens only when a layer has an SSCC, and it matches the row by
            ' that SSCC text in strIA_00_SSCC.
            If MsgBox("Vai alterar o peso do balde: " & vbCrLf & "- SSCC: " & LabelSSCC.Text & vbCrLf & "- Peso balde: " & PesoBalde & vbCrLf & "Confirma?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
                'vamos gravar finalmente o peso
                Dim Scp As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Dim oComandoP As New SqlClient.SqlCommand
                Try
                    Scp.Open()
                    oComandoP.Connection = Scp
                    Dim esteComandoP As String
                    esteComandoP = "UPDATE [M01_SSCC_Cab] SET [fltPeso] = @Peso WHERE [strIA_00_SSCC] = @SSCC"
                    oComandoP.CommandText = esteComandoP
                    oComandoP.Parameters.AddWithValue("@Peso", PesoBalde)
                    oComandoP.Parameters.AddWithValue("@SSCC", LabelSSCC.Text)
                    oComandoP.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro ao atualizar peso do balde." & vbCrLf & "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                Finally
                    Scp.Close()
                    oComandoP.Dispose()
                End Try
            End If
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub
    ''' <summary>
    ''' Only Yes proceeds. The controls are enabled before the warehouse transfer and disabled again
    ''' if msgerro comes back non-empty, so a failed reopen leaves the formula locked.
    ''' </summary>
    Private Sub ButtonEditarFormula_Click(sender As Object, e As EventArgs) Handles ButtonEditarFormula.Click
        If MsgBox("Deseja mesmo editar a Fórmula?", MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
            GroupBox5.Enabled = True
            GroupBox6.Enabled = True
            Panel2.Enabled = True
            BtnEliminaSSCC.Enabled = True

            Dim MovSSCCEdita As New obj_RstMovSSCC
            Dim msgerro As String = String.Empty
            ' Moves the SSCC shown in LabelSSCC to the warehouse chosen in ComboBoxArmazem,
            ' recorded against GlobalUtilizador.
            MovSSCCEdita.TransfereArmazemBeTrace(LabelSSCC.Text, ComboBoxArmazem.Text, Class_RstGlobais.GlobalUtilizador, msgerro)
            If msgerro <> "" Then
                MsgBox("Erro ao reabrir balde. Por favor, tente novamente." & vbCrLf & msgerro, MsgBoxStyle.Critical, "Be-Trace")
                GroupBox5.Enabled = False
                GroupBox6.Enabled = False
                Panel2.Enabled = False
                BtnEliminaSSCC.Enabled = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Checks run in order: a selected layer, an associated formula in LabelFormula.Tag, user
    ''' confirmation, then a document number in LabelDocEti. Only after all of them is IntIdFormula
    ''' cleared on the process row. The form labels are not refreshed here.
    ''' </summary>
    Private Sub ButtonDesassociarFormula_Click(sender As Object, e As EventArgs) Handles ButtonDesassociarFormula.Click
        If Not LabelCamada.Tag = 0 Then
            If LabelFormula.Tag = 0 Then
                MsgBox("Nenhuma fórmula associada. Impossível continuar.")
            ElseIf MsgBox("Deseja mesmo desassociar a fórmula à camada " & LabelCamada.Text & "? ", MsgBoxStyle.YesNoCancel, "Be-Trace") = MsgBoxResult.Yes Then
                If LabelDocEti.Text = "" Then
                    MsgBox("Ainda não gravou a receita no eticadata." & vbCrLf & "Por favor, grave primeiro e só depois desassocie.", MsgBoxStyle.Critical, "Be-Trace")
                    Exit Sub
                End If
                Dim IdCamada As Integer = LabelCamada.Tag
                Dim Sc As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Try
                    Sc.Open()
                    Dim oComando As New SqlClient.SqlCommand
                    oComando.Connection = Sc
                    Dim esteComando As String
                    esteComando = "UPDATE [T032_DesenhosProcesso] SET [IntIdFormula] = NULL,[DtmDataFormula] = GETDATE(),[StrUserFormula] = @Utilizador WHERE [IntIdProcesso] = @IdProcesso"
                    oComando.CommandText = esteComando
                    ' If(..., String.Empty) gives the parameter a value when no user is set, since
                    ' AddWithValue with Nothing would leave it unsupplied.
                    oComando.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
                    oComando.Parameters.AddWithValue("@IdProcesso", IdCamada)
                    oComando.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro ao desassociar fórmula." & vbCrLf & "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
                Finally
                    Sc.Close()
                End Try
            End If
        Else
            MsgBox("Selecione uma camada", MsgBoxStyle.Exclamation, "Be-Trace")
        End If

    End Sub
    ''' <summary>
    ''' Requires the tab at index 3 and a selected layer. It asks for a paint code, looks up its
    ''' formula id in View_ListaCodigoFormula and writes that id to the layer's process row. Labels
    ''' are not refreshed, which is why the final message asks for the layer to be selected again.
    ''' </summary>
    Private Sub ButtonAssociarFormula_Click(sender As Object, e As EventArgs) Handles ButtonAssociarFormula.Click
        If TabControl1.SelectedIndex <> 3 Then
            MsgBox("Não se encontra no ecrã correto, por favor selecione o ecrã das camadas e verifique que vai atribuir a fórmula à camada correta.")
            Exit Sub
        End If
        If Not LabelCamada.Tag = 0 Then
            Dim Ecra As New FormRst3TecladoInput
            Ecra.LabelPergunta.Text = "Código Tinta?"
            Ecra.ShowDialog()
            ' The Finally of the lookup restores the default cursor on every exit path, including
            ' the Exit Sub statements inside the Try.
            Cursor.Current = Cursors.WaitCursor
            Dim CodTinta As String = Ecra.TextBoxResposta.Text
            Ecra.Dispose()
            ' An empty answer ends the handler silently.
            If CodTinta <> String.Empty Then
                Dim IntIdFormula As Integer = 0
                Dim Sc As New SqlClient.SqlConnection(Class_RstGlobais.conexao)
                Try
                    Sc.Open()
                    Dim oComando As New SqlClient.SqlCommand
                    Dim oLeitor As SqlClient.SqlDataReader
                    Dim esteComando As String
                    esteComando = "SELECT [IntIdFormula] FROM [View_ListaCodigoFormula] WHERE [strArtigoCodigo] = @CodTinta"
                    oComando.CommandText = esteComando
                    oComando.Connection = Sc
                    oComando.Parameters.AddWithValue("@CodTinta", CodTinta)
                    oLeitor = oComando.ExecuteReader()
                    If oLeitor.HasRows Then
                        ' Only the first matching row is used. A NULL IntIdFormula is swallowed
                        ' and leaves 0, which the check after the Try rejects.
                        oLeitor.Read()
                        Try
                            IntIdFormula = oLeitor.Item("IntIdFormula")
                        Catch ex As Exception

                        End Try
                        oLeitor.Close()
                    Else
                        MsgBox("Código da Tinta errado.", MsgBoxStyle.Exclamation, "Be-Trace")
                        Exit Sub
                    End If
                Catch ex As Exception
                    MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
                    Exit Sub
                Finally
                    Cursor.Current = Cursors.Default
                    Sc.Close()
                End Try
                If IntIdFormula = 0 Then
                    MsgBox("Código da Tinta sem fórmula associada.", MsgBoxStyle.Exclamation, "Be-Trace")
                    Exit Sub
                End If
                '******************************************************************
                'Se existe formulação então fica aqui
                Try
                    ' The same connection is reopened after being closed above. Only a lookup
                    ' that found a formula id reaches here.
                    Sc.Open()
                    Dim oComando As New SqlClient.SqlCommand
                    Dim esteComando As String
                    esteComando = "UPDATE [T032_DesenhosProcesso] SET [IntIdFormula] = @IdFormula,[DtmDataFormula] = GETDATE(),[StrUserFormula] = @Utilizador WHERE [IntIdProcesso] = @IdProcesso"
                    oComando.CommandText = esteComando
                    oComando.Connection = Sc
                    oComando.Parameters.AddWithValue("@IdFormula", IntIdFormula)
                    oComando.Parameters.AddWithValue("@Utilizador", If(Class_RstGlobais.GlobalUtilizador, String.Empty))
                    oComando.Parameters.AddWithValue("@IdProcesso", LabelCamada.Tag)
                    oComando.ExecuteNonQuery()
                    MsgBox("Fórmula atribuida com sucesso! Por favor, volte a selecionar a camada.", MsgBoxStyle.Exclamation, "Be-Trace")
                Catch ex As Exception
                    MsgBox("Erro ao atribuir fórmula." & vbCrLf & "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Exclamation, "Be-Trace")
                Finally
                    Sc.Close()
                End Try
            End If
        Else
            MsgBox("Selecione uma camada!", MsgBoxStyle.Critical, "Be-Trace")
        End If
    End Sub
    Private Sub ButtonCarregaBaldesAbertos_Click(sender As Object, e As EventArgs) Handles ButtonCarregaBaldesAbertos.Click
        CarregaBaldesEmAberto()
    End Sub
    ''' <summary>
    ''' One button per open bucket, its SSCC in Tag: a formula's bucket out of COR01, where saving sends it and from
    ''' which "Editar Fórmula" takes it back to the kitchen.
    ''' </summary>
    Private Sub CarregaBaldesEmAberto()
        ' The panel is cleared first, so repeated clicks do not stack duplicate buttons.
        FlowLayoutPanelBaldesEmAberto.Controls.Clear()
        Dim con As New SqlClient.SqlConnection(conexao)
        Try
            con.Open()
            ' GROUP BY with MIN gives one row per SSCC even when several design or layer rows
            ' share it, keeping the smallest code and layer name. The <> test also drops buckets
            ' whose strCodArmazem is NULL, since comparisons with NULL are not true.
            Dim cmd As New SqlClient.SqlCommand("SELECT b.[StrSSCC], MIN(b.[StrCodDesenho]) AS StrCodDesenho, MIN(b.[StrCamada]) AS StrCamada " &
                                      "FROM [View_ListaBaldes_CarregaDados] b JOIN [M01_SSCC_Cab] s ON s.[strIA_00_SSCC] = b.[StrSSCC] " &
                                      "WHERE ISNULL(s.[bitEliminado], 0) = 0 AND s.[strCodArmazem] <> @Armazem GROUP BY b.[StrSSCC] ORDER BY b.[StrSSCC]", con)
            cmd.Parameters.AddWithValue("@Armazem", "COR01")
            Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
            While reader.Read
                Dim btn As New Button()
                ' The SSCC is stored as a String in Tag for RespondeBotoesBaldesEmAbertos, and the
                ' caption puts it on the first line with the design code and layer below.
                btn.Tag = CStr(reader("StrSSCC"))
                btn.Text = btn.Tag & vbCrLf & reader("StrCodDesenho") & " - " & reader("StrCamada")
                btn.Width = 150
                btn.Height = 70
                FlowLayoutPanelBaldesEmAberto.Controls.Add(btn)
                AddHandler btn.Click, AddressOf RespondeBotoesBaldesEmAbertos
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            con.Close()
        End Try
    End Sub

#End Region

End Class

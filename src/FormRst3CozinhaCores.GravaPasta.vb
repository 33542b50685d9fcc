' Records a colour-paint paste production in the ERP and handles the form controls around it. The
' save button adds up the grid quantities and passes the total to GravaPasta. GravaPasta builds a
' new production movement with one finished line, replaces that line's composition with the
' components read from a database view for the current production SSCC and user, then validates
' and saves it, creates the finished lot if needed and prints a label. The other handlers move the
' grid selection, remove an SSCC from the production and recompute the totals, switch the
' consumption panel between waste and breakage modes, record a consumption, and normalise a
' scanned SSCC before loading it. The shared state is the grid, LabelSSCCProd,
' LabelTotalBalancaProd and BitConsProducao, and a successful save locks the add controls and
' enables printing.
Imports Eticadata.ERP
Imports BETRACEDLL

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "Variáveis da Classe"

#End Region

#Region "Métodos da Classe"

    ''' <summary>
    ''' Grava a Pasta de Produção das Tintas para Cor
    ''' </summary>
    ''' <param name="Qtd">Quantidade total produzida</param>
    Private Sub GravaPasta(ByVal Qtd As Double)

        ' Data is passed to ProcuraValidade, and its short date is then written as the validity
        ' date when a new lot is recorded.
        Dim Data As Date

        ' Verifica as Quantidades de Desperdicio

        If DataGridViewProdInterna.RowCount <= 0 Then

            ' An empty grid means no component has been added, so nothing is built or saved.
            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")

            Exit Sub

        End If

        ' This is a text comparison, so it matches a total shown as "0" or as zero in the four-decimal format.
        If LabelTotalBalancaProd.Text = "0" OrElse LabelTotalBalancaProd.Text = FormatNumber(0, 4) Then

            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")

            Exit Sub

        End If

        'Flag de Bloqueio para Transação Abortar Processo
        Dim BoolBloqueio As Boolean = False
        ' The connection is opened only for the component read and is closed in that block's
        ' Finally.
        Dim StringConn As New SqlClient.SqlConnection(conexao)
        Dim ArtigoFinal As String = LabelArtigoProd.Text
        ' The finished product's lot is derived from the production SSCC shown on the form.
        Dim LoteFinal As String = GetLote(LabelSSCCProd.Text)

        Dim NumeroFormatado1 As String = ""

        ' LinComp serves first as the clearing loop counter and then as the 1-based composition
        ' position filled from the database rows.
        Dim LinComp As Integer

        Dim MovProd As MovProducao

        'Inicia a nova Alteração da Folha de Obra

        MovProd = myEtiApp.Movimentos.MovProducoes.GetNew("PROD", secçao)

        ' All the work runs only when GetNew returns a new movement; otherwise the method ends
        ' silently and the buttons are left unchanged.
        If MovProd.IsNew Then

            'Cria Lin (Virtual)
            'Se Já existir não vai ser Adicionado
            'Ainda não está a ser gravada a Linha

            Try

                ' The number is captured before saving because the success message shows it.
                NumeroFormatado1 = MovProd.Cabecalho.NumeroFormatado

                MovProd.AbrevTpDocFolhaObra = "FOBRA"
                MovProd.CodSeccaoFolhaObra = secçao
                MovProd.CodExercicioFolhaObra = Exercicio
                MovProd.AlteraOperador(CInt(GlobalUtilizador))
                ' The movement gets a single finished line, numbered 1, carrying the article,
                ' warehouse, total quantity Qtd and lot.
                Dim LinProd As Integer = 1
                MovProd.AddLin(LinProd)
                MovProd.AlteraArtigo(LinProd, ArtigoFinal)
                MovProd.AlteraArmazem(LinProd, ScrArmazem)
                MovProd.AlteraQtd(LinProd, Qtd)
                MovProd.AlteraLote(LinProd, LoteFinal)

                ' The loop bounds are evaluated once and index 1 is always removed, so the line's
                ' existing composition is emptied whatever its size, e.g. with 3 entries three
                ' removals leave none.
                For LinComp = 1 To MovProd.Lines(LinProd).Composition.Count Step 1

                    MovProd.Lines(LinProd).RemLinComp(1)

                Next

                'Criar as Linhas da Folha de Obra

                LinComp = 1

                ' A failure while reading components sets the block flag and leaves the method
                ' before validation, so no movement is saved.
                Try

                    StringConn.Open()

                    'Adicionar Os Componentes da Produção ao Artigo Principal

                    Dim sqlquery4 As New SqlClient.SqlCommand
                    sqlquery4.Connection = StringConn

                    ' Components are the rows of the view for this production SSCC that were added
                    ' by the logged-in user, passed as parameters.
                    sqlquery4.CommandText = "SELECT [strM2004CodArtigo],[strM2004Lote],[FltQtd],[strCodArmazem] FROM " &
                        "[View_ListaTintasProduzidas_Lin] " &
                        "WHERE [strM2003SSCCCab] = @SSCC" &
                        " AND [strM2004User] = @Utilizador"
                    sqlquery4.Parameters.AddWithValue("@SSCC", LabelSSCCProd.Text)
                    sqlquery4.Parameters.AddWithValue("@Utilizador", GlobalUtilizador)
                    Dim Reader4 As SqlClient.SqlDataReader

                    Reader4 = sqlquery4.ExecuteReader

                    If Reader4.HasRows Then

                        ' The outer loop walks every result set the reader returns, and the inner
                        ' loop walks every row of each set.
                        Do

                            Do While Reader4.Read

                                ' Each field starts empty or zero, and a read that throws (for
                                ' example a DBNull cast to String) keeps that default instead of
                                ' stopping the loop.
                                Dim CodLoteFinal As String = ""
                                Dim CodArmazemFinal As String = ""
                                Dim Peso As Double = 0

                                Dim CodArtigoFinal As String = ""

                                Try

                                    CodArtigoFinal = Reader4.Item("strM2004CodArtigo")

                                Catch ex As Exception

                                End Try

                                Try

                                    CodLoteFinal = Reader4.Item("strM2004Lote")

                                Catch ex As Exception

                                End Try

                                Try

                                    CodArmazemFinal = Reader4.Item("StrCodArmazem")

                                Catch ex As Exception

                                End Try

                                Try

                                    Peso = Reader4.Item("FltQtd")

                                Catch ex As Exception

                                End Try

                                ' Each row fills the next composition position, starting at 1,
                                ' with its article, lot, warehouse and weight, and TipoCalculo is
                                ' set to Sem_Calculo.
                                MovProd.Lines(LinProd).Composition(LinComp).CodigoArtigo = CodArtigoFinal
                                MovProd.Lines(LinProd).Composition(LinComp).CodigoLote = CodLoteFinal
                                MovProd.Lines(LinProd).Composition(LinComp).CodigoArmazem = CodArmazemFinal
                                MovProd.Lines(LinProd).Composition(LinComp).TipoCalculo = CalculoComp.Sem_Calculo
                                MovProd.Lines(LinProd).Composition(LinComp).Qtd = Peso
                                LinComp += 1

                            Loop

                        Loop While Reader4.NextResult

                    End If

                    ' The reader is closed only on the success path, while the Finally below
                    ' always resets the progress bar and closes the connection, including after
                    ' the Exit Sub in the Catch.
                    Reader4.Close()

                Catch ex As Exception

                    BoolBloqueio = True

                    MsgBox("Erro: " & ex.Message &
                           Chr(10) & "Fonte:" & ex.Source &
                           Chr(10) & "Detalhe:" & ex.StackTrace,
                                vbCritical, "Be-Trace")

                    Exit Sub

                Finally

                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    StringConn.Close()

                End Try

                'Atualizar Lin

                Try

                    'Validar

                    If MovProd.Validate Then

                        ' Nothing is written unless Validate succeeds; the lot is then looked up
                        ' and created if missing before Update saves the movement that refers to
                        ' it.
                        Dim MovLotes As New obj_RstMovLotes

                        MovLotes.ProcuraValidade(ArtigoFinal, LoteFinal, Data)

                        If Not myEtiApp.Tabelas.Artigos.ExisteLote(ArtigoFinal, LoteFinal) Then

                            ' A new lot is created with today's date as its creation date and Data
                            ' as its validity date.
                            myEtiApp.Tabelas.Artigos.GravaLote(ArtigoFinal, LoteFinal, "",
                                        Now.ToShortDateString, Data.ToShortDateString,
                                        "", "", "", "",
                                        "")

                        End If

                        myEtiApp.Movimentos.MovProducoes.Update(MovProd)

                        ' Update is judged by the movement's EtiErrorCode, where an empty code
                        ' means success and any other code is shown with its description and
                        ' blocks the form change below.
                        If Not MovProd.EtiErrorCode = "" Then

                            BoolBloqueio = True

                            MsgBox("Código Erro: " & MovProd.EtiErrorCode & Chr(13) & Chr(10) &
                             "Descrição Erro: " & MovProd.EtiErrorDescription)

                            FormRst0Principal.ToolStripProgressBar1.Value = 0

                        Else

                            ' On success the production number is shown, the label for the
                            ' production SSCC is printed, and the label form is displayed.
                            MsgBox("Produção Nº: " & NumeroFormatado1, MsgBoxStyle.Information)

                            Dim p As Obj_RstImpressao

                            p = New Obj_RstImpressao
                            p.ImprimeEtiquetaTintas(LabelSSCCProd.Text)

                            FormRst9Etiqueta2.Show()
                            FormRst9Etiqueta2.Refresh()

                            FormRst0Principal.ToolStripProgressBar1.Value = 0

                        End If

                    Else

                        BoolBloqueio = True

                        MsgBox("Código Erro: " & MovProd.EtiErrorCode & Chr(13) & Chr(10) &
                             "Descrição Erro: " & MovProd.EtiErrorDescription, MsgBoxStyle.Critical, "Eticadata")
                        FormRst0Principal.ToolStripProgressBar1.Value = 0

                    End If

                Catch ex As Exception

                    BoolBloqueio = True

                    MsgBox("Erro: " & ex.Message &
                           Chr(10) & "Fonte:" & ex.Source &
                           Chr(10) & "Detalhe:" & ex.StackTrace,
                                vbCritical, "Eticadata")

                    FormRst0Principal.ToolStripProgressBar1.Value = 0

                End Try

            Catch ex As Exception

                BoolBloqueio = True

                MsgBox("Erro: " & ex.Message &
                           Chr(10) & "Fonte:" & ex.Source &
                           Chr(10) & "Detalhe:" & ex.StackTrace,
                                vbCritical, "Eticadata")

                FormRst0Principal.ToolStripProgressBar1.Value = 0

            End Try

            ' The add button and panel are locked and printing is enabled only when no step set
            ' the flag, so a failed save leaves the form editable for another attempt.
            If BoolBloqueio = False Then

                ButtonAdicionarProd.Enabled = False
                Panel10.Enabled = False
                ButtonImprimeProd.Enabled = True

            End If

        End If

    End Sub

#End Region

#Region "Botões e Controles"

    ''' <summary>
    ''' Botão para deslocar para cima na DGV de Produção
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnUpProd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnUpProd.Click

        ' An empty grid exits before CurrentRow is read.
        If DataGridViewProdInterna.Rows.Count = 0 Then

            Exit Sub

        End If

        ' The first row has nothing above it, so nothing changes.
        If DataGridViewProdInterna.CurrentRow.Index = 0 Then

            Exit Sub

        Else

            ' Making a cell of the previous row the current cell also makes that row the current row.
            DataGridViewProdInterna.CurrentCell = DataGridViewProdInterna.Rows(DataGridViewProdInterna.CurrentRow.Index - 1).Cells("SSCCProd")

        End If

    End Sub

    ''' <summary>
    ''' Botão para deslocar para baixo na DGV de Produção
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnDownProd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDownProd.Click

        ' The last row index is Rows - 1, which is used to stop at the bottom.
        Dim Rows As Integer = DataGridViewProdInterna.Rows.Count

        ' Any exception, such as having no current row, simply leaves the selection as it was.
        Try

            If DataGridViewProdInterna.CurrentRow.Index = Rows - 1 Then

                Exit Sub

            Else

                DataGridViewProdInterna.CurrentCell = DataGridViewProdInterna.Rows(DataGridViewProdInterna.CurrentRow.Index + 1).Cells("SSCCProd")

            End If

        Catch ex As Exception

            Exit Sub

        End Try


    End Sub

    ''' <summary>
    ''' Botão para eliminar as SSCC na Produção
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnEliminaSSCCProd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEliminaSSCCProd.Click

        Dim StringSSCC As String = String.Empty
        Dim StringArtigo As String = String.Empty
        Dim StringLote As String = String.Empty
        Dim Peso As Double = 0

        'Verifica as Quantidades de Desperdicio

        If DataGridViewProdInterna.RowCount <= 0 Then

            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")

            Exit Sub

        End If

        If LabelTotalBalancaProd.Text = "0" OrElse LabelTotalBalancaProd.Text = FormatNumber(0, 4) Then

            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")

            Exit Sub

        End If

        ' The selected row's SSCC, article, lot and quantity are shown in the confirmation and
        ' passed to the removal.
        StringSSCC = DataGridViewProdInterna.CurrentRow.Cells("SSCCProd").Value

        StringArtigo = DataGridViewProdInterna.CurrentRow.Cells("ArtigoProd").Value

        StringLote = DataGridViewProdInterna.CurrentRow.Cells("LoteProd").Value

        Peso = DataGridViewProdInterna.CurrentRow.Cells("QtdProd").Value

        Dim Msg As Integer = MsgBox("Deseja retirar o SSCC " & StringSSCC & " da produção?" & Chr(13) & Chr(10) &
                                    "Arigo: " & StringArtigo & Chr(13) & Chr(10) &
                                    "O componente irá retornar ao recipiente de origem.", MsgBoxStyle.YesNo, "Be-Trace")

        ' A value of 6 is the Yes answer of a YesNo message box, and any other answer leaves
        ' everything untouched.
        If Msg = 6 Then

            Dim Erro As String = ""

            Dim SSCC As New obj_RstMovSSCC

            'Elimina a Linha do SSCC

            SSCC.EliminaSSCCLin(StringSSCC, LabelSSCCProd.Text, StringLote, GlobalUtilizador, Peso, Erro)

            ' The error comes back through Erro, and the totals and grid are refreshed whether or
            ' not the removal reported one.
            If Erro <> "" Then

                MsgBox(Erro, MsgBoxStyle.Critical, "Erro ao eliminar SSCC!")

            End If

            'Actualiza Grelhas e Campos

            LabelTotalBalancaProd.Text = FormatNumber(GetQtdTinta(LabelSSCCProd.Text), 4)

            ' The waste label is recomputed from the consumption totals of the production SSCC's
            ' numeric id.
            LabelPesoDesperdicioMisturadorProd.Text = FormatNumber(GetTotalConsumos(Converte_SSCC_String_Para_ID(LabelSSCCProd.Text)), 4)

            CarregaProducao()

        Else

            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Botão para gravar a Produção
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonGravaProd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonGravaProd.Click

        Dim QtdProduzida As Double = 0

        For Rows1 As Integer = 0 To DataGridViewProdInterna.Rows.Count - 1

            ' Each QtdProd cell is converted with CDbl and added, e.g. rows of 1.5 and 2.25 give
            ' 3.75 as the produced quantity.
            QtdProduzida = QtdProduzida + CDbl(DataGridViewProdInterna.Rows(Rows1).Cells("QtdProd").Value)

        Next

        Call GravaPasta(QtdProduzida)

    End Sub

    ''' <summary>
    ''' Botão para Imprimir a Etiqueta de Produção
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonImprimeProd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonImprimeProd.Click

        ' Without a production SSCC there is no label to print.
        If Me.LabelSSCCProd.Text = "" Then

            MsgBox("Impossivel imprimir etiqueta.", MsgBoxStyle.Exclamation, "Be-Trace")

            Exit Sub

        End If

        Dim p As New Obj_RstImpressao

        p.ImprimeEtiquetaTintas(Me.LabelSSCCProd.Text)

        FormRst9Etiqueta2.Show()
        FormRst9Etiqueta2.Refresh()

    End Sub

    ''' <summary>
    ''' Selecciona para eliminar um Desperdicio do processo de produção
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ButtonEliminaDesperdicio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEliminaDesperdicio.Click

        ' Waste mode is marked by a blue panel and BitConsProducao False, and the new quantity is
        ' reset to 0.
        Me.GroupBox7.Text = "Desperdicio"
        Me.GroupBox7.Enabled = True
        Me.GroupBox7.BackColor = System.Drawing.Color.PowderBlue
        Me.BitConsProducao = False

        LimpaTabConsumos()

        TextBoxQtdNova.Text = "0"

    End Sub

    Private Sub ButtonConsumoProducao_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonConsumoProducao.Click

        If TextBoxSSCC.Text <> String.Empty Then

            ' The label and text box values are converted implicitly to Double, with Consumo = new
            ' − bucket and Atual = current − Consumo, e.g. current 10, new 4 and bucket 1 give a
            ' consumption of 3 and a remainder of 7.
            Dim Atual As Double = LabelQtdAtual.Text - (TextBoxQtdNova.Text - LabelQtdBalde.Text)
            Dim Consumo As Double = TextBoxQtdNova.Text - LabelQtdBalde.Text

            ' The SSCC, consumption and remaining quantity go to ConsumoProducao, and the panel is
            ' then cleared.
            Class_RstControloTintas.ConsumoProducao(TextBoxSSCC.Text, Consumo, Atual)

            LimpaTabConsumos()

        End If

    End Sub

    Private Sub ButtonQuebra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonQuebra.Click

        ' Breakage mode is marked by an antique-white panel and BitConsProducao True, and unlike
        ' waste mode the new quantity is not reset.
        Me.GroupBox7.Text = "Quebra"
        Me.GroupBox7.Enabled = True
        Me.GroupBox7.BackColor = System.Drawing.Color.AntiqueWhite
        Me.BitConsProducao = True

        LimpaTabConsumos()

    End Sub

    Private Sub TextBoxSSCC_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxSSCC.KeyDown

        ' Only the Enter key triggers normalisation and loading.
        If e.KeyCode = Keys.Enter Then

            Dim Codigo As String = String.Empty

            ' A code that already begins with "3" followed by CodPaisEAN is kept as typed.
            If Microsoft.VisualBasic.Left(TextBoxSSCC.Text, 4) = ("3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN) Then

                Codigo = TextBoxSSCC.Text


            ElseIf Microsoft.VisualBasic.Left(TextBoxSSCC.Text, 3) = (BETRACEDLL.Class_RstGlobais.CodPaisEAN) Then

                ' A code that already begins with CodPaisEAN is kept as typed.
                Codigo = TextBoxSSCC.Text


            Else

                Dim Partes(2) As String

                If Microsoft.VisualBasic.Left(TextBoxSSCC.Text.Contains("3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN), 8) Then

                    ' Split with a limit of 2 yields the text before and after the first
                    ' occurrence of the prefix, and the code is rebuilt as prefix + remainder,
                    ' e.g. "XX3<code>123" becomes "3<code>123".
                    Partes = Split(TextBoxSSCC.Text, "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)

                    Codigo = "3" & BETRACEDLL.Class_RstGlobais.CodPaisEAN & Partes(1)

                ElseIf Microsoft.VisualBasic.Left(TextBoxSSCC.Text.Contains(BETRACEDLL.Class_RstGlobais.CodPaisEAN), 7) Then

                    Partes = Split(TextBoxSSCC.Text, BETRACEDLL.Class_RstGlobais.CodPaisEAN, 2)

                    Codigo = BETRACEDLL.Class_RstGlobais.CodPaisEAN & Partes(1)

                End If

            End If

            ' If no branch matched, Codigo is still empty, so the box is cleared before
            ' CarregaSSCC runs.
            TextBoxSSCC.Text = Codigo

            Call CarregaSSCC()

        End If

    End Sub

#End Region

End Class

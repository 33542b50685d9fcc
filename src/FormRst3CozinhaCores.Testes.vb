' Drives the test tab of the kitchen colour form. A numeric keypad builds a weight as text in
' LabelUltimaAdicaoTeste, and that text becomes either the bucket weight or the quantity of an
' article added to the test SSCC named in LabelSSCCTeste. A non-zero bucket weight must be set
' before an article can be chosen, either with the two colour buttons or with the article picker
' dialog. Adding an article checks the summed stock in the chosen warehouse and calls
' AdicionaArtigoTeste. Adding or removing a line then reloads the grid through CarregaTeste and
' recalculates the totals from the database.
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais
Imports BETRACEDLL.ModuloBaseDados
Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    Private Sub BtnTB0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTB0.Click
        ' A zero bucket weight blocks choosing the article; the label text is converted with CDbl
        ' directly, with no Try here.
        If CDbl(LabelPesoBaldeTeste.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        ' The panel takes the pressed button's colour as a visual cue, and a fixed article code is
        ' placed in the article box.
        TableLayoutPadPanelTeste.BackColor = BtnTB0.BackColor
        TextBoxCodArtigoTeste.Text = "MP.03.0035"
    End Sub

    Private Sub BtnTE0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTE0.Click
        If CDbl(LabelPesoBaldeTeste.Text) = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPadPanelTeste.BackColor = BtnTE0.BackColor
        TextBoxCodArtigoTeste.Text = "MP.03.0023"
    End Sub

    Private Sub BtnTDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTDec.Click
        ' Only one comma is allowed, so pressing 1, comma, comma, 5 still gives "1,5". CDbl parses
        ' with the current culture, so the comma acts as the decimal separator only where that
        ' culture uses it.
        If LabelUltimaAdicaoTeste.Text.Contains(",") Then
            'Já tem vírgula
        Else
            LabelUltimaAdicaoTeste.Text &= ","
        End If
    End Sub

    Private Sub BtnTX_Click(sender As System.Object, e As System.EventArgs) Handles BtnTX.Click
        ' Clears the whole keypad entry, not just the last digit.
        LabelUltimaAdicaoTeste.Text = ""
    End Sub

    Private Sub BtnT0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT0.Click
        ' Each digit button appends its digit to the entry text, so 2, 0 gives "20".
        LabelUltimaAdicaoTeste.Text &= "0"
    End Sub

    Private Sub BtnT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT1.Click
        LabelUltimaAdicaoTeste.Text &= "1"
    End Sub

    Private Sub BtnT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT2.Click
        LabelUltimaAdicaoTeste.Text &= "2"
    End Sub

    Private Sub BtnT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT3.Click
        LabelUltimaAdicaoTeste.Text &= "3"
    End Sub

    Private Sub BtnT4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT4.Click
        LabelUltimaAdicaoTeste.Text &= "4"
    End Sub

    Private Sub BtnT5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT5.Click
        LabelUltimaAdicaoTeste.Text &= "5"
    End Sub

    Private Sub BtnT6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT6.Click
        LabelUltimaAdicaoTeste.Text &= "6"
    End Sub

    Private Sub BtnT7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT7.Click
        LabelUltimaAdicaoTeste.Text &= "7"
    End Sub

    Private Sub BtnT8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT8.Click
        LabelUltimaAdicaoTeste.Text &= "8"
    End Sub

    Private Sub BtnT9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnT9.Click
        LabelUltimaAdicaoTeste.Text &= "9"
    End Sub

    Private Sub TabPage12_Enter(sender As System.Object, e As System.EventArgs) Handles TabPage12.Enter
        ' The test fields are reset through LimpaTabTestes every time this tab is entered.
        LimpaTabTestes()
    End Sub

    Private Sub ButtonBaldeTeste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBaldeTeste.Click
        Dim kg As Double = 0

        ' Text that cannot be parsed, such as "" or ",", counts as zero and falls into the refusal
        ' message below.
        Try
            kg = CDbl(LabelUltimaAdicaoTeste.Text)
        Catch ex As Exception
            kg = 0
        End Try

        If Not kg = 0 Then
            ' The weight is stored to four decimals; with a comma culture, an entry of 2,5 shows
            ' as 2,5000. The keypad is then reset to "0", which the add button also refuses, so
            ' the same entry cannot be reused as a quantity by accident.
            LabelPesoBaldeTeste.Text = FormatNumber(CDbl(LabelUltimaAdicaoTeste.Text), 4)
            LabelUltimaAdicaoTeste.Text = "0"
        Else
            MsgBox("Impossível adicionar 0 Kg ao peso do balde!", MsgBoxStyle.Exclamation, "Be-Trace")
        End If
    End Sub

    Private Sub TextBoxCodArtigoTeste_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxCodArtigoTeste.MouseClick
        Dim Peso As Double = 0
        ' A bucket weight that is unparsed or zero stops the picker from opening.
        Try
            Peso = CDbl(LabelPesoBaldeTeste.Text)
        Catch ex As Exception
            Peso = 0
        End Try

        If Peso = 0 Then
            MsgBox("Selecione primeiro o peso do balde!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim form As New FormRst3ArtigosMP()

        ' The dialog is modal, so CodArtigo is read only after it closes. An empty code means
        ' nothing was picked, and the box keeps its old text.
        form.ShowDialog()
        Dim RetornoCodArtigo As String = form.CodArtigo

        If RetornoCodArtigo <> "" Then
            TextBoxCodArtigoTeste.Text = RetornoCodArtigo
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its result has been read.
        form.Dispose()
    End Sub

    Private Sub BtnUpTeste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpTeste.Click
        ' Moves the selection to the SSCC cell of the row above; on the first row nothing changes.
        If DataGridViewTeste.Rows.Count <> 0 Then
            If DataGridViewTeste.CurrentRow.Index = 0 Then
            Else
                DataGridViewTeste.CurrentCell = DataGridViewTeste.Rows(DataGridViewTeste.CurrentRow.Index - 1).Cells("SSCC")
            End If
        End If
    End Sub

    Private Sub BtnDownTeste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDownTeste.Click
        Dim temp As Integer = DataGridViewTeste.Rows.Count

        Try
            ' On the last row nothing changes. Any exception, for example when there is no current
            ' row, is swallowed.
            If DataGridViewTeste.CurrentRow.Index = temp - 1 Then
            Else
                DataGridViewTeste.CurrentCell = DataGridViewTeste.Rows(DataGridViewTeste.CurrentRow.Index + 1).Cells("SSCC")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnEliminaSSCCTeste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEliminaSSCCTeste.Click
        ' Removal needs both rows in the grid and a non-zero scale total.
        If DataGridViewTeste.RowCount <= 0 Then
            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")
            Exit Sub
        End If

        ' This is a text match against "0" or zero in the four-decimal format.
        If LabelTotalBalancaTeste.Text = "0" OrElse LabelTotalBalancaTeste.Text = FormatNumber(0, 4) Then
            MsgBox("Ainda não adicionou componentes, por favor adicione os componentes!")
            Exit Sub
        End If

        Dim SSCC As String = String.Empty
        Dim Artigo As String = String.Empty
        Dim Lote As String = String.Empty
        Dim Qtd As Double = 0

        ' The line to remove is taken from the grid's current row, not from a separate selection.
        SSCC = DataGridViewTeste.CurrentRow.Cells("SSCC").Value
        Artigo = DataGridViewTeste.CurrentRow.Cells("Artigo").Value
        Lote = DataGridViewTeste.CurrentRow.Cells("Lote").Value
        Qtd = CDbl(DataGridViewTeste.CurrentRow.Cells("Quantidade").Value)

        ' The removal runs only when the user answers Yes.
        If MsgBox("Deseja retirar o SSCC " & SSCC & " do teste?" & vbNewLine & _
               "Arigo: " & Artigo & vbNewLine &
               "O componente irá retornar ao recipiente de origem.", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then

            Dim strErro As String = ""
            Dim objMovSSCC As New obj_RstMovSSCC

            ' The quantity is passed so it can be returned to the source container. Any error text
            ' comes back through strErro instead of an exception.
            objMovSSCC.EliminaSSCCLin(SSCC, LabelSSCCTeste.Text, Lote, GlobalUtilizador, Qtd, strErro)

            If strErro <> "" Then
                MsgBox(strErro, MsgBoxStyle.Critical, "Erro ao eliminar SSCC!")
            End If

            ' These refreshes and the reload run even when strErro reported a failure. Both totals
            ' are re-read from the database for the test SSCC: the waste total uses its numeric ID
            ' from Converte_SSCC_String_Para_ID.
            LabelTotalBalancaTeste.Text = FormatNumber(GetQtdTinta(LabelSSCCTeste.Text), 4)

            LabelPesoDesperdicioMisturadorTeste.Text = FormatNumber(GetTotalConsumos(Converte_SSCC_String_Para_ID(LabelSSCCTeste.Text)), 4)

            CarregaTeste()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch with the lines of the test SSCC header. Other handlers call
    ''' it after every add or removal.
    ''' </summary>
    Public Sub CarregaTeste()
        ' Limpar DataGrid
        DataGridViewTeste.Rows.Clear()

        Dim Con As New SqlConnection(conexao)

        Try
            'Query
            Con.Open()
            Dim DbCom As SqlCommand

            Dim sqlquery As String
            Dim DbRead As SqlDataReader

            ' Lines whose deleted flag holds any value, even 0, are excluded, because only NULL
            ' passes. Ordering by line ID keeps the grid in insertion order.
            sqlquery = "SELECT [intM2004IdLinSSCC]," + _
                             "[strM2004CodArtigo]," + _
                             "[strM2004SSCCOrigem]," + _
                             "[fltM2004Quantidade]," + _
                             "[strM2004Lote]" + _
                       " FROM [M02_SSCC_Lin] " + _
                       " WHERE [strM2003SSCCCab] = @SSCCCab AND [bitM2004Eliminado] IS NULL" & _
                       " ORDER BY [intM2004IdLinSSCC]"

            DbCom = New SqlCommand(sqlquery, Con)
            ' The header SSCC is passed as a parameter instead of being joined into the query
            ' text.
            DbCom.Parameters.AddWithValue("@SSCCCab", LabelSSCCTeste.Text)

            DbRead = DbCom.ExecuteReader

            If DbRead.HasRows Then
                ' The outer loop walks every result set through NextResult; this query returns a
                ' single one.
                Do
                    While DbRead.Read
                        Dim IdLinSSCC As Integer = 0
                        Dim CodArtigo As String = ""
                        Dim Qtd As Double = 0
                        Dim SSCCOrigem As String = ""
                        Dim Lote As String = ""

                        ' Fields are read in order, so a failure such as a NULL article leaves
                        ' that field and every later one at its default. Here the quantity would
                        ' be 0 and the origin and lot empty, but IdLinSSCC keeps its value and the
                        ' row is still added.
                        Try
                            IdLinSSCC = DbRead("intM2004IdLinSSCC")
                            CodArtigo = DbRead("strM2004CodArtigo")
                            Qtd = DbRead("fltM2004Quantidade")

                            SSCCOrigem = DbRead("strM2004SSCCOrigem")

                            Lote = DbRead("strM2004Lote")

                        Catch ex As Exception
                        End Try

                        Try
                            ' Values are added by position, so their order must match the grid's
                            ' column order.
                            DataGridViewTeste.Rows.Add(IdLinSSCC, CodArtigo, SSCCOrigem, Qtd, Lote)
                        Catch ex As Exception
                        End Try
                    End While
                Loop While DbRead.NextResult

                ' The reader is closed here only when rows existed; the Finally below closes the
                ' connection in every case.
                DbRead.Close()
            End If

        Catch ex As Exception             'Erro
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            Con.Close()
        End Try
    End Sub

    Private Sub ButtonAdicionarTeste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdicionarTeste.Click
        '***** Validação ******
        '0 - PESO DO BALDE - Obrigatório
        Dim Peso As Double = 0
        ' Checks run in order: bucket weight, then quantity, then article. The first check that
        ' fails stops the add.
        Try
            Peso = CDbl(LabelPesoBaldeTeste.Text)
        Catch ex As Exception
            Peso = 0
        End Try

        If LabelPesoBaldeTeste.Text = "" Or Peso = 0 Then
            MsgBox("Selecione o Peso do Balde!", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        '1 - QUANTIDADE SUJESTÃO - Obrigatório
        If LabelUltimaAdicaoTeste.Text = "" Or LabelUltimaAdicaoTeste.Text = "0" Then
            MsgBox("Selecione a Quantidade!")
            Exit Sub
        End If

        '2 - ARTIGO - Obrigatório
        If TextBoxCodArtigoTeste.Text = "" Then
            MsgBox("Selecione o Artigo!")

            TextBoxCodArtigoTeste.Focus()
            ' Opens the article picker straight away. That handler does not read its event
            ' arguments, so a Nothing from TryCast has no effect there.
            TextBoxCodArtigoTeste_MouseClick(sender, TryCast(e, MouseEventArgs))
            Exit Sub
        End If

        'Preenchimento dos campos
        Dim IdLinSSCC As Double = 0
        Dim Peso_Carga As Double = CDbl(LabelUltimaAdicaoTeste.Text)
        Dim Qtd As Double = 0
        Dim Quantidade As Double = CDbl(LabelUltimaAdicaoTeste.Text)
        Dim Artigo As String = TextBoxCodArtigoTeste.Text

        '4 - Validar se existe stock suficiente para adicionar o artigo
        Dim Con As New SqlConnection(conexao)
        Dim StockActual As Double = 0

        ' A failure in this block is shown to the user and the addition is abandoned.
        Try
            Con.Open()

            Dim DbCommand As SqlCommand
            Dim DbReader As SqlDataReader
            Dim SqlQuery As String

            ' SUM always returns one row, so with no matching stock the single value is NULL.
            ' Reading it then fails in the inner Try, StockActual stays 0, and the shortfall
            ' message below is shown.
            SqlQuery = "SELECT SUM([fltQtdActual]) AS 'fltQtdActual'" + _
                            " FROM [View_ListaSSCCEmStockTMP]" + _
                           " WHERE [strCodArmazem] = @Armazem" + _
                            " AND [strArtigoCodigo] = @Artigo"

            DbCommand = New SqlCommand(SqlQuery, Con)
            ' With no warehouse selected, an empty string is sent instead of Nothing.
            DbCommand.Parameters.AddWithValue("@Armazem", If(ComboBoxArmazemTeste.SelectedItem, ""))
            DbCommand.Parameters.AddWithValue("@Artigo", Artigo)
            DbReader = DbCommand.ExecuteReader

            If DbReader.HasRows Then
                DbReader.Read()

                'Verifica se a Qtd nesse Armazém é suficiente
                '**********************************************
                Try
                    StockActual = DbReader("fltQtdActual")

                    ' Jumps to the label at the end of the If, going straight on to close the
                    ' reader.
                    GoTo EncontrouStock
                Catch ex As Exception

                End Try
            Else
                MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazemTeste.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoTeste.Text & "'!" &
                   vbNewLine &
                   "Por favor transfira stock primeiro!", MsgBoxStyle.OkOnly, Nothing)

                DbReader.Close()
                Exit Sub

EncontrouStock:
            End If

            DbReader.Close()

        Catch ex As Exception
            ' A query failure abandons the add without reloading the grid.
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        Finally
            Con.Close()
        End Try

        ' For example, 3,2 kg in stock and a keypad entry of 5 gives the shortfall message and
        ' adds nothing, but the grid is still reloaded below.
        If StockActual < Peso_Carga Then
            MsgBox("Não existe Stock suficiente no Armazém '" & ComboBoxArmazemTeste.SelectedItem & "' para o Artigo '" & TextBoxCodArtigoTeste.Text & "'!" &
                   vbNewLine &
                   "Por favor transfira stock primeiro!", MsgBoxStyle.OkOnly, Nothing)
        Else
            '************************************
            'Adiciona o artigo à tabela 

            AdicionaArtigoTeste(Artigo, Quantidade, Qtd, IdLinSSCC)

            '************************************
            '4 - LIMPAR OS CAMPOS E PREPARAR PARA A PROX. ADIÇÃO
            LabelUltimaAdicaoTeste.Text = "" 'Limpa última adição
            TextBoxCodArtigoTeste.Text = "" 'Limpa Artigo
            ' The warehouse goes back to ScrArmazem, and saving is enabled once at least one
            ' article has been added.
            ComboBoxArmazemTeste.SelectedItem = ScrArmazem


            ButtonGravaTeste.Enabled = True
        End If

        ' The reload and the waste refresh run whether or not the article was added.
        CarregaTeste()

        LabelPesoDesperdicioMisturadorTeste.Text = FormatNumber(GetTotalConsumos(Converte_SSCC_String_Para_ID(LabelSSCCTeste.Text)), 4)
    End Sub

End Class

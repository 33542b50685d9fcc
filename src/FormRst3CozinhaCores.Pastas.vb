' Drives a production screen for filling buckets of preparations. It rescales a formula's planned
' quantity from the recorded consumptions, recomputes each ingredient line from stored percentages
' and colours the lines by shortfall. It also builds buttons for a fixed set of preparation
' articles and offers a numeric keypad for entering a bucket weight. Fixed buttons then put a
' raw-material code into TextBoxCodArtigoProd. The pieces share state only through form controls:
' the keypad writes LabelUltimaAdicaoProd, ButtonBaldeProd moves it into LabelPesoBaldeProd, and
' the code buttons refuse to act while that weight is zero. Choosing an article resets the weight
' to "0", so the operator must choose the article first and then enter the bucket weight before
' picking codes.
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports BETRACEDLL.Class_RstGlobais


Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "Atribuir Ingredientes ao Preparado"

    Private Sub RecalculaFormula(ByVal Artigo As String)
        ' Both values are last indices, so an empty grid gives -1 and the matching loop does not
        ' run.
        Dim num As Integer = Me.DataGridViewConsumos.Rows.Count - 1
        Dim num2 As Integer = Me.DataGridViewFormula.Rows.Count - 1
        Dim flag As Boolean = False
        'VERIFICAR SE O ARTIGO É O ARTIGO HOMOLOGADO QUE GEROU A FORMULA
        Dim Produzido As Double
        ' Running total across every consumption row of Artigo, so the exceed test is made against
        ' the cumulative sum after each matching row, not against a single row.
        Produzido = 0
        ' Captured once before the loop so every rescale is relative to the starting plan; the
        ' label is overwritten inside the loop and reading it again would compound the scaling.
        Dim QtdPlaneadaInicial As Double = CDbl(Me.LabelQtdPlaneada.Text)

        Dim i As Integer
        For i = 0 To num
            If Artigo = Me.DataGridViewConsumos.Rows(i).Cells("Artigo").Value Then
                Produzido += CDbl(Me.DataGridViewConsumos.Rows(i).Cells("Qtd").Value)
                ' Defaults to row 0, so if no formula row has Art equal to Artigo, row 0's
                ' Quantidade is used for the comparison and the ratio.
                Dim linhaFormula As Integer
                linhaFormula = 0
                Dim j As Integer
                For j = 0 To num2
                    If Me.DataGridViewFormula.Rows(j).Cells("Art").Value = Artigo Then
                        linhaFormula = j
                        Exit For
                    End If
                Next
                ' The 1/1000 margin (0.001) keeps values that only differ by the four-decimal
                ' rounding of FormatNumber from triggering a rescale.
                If Produzido > CDbl(Me.DataGridViewFormula.Rows(linhaFormula).Cells("Quantidade").Value) + 1 / 1000 Then
                    Dim NovaQtdPlaneada As Double
                    NovaQtdPlaneada = 0
                    ' Proportional rule: planned / formula line quantity stays constant. With
                    ' consumption 25 against a line of 20 and an initial plan of 100, the result
                    ' is 125. Later matching rows overwrite this with the newer cumulative total.
                    NovaQtdPlaneada = Produzido * QtdPlaneadaInicial / CDbl(Me.DataGridViewFormula.Rows(linhaFormula).Cells("Quantidade").Value)
                    Me.LabelQtdPlaneada.Text = FormatNumber(NovaQtdPlaneada, 4)
                    flag = True
                End If
            End If
        Next

        ' Formula line quantities are rebuilt from the database only after a rescale. Otherwise
        ' the grid keeps its current values and only the colouring pass below runs.
        If flag Then

            ' One connection is reused for every formula row. It is opened at the top of each
            ' iteration and closed in the Finally, so the next Open finds it closed even after an
            ' error.
            Dim sqlConnection1 As New SqlConnection(conexao)

            '-----------------------------------------------------------------------------------------
            Dim sqlCommand1 As SqlCommand
            Dim sqlDataReader As SqlDataReader

            Dim j As Integer

            '--------------------------------------------------------------------------------------------
            For j = 0 To num2

                Dim Artigo2 As String = Me.DataGridViewFormula.Rows(j).Cells("Art").Value
                Try
                    sqlConnection1.Open()
                    ' Sums FltQtd per article and warehouse and divides it by FltQtdTotal, cast to
                    ' DECIMAL(5,4), so the percentage carries four decimals. Grouping by warehouse
                    ' can return several rows, but only the first is read below.
                    sqlCommand1 = New SqlCommand With {
                        .Connection = sqlConnection1,
                        .CommandText = "SELECT [strM2004CodArtigo],SUM([FltQtd]) AS 'FltQtd',[StrCodArmazem],CAST(SUM([FltQtd])/[FltQtdTotal] AS DECIMAL(5,4)) AS 'Percentagem' FROM [View_ListaFormulaComponentes_Percentagem] WHERE [IntIdFormula] = @IdFormula AND [IntIdProcesso] = @IdProcesso AND [strM2004CodArtigo] = @CodArtigo GROUP BY [strM2004CodArtigo],[StrCodArmazem],[FltQtdTotal]"
                    }
                    ' Formula and process ids come from the Tag of LabelFormula and LabelCamada,
                    ' which must be filled before this runs.
                    sqlCommand1.Parameters.AddWithValue("@IdFormula", Me.LabelFormula.Tag)
                    sqlCommand1.Parameters.AddWithValue("@IdProcesso", Me.LabelCamada.Tag)
                    ' A null article is sent as an empty string, so the parameter always has a
                    ' value.
                    sqlCommand1.Parameters.AddWithValue("@CodArtigo", If(Artigo2, ""))
                    sqlDataReader = sqlCommand1.ExecuteReader()
                    Dim Percentagem As Double
                    If sqlDataReader.HasRows Then
                        Dim Qtd As Double
                        Qtd = 0
                        Percentagem = 0

                        'PASSO3: Apresentar Componentes da Formula
                        sqlDataReader.Read()
                        ' If the Percentagem column cannot be assigned to a Double (for example a
                        ' database null), Percentagem stays 0. The line then gets quantity 0 and
                        ' is painted LightYellow in the colouring pass.
                        Try
                            Percentagem = sqlDataReader("Percentagem")
                        Catch ex As Exception
                        End Try
                        ' Reads the label again, so it uses the rescaled plan just written: 125 *
                        ' 0.2 = 25 for a 20% ingredient.
                        Qtd = CDbl(Me.LabelQtdPlaneada.Text) * Percentagem

                        Me.DataGridViewFormula.Rows(j).Cells("Quantidade").Value = FormatNumber(Qtd, 4)

                    End If
                    sqlDataReader.Close()
                Catch exception3 As Exception
                    ' An error on one formula row shows a message and the loop moves on to the
                    ' next row; rows already updated keep their new values.
                    MsgBox("Erro: " + exception3.Message() + vbLf + "Fonte:" + exception3.Source() + vbLf + "Detalhe:" + exception3.StackTrace(), MsgBoxStyle.Critical, "Be-Trace")
                Finally
                    ' The main form's progress bar is reset on every iteration, whether the row
                    ' succeeded or not.
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    sqlConnection1.Close()
                End Try
            Next

            '----------------------------------------------------------------------------------------

        End If


        'Verificação das quantidades e pinta a formula

        Dim ArtigoFormula As String = ""
        Dim QtdFormula As Double = 0
        Dim Consumo As Double = 0
        Dim QtdFalta As Double = 0
        Dim PercentagemForm As Decimal = 0
        ' Runs on every call, rescaled or not, so the colours always reflect the current
        ' consumptions.
        For i = 0 To num2
            ArtigoFormula = Me.DataGridViewFormula.Rows(i).Cells("Art").Value
            ' The cell may hold the text written by FormatNumber; assigning it to a Double relies
            ' on VB's implicit string-to-number conversion.
            QtdFormula = Me.DataGridViewFormula.Rows(i).Cells("Quantidade").Value
            QtdFalta = 0
            Consumo = 0
            For j = 0 To num
                If ArtigoFormula = Me.DataGridViewConsumos.Rows(j).Cells("Artigo").Value Then
                    Consumo += CDbl(Me.DataGridViewConsumos.Rows(j).Cells("Qtd").Value)
                End If
            Next
            ' Positive means still missing and negative means overconsumed. Example: line quantity
            ' 25 with consumptions 10 and 12 gives 3.
            QtdFalta = QtdFormula - Consumo
            Me.DataGridViewFormula.Rows(i).Cells("QtdFalta").Value = FormatNumber(QtdFalta, 4)
            ' Uses the Percentagem already stored in the grid, not the value queried above. This
            ' line sits outside the Try, so a conversion failure here is not caught by the Fuchsia
            ' branch.
            PercentagemForm = Me.DataGridViewFormula.Rows(i).Cells("Percentagem").Value
            Try

                ' A zero-quantity line is marked LightYellow before VerificaTolerancia is
                ' consulted, so that check is never called for it.
                If QtdFormula = 0 Then
                    Me.DataGridViewFormula.Rows.Item(i).DefaultCellStyle.BackColor = Color.LightYellow
                ElseIf VerificaTolerancia(ArtigoFormula, CDec(CDbl(Replace(LabelQtdPlaneada.Text, ".", ","))), PercentagemForm, QtdFalta) Then ' Linha formula atualizada
                    Me.DataGridViewFormula.Rows.Item(i).DefaultCellStyle.BackColor = Color.LightGray
                Else
                    Me.DataGridViewFormula.Rows.Item(i).DefaultCellStyle.BackColor = Color.OrangeRed ' Linha formula desatualizada
                End If

            Catch ex As Exception
                ' Any exception raised while deciding the colour, in the conversion or in
                ' VerificaTolerancia, leaves the row Fuchsia.
                Me.DataGridViewFormula.Rows.Item(i).DefaultCellStyle.BackColor = Color.Fuchsia ' linha sem percentagem
            End Try
        Next

    End Sub

#End Region

#Region "REDE"

#Region "RST's de Pastas"

    ''' <summary>
    ''' The comparison of Text with 0 converts the label text to a number, so "0" and "0,0000" both
    ''' count as no bucket weight. The panel then takes this button's colour as a cue and the
    ''' article code is set. Every button in this region follows the same pattern with a different
    ''' code.
    ''' </summary>
    Private Sub btnPC1_Click(sender As Object, e As EventArgs) Handles btnPC1.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        ' The panel keeps this colour until another code button is pressed; respondebotoesArtigos
        ' does not reset it.
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC1.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0038"
    End Sub

    Private Sub btnPC2_Click(sender As Object, e As EventArgs) Handles btnPC2.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC2.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0028"
    End Sub

    Private Sub btnPC3_Click(sender As Object, e As EventArgs) Handles btnPC3.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC3.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0019"
    End Sub

    Private Sub btnPC4_Click(sender As Object, e As EventArgs) Handles btnPC4.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC4.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0020"
    End Sub

    Private Sub btnPC5_Click(sender As Object, e As EventArgs) Handles btnPC5.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC5.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0033"
    End Sub

    Private Sub btnPC6_Click(sender As Object, e As EventArgs) Handles btnPC6.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC6.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0039"
    End Sub

    Private Sub btnPC7_Click(sender As Object, e As EventArgs) Handles btnPC7.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC7.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0035"
    End Sub

    Private Sub btnPC8_Click(sender As Object, e As EventArgs) Handles btnPC8.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC8.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0042"
    End Sub

    Private Sub btnPC9_Click(sender As Object, e As EventArgs) Handles btnPC9.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPC9.BackColor
        TextBoxCodArtigoProd.Text = "MP.01.0024"
    End Sub

    ''' <summary>
    ''' This button and btnPB0 set codes from the MP.03 family, while the btnPC buttons use MP.01
    ''' codes.
    ''' </summary>
    Private Sub btnPE0_Click(sender As Object, e As EventArgs) Handles btnPE0.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPE0.BackColor
        TextBoxCodArtigoProd.Text = "MP.03.0023"
    End Sub
    Private Sub btnPB0_Click(sender As Object, e As EventArgs) Handles btnPB0.Click
        If Me.LabelPesoBaldeProd.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If
        Me.TableLayoutPadPanelProd.BackColor = Me.btnPB0.BackColor
        TextBoxCodArtigoProd.Text = "MP.03.0035"
    End Sub


#Region "Teclado Peso Balde"

    ''' <summary>
    ''' Each keypad digit is appended to the label text with no length limit. After a reset the text
    ''' starts as "0", so pressing 1 then 2 gives "012", which converts to 12. Button numbers do not
    ''' follow digit order; each handler states its digit.
    ''' </summary>
    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Me.LabelUltimaAdicaoProd.Text += "0"
    End Sub

    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click
        Me.LabelUltimaAdicaoProd.Text += "1"
    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        Me.LabelUltimaAdicaoProd.Text += "2"
    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        Me.LabelUltimaAdicaoProd.Text += "3"
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        Me.LabelUltimaAdicaoProd.Text += "4"
    End Sub

    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        Me.LabelUltimaAdicaoProd.Text += "5"
    End Sub

    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        Me.LabelUltimaAdicaoProd.Text += "6"
    End Sub

    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        Me.LabelUltimaAdicaoProd.Text += "7"
    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        Me.LabelUltimaAdicaoProd.Text += "8"
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        Me.LabelUltimaAdicaoProd.Text += "9"
    End Sub

    ''' <summary>
    ''' Adds the decimal comma at most once, so the text stays a single number for the conversion in
    ''' ButtonBaldeProd_Click, which reads the comma as a separator only under a comma-decimal
    ''' culture.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If Not Me.LabelUltimaAdicaoProd.Text.Contains(",") Then
            Me.LabelUltimaAdicaoProd.Text += ","
        End If
    End Sub

    ''' <summary>
    ''' Clears to an empty string rather than "0". An empty or comma-only text fails conversion, so
    ''' ButtonBaldeProd_Click treats it as zero and refuses it.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Me.LabelUltimaAdicaoProd.Text = ""
    End Sub


#End Region

#Region "Botões dos Artigos"

#Region "CarregaArtigosERP"

    ''' <summary>
    ''' Rebuilds the article panel from the database: active articles whose code starts with Familia
    ''' are read, codes ending in "0000" are skipped, and a button is created only for the eleven
    ''' codes listed in the Select. Each button carries its code in Tag and its description in Text,
    ''' is 150x70 and is wired to respondebotoesArtigos. Buttons appear in query order.
    ''' </summary>
    Private Sub CarregaArtigosERP(ByVal Familia As String)
        Me.FlowLayoutPanelArtigos.Controls.Clear()
        Dim strCodigo As String = ""
        Dim strDescricao As String = ""


        Dim sqlConnection1 As New SqlConnection(conexao)
        Dim sqlCommand2 As SqlCommand
        Dim sqlDataReader2 As SqlDataReader

        Try
            sqlConnection1.Open()

            Dim Query As String
            ' LIKE with Familia + '%' is a prefix match. An empty Familia matches every active
            ' article, and any '%' or '_' inside Familia also acts as a wildcard.
            Query = "SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Gce_Artigos WHERE (bitInactivo = 0) AND (strCodigo LIKE @Familia + '%')"
            sqlCommand2 = New SqlCommand(Query, sqlConnection1)
            sqlCommand2.Parameters.AddWithValue("@Familia", If(Familia, ""))
            sqlDataReader2 = sqlCommand2.ExecuteReader()

            ' The outer loop walks every result set through NextResult; this single SELECT yields
            ' one.
            Do
                Do While sqlDataReader2.Read()

                    ' An error on one row only skips that row; the other articles are still read.
                    Try
                        strCodigo = sqlDataReader2("strCodigo")
                        strDescricao = sqlDataReader2("strDescricao")


                        If Not Microsoft.VisualBasic.Right(strCodigo, 4) = "0000" Then

                            ' Codes not listed fall into Case Else and get no button, so a new
                            ' article only appears after a Case is added for it.
                            Select Case strCodigo

                                Case "MP.02.9972" ' Quadro 1
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    ' Added to the panel before the handler is attached; both
                                    ' happen before the next row is read. The Controls.Clear at
                                    ' the top removes the previous set on each reload.
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9976" ' Diverso
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9977" ' Sem Homologação 
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9979" 'Torrada
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9974"
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9982" 'Salgado Calabresa
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9983" 'Presunto
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9973"
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9988"
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9971"
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case "MP.02.9970"
                                    Dim btn As New System.Windows.Forms.Button()
                                    btn.Tag = strCodigo
                                    btn.Text = strDescricao
                                    btn.Width = 150
                                    btn.Height = 70
                                    btn.BackColor = System.Drawing.SystemColors.Control
                                    If btn.Tag = Me.LabelArtigoProd.Text Then
                                    End If
                                    Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                                    AddHandler btn.Click, AddressOf respondebotoesArtigos

                                Case Else

                            End Select

                        End If

                    Catch ex As Exception

                    End Try


                Loop
            Loop While sqlDataReader2.NextResult()
            ' Closed here and again in the Finally; calling Close a second time on SqlConnection
            ' or SqlDataReader is allowed, so the normal path closes both twice.
            sqlConnection1.Close()
            sqlDataReader2.Close()
        Catch ex As Exception

        Finally
            ' An exception before or during reading ends loading silently, and the buttons added
            ' so far stay in the panel.
            If sqlDataReader2 IsNot Nothing Then sqlDataReader2.Close()
            sqlConnection1.Close()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds the same buttons as CarregaArtigosERP, but from the article list of
    ''' Class_RstGlobais.myEtiApp instead of SQL. Familia must not be Nothing because its Length is
    ''' read first.
    ''' </summary>
    Private Sub CarregaArtigos(ByVal Familia As String)
        Me.FlowLayoutPanelArtigos.Controls.Clear()
        Dim strCodigo As String = ""
        Dim strDescricao As String = ""
        Dim Tamanho As Integer = Familia.Length
        Dim lista As DataView = Class_RstGlobais.myEtiApp.Tabelas.Artigos.GetLstArtigos()

        Dim Registo As String

        For j = 0 To lista.Count - 1
            ' Column 0 of each list row is taken as the article code and compared with Familia by
            ' its first Familia.Length characters.
            Registo = lista.Item(j).Item(0)
            If Microsoft.VisualBasic.Left(Registo, Tamanho) = Familia Then

                Dim myLinha As Eticadata.ERP.Artigo

                ' Each matching code is looked up again with Find to get the code and description
                ' used for the button.
                myLinha = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(Registo)

                strCodigo = myLinha.Codigo
                strDescricao = myLinha.Descricao

                ' Same rule as the database loader: codes ending in "0000" are skipped, and only
                ' the listed codes become buttons.
                If Not Microsoft.VisualBasic.Right(strCodigo, 4) = "0000" Then

                    Select Case strCodigo

                        Case "MP.02.9972" ' Quadro 1
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9976" ' Diverso
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9977" ' Sem Homologação 
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)

                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9979" 'Torrada
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)

                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9974"
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)

                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9982" 'Salgado Calabresa
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)

                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9983" 'Presunto
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)

                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9973"
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)

                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9988"
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9971"
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)
                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case "MP.02.9970"
                            Dim btn As New System.Windows.Forms.Button()
                            btn.Tag = strCodigo
                            btn.Text = strDescricao
                            btn.Width = 150
                            btn.Height = 70
                            btn.BackColor = System.Drawing.SystemColors.Control
                            If btn.Tag = Me.LabelArtigoProd.Text Then
                            End If
                            Me.FlowLayoutPanelArtigos.Controls.Add(btn)

                            AddHandler btn.Click, AddressOf respondebotoesArtigos

                        Case Else

                    End Select

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Shared click handler for every article button; the chosen code comes from the button's Tag.
    ''' It starts a fresh production entry: it enables adding and Panel10, disables saving and
    ''' printing, clears the SSCC (Tag 0, empty text) and the internal production grid, and resets
    ''' the bucket weight and scale total to "0". Because of that reset, the code buttons refuse to
    ''' act until a new bucket weight is entered.
    ''' </summary>
    Private Sub respondebotoesArtigos(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As Button = CType(sender, Button)
        Me.LabelArtigoProd.Text = btn.Tag
        Me.ButtonAdicionarProd.Enabled = True
        Me.Panel10.Enabled = True
        Me.ButtonGravaProd.Enabled = False
        Me.LabelSSCCProd.Tag = 0
        Me.LabelSSCCProd.Text = ""
        Me.ButtonImprimeProd.Enabled = False
        Me.DataGridViewProdInterna.Rows.Clear()
        Me.LabelPesoBaldeProd.Text = "0"
        Me.LabelTotalBalancaProd.Text = "0"
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Each time the tab is entered the fields are cleared and the MP.02 buttons are rebuilt from
    ''' the database. LabelPesoBaldeProd is not touched here.
    ''' </summary>
    Private Sub TabPage9_Enter(sender As Object, e As EventArgs) Handles TabPage9.Enter
        Me.LabelArtigoProd.Text = ""
        Me.LabelSSCCProd.Text = ""

        Me.LabelUltimaAdicaoProd.Text = "0"
        Me.TextBoxCodArtigoProd.Text = ""
        Me.LabelTotalBalancaProd.Text = "0"
        CarregaArtigosERP("MP.02")
    End Sub

    ''' <summary>
    ''' When the panel is shown, the selection is cleared and the buttons are rebuilt. When it is
    ''' hidden, the keypad, code box and scale total are reset and the panel is sent behind the
    ''' other controls.
    ''' </summary>
    Private Sub PanelRstPastas_VisibleChanged(sender As Object, e As EventArgs) Handles PanelRstPastas.VisibleChanged
        If Me.PanelRstPastas.Visible Then
            Me.LabelArtigoProd.Text = ""
            Me.LabelSSCCProd.Text = ""
            CarregaArtigosERP("MP.02")

        Else
            Me.LabelArtigoProd.Text = ""
            Me.LabelSSCCProd.Text = ""
            Me.LabelUltimaAdicaoProd.Text = "0"
            Me.TextBoxCodArtigoProd.Text = ""
            Me.PanelRstPastas.SendToBack()
            Me.LabelTotalBalancaProd.Text = "0"
        End If
    End Sub


    ''' <summary>
    ''' Turns the keypad text into the bucket tare. A value that cannot be converted counts as 0,
    ''' and 0 is refused with a message. Any other value is stored with four decimals and the keypad
    ''' goes back to "0". Example under a comma-decimal culture: keys 1, comma, 2, 5 give "01,25",
    ''' which is stored as "1,2500".
    ''' </summary>
    Private Sub ButtonBaldeProd_Click(sender As Object, e As EventArgs) Handles ButtonBaldeProd.Click
        Dim Tara As Double = 0

        Try
            ' Implicit string-to-Double conversion; an empty text or a lone comma throws, and the
            ' Catch turns that into 0.
            Tara = Me.LabelUltimaAdicaoProd.Text
        Catch ex As Exception
            Tara = 0
        End Try

        If Not Tara = 0 Then
            ' Converts the keypad text again instead of reusing Tara; the value is the same, and
            ' it now passes through FormatNumber with four decimals.
            Me.LabelPesoBaldeProd.Text = FormatNumber(CDbl(Me.LabelUltimaAdicaoProd.Text), 4)
            Me.LabelUltimaAdicaoProd.Text = "0"
        Else
            MsgBox("Impossível adicionar 0 Kg ao peso do balde!", MsgBoxStyle.Exclamation, "Be-Trace")
        End If
    End Sub

#End Region

End Class

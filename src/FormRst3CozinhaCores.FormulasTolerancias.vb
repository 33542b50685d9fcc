' Code behind a production weighing screen: an on-screen keypad, a formula grid with per-component
' tolerance checks, a grid of consumed pallets, and a shelf-life day count. CarregaFormulas and
' ValidaTolerancias run the same grouped query, keyed on LabelCamada.Tag. For each component they
' derive a target weight from LabelQtdPlaneada and the component's percentage, and pass it to
' VerificaTolerancia. VerificaTolerancia classifies the article code and looks up a weight-banded
' tolerance. ValidaTolerancias also subtracts what DataGridViewConsumos already lists for the
' article, so it reflects consumption only after CarregaConsumos has filled that grid. Both
' formula methods also read the BitAmostra flag and LabelTotalBalanca.
Imports System.Data.SqlClient

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "Variáveis"
    'Processo
#End Region

#Region "Procedimentos"
    ''' <summary>
    ''' LabelRstPesoBalde.Text is compared with the number 0 through implicit conversion, so a label
    ''' reading "0" blocks the choice. Otherwise the pad panel takes this button's colour and the
    ''' article code box gets a fixed code.
    ''' </summary>
    Private Sub BtnE2_Click(sender As System.Object, e As System.EventArgs) Handles BtnE2.Click
        If LabelRstPesoBalde.Text = 0 Then
            MsgBox("Ainda não selecionou o peso do balde.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        TableLayoutPanelPad.BackColor = BtnE2.BackColor
        TextBoxCodArtigo.Text = "MP.03.0023"
    End Sub

    ''' <summary>
    ''' The comma is appended only when none is present, so the entered value holds at most one
    ''' decimal separator.
    ''' </summary>
    Private Sub BtnDec_Click(sender As Object, e As EventArgs) Handles BtnDec.Click
        If Not LabelUltimaAdicao.Text.Contains(",") Then
            LabelUltimaAdicao.Text += ","
        End If
    End Sub

    ''' <summary>
    ''' Clears the value being typed on the keypad.
    ''' </summary>
    Private Sub BtnX_Click(sender As Object, e As EventArgs) Handles BtnX.Click
        LabelUltimaAdicao.Text = ""
    End Sub

    ''' <summary>
    ''' Each digit button appends one character to LabelUltimaAdicao, with no length limit. Together
    ''' with BtnDec and BtnX they form the numeric entry.
    ''' </summary>
    Private Sub Btn0_Click(sender As System.Object, e As System.EventArgs) Handles Btn0.Click
        LabelUltimaAdicao.Text += "0"
    End Sub
    Private Sub Btn1_Click(sender As System.Object, e As System.EventArgs) Handles Btn1.Click
        LabelUltimaAdicao.Text += "1"
    End Sub
    Private Sub Btn2_Click(sender As System.Object, e As System.EventArgs) Handles Btn2.Click
        LabelUltimaAdicao.Text += "2"
    End Sub
    Private Sub Btn3_Click(sender As System.Object, e As System.EventArgs) Handles Btn3.Click
        LabelUltimaAdicao.Text += "3"
    End Sub
    Private Sub Btn4_Click(sender As System.Object, e As System.EventArgs) Handles Btn4.Click
        LabelUltimaAdicao.Text += "4"
    End Sub
    Private Sub Btn5_Click(sender As System.Object, e As System.EventArgs) Handles Btn5.Click
        LabelUltimaAdicao.Text += "5"
    End Sub
    Private Sub Btn6_Click(sender As System.Object, e As System.EventArgs) Handles Btn6.Click
        LabelUltimaAdicao.Text += "6"
    End Sub
    Private Sub Btn7_Click(sender As System.Object, e As System.EventArgs) Handles Btn7.Click
        LabelUltimaAdicao.Text += "7"
    End Sub
    Private Sub Btn8_Click(sender As System.Object, e As System.EventArgs) Handles Btn8.Click
        LabelUltimaAdicao.Text += "8"
    End Sub
    Private Sub Btn9_Click(sender As System.Object, e As System.EventArgs) Handles Btn9.Click
        LabelUltimaAdicao.Text += "9"
    End Sub


    ''' <summary>
    ''' Rebuilds the formula grid from scratch: one row per query row, with target weight, quantity
    ''' to weigh, percentage and an empty lot, coloured by tolerance state.
    ''' </summary>
    Private Sub CarregaFormulas()
        DataGridViewFormula.Rows.Clear()

        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            conn.Open()


            Dim comm As New SqlCommand
            comm.Connection = conn

            ' Percentage is the article's summed quantity divided by the process total, cast to
            ' DECIMAL(5,4), e.g. 12.5 of 50 gives 0.2500. Because the grouping includes the
            ' warehouse, one article held in two warehouses yields two rows.
            comm.CommandText = "SELECT [strM2004CodArtigo]," &
                                      "SUM([FltQtd]) AS 'FltQtd'," &
                                      "[StrCodArmazem]," &
                                      "CAST(SUM([FltQtd])/[FltQtdTotal] AS DECIMAL(5,4)) AS 'Percentagem' " &
                               "FROM [View_ListaFormulaComponentes_Percentagem] " &
                               "WHERE [IntIdProcesso] = @IdProcesso" &
                                " GROUP BY [strM2004CodArtigo],[StrCodArmazem],[FltQtdTotal]"
            comm.Parameters.AddWithValue("@IdProcesso", LabelCamada.Tag)

            Dim myReader As SqlDataReader = comm.ExecuteReader()

            If myReader.HasRows Then

                Dim _Artigo As String = ""
                Dim _Descricao As String = ""
                Dim _Percentagem As Double = 0
                Dim _FltQtd As Double = 0
                Dim _QtdaPesar As Double = 0
                Dim _Lote As String = ""

                While myReader.Read()

                    _FltQtd = 0
                    _QtdaPesar = 0
                    _Percentagem = 0
                    ' Each column is read in its own Try, so a failed read leaves the numeric
                    ' values at the 0 set just above, while _Artigo keeps the previous row's code.
                    Try
                        _Artigo = myReader("strM2004CodArtigo")
                    Catch ex As Exception
                    End Try
                    Try
                        _Percentagem = myReader("Percentagem")
                    Catch ex As Exception
                    End Try
                    Try
                        _FltQtd = myReader("FltQtd")
                    Catch ex As Exception
                    End Try

                    ' The quantity read from the view is replaced by planned quantity ×
                    ' percentage. Dots become commas before CDbl, which parses with the current
                    ' culture. E.g. "100.5" and 0.2 give 20.1 for both columns.
                    If BitAmostra = False Then
                        _FltQtd = CDbl(Replace(LabelQtdPlaneada.Text, ".", ",")) * _Percentagem
                        _QtdaPesar = _FltQtd
                    Else
                        _FltQtd = CDbl(Replace(LabelQtdPlaneada.Text, ".", ",")) * _Percentagem
                        _QtdaPesar = _FltQtd
                        ' In sample mode, when the planned result is 0, the shown quantity falls
                        ' back to the scale total times the percentage, while the quantity to
                        ' weigh stays 0.
                        If _FltQtd = 0 Then
                            _FltQtd = CDbl(Replace(LabelTotalBalanca.Text, ".", ",")) * _Percentagem
                        End If
                    End If

                    _Descricao = GetDescArtigoByArtigo(_Artigo)

                    Dim Index As Integer = DataGridViewFormula.Rows.Add(_Artigo,
                                                                    _Descricao,
                                                                    FormatNumber(_FltQtd, 4),
                                                                    FormatNumber(_QtdaPesar, 4),
                                                                    FormatNumber(_Percentagem, 4),
                                                                    _Lote)
                    ' Colours: yellow when the target is 0, gray when within tolerance, orange-red
                    ' when outside. Fuchsia when VerificaTolerancia throws, as for an unknown
                    ' article group or a missing tolerance band.
                    Try
                        If _FltQtd = 0 Then
                            DataGridViewFormula.Rows(Index).DefaultCellStyle.BackColor = Color.LightYellow
                        ElseIf VerificaTolerancia(_Artigo, CDec(CDbl(Replace(LabelQtdPlaneada.Text, ".", ","))), CDec(_Percentagem), CDec(_QtdaPesar)) Then
                            DataGridViewFormula.Rows(Index).DefaultCellStyle.BackColor = Color.LightGray
                        Else
                            DataGridViewFormula.Rows(Index).DefaultCellStyle.BackColor = Color.OrangeRed
                        End If
                    Catch
                        DataGridViewFormula.Rows(Index).DefaultCellStyle.BackColor = Color.Fuchsia
                    End Try


                End While

            End If
            myReader.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                   "Fonte:" & ex.Source & vbLf &
                   "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally

            ' The main form's progress bar is reset whether or not loading succeeded.
            FormRst0Principal.ToolStripProgressBar1.Value = 0

            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if every component's remaining quantity is within tolerance. The remaining
    ''' quantity is the planned share minus the consumption rows of that article. Any error shows a
    ''' message and returns False.
    ''' </summary>
    Private Function ValidaTolerancias() As Boolean
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            conn.Open()


            Dim comm As New SqlCommand
            comm.Connection = conn

            comm.CommandText = "SELECT [strM2004CodArtigo]," &
                                      "SUM([FltQtd]) AS 'FltQtd'," &
                                      "[StrCodArmazem]," &
                                      "CAST(SUM([FltQtd])/[FltQtdTotal] AS DECIMAL(5,4)) AS 'Percentagem' " &
                               "FROM [View_ListaFormulaComponentes_Percentagem] " &
                               "WHERE [IntIdProcesso] = @IdProcesso" &
                                " GROUP BY [strM2004CodArtigo],[StrCodArmazem],[FltQtdTotal]"
            comm.Parameters.AddWithValue("@IdProcesso", LabelCamada.Tag)

            Dim myReader As SqlDataReader = comm.ExecuteReader()


            If myReader.HasRows Then

                Dim _Artigo As String = ""
                Dim _Percentagem As Double = 0
                Dim _FltQtd As Double = 0
                Dim _QtdaPesar As Double = 0

                While myReader.Read()

                    _FltQtd = 0
                    _QtdaPesar = 0
                    _Percentagem = 0
                    Try
                        _Artigo = myReader("strM2004CodArtigo")
                    Catch ex As Exception
                    End Try
                    Try
                        _Percentagem = myReader("Percentagem")
                    Catch ex As Exception
                    End Try
                    Try
                        _FltQtd = myReader("FltQtd")
                    Catch ex As Exception
                    End Try

                    If BitAmostra = False Then
                        _QtdaPesar = CDbl(Replace(LabelQtdPlaneada.Text, ".", ",")) * _Percentagem
                    Else
                        _QtdaPesar = CDbl(Replace(LabelQtdPlaneada.Text, ".", ",")) * _Percentagem
                        If _QtdaPesar = 0 Then
                            _FltQtd = CDbl(Replace(LabelTotalBalanca.Text, ".", ",")) * _Percentagem
                        End If
                    End If
                    ' Less what the consumption rows of the same article already hold.
                    For n As Integer = 0 To DataGridViewConsumos.Rows.Count - 1
                        ' Matches on the grid's "Artigo" cell and subtracts its "Qtd". E.g.
                        ' planned 200, percentage 0.1 gives 20; consumed 19.5 leaves 0.5 still to
                        ' weigh.
                        If DataGridViewConsumos.Rows(n).Cells("Artigo").Value = _Artigo Then _QtdaPesar -= CDbl(DataGridViewConsumos.Rows(n).Cells("Qtd").Value)
                    Next
                    ' The first component out of tolerance ends the check with False. Exceptions
                    ' raised by VerificaTolerancia land in the Catch below and also give False.
                    If Not VerificaTolerancia(_Artigo, CDec(CDbl(Replace(LabelQtdPlaneada.Text, ".", ","))), CDec(_Percentagem), CDec(_QtdaPesar)) Then
                        Return False
                    End If
                End While

            End If
            myReader.Close()
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                   "Fonte:" & ex.Source & vbLf &
                   "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            Return False
        Finally
            conn.Close()
        End Try

        ' Also reached when the query returns no rows, so an empty formula validates as True.
        Return True
    End Function
    ''' <summary>
    ''' Decides whether qtfalta, the quantity still missing, is acceptable for the article's group.
    ''' The allowed deviation is the tolerance factor times the component weight, planned quantity ×
    ''' percentage.
    ''' </summary>
    Private Function VerificaTolerancia(artigo As String, qtplaneada As Decimal, percentagem As Decimal, qtfalta As Decimal) As Boolean
        Dim _Tipo As String

        ' Codes shorter than five characters make Substring throw. E.g. "MP.03.0023" gives "03"
        ' and type "P".
        Select Case artigo.Substring(3, 2) ' Obtém o 4º e 5º caracteres
            Case "01", "06", "13"
                _Tipo = "C" 'Cinzentos
            Case "02", "03"
                _Tipo = "P" '"Brancos"
            Case "05", "08", "09", "11", "12", "15", "18"
                _Tipo = "O" 'Corijas
            Case "04", "07", "14", "16", "17"
                Return True 'Toners e Aditivos
            Case Else
                ' An unlisted group throws, which CarregaFormulas shows as fuchsia and
                ' ValidaTolerancias turns into False.
                Throw New Exception()
        End Select

        ' With nothing planned there is no band to look up, so the component passes without
        ' touching the database.
        If qtplaneada = 0 Then
            Return True
        End If

        'Obter a tolerancia
        Dim _Tolerancia As Decimal

        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            conn.Open()

            Dim comm As New SqlCommand

            comm.Connection = conn
            ' Picks the band with the highest minimum weight not above the component weight. E.g.
            ' bands starting at 0, 10 and 50 with weight 25 select the 10 band. A weight below
            ' every minimum finds no row.
            comm.CommandText = "SELECT TOP(1) fltTolerancia
                               FROM Tbl_TintasFormulas_Tolerancias 
                               WHERE strTipo = @Tipo AND
                                        fltPesoMin <= @Peso
                               ORDER BY fltPesoMin DESC"

            comm.Parameters.AddWithValue("@Tipo", _Tipo)
            comm.Parameters.AddWithValue("@Peso", qtplaneada * percentagem)

            Dim _Resultado As Object = comm.ExecuteScalar()
            If _Resultado Is Nothing OrElse IsDBNull(_Resultado) Then
                Throw New Exception("Não existe tolerância definida para o tipo " & _Tipo & ".")
            End If
            _Tolerancia = CDec(_Resultado)

        Catch ex As Exception
            ' Rethrown unchanged so callers decide how to report it, while Finally still closes
            ' the connection.
            Throw
        Finally

            conn.Close()
        End Try

        ' E.g. weight 25 and tolerance 0.02 allow up to 0.5 either way, since the absolute value
        ' is compared.
        Return Math.Abs(qtfalta) <= qtplaneada * percentagem * _Tolerancia

    End Function
    ''' <summary>
    ''' Fills DataGridViewConsumos with pallet, lot and summed quantity per article for the formula
    ''' in LabelFormula.Tag. ValidaTolerancias later reads this grid.
    ''' </summary>
    Private Sub CarregaConsumos()
        DataGridViewConsumos.Rows.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim myReader As SqlDataReader

        Try
            conn.Open()

            Dim comm As New SqlCommand
            comm.Connection = conn
            comm.CommandText = "SELECT [SSCCOrigem],[Lote],[Artigo],[Descricao],SUM([Qtd]) AS 'Qtd' " &
                               "FROM [View_ListaFormulaComponentesConsumo] " &
                               "WHERE [IntIdFormula] = @IdFormula " &
                               "GROUP BY [SSCCOrigem],[Lote],[Artigo],[Descricao]"
            comm.Parameters.AddWithValue("@IdFormula", LabelFormula.Tag)
            myReader = comm.ExecuteReader()

            If myReader.HasRows Then

                While myReader.Read()
                    Dim _Artigo As String = ""
                    Dim _Qtd As Double = 0
                    Dim _Palete As String = ""
                    Dim _Lote As String = ""
                    Dim _Descricao As String = ""
                    ' All five reads share one Try, in this order. If one fails, e.g. a NULL lot,
                    ' the fields after it keep their defaults and the row is still added.
                    Try
                        _Artigo = myReader("Artigo")
                        _Qtd = myReader("Qtd")
                        _Palete = myReader("SSCCOrigem")
                        _Lote = myReader("Lote")
                        _Descricao = myReader("Descricao")
                    Catch ex As Exception

                    End Try

                    Try
                        ' Values go in column order article, description, pallet, quantity, lot. A
                        ' row that cannot be added is skipped silently.
                        DataGridViewConsumos.Rows.Add(_Artigo, _Descricao, _Palete, _Qtd, _Lote)
                    Catch
                    End Try
                End While

                myReader.Close()
            End If
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf &
                   "Fonte:" & ex.Source & vbLf &
                   "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally

            conn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the smaller of the days left until dtmValidade and the cap diasValidade, which
    ''' defaults to 365. E.g. expiry in 100 days gives 100, in 400 days gives 365. The result goes
    ''' negative once the date has passed.
    ''' </summary>
    Private Function GetDiasValidade(dtmValidade As Date, Optional diasValidade As Integer = 365) As Integer

        ' DateDiff with DateInterval.Day counts calendar-day boundaries between now and the
        ' validity date.
        Dim Dias As Integer = CInt(DateDiff(DateInterval.Day, Date.Now, dtmValidade))

        If Dias < diasValidade Then
            diasValidade = Dias
        End If

        ' This branch recomputes the same day count as above, so it keeps the same minimum.
        If dtmValidade < Now.Date.AddDays(diasValidade) Then
            diasValidade = CInt(DateDiff(DateInterval.Day, Date.Now, dtmValidade))
        End If

        Return diasValidade

    End Function

#End Region

End Class

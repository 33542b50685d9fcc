Imports System.Data.SqlClient

''' <summary>
''' Non-conforming pieces of an SSCC by reason (Tbl_MotivosQuebra), kept in
''' M13_SSCC_QtdNaoConforme. qtdNaoConf_Estampada and qtdNaoConf_NaoEstampada are the totals of
''' the printed and of the not-printed reasons: as stored when the dialog is created, and as the
''' operator leaves them afterwards. Gravar stores the rows and sets ok; TextBoxQtd then holds the
''' total, which the caller writes to the SSCC with the cart of TextBoxCarro.
''' </summary>
Public Class FormRst3QuantidadeNaoConf

    ''' <summary>
    ''' The constructor loads every reason with the quantity already stored for this SSCC, and Soma
    ''' splits them into printed and not-printed totals. Each keypad edit of a row runs Soma again.
    ''' OK checks only the growth of the printed total against the current quantity, then writes
    ''' every row in one transaction.
    ''' </summary>
    Public ok As Boolean = False
    Public qtdNaoConf_Estampada As Integer = 0
    Public qtdNaoConf_NaoEstampada As Integer = 0

    Private ReadOnly sscc As String
    Private ReadOnly qtdActual As Integer
    Private ReadOnly estampadaInicial As Integer

    Public Sub New(sscc As String, qtd As Integer, qtdEstampada As Integer)
        InitializeComponent()
        Me.sscc = sscc
        qtdActual = qtd
        LabelSSCC.Text = "SSCC: " & sscc
        LabelQuantidades.Text = "Qtd. atual: " & qtd & "    Qtd. estampada: " & qtdEstampada
        CarregaMotivos()
        ' This must run after CarregaMotivos, whose Soma sets qtdNaoConf_Estampada from the loaded
        ' rows; read any earlier, the baseline would be 0.
        estampadaInicial = qtdNaoConf_Estampada
    End Sub

    Private Sub CarregaMotivos()
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Try
            con.Open()
            ' The subquery sums the stored rows per reason, and ISNULL turns reasons with no rows
            ' into 0, so each reason appears exactly once.
            Dim cmd As New SqlCommand("SELECT m.intId, m.strDescricaoMotivo, ISNULL(m.bitNaoEstampado, 0) AS bitNaoEstampado, " &
                                      "ISNULL((SELECT SUM(n.intQtdNaoConf) FROM M13_SSCC_QtdNaoConforme n WHERE n.strSSCC = @SSCC AND n.intIdMotivo = m.intId), 0) AS Qtd " &
                                      "FROM Tbl_MotivosQuebra m ORDER BY m.strCodMotivo", con)
            cmd.Parameters.AddWithValue("@SSCC", sscc)
            Using dr As SqlDataReader = cmd.ExecuteReader
                While dr.Read
                    ' Values go in the grid's column order; later code reads them by the names
                    ' IdMotivo, NaoEstampado and Qtd.
                    DataGridViewMotivos.Rows.Add(dr("intId"), dr("strDescricaoMotivo").ToString, CBool(dr("bitNaoEstampado")), CInt(dr("Qtd")))
                End While
            End Using
        Catch ex As Exception
            MsgBox("Erro ao carregar motivos!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            con.Close()
        End Try
        ' Soma still runs after a load error, so the totals cover only the rows that were added,
        ' possibly none.
        Soma()
    End Sub

    Private Sub Soma()
        qtdNaoConf_Estampada = 0
        qtdNaoConf_NaoEstampada = 0
        For Each linha As DataGridViewRow In DataGridViewMotivos.Rows
            If CBool(linha.Cells("NaoEstampado").Value) Then
                qtdNaoConf_NaoEstampada += CInt(linha.Cells("Qtd").Value)
            Else
                qtdNaoConf_Estampada += CInt(linha.Cells("Qtd").Value)
            End If
        Next
        ' The integer sum is converted to text implicitly.
        TextBoxQtd.Text = qtdNaoConf_Estampada + qtdNaoConf_NaoEstampada
    End Sub

    ''' <summary>
    ''' Touching a reason opens the numeric keypad on its quantity.
    ''' </summary>
    Private Sub DataGridViewMotivos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewMotivos.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim linha As DataGridViewRow = DataGridViewMotivos.Rows(e.RowIndex)
        Dim teclado As New FormRst3TecladoNumerico
        teclado.lblResultado.Text = CStr(linha.Cells("Qtd").Value)
        teclado.ShowDialog()
        Try
            ' CInt throws on a number beyond Integer range, such as ten nines, and the cell then
            ' keeps its previous value.
            linha.Cells("Qtd").Value = CInt(teclado.lblResultado.Text)
        Catch ex As Exception
            MsgBox("Quantidade inválida.", MsgBoxStyle.Exclamation, "Be-Trace")
        End Try
        teclado.Dispose()
        Soma()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' Printed pieces found non-conforming leave the current quantity, so no more can be added
        ' than it holds.
        If qtdNaoConf_Estampada - estampadaInicial > qtdActual Then
            ' For example, with 5 printed stored, the printed total raised to 12 and a current
            ' quantity of 6: 12 - 5 = 7 > 6, so the save is refused. Not-printed reasons are never
            ' checked here.
            MsgBox("A quantidade não conforme estampada excede a quantidade atual.", MsgBoxStyle.Exclamation, "Be-Trace")
            Exit Sub
        End If

        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Dim trans As SqlTransaction = Nothing
        Try
            con.Open()
            trans = con.BeginTransaction
            For Each linha As DataGridViewRow In DataGridViewMotivos.Rows
                Dim qtd As Integer = CInt(linha.Cells("Qtd").Value)
                ' This updates first and inserts only when no row matched. A row already stored is
                ' set even to 0, while a 0 with no stored row creates nothing.
                Dim cmd As New SqlCommand("UPDATE M13_SSCC_QtdNaoConforme SET intQtdNaoConf = @Qtd, dtmDataAlteracao = GETDATE(), strUserAlteracao = @User WHERE strSSCC = @SSCC AND intIdMotivo = @Motivo", con, trans)
                cmd.Parameters.AddWithValue("@Qtd", qtd)
                cmd.Parameters.AddWithValue("@User", If(Class_RstGlobais.GlobalUtilizador, ""))
                cmd.Parameters.AddWithValue("@SSCC", sscc)
                cmd.Parameters.AddWithValue("@Motivo", CInt(linha.Cells("IdMotivo").Value))
                If cmd.ExecuteNonQuery = 0 AndAlso qtd > 0 Then
                    ' The same command is reused, so its four parameters still apply to the
                    ' INSERT.
                    cmd.CommandText = "INSERT INTO M13_SSCC_QtdNaoConforme (strSSCC, intIdMotivo, intQtdNaoConf, intQtdRecuperada, dtmDataAlteracao, strUserAlteracao) VALUES (@SSCC, @Motivo, @Qtd, 0, GETDATE(), @User)"
                    cmd.ExecuteNonQuery()
                End If
            Next
            ' All reasons are committed together, or none.
            trans.Commit()
            ok = True
            Me.Close()
        Catch ex As Exception
            ' The rollback leaves ok False and the dialog open, so the operator can retry.
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox("Erro ao gravar quantidades não conformes!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is saved and ok stays False, though Soma may already have changed the public totals.
    ''' </summary>
    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class

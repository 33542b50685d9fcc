' Handles corrections of the last scale reading on the colour-kitchen form, and the attaching of
' an existing paint bucket, working against the M01_SSCC_Cab and M03_TintasProducao tables. The
' three correction buttons share one path: a negative last addition is booked through
' ConsumirMistura as a positive consumption, and then the scale total, waste total and last
' addition labels are refreshed. Associating a bucket normalizes the typed SSCC and reads its
' details with GetDetalheSSCC. It then requires the same article as the form, refuses buckets
' still open in production per ValidaSSCC_EmMaquina, and copies the weights into labels. Each
' database call opens and closes its own connection and shows errors in a message box instead of
' raising them.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports DevExpress.XtraEditors

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values are written to intIdTipoConsumo; the correction buttons in this class book only
    ''' CozinhaCores.
    ''' </summary>
    Public Enum TipoConsumo
        NaoAtribuido = 0
        CozinhaCores = 1
        Producao = 2
        LavagemBalde = 3
        Derrame = 4
        TintaSeca = 5
    End Enum

    ''' <summary>
    ''' Books one correction as a consumption row, then lowers the bucket's stored quantity by the
    ''' same amount. The two statements use separate connections and are not in one transaction. Qtd
    ''' is expected to be positive. Returns False when the consumption row is not booked.
    ''' </summary>
    Private Function ConsumirMistura(SSCC As Integer, Qtd As Decimal, Tipo As Integer) As Boolean
        Dim ConsumoConnection As New SqlConnection(Class_RstGlobais.conexao)
        Dim ConsumoCmd As New SqlCommand
        Try
            ConsumoConnection.Open()
            ConsumoCmd.Connection = ConsumoConnection
            ConsumoCmd.CommandText = "INSERT INTO M03_TintasProducao_Consumos " &
                                    "([intIdSSCC_Cab],[intIdTipoConsumo],[fltQtdConsumo],[strUserRegisto],[dtmDataRegisto]) " &
                                    " VALUES (@SSCC, @Tipo, @Qtd, @User, GETDATE())"
            ConsumoCmd.Parameters.AddWithValue("SSCC", SSCC)
            ConsumoCmd.Parameters.AddWithValue("Tipo", Tipo)
            ConsumoCmd.Parameters.AddWithValue("Qtd", Qtd)
            ConsumoCmd.Parameters.AddWithValue("User", Class_RstGlobais.GlobalUtilizador)
            ConsumoCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
            ' Returning here skips the stock update below, so a failed booking leaves fltQtdActual
            ' untouched and the caller leaves its labels unchanged.
            Return False
        Finally
            ConsumoConnection.Close()
            ConsumoCmd = Nothing
            ConsumoConnection = Nothing
        End Try

        '' Reduzir Quantidade Actual do SSCC, caso a qtd pendente seja negativa, ficará a 0
        Dim ConsumoConnectionCab As New SqlConnection(Class_RstGlobais.conexao)
        Dim ConsumoCmdCab As New SqlCommand
        Try
            ConsumoConnectionCab.Open()
            ConsumoCmdCab.Connection = ConsumoConnectionCab
            ' Example: a stored 5 with Qtd 2 becomes 3, while a stored 1.2 with Qtd 2 becomes 0
            ' instead of -0.8.
            ConsumoCmdCab.CommandText = "UPDATE M01_SSCC_Cab " &
                                        "SET fltQtdActual = CASE WHEN fltQtdActual - @Qtd < 0 THEN 0 ELSE fltQtdActual - @Qtd END, " &
                                        "dtmDataAlteracao = GETDATE(), " &
                                        "strUserAlteracao = @User " &
                                        "WHERE intIdCabSSCC = @SSCC"
            ConsumoCmdCab.Parameters.AddWithValue("SSCC", SSCC)
            ConsumoCmdCab.Parameters.AddWithValue("Qtd", Qtd)
            ConsumoCmdCab.Parameters.AddWithValue("User", Class_RstGlobais.GlobalUtilizador)
            ConsumoCmdCab.ExecuteNonQuery()
        Catch ex As Exception
            ' A failure here is only shown; the function still returns True because the
            ' consumption row was already booked.
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            ConsumoConnectionCab.Close()
            ConsumoCmdCab = Nothing
            ConsumoConnectionCab = Nothing
        End Try
        Return True
    End Function

    Private Sub ButtonAcertoMisturaTestes_Click(sender As Object, e As EventArgs) Handles ButtonAcertoMisturaTestes.Click

        'Se for maior ou igual a 0 não mexe em nada
        If LabelUltimaAdicaoTeste.Text >= 0 Then Exit Sub

        ' The sign check above compares the label text as a number, so only a negative last
        ' addition reaches this point.
        Dim SSCCID As Integer = Converte_SSCC_String_Para_ID(LabelSSCCTeste.Text)
        ' Negating turns the negative addition into the positive quantity ConsumirMistura expects,
        ' e.g. a last addition of -0.35 books 0.35; if booking fails nothing on screen changes.
        If Not ConsumirMistura(SSCCID, CDec(LabelUltimaAdicaoTeste.Text) * -1, TipoConsumo.CozinhaCores) Then Exit Sub
        ' Adding the still-negative value lowers the displayed total, e.g. 12.50 plus -0.35 gives
        ' 12.15.
        LabelTotalBalancaTeste.Text = CDec(LabelTotalBalancaTeste.Text) + CDec(LabelUltimaAdicaoTeste.Text)
        ' The waste label is set from GetTotalConsumos for the same SSCC id, shown with four
        ' decimals, rather than being incremented locally.
        LabelPesoDesperdicioMisturadorTeste.Text = FormatNumber(GetTotalConsumos(SSCCID), 4)
        ' Resetting to 0 makes a second click stop at the sign check, so one addition is not
        ' booked twice.
        LabelUltimaAdicaoTeste.Text = 0

    End Sub

    ''' <summary>
    ''' Same correction as the test panel, applied to the Prod-suffixed labels.
    ''' </summary>
    Private Sub ButtonAcertoMisturaProdInt_Click(sender As Object, e As EventArgs) Handles ButtonAcertoMisturaProdInt.Click

        'Se for maior ou igual a 0 não mexe em nada
        If LabelUltimaAdicaoProd.Text >= 0 Then Exit Sub

        Dim SSCCID As Integer = Converte_SSCC_String_Para_ID(LabelSSCCProd.Text)
        If Not ConsumirMistura(SSCCID, CDec(LabelUltimaAdicaoProd.Text) * -1, TipoConsumo.CozinhaCores) Then Exit Sub
        LabelTotalBalancaProd.Text = CDec(LabelTotalBalancaProd.Text) + CDec(LabelUltimaAdicaoProd.Text)
        LabelPesoDesperdicioMisturadorProd.Text = FormatNumber(GetTotalConsumos(SSCCID), 4)
        LabelUltimaAdicaoProd.Text = 0
    End Sub

    ''' <summary>
    ''' Same correction for the main panel, whose unsuffixed labels are also the ones
    ''' ButtonAsocciar_Click fills.
    ''' </summary>
    Private Sub ButtonAcertoMisturaProd_Click(sender As Object, e As EventArgs) Handles ButtonAcertoMisturaProd.Click

        'Se for maior ou igual a 0 não mexe em nada
        If LabelUltimaAdicao.Text >= 0 Then Exit Sub

        Dim SSCCID As Integer = Converte_SSCC_String_Para_ID(LabelSSCC.Text)
        If Not ConsumirMistura(SSCCID, CDec(LabelUltimaAdicao.Text) * -1, TipoConsumo.CozinhaCores) Then Exit Sub
        LabelTotalBalanca.Text = CDec(LabelTotalBalanca.Text) + CDec(LabelUltimaAdicao.Text)
        LabelPesoDesperdicioMisturador.Text = FormatNumber(GetTotalConsumos(SSCCID), 4)
        LabelUltimaAdicao.Text = 0
    End Sub

    Private Sub ButtonAsocciar_Click(sender As Object, e As EventArgs) Handles ButtonAsocciar.Click
        'só dá para associar se estiver vazio
        If LabelSSCC.Text <> String.Empty Or LabelArtigo.Text = String.Empty Then
            ' Association needs a form with no SSCC yet but with an article, since the bucket's
            ' article is later compared with LabelArtigo.
            XtraMessageBox.Show("Não é possível associar SSCC a um balde já existente.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If


        Dim ssccBalde As String = XtraInputBox.Show("SSCC do Balde a Associar:", "SSCC", String.Empty)


        ' Cancelling or leaving the prompt blank ends without changes.
        If ssccBalde = String.Empty Then
            Exit Sub
        End If


        ' Input of 18 characters or more is taken as a full code, dropping a leading "00" only
        ' when longer than 18. Shorter input must parse as an integer and is padded to eleven
        ' digits after the fixed prefix, e.g. 12345 becomes 356000000000012345.
        If ssccBalde.Length >= 18 Then
            If ssccBalde.Length > 18 AndAlso ssccBalde.StartsWith("00") Then ssccBalde = ssccBalde.Substring(2)
        Else
            Dim ID As Integer
            If Not Integer.TryParse(ssccBalde, ID) Then
                Exit Sub
            End If

            ssccBalde = "3560000" + Format(ID, "00000000000")
        End If
        Dim pesoAtual As Double
        Dim artigo As String = String.Empty

        Dim pesoBalde As Double
        ' pesoAtual and pesoBalde are Double but the parameters are ByRef String, so the returned
        ' text is converted back to Double when the call ends.
        If Not GetDetalheSSCC(ssccBalde, pesoAtual, pesoBalde, artigo) Then
            XtraMessageBox.Show("O SSCC não foi encontrado.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If

        If LabelArtigo.Text <> artigo Then
            XtraMessageBox.Show("Só é permitido associar tintas iguais.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' A True result means an unfinished production row still uses this SSCC.
        If ValidaSSCC_EmMaquina(ssccBalde) Then
            XtraMessageBox.Show("O SSCC de Origem encontra-se na máquina.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The scale total and the associated weight both start at the bucket's current quantity,
        ' with the empty bucket weight kept separately.
        LabelRstPesoBalde.Text = pesoBalde
        LabelTotalBalanca.Text = pesoAtual
        LabelPesoAssociado.Text = pesoAtual
        LabelSSCCAssociado.Text = ssccBalde
    End Sub

    ''' <summary>
    ''' Overwrites the stored quantity with an absolute value, matching on the SSCC code text
    ''' instead of the numeric id that ConsumirMistura uses.
    ''' </summary>
    Public Sub UpdateCabSSCC(pesoatual As Double, sscc As String)
        Dim RegisterMaterialCon As New SqlConnection(Class_RstGlobais.conexao)
        Dim RegisterMaterialCmd As New SqlCommand
        Try
            RegisterMaterialCon.Open()
            RegisterMaterialCmd.Connection = RegisterMaterialCon
            RegisterMaterialCmd.CommandText = "UPDATE M01_SSCC_Cab SET fltQtdActual = @QtdAtual, strUserAlteracao = @User, dtmDataAlteracao = GETDATE() WHERE strIA_00_SSCC = @SSCC"
            RegisterMaterialCmd.Parameters.AddWithValue("QtdAtual", pesoatual)
            RegisterMaterialCmd.Parameters.AddWithValue("User", Class_RstGlobais.GlobalUtilizador)
            RegisterMaterialCmd.Parameters.AddWithValue("SSCC", sscc)
            RegisterMaterialCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
        Finally
            RegisterMaterialCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts production rows for this SSCC whose bitConcluido is NULL; a count of zero gives False
    ''' and any other count True. A query error is shown and also yields False.
    ''' </summary>
    Public Function ValidaSSCC_EmMaquina(sscc As String) As Boolean

        Dim MaquinaConnection As New SqlConnection(Class_RstGlobais.conexao)
        Dim MaquinaCmd As New SqlCommand
        Try
            MaquinaConnection.Open()
            MaquinaCmd.Connection = MaquinaConnection
            MaquinaCmd.CommandText = "SELECT COUNT(1) FROM M03_TintasProducao WHERE bitConcluido IS NULL AND strSSCC = @SSCC"
            MaquinaCmd.Parameters.AddWithValue("SSCC", sscc)

            If MaquinaCmd.ExecuteScalar = 0 Then Return False

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message + vbLf + "Fonte:" + ex.Source + vbLf + "Detalhe:" + ex.StackTrace)
            Return False
        Finally
            MaquinaConnection.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Reads the non-deleted header row for an SSCC code and returns False only when no such row
    ''' exists. Each column is read in its own Try, so a value that cannot convert, such as NULL,
    ''' falls back to an empty article or "0" without losing the other fields.
    ''' </summary>
    Public Function GetDetalheSSCC(ByVal sscc As String, ByRef pesoAtual As String, ByRef pesoBalde As String,
                                   ByRef codigoArtigo As String) As Boolean


        Dim cn As New SqlConnection(Class_RstGlobais.conexao)

        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandText = "SELECT [strIA_00_SSCC], [strArtigoCodigo] AS [CodigoArtigo], " &
                     "[fltQtdActual] AS [PesoAtual], [fltPeso] AS [PesoBalde] " &
                     "FROM [M01_SSCC_Cab] " &
                     "WHERE ([bitEliminado] IS NULL OR [bitEliminado] = 0) AND [strIA_00_SSCC] = @SSCC"
        cmd.Parameters.AddWithValue("SSCC", sscc)

        Try
            cn.Open()
            Dim rdr = cmd.ExecuteReader
            If Not rdr.HasRows Then Return False
            rdr.Read()
            Try
                codigoArtigo = rdr("CodigoArtigo")
            Catch ex As Exception
                codigoArtigo = String.Empty
            End Try

            Try
                pesoAtual = rdr("PesoAtual")
            Catch ex As Exception
                pesoAtual = "0"
            End Try

            Try
                pesoBalde = rdr("PesoBalde")
            Catch ex As Exception
                pesoBalde = "0"
            End Try


        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            cn.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Repeats the checks and label updates of ButtonAsocciar_Click, with only the prompt text
    ''' differing, and it carries no Handles clause.
    ''' </summary>
    Private Sub btnDividir_Click(sender As Object, e As EventArgs)
        'só dá para associar se estiver vazio
        If LabelSSCC.Text <> String.Empty Or LabelArtigo.Text = String.Empty Then
            XtraMessageBox.Show("Não é possível associar SSCC a um balde já existente.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If


        Dim ssccBalde As String = XtraInputBox.Show("SSCC do Balde a Dividir:", "SSCC", String.Empty)


        If ssccBalde = String.Empty Then
            Exit Sub
        End If


        If ssccBalde.Length >= 18 Then
            If ssccBalde.Length > 18 AndAlso ssccBalde.StartsWith("00") Then ssccBalde = ssccBalde.Substring(2)
        Else
            Dim ID As Integer
            If Not Integer.TryParse(ssccBalde, ID) Then
                Exit Sub
            End If

            ssccBalde = "3560000" + Format(ID, "00000000000")
        End If
        Dim pesoAtual As Double
        Dim artigo As String = String.Empty

        Dim pesoBalde As Double
        If Not GetDetalheSSCC(ssccBalde, pesoAtual, pesoBalde, artigo) Then
            XtraMessageBox.Show("O SSCC não foi encontrado.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If

        If LabelArtigo.Text <> artigo Then
            XtraMessageBox.Show("Só é permitido associar tintas iguais.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If

        If ValidaSSCC_EmMaquina(ssccBalde) Then
            XtraMessageBox.Show("O SSCC de Origem encontra-se na máquina.", "Erro", MessageBoxButtons.OK)
            Exit Sub
        End If

        LabelRstPesoBalde.Text = pesoBalde
        LabelTotalBalanca.Text = pesoAtual
        LabelPesoAssociado.Text = pesoAtual
        LabelSSCCAssociado.Text = ssccBalde
    End Sub


End Class

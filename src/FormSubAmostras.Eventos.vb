' Event handlers for the sub-sample form. Three loaders fill the state, sublimation-type and
' side-to-sublimate combos from lookup tables. Version buttons work out the next version number
' for the current design, save or soft-delete version lines, and open a print preview. Shared
' state ties them together: isEdit decides whether saving updates or adds, clickedButtonId holds
' the selected line's intId for delete and print, and TbInfoTipoVersao ("A" or "P") picks the
' report template. Many TextChanged and SelectedIndexChanged handlers only forward to the Calcula*
' methods, so every keystroke reruns those calculations.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports Eticadata.Tables

Partial Public Class FormSubAmostras
    Inherits System.Windows.Forms.Form

    ' Variavel para controlar qual o butao clicado na box de versões

    ' Método para carrgar o combo do estado
    Private Sub CarregaComboEstado()
        ' Connection to DB
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        ' Items are cleared before the connection opens, so a failed query leaves the combo empty
        ' rather than showing old entries; items are added in intId order, so each item's position
        ' follows that order.
        CbInfoEstado.Items.Clear()
        Try
            conn.Open()
            Dim cmd As New SqlClient.SqlCommand("select intId, strdescricao from t26_Estados order by intId", conn)
            Dim rs1 As SqlClient.SqlDataReader = cmd.ExecuteReader
            ' The outer Do/Loop While NextResult walks every result set the reader returns; with
            ' this single SELECT there is one, and an empty table skips the loop entirely.
            If rs1.HasRows Then
                ' itera todos os registos
                Do
                    While rs1.Read
                        Dim strProducao As String = ""
                        Dim user As Integer = 0

                        ' If reading a field throws, the error is discarded: strProducao may stay
                        ' "" and a blank item is still added, so the item count still matches the
                        ' row count.
                        Try
                            strProducao = rs1("strdescricao")
                            user = Convert.ToInt32(rs1("intId"))
                        Catch ex As Exception
                        End Try

                        CbInfoEstado.Items.Add(strProducao)
                    End While
                Loop While rs1.NextResult
                rs1.Close()
            End If
        Catch ex As Exception
            ' Errors from this loader are shown to the user, while the two loaders below discard
            ' theirs silently.
            MsgBox(ex.Message)
        End Try
        ' Close runs after the Try whether or not the query succeeded; closing a connection that
        ' never opened does not throw.
        conn.Close()
    End Sub

    ''' <summary>
    ''' Same pattern as CarregaComboEstado, reading T20_TiposSublimado; any exception is discarded,
    ''' so a failure leaves CbInfoTipoSub empty with no message.
    ''' </summary>
    Private Sub CarregaComboTipoSub()
        ' Connection to DB
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        CbInfoTipoSub.Items.Clear()
        Try
            conn.Open()
            Dim cmd As New SqlClient.SqlCommand("SELECT intId,strDescricao from T20_TiposSublimado order by intId", conn)
            Dim rs1 As SqlClient.SqlDataReader = cmd.ExecuteReader
            If rs1.HasRows Then
                ' itera todos os registos
                Do
                    While rs1.Read
                        Dim strProducao As String = ""
                        Dim user As Integer = 0

                        Try
                            strProducao = rs1("strDescricao")
                            user = Convert.ToInt32(rs1("intId"))
                        Catch ex As Exception
                        End Try

                        CbInfoTipoSub.Items.Add(strProducao)
                    End While
                Loop While rs1.NextResult
                rs1.Close()
            End If
        Catch ex As Exception

        End Try
        conn.Close()
    End Sub

    ''' <summary>
    ''' Same pattern again for t21_TiposLadoSublimar into CbLadoSublimar, also discarding
    ''' exceptions.
    ''' </summary>
    Private Sub CarregaComboLadoSublimar()
        ' Connection to DB
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        CbLadoSublimar.Items.Clear()
        Try
            conn.Open()
            Dim cmd As New SqlClient.SqlCommand("select intId, strdescricao from t21_TiposLadoSublimar order by intId", conn)
            Dim rs1 As SqlClient.SqlDataReader = cmd.ExecuteReader
            If rs1.HasRows Then
                ' itera todos os registos
                Do
                    While rs1.Read
                        Dim strProducao As String = ""
                        Dim user As Integer = 0

                        Try
                            strProducao = rs1("strdescricao")
                            user = Convert.ToInt32(rs1("intId"))
                        Catch ex As Exception
                        End Try

                        CbLadoSublimar.Items.Add(strProducao)
                    End While
                Loop While rs1.NextResult
                rs1.Close()
            End If
        Catch ex As Exception

        End Try
        conn.Close()
    End Sub

    ''' <summary>
    ''' Save button: fields are converted by ReplaceDotsWithCommasFieldsGlobal before either path
    ''' reads them. In edit mode the selected line is updated and the detail cleared; otherwise a
    ''' new line is added and the detail is left as it is.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ReplaceDotsWithCommasFieldsGlobal()
        If isEdit Then
            AtualizaDadosDetalhe()
            LimpaDadosDetalhe()
        Else
            AdicionaDadosDetalhe()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        LimpaDadosDetalhe()
    End Sub

    Private Sub btnNovaVersaoAmostra_Click(sender As Object, e As EventArgs) Handles btnNovaVersaoAmostra.Click
        ' Nothing changes if the user answers No; on Yes the form leaves edit mode and the detail
        ' is cleared before the new type and number are filled in.
        If AvisoAlteracoes() Then
            isEdit = False
            LimpaDadosDetalhe()
            Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

            Try
                conn.Open()
                ' Top 1 ordered descending yields the highest intNumVersao for the design across
                ' all its lines, whatever their type and including rows with bitEliminado = 1, so
                ' "A" and "P" versions share one numbering. Example: existing versions 1, 2 and 5
                ' give 6.
                Dim cmd As New SqlClient.SqlCommand("        Select Top 1
            [intNumVersao]

            From [dbo].[M18_SubAmostrasLin]
        Where  strCodDesenho=@strCodDesenho order by intNumVersao desc", conn)
                cmd.Parameters.AddWithValue("@strCodDesenho", CbCodDesenho.Text)

                Dim rs1 As SqlClient.SqlDataReader = cmd.ExecuteReader

                If rs1.HasRows Then
                    ' itera todos os registos
                    Do
                        While rs1.Read
                            Try
                                TbInfoTipoVersao.Text = "A"
                                ' If the conversion throws, the type is already "A" but the number
                                ' keeps whatever LimpaDadosDetalhe left in it.
                                TbInfoVersaoNum.Text = Convert.ToInt32((rs1("intNumVersao") + 1))
                            Catch ex As Exception
                            End Try
                        End While
                    Loop While rs1.NextResult

                    rs1.Close()
                Else
                    ' With no line yet for this design, numbering starts at 1; the integer becomes
                    ' the text "1" by implicit conversion.
                    TbInfoTipoVersao.Text = "A"
                    TbInfoVersaoNum.Text = 1
                End If
            Catch ex As Exception
                ' A query failure also falls back to version 1, with no message.
                TbInfoTipoVersao.Text = "A"
                TbInfoVersaoNum.Text = 1
            End Try

            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same numbering as btnNovaVersaoAmostra_Click but with type "P", no confirmation and no
    ''' clearing of the detail. Values already on screen are kept, and the next save adds them as a
    ''' new production version.
    ''' </summary>
    Private Sub btnNovaVersaoProducao_Click(sender As Object, e As EventArgs) Handles btnNovaVersaoProducao.Click
        Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        isEdit = False

        Try
            conn.Open()
            Dim cmd As New SqlClient.SqlCommand("        Select Top 1
            [intNumVersao]

            From [dbo].[M18_SubAmostrasLin]
        Where  strCodDesenho=@strCodDesenho order by intNumVersao desc", conn)
            cmd.Parameters.AddWithValue("@strCodDesenho", CbCodDesenho.Text)

            Dim rs1 As SqlClient.SqlDataReader = cmd.ExecuteReader

            If rs1.HasRows Then
                ' itera todos os registos
                Do
                    While rs1.Read
                        Try
                            TbInfoTipoVersao.Text = "P"
                            TbInfoVersaoNum.Text = Convert.ToInt32((rs1("intNumVersao") + 1))
                        Catch ex As Exception
                        End Try
                    End While
                Loop While rs1.NextResult

                rs1.Close()
            Else
                TbInfoTipoVersao.Text = "P"
                TbInfoVersaoNum.Text = 1
            End If
        Catch ex As Exception
            TbInfoTipoVersao.Text = "P"
            TbInfoVersaoNum.Text = 1
        End Try

        conn.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when the user answers Yes, which is how callers know it is safe to discard
    ''' unsaved edits.
    ''' </summary>
    Public Function AvisoAlteracoes() As Boolean

        ' Retorna false se quisermos impedir a mudança de página
        If MessageBox.Show("Ao continuar irá perder qualquer alteração feita. Pretende prosseguir?", "Aviso", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub FlpVersoes_Paint(sender As Object, e As PaintEventArgs) Handles FlpVersoes.Paint
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Delete is a soft delete: the line is flagged with bitEliminado = 1, not removed, and
        ' clickedButtonId must be above 0, meaning a version is selected.
        If MessageBox.Show("Pretende eliminar este registo?", "Aviso", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            If clickedButtonId > 0 Then
                Dim conn As New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

                Dim sql As String = "UPDATE M18_SubAmostrasLin SET bitEliminado = 1"
                sql += " WHERE intId = " & clickedButtonId

                Try
                    Dim cmd As New SqlClient.SqlCommand(sql, conn)
                    conn.Open()
                    cmd.ExecuteNonQuery()
                    conn.Close()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    Exit Sub
                Finally
                    conn.Close()
                End Try

                ' After a successful delete the detail is cleared and the version buttons are
                ' rebuilt for the current design by GetVersoes.
                LimpaDadosDetalhe()
                GetVersoes(CbCodDesenho.Text)
            Else
                MsgBox("Nenhuma amostra selecionada")
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    End Sub

    ''' <summary>
    ''' TextChanged also fires when code sets the text, such as when loading or clearing the detail,
    ''' so CalculaComposicao reruns then too.
    ''' </summary>
    Private Sub TbPoliester_TextChanged(sender As Object, e As EventArgs) Handles TbPoliester.TextChanged
        CalculaComposicao()
    End Sub

    Private Sub TbCotton_TextChanged(sender As Object, e As EventArgs) Handles TbCotton.TextChanged
        CalculaComposicao()
    End Sub

    Private Sub TbElastane_TextChanged(sender As Object, e As EventArgs) Handles TbElastane.TextChanged
        CalculaComposicao()
    End Sub

    Private Sub TbComposicaoOutro1_TextChanged(sender As Object, e As EventArgs) Handles TbComposicaoOutro1.TextChanged
        CalculaComposicao()
    End Sub

    Private Sub TbComposicaoOutro2_TextChanged(sender As Object, e As EventArgs) Handles TbComposicaoOutro2.TextChanged
        CalculaComposicao()
    End Sub

    Private Sub TbComposicaoOutro3_TextChanged(sender As Object, e As EventArgs) Handles TbComposicaoOutro3.TextChanged
        CalculaComposicao()
    End Sub

    ''' <summary>
    ''' The three print-parameter combos and the four colour-balance boxes below all rerun
    ''' CalculaPerfil.
    ''' </summary>
    Private Sub CbParImpPerfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbParImpPerfil.SelectedIndexChanged
        CalculaPerfil()
    End Sub

    Private Sub CbParImpQualidade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbParImpQualidade.SelectedIndexChanged
        CalculaPerfil()
    End Sub

    Private Sub CbParImpMultiPass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbParImpMultiPass.SelectedIndexChanged
        CalculaPerfil()
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TbColorBalanceCyan.TextChanged
        CalculaPerfil()
    End Sub

    Private Sub TbColorBalanceMagenta_TextChanged(sender As Object, e As EventArgs) Handles TbColorBalanceMagenta.TextChanged
        CalculaPerfil()
    End Sub

    Private Sub TbColorBalanceYellow_TextChanged(sender As Object, e As EventArgs) Handles TbColorBalanceYellow.TextChanged
        CalculaPerfil()
    End Sub

    Private Sub TbColorBalanceBlack_TextChanged(sender As Object, e As EventArgs) Handles TbColorBalanceBlack.TextChanged
        CalculaPerfil()
    End Sub

    ''' <summary>
    ''' Each ink-consumption box reruns CalculaConsumoTinta and then CalculaEmbalagens, always in
    ''' that order.
    ''' </summary>
    Private Sub TbConsTintaCyan_TextChanged(sender As Object, e As EventArgs) Handles TbConsTintaCyan.TextChanged
        CalculaConsumoTinta()
        CalculaEmbalagens()
    End Sub

    Private Sub TbConsTintaMagenta_TextChanged(sender As Object, e As EventArgs) Handles TbConsTintaMagenta.TextChanged
        CalculaConsumoTinta()
        CalculaEmbalagens()
    End Sub

    Private Sub TbConsTintaYellow_TextChanged(sender As Object, e As EventArgs) Handles TbConsTintaYellow.TextChanged
        CalculaConsumoTinta()
        CalculaEmbalagens()
    End Sub

    Private Sub TbConsTintaBlack_TextChanged(sender As Object, e As EventArgs) Handles TbConsTintaBlack.TextChanged
        CalculaConsumoTinta()
        CalculaEmbalagens()
    End Sub

    ''' <summary>
    ''' The three cost boxes each rerun CalculaCustoTotal.
    ''' </summary>
    Private Sub TbConsCustoConsTinta_TextChanged(sender As Object, e As EventArgs) Handles TbConsCustoConsTinta.TextChanged
        CalculaCustoTotal()
    End Sub

    Private Sub TbConsCustoConsPapelImp_TextChanged(sender As Object, e As EventArgs) Handles TbConsCustoConsPapelImp.TextChanged
        CalculaCustoTotal()
    End Sub

    Private Sub TbConsCustoConsPapelProt_TextChanged(sender As Object, e As EventArgs) Handles TbConsCustoConsPapelProt.TextChanged
        CalculaCustoTotal()
    End Sub

    ''' <summary>
    ''' Order quantity and print width trigger only CalculaEmbalagens, not the ink-consumption
    ''' calculation.
    ''' </summary>
    Private Sub TbConsSimQtdEnc_TextChanged(sender As Object, e As EventArgs) Handles TbConsSimQtdEnc.TextChanged
        CalculaEmbalagens()
    End Sub

    Private Sub TbConsSimLarguraImp_TextChanged(sender As Object, e As EventArgs) Handles TbConsSimLarguraImp.TextChanged
        CalculaEmbalagens()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Print needs a selected version. The version type chooses the default template key: "A" uses
    ''' SUBAMOSTRA and "P" uses SUBPROD.
    ''' </summary>
    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click

        'Default Versao Amostra
        Dim report As String = ""


        ' With no version selected only the warning is shown and nothing is printed.
        If clickedButtonId = 0 Then
            XtraMessageBox.Show("Deverá selecionar uma versão para imprimir", "BE TRACE", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            If TbInfoTipoVersao.Text = "A" Then
                report = Class_RstBeReport.GetDefaultReport("SUBAMOSTRA", False, Nothing, Nothing)

            ElseIf TbInfoTipoVersao.Text = "P" Then
                report = Class_RstBeReport.GetDefaultReport("SUBPROD", False, Nothing, Nothing)
            Else
                ' For any other type, report stays "", so FromFile fails below and the
                ' template-not-found error is shown after this message.
                MsgBox("NÃO FOI POSSIVEL DETETAR O TIPO DE VERSAO" + TbInfoTipoVersao.Text)
            End If

            Dim fEtq As Font
            fEtq = New Font("Arial", 72)

            Try
                Dim XtraRpt As New XtraReport
                XtraRpt = XtraReport.FromFile(report, True)
                ' The template's parameter named "id" receives the selected line's intId. If the
                ' template lacks it, the exception lands in the Catch and is reported as a missing
                ' template.
                XtraRpt.Parameters("id").Value = clickedButtonId
                XtraRpt.CreateDocument()
                Dim printTool As ReportPrintTool = New ReportPrintTool(XtraRpt)
                ' Only a preview window is opened; printing or exporting is done from there.
                printTool.ShowPreview()
            Catch ex As Exception
                XtraMessageBox.Show("ERROR: O template de Report não foi encontrado." & vbNewLine & "-" & vbNewLine & ex.Message, "BE TRACE", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            fEtq.Dispose()
        End If

    End Sub

End Class

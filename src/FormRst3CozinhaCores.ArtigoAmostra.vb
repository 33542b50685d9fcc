' Consumes a required quantity of a component article from the selected warehouse into the paint
' formula of the current drawing layer, one stock SSCC per loop pass. Each pass reads the oldest
' SSCC holding the article and checks its expiry. It then uses the smaller of the pending quantity
' and that SSCC's stock, creates the formula header if the layer has none, and records the SSCC
' line, the formula line and the new scale total. Form labels carry the shared state:
' LabelFormula.Tag is read as the formula id, LabelSSCC identifies the paint SSCC and
' LabelTotalBalanca holds the running total. Any error or refusal leaves through Exit Sub, and
' passes already completed stay recorded.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BETRACEDLL
Imports Eticadata.ERP
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports System.Linq

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "Adiciona Artigo Amostra"
    ''' <summary>
    ''' QtdUtilizada and TotalBalancaTemp are assigned inside each pass before they are read, so the
    ''' values passed in do not affect the result.
    ''' </summary>
    Private Sub AdicionaArtigoAmostra(Artigo As String, QtdPendente As Double, QtdUtilizada As Double, TotalBalancaTemp As Double)
        Dim ConnSQL As New SqlConnection(Class_RstGlobais.conexao)
        Dim DtValidade As DateTime
        Dim DtValidade1 As DateTime
        ' The running total starts from the label text through implicit conversion to Double; each
        ' pass adds its used quantity and writes the total back to the label at the end of the
        ' pass.
        Dim TotalBalanca As Double = LabelTotalBalanca.Text
        ' Each pass consumes at most one SSCC: with 5 pending and an oldest SSCC holding 3, the
        ' pass uses 3 and the next pass queries the stock again for the remaining 2.
        While QtdPendente > 0
            Dim StrSSCCTemp1 As String = ""
            Dim ObsArtigoTemp1 As String = ""
            Dim QtdActTemp1 As Double = 0
            Dim StrLote1 As String = ""
            Dim ValidadeTemp As Integer = 0

            Try
                ' The same connection object is reopened on every pass, which works because
                ' Finally closes it each time, including on the Exit Sub paths inside the Try.
                ConnSQL.Open()

                Dim cmd As SqlCommand
                cmd = New SqlCommand()
                cmd.Connection = ConnSQL
                ' Ordering by transfer date and reading only the first row makes the oldest stock
                ' in the warehouse the one consumed.
                cmd.CommandText = "SELECT [strIA_00_SSCC],[strArtigoDescricao],[fltQtdActual],[strIA_10_Lote],[CA_Validade],[StrObsArtigo] FROM [View_ListaSSCCEmStockTMP_VA] WHERE [strCodArmazem] = @Armazem AND [strArtigoCodigo] = @Artigo ORDER BY [dtmDataTransArm]"
                cmd.Parameters.AddWithValue("@Armazem", CStr(ComboBoxArmazem.SelectedItem) & "")
                cmd.Parameters.AddWithValue("@Artigo", Artigo & "")

                Dim rdrTemp As SqlDataReader = Nothing

                rdrTemp = cmd.ExecuteReader()
                If rdrTemp.HasRows Then
                    rdrTemp.Read()
                    Try
                        ' Each column is read in its own Try, so a null or unconvertible value
                        ' keeps that field's default instead of aborting the whole read.
                        StrSSCCTemp1 = rdrTemp.Item("strIA_00_SSCC")
                    Catch ex As Exception
                        StrSSCCTemp1 = ""
                    End Try
                    Try
                        ObsArtigoTemp1 = rdrTemp.Item("strArtigoDescricao")
                    Catch ex As Exception
                        'nothing
                    End Try
                    Try
                        QtdActTemp1 = rdrTemp.Item("fltQtdActual")
                    Catch ex As Exception
                        'nothing
                    End Try
                    Try
                        StrLote1 = rdrTemp.Item("strIA_10_Lote")
                    Catch ex As Exception
                        'nothing
                    End Try
                    Try
                        ' A shelf life of zero or one that cannot be read falls back to 365 days;
                        ' it is later passed to GetDiasValidade to derive the paint's expiry.
                        ValidadeTemp = rdrTemp.Item("CA_Validade")
                        If ValidadeTemp = 0 Then
                            ValidadeTemp = 365
                        End If
                    Catch ex As Exception
                        ValidadeTemp = 365
                    End Try
                    Try
                        Dim ObsArtigo As String = rdrTemp.Item("StrObsArtigo")
                    Catch ex As Exception
                        'nothing
                    End Try
                Else
                    MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazem.SelectedItem & "' para o Artigo '" & TextBoxCodArtigo.Text & "'!" & vbCrLf & "Por favor transfira stock primeiro!", MsgBoxStyle.OkOnly, "Be-Trace")
                    rdrTemp.Close()
                    Exit Sub
                End If
                rdrTemp.Close()
            Catch ex As Exception
                ' A query failure ends the whole method, so any quantity still pending is left
                ' unconsumed.
                MsgBox("Erro ao consultar Stock!" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Be-Trace")
                Exit Sub
            Finally
                ConnSQL.Close()
            End Try

            ' A row whose quantity is zero, negative or unreadable stops the method the same way
            ' as having no rows.
            If QtdActTemp1 <= 0 Then
                MsgBox("Não existe Stock disponivel no Armazém '" & ComboBoxArmazem.SelectedItem & "' para o Artigo '" & TextBoxCodArtigo.Text & "'!" & vbCrLf & "Por favor transfira stock primeiro!", MsgBoxStyle.OkOnly, "Be-Trace")
                Exit Sub
            End If

            'Pode consumir o SSCC em questão
            Dim ObjRst As New Obj_RstDesenho
            Dim ObjMovSSCC As New obj_RstMovSSCC
            Dim objMovLotes As New obj_RstMovLotes
            objMovLotes.ProcuraValidade(Artigo, StrLote1, DtValidade)
            ' Anything dated today or earlier counts as expired: a validity of today is below
            ' tomorrow's date, so the user is asked whether to continue.
            If DtValidade < Date.Now.Date.AddDays(1) Then
                Dim Msg As MsgBoxResult

                Msg = MsgBox("Data de validade do SSCC " & StrSSCCTemp1 & " expirou!" & vbCrLf & "Data de Validade: " & Format(DtValidade, "dd-MM-yyyy") & vbCrLf & "Deseja continuar?", MsgBoxStyle.YesNo, "Be-Trace")
                ' The SSCC code is copied to the clipboard whatever the user answers.
                If StrSSCCTemp1 <> "" Then
                    My.Computer.Clipboard.SetText(StrSSCCTemp1)
                End If

                ' Continuing sends an alert mail to the recipients loaded for group 5 and stores
                ' the same text as an alert record; a mail error is only displayed and does not
                ' stop the consumption.
                If Msg = MsgBoxResult.Yes Then
                    Dim Err As String = String.Empty
                    Obj_EnviaEmails.CarregaDadosEnvioMails()
                    Obj_EnviaEmails.CarregaDestinatariosMail(5)
                    Obj_EnviaEmails.EnviarMail(Class_RstGlobais.Mail_To, Class_RstGlobais.Mail_CC, Class_RstGlobais.Mail_BCC, "OBVATO BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbCrLf & "- Código Componente: " & Artigo & vbCrLf & "- SSCC: " & StrSSCCTemp1 & vbCrLf & "- Descrição Componente: " & ObsArtigoTemp1 & vbCrLf & "- Data Validade: " & Format(DtValidade, "dd-MM-yyyy") & vbCrLf & "- Utilizador: " & Class_RstGlobais.GlobalUtilizador & vbCrLf & "- Data: " & Date.Now, "BE TRACE - ALERTA", Err)
                    If Err <> String.Empty Then
                        MsgBox(Err)
                    End If
                    Dim ObjAlerts As New Obj_Alertas
                    ObjAlerts.InsertAlert(2, "OBVATO BeTrace - ALERTAS - TINTAS", "ALERTA : PRODUTO UTILIZADO FORA DA VALIDADE" & vbCrLf & "- Código Componente: " & Artigo & vbCrLf & "- SSCC: " & StrSSCCTemp1 & vbCrLf & "- Descrição Componente: " & ObsArtigoTemp1 & vbCrLf & "- Data Validade: " & Format(DtValidade, "dd-MM-yyyy") & vbCrLf & "- Utilizador: " & Class_RstGlobais.GlobalUtilizador & vbCrLf & "- Data: " & Date.Now, 1, Class_RstGlobais.GlobalUtilizador, Class_RstGlobais.MacAddress, Tag)
                Else
                    ' Refusing stops here, before anything is written for this pass.
                    Exit Sub
                End If
            End If

            Dim Err1 As String = ""

            TotalBalancaTemp = TotalBalanca
            ' The used quantity is the smaller of pending and stock: 2 pending with 3 in stock
            ' uses 2; 5 pending with 3 in stock uses 3.
            If QtdActTemp1 >= QtdPendente Then
                QtdUtilizada = QtdPendente
            Else
                QtdUtilizada = QtdActTemp1
            End If
            TotalBalancaTemp = TotalBalancaTemp + QtdUtilizada
            TotalBalanca = TotalBalancaTemp
            TableLayoutPanelPad.BackColor = Color.Transparent

            '''''''''''''''''''''''''''''''''Verificar se já existe formula para o Desenho'''''''''''''''''''''''''
            Dim ObsFormula1 As String
            Dim idTemp As Integer
            Dim NrFormula2 As String
            Dim Tipo2 As String
            Dim LoteTinta As String

            ObsFormula1 = "Formula Criada para o Desenho: " & LabelCodDesenho.Text & vbCrLf & "- Versão: " & LabelVersao.Text & vbCrLf & "- Camada: " & LabelCamada.Text
            idTemp = GetCountFormulas(LabelCodDesenho.Text)
            ' The formula number is "T", then the drawing code without its first character, then
            ' "." and the existing count plus one; drawing D1234 with 2 formulas gives T1234.3.
            NrFormula2 = "T" & LabelCodDesenho.Text.Remove(0, 1) & "." & (idTemp + 1)
            Tipo2 = "Tinta " & LabelCamada.Text & " para a criação do Desenho " & LabelCodDesenho.Text
            ' The paint lot is "L" followed by today's date as yyMMdd, so every pass on the same
            ' day yields the same lot.
            LoteTinta = "L" & Format(Date.Now, "yyMMdd")

            ValidadeTemp = GetDiasValidade(DtValidade, ValidadeTemp)
            ' The paint expiry is today plus the days GetDiasValidade returns from the component's
            ' expiry and shelf life.
            Dim DtValTinta As DateTime = Date.Now.AddDays(ValidadeTemp)

            ' A Tag of 0 means the layer has no formula yet; the calls after this block read
            ' LabelFormula.Tag as the formula id.
            If LabelFormula.Tag = 0 Then
                'Não existe formula
                ObjRst.NovaFormulaCab(LabelFormula.Tag, LabelCamada.Text, ObsFormula1, "", Class_RstGlobais.GlobalUtilizador, LabelSSCC.Tag, LabelSSCC.Text, NrFormula2, Tipo2, 0, LabelRstPesoBalde.Text, LoteTinta, Format(DtValTinta, "yyMMdd"), Class_RstGlobais.ScrArmazem, Err1)
                LabelArtigo.Text = NrFormula2

                ' If the header fails, the formula is deleted; if assigning it to the layer fails,
                ' it is also deleted; if assigning it to the child layers fails, the method exits
                ' and the formula is kept.
                If Err1 <> "" Then
                    ObjRst.EliminaFormula(LabelFormula.Tag, Err1)
                    MsgBox("Erro ao Criar Formula!" & vbCrLf & Err1)
                    Exit Sub
                Else
                    ObjRst.EditaReceitaCamada(LabelCamada.Tag, LabelFormula.Tag, Class_RstGlobais.GlobalUtilizador, Err1)
                    If Err1 <> "" Then
                        MsgBox("Erro ao Atribuir Fórmula à Camada" & vbCrLf & Err1)
                        ObjRst.EliminaFormula(LabelFormula.Tag, "")
                        Exit Sub
                    Else
                        ObjRst.EditaReceitaCamadaFilho(LabelCamada.Tag, LabelFormula.Tag, Class_RstGlobais.GlobalUtilizador, Err1)
                        If Err1 <> "" Then
                            MsgBox("Erro ao Atribuir Fórmula às Camadas Filho." & vbCrLf & Err1)
                            Exit Sub
                        End If
                    End If
                End If
            End If

            'Verificar se o lote de tinta tem a validade da tinta mais alta
            objMovLotes.ProcuraValidadeSSCC(LabelSSCC.Text, DtValidade1, NrFormula2, LoteTinta)
            ' DateDiff is positive when the lot validity found for the paint SSCC is later than
            ' DtValTinta; in that case the lot validity is set to DtValTinta.
            If DateDiff(DateInterval.Day, DtValTinta, DtValidade1) > 0 Then
                objMovLotes.AlteraValidade(LoteTinta, NrFormula2, DtValTinta, "TINTAS: Alteração de fórmula", Class_RstGlobais.GlobalUtilizador, False, Err1)
                If Err1 <> "" Then
                    MsgBox("Erro ao Alterar Validade da Fórmula!" & vbCrLf & Err1)
                    Exit Sub
                End If
            End If

            Dim IdLin As Integer = 0
            ' IdLin receives the id of the new SSCC line, which is later passed to EliminaLinha if
            ' the formula line fails.
            ObjMovSSCC.NovoSSCCLin(IdLin, LabelSSCC.Tag, LabelSSCC.Text, 1, StrSSCCTemp1, QtdUtilizada, Class_RstGlobais.GlobalUtilizador, 1, Err1)
            If Err1 <> "" Then
                MsgBox("Erro ao Criar Linha da Fórmula!" & vbCrLf & Err1)
                Exit Sub
            End If

            'adiciona linha da formula
            Dim idLin1 As Integer = 0
            ' The component type comes from characters 4 and 5 of the article code: "ABC12XY"
            ' gives Left 5 "ABC12" and Right 2 "12".
            Dim TpComp As Integer = GetIdTpComp(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(Artigo, 5), 2))
            ObjRst.NovaFormulaLin(idLin1, LabelFormula.Tag, TpComp, Artigo, QtdUtilizada, Class_RstGlobais.GlobalUtilizador, ComboBoxArmazem.SelectedItem, StrSSCCTemp1, Err1)
            If Err1 <> "" Then
                MsgBox("Erro ao Criar Linha da Formula!" & vbCrLf & Err1)
                ' The undo gets both line ids, so the SSCC line recorded above is covered by it.
                ObjRst.EliminaLinha(IdLin, idLin1, Class_RstGlobais.GlobalUtilizador, Err1)
                Exit Sub
            Else
                'atualiza quantidade da tinta
                ObjRst.AlteraQtdTinta(LabelSSCC.Text, TotalBalanca, Class_RstGlobais.GlobalUtilizador, Err1)
                If Err1 <> "" Then
                    MsgBox("Erro ao Atualizar Quantidade!" & vbCrLf & Err1)
                    Err1 = ""
                    ' Err1 is cleared first so it reports only this removal; the consumed SSCC
                    ' line is removed using the paint lot in upper case.
                    ObjMovSSCC.EliminaSSCCLin(StrSSCCTemp1, LabelSSCCProd.Text, UCase(LoteTinta), Class_RstGlobais.GlobalUtilizador, 0, Err1)
                    Exit Sub
                End If
            End If

            ' The label shows the new total only once this pass is recorded.
            LabelTotalBalanca.Text = TotalBalanca
            ' The loop ends once the used quantities cover the pending amount.
            QtdPendente = QtdPendente - QtdUtilizada
        End While
        ' These resets run only after all passes finish; the warehouse returns to the default
        ' ScrArmazem.
        LabelUltimaAdicao.Text = 0
        TextBoxCodArtigo.Text = ""
        TableLayoutPanelPad.BackColor = Color.Transparent
        ComboBoxArmazem.SelectedItem = Class_RstGlobais.ScrArmazem

        'Refresca a lista de formulas
        CarregaFormulas()
        ' Both lists are reloaded to show the lines written above; any earlier Exit Sub skips this
        ' refresh.
        CarregaConsumos()
    End Sub
#End Region

End Class

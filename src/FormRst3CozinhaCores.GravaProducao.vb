' Records a production document in the Eticadata ERP for the article and SSCC shown on the form.
' It builds a new "PROD" movement with one line for the given quantity and lot, then refills that
' line's composition from the rows a SQL view returns for the SSCC and current user. If the ERP
' validates the movement, the lot is created when missing and the movement is saved. Its number is
' then linked to the SSCC and the paint label is printed. Any failure shows a message box and
' resets the main form's progress bar.
Imports System.Data.SqlClient
Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Qtd is the produced quantity written to the single document line. Erro is set by every
    ''' failure path and decides whether the planned-quantity labels are cleared at the end.
    ''' </summary>
    Private Sub GravaProducao(Qtd As Double)
        'verificaValidade
        Dim DataValidade As Date
        Dim Erro As Boolean
        Erro = False
        Dim Cnn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim CodArtigo As String
        Dim Lote As String
        CodArtigo = LabelArtigo.Text
        ' The lot comes from the SSCC text via GetLote, and the same lot is used for the line and
        ' for the lot check before saving.
        Lote = GetLote(LabelSSCC.Text)

        Dim NumProducao As String
        Dim mov As Eticadata.ERP.MovProducao
        NumProducao = ""
        ' All the work below runs only when GetNew returns a new movement; otherwise nothing is
        ' saved, yet Erro stays False and the labels are still cleared.
        mov = Class_RstGlobais.myEtiApp.Movimentos.MovProducoes.GetNew("PROD", BETRACEDLL.Class_RstGlobais.secçao)
        Dim ListaDefinida As New List(Of String)
        If mov.IsNew Then
            Try
                ' The formatted number is read before saving because it is needed for the success
                ' message and for linking the document to the SSCC.
                NumProducao = mov.Cabecalho.NumeroFormatado
                mov.AbrevTpDocFolhaObra = "FOBRA"
                mov.CodSeccaoFolhaObra = BETRACEDLL.Class_RstGlobais.secçao
                mov.CodExercicioFolhaObra = BETRACEDLL.Class_RstGlobais.Exercicio
                mov.AlteraOperador(CInt(BETRACEDLL.Class_RstGlobais.GlobalUtilizador))
                ' The movement always has exactly one line, numbered 1, stocked in warehouse
                ' COR01.
                Dim NovLin As Integer = 1
                mov.AddLin(NovLin)
                mov.AlteraArtigo(NovLin, CodArtigo, 0)
                mov.AlteraArmazem(NovLin, "COR01")
                mov.AlteraQtd(NovLin, Qtd)
                mov.AlteraLote(NovLin, Lote)
                ' The upper bound is evaluated once, so entry 1 is removed as many times as the
                ' composition had entries at the start; with 3 entries, item 1 is removed three
                ' times.
                For i As Integer = 1 To mov.Lines(NovLin).Composition.Count
                    mov.Lines(NovLin).RemLinComp(1)
                Next
                ' nlin_c numbers the composition entries from 1, one per reader row, in the order
                ' the view returns them.
                Dim nlin_c As Integer = 1
                Try

                    Cnn.Open()
                    Dim cmd As New SqlCommand
                    cmd.Connection = Cnn
                    cmd.CommandText = "SELECT [strM2004CodArtigo],[strM2004Lote],[FltQtd],[strCodArmazem] FROM [View_ListaTintasProduzidas_Lin] WHERE [strM2003SSCCCab] = @SSCC AND [strM2004User] = @User"
                    cmd.Parameters.AddWithValue("@SSCC", LabelSSCC.Text)
                    ' A Nothing user is sent as an empty string, so the parameter always has a
                    ' value.
                    cmd.Parameters.AddWithValue("@User", If(BETRACEDLL.Class_RstGlobais.GlobalUtilizador, ""))
                    Dim DR2 As SqlDataReader = cmd.ExecuteReader
                    If DR2.HasRows Then
                        ' The outer loop advances through every result set with NextResult, and
                        ' the inner loop reads each row of the current set.
                        Do
                            Do While DR2.Read
                                Dim StrLote As String = ""
                                Dim strArmazem As String = ""
                                Dim Qtdupd As Double = 0
                                Dim StrArtigo As String = ""
                                ' Each column is read in its own Try, so a failed read leaves that
                                ' field at its default ("" or 0) and the row is still written to
                                ' the composition.
                                Try
                                    StrArtigo = DR2("strM2004CodArtigo")
                                Catch ex As Exception
                                End Try
                                Try
                                    StrLote = DR2("strM2004Lote")
                                Catch ex As Exception
                                End Try
                                Try
                                    strArmazem = DR2("StrCodArmazem")
                                Catch ex As Exception
                                End Try
                                Try
                                    Qtdupd = DR2("FltQtd")
                                Catch ex As Exception
                                End Try
                                mov.Lines(NovLin).Composition(nlin_c).CodigoArtigo = StrArtigo
                                mov.Lines(NovLin).Composition(nlin_c).CodigoLote = StrLote
                                mov.Lines(NovLin).Composition(nlin_c).CodigoArmazem = strArmazem
                                mov.Lines(NovLin).Composition(nlin_c).TipoCalculo = 0
                                mov.Lines(NovLin).Composition(nlin_c).Qtd = Qtdupd
                                ListaDefinida.Add(StrArtigo)
                                nlin_c += 1
                            Loop
                        Loop While DR2.NextResult
                    End If
                    DR2.Close()
                Catch ex As Exception
                    Erro = True
                    MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    ' Leaving here means the movement is never validated or saved and the labels
                    ' stay visible; the Finally block still resets the progress bar and closes the
                    ' connection.
                    Exit Sub
                Finally
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    Cnn.Close()
                End Try
                Try
                    If mov.Validate Then
                        Dim obj_LoteProducao As New obj_RstMovLotes()
                        ' DataValidade is passed to ProcuraValidade and then used as the expiry
                        ' date if the lot has to be created.
                        obj_LoteProducao.ProcuraValidade(CodArtigo, Lote, DataValidade)
                        If Not Class_RstGlobais.myEtiApp.Tabelas.Artigos.ExisteLote(CodArtigo, Lote) Then
                            ' The lot is created only when the ERP does not already have it, with
                            ' today as its date.
                            Class_RstGlobais.myEtiApp.Tabelas.Artigos.GravaLote(CodArtigo, Lote, "", Date.Now.ToShortDateString, DataValidade.ToShortDateString)
                        End If
                        Class_RstGlobais.myEtiApp.Movimentos.MovProducoes.Update(mov, True, False)
                        ' Update reports failure through EtiErrorCode rather than by throwing, so
                        ' a non-empty code is handled as an error.
                        If mov.EtiErrorCode <> "" Then
                            Erro = True
                            MsgBox("Código Erro: " & mov.EtiErrorCode & vbNewLine & "Descrição Erro: " & mov.EtiErrorDescription)
                            FormRst0Principal.ToolStripProgressBar1.Value = 0
                        Else
                            MsgBox("Produção Nº: " & NumProducao, MsgBoxStyle.Information)
                            Dim Obj_DocEtiquetas As New Obj_RstDesenho
                            Dim ErroSQL As String = String.Empty
                            Obj_DocEtiquetas.AdicionaDocEntradaEti(LabelSSCC.Text, NumProducao, ErroSQL)
                            ' A failure to link the document to the SSCC only shows a warning;
                            ' Erro is not set, so the run still counts as a success.
                            If ErroSQL <> "" Then
                                MsgBox("Erro ao atribuir documento Eticadata ao SSCC!" & vbNewLine & ErroSQL, MsgBoxStyle.Exclamation, "Be-Trace")
                            End If
                            Dim Obj_Impressao As New Obj_RstImpressao
                            Obj_Impressao.ImprimeEtiquetaTintas(LabelSSCC.Text)
                            FormRst9Etiqueta2.Show()
                            FormRst0Principal.ToolStripProgressBar1.Value = 0
                        End If
                    Else
                        Erro = True
                        MsgBox("Código Erro: " & mov.EtiErrorCode & vbNewLine & "Descrição Erro: " & mov.EtiErrorDescription)
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                    End If
                Catch ex As Exception
                    Erro = True
                    MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                End Try
            Catch ex As Exception
                Erro = True
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                FormRst0Principal.ToolStripProgressBar1.Value = 0
            End Try
        End If
        ' The planned quantity is cleared only when no step set Erro.
        If Not Erro Then
            Label21.Visible = False
            LabelQtdPlaneada.Visible = False
            LabelQtdPlaneada.Text = "0"
        End If
    End Sub
End Class

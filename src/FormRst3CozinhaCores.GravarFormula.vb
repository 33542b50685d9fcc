' Turns a mixed colour formula into stock and production records and then reprints its label.
' GravarFormula reads the chosen article's stock row for its description, lot and quantity. If the
' article is new, it creates it with a composition built from the formula's component percentages
' and registers the lot. It annuls any production document already shown in LabelDocEti, then
' builds a new one with one finished-goods line and the formula's components. Only if nothing set
' ErroGravacao does it record the colour and the document links, integrate the components, move
' the SSCC to COR01 and print. ButtonImprime_Click only prints, asking first when
' ValidaTolerancias fails.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports Eticadata.ERP
Imports Eticadata.EtiVersions

Partial Public Class FormRst3CozinhaCores
    Inherits System.Windows.Forms.Form

#Region "Gravar Fórmula"

    ''' <summary>
    ''' WebColor is used only by AdicionaCor at the end. Failures after the stock lookup set
    ''' ErroGravacao rather than always leaving at once, and that flag is the single gate for the
    ''' follow-up linking, transfer and printing. The single ConexaoLocal is opened and closed again
    ''' by each block, with every Finally closing it.
    ''' </summary>
    Private Sub GravarFormula(ByVal WebColor As String)

        ' Stays 0 when fltQtdActual cannot be read, and that 0 then becomes the quantity of the
        ' production line.
        Dim Flt_QtdA As Double
        ' Starts as the default Date; after ProcuraValidade it is written as the lot's expiry
        ' date.
        Dim Dta_Validade As Date
        Dim ErroGravacao As Boolean = False

        'VALIDA SE EXISTE VERSÃO E CAMADA PARA INTEGRAR COMPONENTES
        If LabelVersao.Text = "" Then
            MsgBox("Selecione uma Versão!")
            Exit Sub
        End If
        If LabelCamada.Text = "" Then
            MsgBox("Selecione uma Camada!")
            Exit Sub
        End If

        Dim DocumentoEticadata As String = ""
        Dim ArtigoDescricao As String = ""
        Dim LoteNovo As String = ""

        Dim ConexaoLocal As New SqlConnection(Class_RstGlobais.conexao)

        ' *************** CONSTRUIR CHAVES DE COMPONENTES ***************

        Try
            ConexaoLocal.Open()
            Dim EncontraComp As New SqlCommand
            EncontraComp.Connection = ConexaoLocal
            ' Several stock rows can match the warehouse and article, but only the first one read
            ' is used for description, lot and quantity.
            EncontraComp.CommandText = "SELECT [strArtigoDescricao],[strIA_10_Lote],[fltQtdActual] " &
                                            "FROM [View_ListaSSCCEmStockTMP] " &
                                            "WHERE [strCodArmazem] = @CodArmazem " &
                                            "AND [strArtigoCodigo] = @CodArtigo"
            EncontraComp.Parameters.AddWithValue("@CodArmazem", Convert.ToString(ComboBoxArmazem.SelectedItem))
            EncontraComp.Parameters.AddWithValue("@CodArtigo", LabelArtigo.Text)
            Dim ReadEncontraComp As SqlDataReader = EncontraComp.ExecuteReader
            ' With no stock row the method ends without any message and nothing is written to the
            ' ERP.
            If ReadEncontraComp.HasRows Then
                ReadEncontraComp.Read()
                ' Each column is read in its own Try, so a null or unconvertible value leaves that
                ' variable at "" or 0 and the save goes on.
                Try
                    ArtigoDescricao = ReadEncontraComp("strArtigoDescricao")
                Catch ex As Exception
                End Try
                Try
                    LoteNovo = ReadEncontraComp("strIA_10_Lote")
                Catch ex As Exception
                End Try
                Try
                    Flt_QtdA = ReadEncontraComp("fltQtdActual")
                Catch ex As Exception
                End Try
            Else
                ReadEncontraComp.Close()
                Exit Sub
            End If
            ReadEncontraComp.Close()
        Catch ex As Exception
            ' An error in this lookup stops the method before anything is saved.
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        Finally
            ConexaoLocal.Close()
        End Try

        ' *************** FIM CONSTRUIR CHAVES DE COMPONENTES ***************

        'GRAVAR FOLHA DE OBRA DO ARTIGO
        Dim ArtigoCodigoFolhaObra As String = Me.LabelArtigo.Text
        ' The lot of the first stock row serves as the lot of the article, of the ERP lot record
        ' and of the production line.
        Dim LoteFolhaObra As String = LoteNovo

        '   *************** Guardar informação da Folha de Obra ***************

        Dim ArtigoFolhaObra As Eticadata.ERP.Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(ArtigoCodigoFolhaObra)
        ' The progress bar lives on the main form and is moved by this method at each stage and
        ' reset to 0 on every error.
        FormRst0Principal.ToolStripProgressBar1.Value = 15

        ' Master data and composition are set only for an article that does not exist yet; an
        ' existing article is kept unchanged and the lot step is skipped.
        If ArtigoFolhaObra.IsNew Then

            ArtigoFolhaObra.CodigoInterno = Class_RstGlobais.myEtiApp.Tabelas.Artigos.DaCodigoInterno()
            ArtigoFolhaObra.Codigo = ArtigoCodigoFolhaObra
            ArtigoFolhaObra.Descricao = ArtigoDescricao
            ArtigoFolhaObra.TipoArtigo = "MP"

            Dim myCategorias As System.Data.DataView = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias()
            Dim catCod As String = ""
            ' Loops over Table.Rows by index up to the view's Count; when several rows read
            ' "Mat.Prima" the last one wins, and with none the category stays "".
            For i = 0 To (myCategorias.Count - 1)

                If myCategorias.Table.Rows(i)(1).ToString = "Mat.Prima" Then
                    catCod = myCategorias.Table.Rows(i)(0).ToString
                End If

            Next
            ArtigoFolhaObra.CodigoCategoria = catCod
            ArtigoFolhaObra.CodigoTaxaIvaCompra = "1"
            ArtigoFolhaObra.CodigoTaxaIvaVenda = "1"
            ArtigoFolhaObra.CodigoTaxaIvaVenda2 = "1"
            ArtigoFolhaObra.NaoAfectaIntrastat = True
            ArtigoFolhaObra.RetencaoIRS = False
            ArtigoFolhaObra.NaoMovStk = False
            ArtigoFolhaObra.AbrevMedCmp = "KG"
            ArtigoFolhaObra.AbrevMedVnd = "KG"
            ArtigoFolhaObra.AbrevMedStk = "KG"
            ArtigoFolhaObra.TipoComposicao = 2
            ArtigoFolhaObra.Lotes = True

            Try
                ConexaoLocal.Open()
                Dim ReadComp As New SqlCommand
                ReadComp.Connection = ConexaoLocal

                ' Each component's share is its summed quantity over the formula total, cast to
                ' DECIMAL(5,4): 2.5 kg of a 10 kg total gives 0.2500. Rows are limited to this
                ' formula and the layer held in LabelCamada.Tag.
                ReadComp.CommandText = "SELECT [strM2004CodArtigo],SUM([FltQtd]) AS 'FltQtd',[StrCodArmazem],CAST(SUM([FltQtd])/[FltQtdTotal] AS DECIMAL(5,4)) AS 'Percentagem' " &
                        "FROM [View_ListaFormulaComponentes_Percentagem] WHERE [IntIdFormula] = @IdFormula AND [IntIdProcesso] = @IdProcesso " &
                        "GROUP BY [strM2004CodArtigo],[StrCodArmazem],[FltQtdTotal]"
                ReadComp.Parameters.AddWithValue("@IdFormula", LabelFormula.Tag)
                ReadComp.Parameters.AddWithValue("@IdProcesso", LabelCamada.Tag)

                Dim myComponentes As SqlDataReader = ReadComp.ExecuteReader
                If myComponentes.HasRows Then

                    Dim CodigoCompFolhaObra As String = ""
                    Dim PercentagemComp As Double = 0
                    Dim CounterComp As Integer = 0
                    Dim FormulaComp As String

                    ' The outer loop walks any further result sets; this single SELECT gives one,
                    ' so the inner loop does the work.
                    Do
                        Do While myComponentes.Read
                            CodigoCompFolhaObra = ""
                            PercentagemComp = 0
                            Try
                                CodigoCompFolhaObra = myComponentes("strM2004CodArtigo")
                            Catch ex As Exception
                            End Try
                            Try
                                PercentagemComp = myComponentes("Percentagem")
                            Catch ex As Exception
                            End Try
                            ' Implicit Double-to-String conversion follows the current culture, so
                            ' 0.25 may be stored as "0,25".
                            FormulaComp = PercentagemComp

                            ' Component slots are indexed from 0 while the displayed line number
                            ' starts at 1. The warehouse comes from ScrArmazem, not from the row's
                            ' StrCodArmazem.
                            ArtigoFolhaObra.NumeroComponente(CounterComp) = CounterComp + 1           'CONTADOR DA LINHA..
                            ArtigoFolhaObra.Calculo(CounterComp) = 0
                            ArtigoFolhaObra.CodigoArmazem(CounterComp) = Class_RstGlobais.ScrArmazem  'ARMAZEM DO COMPONENTE..
                            ArtigoFolhaObra.CodigoComponente(CounterComp) = CodigoCompFolhaObra       'CÓDIGO DO COMPONENTE..
                            ArtigoFolhaObra.Formula(CounterComp) = FormulaComp                        'FÓRMULA..
                            CounterComp += 1

                        Loop
                    Loop While myComponentes.NextResult

                End If
                myComponentes.Close()
            Catch ex As Exception
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                Exit Sub
            Finally
                ' The Finally resets the bar even on success, which is why it is set to 40 right
                ' after.
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                ConexaoLocal.Close()
            End Try

            FormRst0Principal.ToolStripProgressBar1.Value = 40

            Try
                ' Update runs only after Validate passes, and the lot is created only after the
                ' article is updated.
                If ArtigoFolhaObra.Validate() Then

                    Class_RstGlobais.myEtiApp.Tabelas.Artigos.Update(ArtigoFolhaObra)

                    'GRAVAR LOTE

                    Dim MovLote As New obj_RstMovLotes

                    MovLote.ProcuraValidade(ArtigoCodigoFolhaObra, LoteFolhaObra, Dta_Validade)

                    'ADICIONAR LOTE ELETICADATA
                    If Not Class_RstGlobais.myEtiApp.Tabelas.Artigos.ExisteLote(ArtigoCodigoFolhaObra, LoteFolhaObra) Then
                        ' LoteNovo and LoteFolhaObra hold the same value here; the creation date
                        ' is today and the expiry is Dta_Validade.
                        Class_RstGlobais.myEtiApp.Tabelas.Artigos.GravaLote(ArtigoCodigoFolhaObra, LoteNovo, "", DateTime.Now.ToShortDateString(), Dta_Validade.ToShortDateString(), "", "", "", "", "")
                    End If

                    ' EtiErrorCode is read after Update and GravaLote, so an error left on the
                    ' article by either marks the save as failed.
                    If String.IsNullOrEmpty(ArtigoFolhaObra.EtiErrorCode) Then
                        FormRst0Principal.ToolStripProgressBar1.Value = 60

                    Else
                        ErroGravacao = True
                        MsgBox("Erro " & ArtigoFolhaObra.EtiErrorDescription & " ao criar o artigo " & ArtigoFolhaObra.Codigo & "!")
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                    End If
                Else
                    ErroGravacao = True
                    MsgBox(ArtigoFolhaObra.EtiErrorCode + vbNewLine + ArtigoFolhaObra.EtiErrorDescription)
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                End If
            Catch ex As System.Runtime.InteropServices.COMException
                ErroGravacao = True
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Eticadata")
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Try
            Catch ex2 As Exception
                ErroGravacao = True
                MsgBox("Erro: " & ex2.Message & vbLf & "Fonte:" & ex2.Source & vbLf & "Detalhe:" & ex2.StackTrace, MsgBoxStyle.Critical, "Eticadata")
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Try
            End Try

            ' The bar is reset whichever branch ran in the block above.
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End If

        ' *************** GUARDAR INFORMAÇÃO ACERCA DO ARTIGO A PRODUZIR ***************

        Dim MovProd As MovProducao = Class_RstGlobais.myEtiApp.Movimentos.MovProducoes.FindFormat("PROD", LabelDocEti.Text, Class_RstGlobais.secçao)

        ' A document already named in LabelDocEti is annulled before a new one is made, so saving
        ' again replaces the earlier production document instead of adding to it. A failed
        ' annulment ends the method.
        If MovProd.IsNew = False Then
            MovProd.AlteraStatusAnulada(True)
            If MovProd.Validate() Then
                Class_RstGlobais.myEtiApp.Movimentos.MovProducoes.Update(MovProd, True, False)
                If Not String.IsNullOrEmpty(MovProd.EtiErrorCode) Then
                    ErroGravacao = True
                    MsgBox("Código Erro: " & MovProd.EtiErrorCode & vbNewLine & "Descrição Erro: " & MovProd.EtiErrorDescription, MsgBoxStyle.Exclamation, "Eticadata")
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    Exit Sub
                End If
            Else
                MsgBox(MovProd.EtiErrorCode + vbNewLine + MovProd.EtiErrorDescription, MsgBoxStyle.Exclamation, "Eticadata")
                FormRst0Principal.ToolStripProgressBar1.Value = 0
                Exit Sub
            End If
        End If

        ' The number is read from the header before Update; it is what later goes into LabelDocEti
        ' and into the links, so those rely on the saved number matching it.
        Dim myMovProd As MovProducao = Class_RstGlobais.myEtiApp.Movimentos.MovProducoes.GetNew("PROD", Class_RstGlobais.secçao)

        If myMovProd.IsNew Then

            Try

                DocumentoEticadata = myMovProd.Cabecalho.NumeroFormatado
                myMovProd.AbrevTpDocFolhaObra = "FOBRA"
                myMovProd.CodSeccaoFolhaObra = Class_RstGlobais.secçao
                myMovProd.CodExercicioFolhaObra = Class_RstGlobais.Exercicio
                myMovProd.AlteraOperador(Class_RstGlobais.GlobalUtilizador)

                'Adiciona linha 1 do atributo Fator
                Dim ProdLin As Integer = 1

                myMovProd.AddLin(ProdLin)
                myMovProd.AlteraArtigo(ProdLin, ArtigoCodigoFolhaObra)
                ' COR01 is also the target of the SSCC transfer at the end, so both should name
                ' the same warehouse.
                myMovProd.AlteraArmazem(ProdLin, "COR01")                 'CÓDIGO DO ARMAZEM DO ARTIGO FINAL..
                myMovProd.AlteraQtd(ProdLin, Flt_QtdA)              'QTD TOTAL DA MOVIMENTAÇÃO..
                myMovProd.AlteraLote(ProdLin, LoteFolhaObra)

                'LIMPAR LINHAS DE COMPONENTES
                Dim TotalLinhasComp As Integer = myMovProd.Lines.Item(ProdLin).Composition.Count
                ' Removes position 1 as many times as there were lines, relying on the remaining
                ' lines moving up after each removal. This clears whatever composition the line
                ' received from the article.
                For i = 1 To TotalLinhasComp
                    myMovProd.Lines(ProdLin).RemLinComp(1)
                Next

                'GRAVA LINHAS DO ATRIBUTO DO ARTIGO
                Dim linha As Integer = 1

                Try
                    ConexaoLocal.Open()
                    Dim ReadComp As New SqlCommand
                    ReadComp.Connection = ConexaoLocal

                    ' Unlike the first query, this one has no layer filter and groups by lot as
                    ' well. It returns absolute quantities, so one component drawn from two lots
                    ' fills two composition lines.
                    ReadComp.CommandText = "SELECT [strM2004CodArtigo],SUM([FltQtd]) AS 'FltQtd',[strM2004Lote],[StrCodArmazem] " &
                        "FROM [View_ListaFormulaComponentes_Percentagem] WHERE [IntIdFormula] = @IdFormula " &
                        "GROUP BY [strM2004CodArtigo],[strM2004Lote],[StrCodArmazem],[FltQtdTotal]"
                    ReadComp.Parameters.AddWithValue("@IdFormula", LabelFormula.Tag)
                    Dim myComponentes As SqlDataReader = ReadComp.ExecuteReader

                    If myComponentes.HasRows Then
                        Dim CodigoComp As String = ""      'CÓDIGO DO COMPONENTE DA FÓRMULA
                        Dim LoteComp As String = ""        'LOTE DO COMPONENTE DA FÓRMULA
                        Dim ArmazemComp As String = ""     'ARMAZEM DO COMPONENTE DA FÓRMULA
                        Dim QtdComp As Double = 0          'QUANTIDADE DO COMPONENTE DA FÓRMULA

                        Do
                            Do While myComponentes.Read
                                CodigoComp = ""
                                LoteComp = ""
                                ArmazemComp = ""
                                QtdComp = 0
                                Try
                                    CodigoComp = myComponentes("strM2004CodArtigo")
                                Catch ex As Exception
                                End Try
                                Try
                                    LoteComp = myComponentes("strM2004Lote")
                                Catch ex As Exception
                                End Try

                                Try
                                    ArmazemComp = myComponentes("StrCodArmazem")
                                Catch ex As Exception
                                End Try

                                Try
                                    QtdComp = myComponentes("FltQtd")
                                Catch ex As Exception
                                End Try

                                ' Rows are written to composition positions 1, 2, 3 and so on in
                                ' the order the reader returns them.
                                myMovProd.Lines(ProdLin).Composition(linha).CodigoArtigo = CodigoComp
                                myMovProd.Lines(ProdLin).Composition(linha).CodigoLote = LoteComp
                                myMovProd.Lines(ProdLin).Composition(linha).CodigoArmazem = ArmazemComp
                                myMovProd.Lines(ProdLin).Composition(linha).TipoCalculo = 0
                                myMovProd.Lines(ProdLin).Composition(linha).Qtd = QtdComp
                                linha += 1
                            Loop
                        Loop While myComponentes.NextResult

                    End If
                    myComponentes.Close()

                Catch ex As Exception
                    ErroGravacao = True
                    MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                    ' Exit Sub leaves after the Finally has closed the connection; the new
                    ' document is not saved.
                    Exit Sub
                Finally
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                    ConexaoLocal.Close()
                End Try

                Try
                    ' Same Validate, Update, then EtiErrorCode sequence as for the article. A
                    ' failure only sets ErroGravacao, so the method goes on to the final check.
                    If myMovProd.Validate() Then
                        Class_RstGlobais.myEtiApp.Movimentos.MovProducoes.Update(myMovProd, True, False)

                        If Not String.IsNullOrEmpty(myMovProd.EtiErrorCode) Then
                            ErroGravacao = True
                            MsgBox("Código Erro: " & myMovProd.EtiErrorCode & vbNewLine & "Descrição Erro: " & myMovProd.EtiErrorDescription)
                            FormRst0Principal.ToolStripProgressBar1.Value = 0
                        End If
                    Else
                        ErroGravacao = True
                        MsgBox(myMovProd.EtiErrorCode + vbNewLine + myMovProd.EtiErrorDescription)
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                    End If
                Catch ex As Exception
                    ErroGravacao = True
                    MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                    Exit Try
                End Try

            Catch ex As Exception
                ' Catches anything thrown while filling the header or lines and marks the save as
                ' failed.
                ErroGravacao = True
                MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
                Exit Try
            End Try
        End If

        ' Each follow-up call reports failure by filling ErroResposta, not by throwing; each step
        ' is checked before the next one runs.
        Dim LocalCriarDesenho As New Obj_RstDesenho
        Dim LocalMovSSCC As New obj_RstMovSSCC
        Dim ErroResposta As String = ""

        'GRAVA INFORMAÇÃO COM SUCESSO
        If ErroGravacao = False Then

            ' Set only on success, so the next save finds and annuls this document.
            LabelDocEti.Text = DocumentoEticadata

            LocalCriarDesenho.AdicionaCor(LabelFormula.Tag, WebColor, ErroResposta)

            ' An error from AdicionaCor is reported and ends the method.
            If ErroResposta = "" Then

                ' Links the formula and SSCC to the new document; it runs only after the colour
                ' was stored.
                LocalCriarDesenho.AdicionaDocEti(LabelFormula.Tag, LabelSSCC.Text, DocumentoEticadata, ErroResposta)

                If ErroResposta <> "" Then
                    MsgBox("Erro ao atribuir relação com Folha de Obra Eticada!" & vbNewLine + ErroResposta, MsgBoxStyle.Exclamation, "Be-Trace")
                    Exit Sub
                End If

                ' Components are integrated only after the document link, and a failure here stops
                ' before the SSCC moves.
                LocalCriarDesenho.IntegraCompEti(LabelFormula.Tag, ErroResposta)

                If ErroResposta <> "" Then
                    MsgBox("Erro ao integrar componentes!" & vbNewLine + ErroResposta, MsgBoxStyle.Exclamation, "Be-Trace")
                    Exit Sub
                End If

                ' Moves the SSCC into the produced-paint warehouse, COR01, as the user in
                ' GlobalUtilizador.
                LocalMovSSCC.TransfereArmazemBeTrace(LabelSSCC.Text, "COR01", Class_RstGlobais.GlobalUtilizador, ErroResposta)

                If ErroResposta <> "" Then
                    MsgBox("Erro ao transferir para o armazém de tintas produzidas!" & vbNewLine + ErroResposta, MsgBoxStyle.Exclamation, "Be-Trace")
                    Exit Sub
                End If

                LocalCriarDesenho.AdicionaDocEntradaEti(LabelSSCC.Text, DocumentoEticadata, ErroResposta)

                ' This is the one step whose failure does not end the method, so the label is
                ' still printed and the list refreshed.
                If ErroResposta <> "" Then
                    MsgBox("Erro ao atribuir documento Eticadata ao SSCC!" & vbNewLine + ErroResposta, MsgBoxStyle.Exclamation, "Be-Trace")

                End If

                Dim LocalImprime3 As New Obj_RstImpressao

                ' Prints the paint label for the SSCC, then shows and refreshes FormRst9Etiqueta2.
                LocalImprime3.ImprimeEtiquetaTintas(LabelSSCC.Text)


                FormRst9Etiqueta2.Show()
                FormRst9Etiqueta2.Refresh()

                ' Reloads the list of open buckets so it reflects the transferred SSCC.
                CarregaBaldesEmAberto()

            Else
                MsgBox("Erro ao adicionar a cor!" & vbNewLine + ErroResposta, MsgBoxStyle.Exclamation, "Be-Trace")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reprints the label only; nothing is saved. When ValidaTolerancias returns False, only Yes
    ''' prints, while No and Cancel both do nothing.
    ''' </summary>
    Private Sub ButtonImprime_Click(sender As Object, e As EventArgs) Handles ButtonImprime.Click

        If LabelSSCC.Text = "" Then
            MsgBox("Nenhum SSCC selecionado.")
            Exit Sub
        Else
            If ValidaTolerancias() = False Then
                Dim resp As MsgBoxResult
                resp = MsgBox("Existem componentes que não cumprem as suas tolerâncias. Pretende continuar com a gravação?", MsgBoxStyle.YesNoCancel, "Alerta")
                If resp = MsgBoxResult.Yes Then

                    Dim LocalImprime3 As New Obj_RstImpressao

                    LocalImprime3.ImprimeEtiquetaTintas(LabelSSCC.Text)


                    FormRst9Etiqueta2.Show()
                    FormRst9Etiqueta2.Refresh()
                End If
            Else
                Dim LocalImprime3 As New Obj_RstImpressao

                LocalImprime3.ImprimeEtiquetaTintas(LabelSSCC.Text)


                FormRst9Etiqueta2.Show()
                FormRst9Etiqueta2.Refresh()
            End If
        End If
    End Sub

#End Region

End Class

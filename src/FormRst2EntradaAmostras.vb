' Registers a new sample drawing for a client and browses that client's existing drawings as
' clickable thumbnails. The user picks a client by code or by name, and the two combos are kept in
' step through database lookups. Saving takes the next drawing code from GetLastDesenhoCliente,
' stores a scaled image, creates an article through Class_RstGlobais.myEtiApp and then writes the
' drawing header with Obj_RstDesenho; if the header fails, the article is deleted again. The
' thumbnail loaders share the fields QtdACarregar, QtdCarregada, CharEmp and BitTotal, and
' Button11 reads them to fetch further pages. Each database routine opens its own SqlConnection
' from Class_RstGlobais.conexao and closes it in a Finally block.
Imports System.Data.SqlClient

Public Class FormRst2EntradaAmostras

    ''' <summary>
    ''' Disposes the form as soon as it closes and then forces a garbage collection, so the
    ''' thumbnails and images it loaded are released straight away.
    ''' </summary>
    Private Sub FormRst2EntradaAmostras_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Page size for the thumbnail queries, used as their TOP limit. It starts at 50 and is set
    ''' back to 50 by Limpa, by selecting a client and by Button4.
    ''' </summary>
    Private QtdACarregar As Integer = 50
    ''' <summary>
    ''' Sequence number, taken from the last five characters of a code, of the last thumbnail read.
    ''' Rows come in descending order, so this is the lowest number shown, and Button11 only asks
    ''' for codes below it.
    ''' </summary>
    Private QtdCarregada As Integer = 0
    ''' <summary>
    ''' Company letter used as the first character of the Like prefix in the thumbnail queries. It
    ''' is set at load, by ComboBoxEmp and by CarregaDesenhosSemProdCliente.
    ''' </summary>
    Private CharEmp As Char

    ''' <summary>
    ''' Reads the global company letter, fills every combo from the database and preselects the
    ''' current year. The window is kept Normal here and is only maximized in the Shown handler.
    ''' </summary>
    Private Sub FormRst2EntradaAmostras_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Carrega resolução
        Me.WindowState = FormWindowState.Normal
        CharEmp = BETRACEDLL.Class_RstGlobais.ScrCharEmp
        If CharEmp = "" Then
            CharEmp = "E"
        End If
        ' Only "E" and "S" select an entry. Changing SelectedIndex also runs
        ' ComboBoxEmp_SelectedIndexChanged, which sets CharEmp again from the item text.
        If CharEmp = "E" Then
            ComboBoxEmp.SelectedIndex = 0
        ElseIf CharEmp = "S" Then
            ComboBoxEmp.SelectedIndex = 1
        End If
        ' CarregaCodCliente also fills the name combo. Brands are loaded before the caderno list,
        ' because CarregaListaCadernoEncargos filters on the text of ComboBoxRstMarca.
        CarregaCodCliente()
        CarregaTpRececao()
        CarregaListaMarcas()
        CarregaListaCadernoEncargos()
        CarregaAnosTrabalho()

        'Carrega com ano atual
        Dim Anos As List(Of String) = If(CarregaAnosTrabalho(), New List(Of String))
        ' A Nothing result from CarregaAnosTrabalho is treated as an empty list. Selecting the
        ' matching year runs ComboBoxAno_SelectedIndexChanged, but at load no client is selected,
        ' so no thumbnails are loaded yet.
        For i As Integer = 0 To Anos.Count - 1
            ComboBoxAno.Items.Add(Anos(i))
            If Anos(i).ToString = Date.Now.Year Then
                ComboBoxAno.SelectedIndex = i
            End If
        Next

    End Sub

    ''' <summary>
    ''' Refills the reception-type combo. It runs again on every drop-down, so table changes show up
    ''' without reopening the form.
    ''' </summary>
    Private Sub CarregaTpRececao()
        ComboBoxRstViaRececao.Items.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT [StrNomeTipo] FROM [T12_TiposRecepcao]"
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                ' The blank first entry is added only when rows exist. Limpa relies on it when it
                ' resets the combo to index 0.
                ComboBoxRstViaRececao.Items.Add("")
                ' The Do/Loop over NextResult reads every result set the command returns; this
                ' single SELECT gives one.
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim TpRecepcao As String = ""
                        Try
                            ' A value that cannot be read still adds an empty entry, so the list
                            ' keeps one entry per row.
                            TpRecepcao = rs1("StrNomeTipo")
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        ComboBoxRstViaRececao.Items.Add(TpRecepcao)
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            Else
                ' Every path jumps to Sair, and the Finally block closes the connection whether
                ' the read succeeded, found nothing or failed.
                GoTo Sair
            End If
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            conn.Close()
        End Try
Sair:
    End Sub

    ''' <summary>
    ''' Repaints the whole form on each resize so the thumbnail panels are redrawn at the new size.
    ''' </summary>
    Private Sub FormRst2EntradaAmostras_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

#Region " Botões "
    ''' <summary>
    ''' Maximizes only once the form is visible, after Load has filled the combos in the Normal
    ''' state.
    ''' </summary>
    Private Sub FormRst2EntradaAmostras_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the client selection and every input field, and empties both thumbnail panels through
    ''' Limpa.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ComboBoxRstCodCli.SelectedItem = Nothing
        ComboBoxRstNomeCli.Text = ""
        Limpa()
    End Sub

    ''' <summary>
    ''' Saves a new drawing in a fixed order: validate inputs, take the next code, store a 250x250
    ''' image, create the article, write the drawing header, and then replace the image with a
    ''' larger copy. A header failure deletes the article that was just created. Every path that
    ''' reaches the article step ends by clearing the form and reloading the client's thumbnails.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        Dim FfNameImage As String = String.Empty

        ' The checks run top to bottom and each one stops at the first empty required field,
        ' moving focus there so the user can fill it and press save again.
        If ComboBoxRstCodCli.Text = "" Then
            MsgBox("Selecione o Cliente!")
            ComboBoxRstCodCli.Focus()
            Exit Sub
        End If

        Dim auxCodCli As String = ComboBoxRstCodCli.Text
        'Procura pelo código do último desenho do cliente
        Dim TxCodDes As String = GetLastDesenhoCliente()
        ' An empty code means GetLastDesenhoCliente failed, for example on a database error or an
        ' unreadable last code. Nothing has been written at this point.
        If TxCodDes = "" Then
            MsgBox("Erro ao Ler Código do Desenho!")
            Exit Sub
        End If

        'Verifica se numero de ref do cliente inserida
        If TextBoxRstRefCli.Text = "" Then
            MsgBox("Preencha a Referência do Desenho do Cliente!")
            TextBoxRstRefCli.Focus()
            Exit Sub
        End If
        'Verifica se a descrição do desenho está preenchida
        If TextBoxRstDescDesenho.Text = "" Then
            MsgBox("Preencha a Descrição do Desenho!")
            TextBoxRstDescDesenho.Focus()
            Exit Sub
        End If

        If TextBoxRstLocal.Text = "" Then

            MsgBox("Preencha a Localização do Estampado!")
            TextBoxRstLocal.Focus()
            Exit Sub
        End If
        'Verifica se o target de idade está preenchido antes de gravar o Desenho
        If ComboBoxRstIdade.Text = "" Then
            MsgBox("Preencha o Target de Idade!")
            ComboBoxRstIdade.Focus()
            Exit Sub
        End If

        ' Responsible person and rule group are optional, but only a Yes answer continues. No and
        ' Cancel both return focus to the field and abort the save.
        If TextBoxRstRespCliente.Text = "" Then
            'Caso não seja selecionado uma pessoa responsável pergunta se gostaria de continuar
            If MsgBox("Não selecionou o responsável pelo pedido, deseja continuar?", MsgBoxStyle.YesNoCancel, "Be-Trace") = MsgBoxResult.Yes Then
            Else
                TextBoxRstRespCliente.Focus()
                Exit Sub
            End If
        End If

        If ComboBoxRstGrupoRegras.Text = "" Then
            If MsgBox("Não selecionou o Grupo de Regras da Qualidade, deseja continuar?", MsgBoxStyle.YesNoCancel, "Be-Trace") = MsgBoxResult.Yes Then
            Else
                ComboBoxRstGrupoRegras.Focus()
                Exit Sub
            End If
        End If

        ' Only emptiness is checked here. The text is passed on unchanged to NovoDesenhoCab.
        If TextBoxRstPercentagem.Text = "" Then
            MsgBox("Não inficou qual a percentagem do desenho. Por favor indique e volte a gravar.", MsgBoxStyle.Exclamation, "Be-Trace")
            TextBoxRstPercentagem.Focus()
            Exit Sub
        End If

        'Define o codigo a usar no nome da image
        FfNameImage = TxCodDes

        'Define e escolhe a imagem a copiar
        Dim openFile As New OpenFileDialog
        ' Only JPEG files are offered, and the image is always saved back as JPEG under the
        ' drawing code.
        openFile.Filter = "JPeg Image|*.jpg"
        openFile.InitialDirectory = "c:\"
        openFile.Title = "Guardar Imagem do Desenho"

        Dim openFileName As String = ""
        Dim imagem As Image
        Dim etiArt As Eticadata.ERP.Artigo
        Try
            'Define o tamanho a apresentar da imagem
            Dim sizeImagem As Size = New Size(250, 250)
            'Mostra a Janela para escolher a imagem
            If openFile.ShowDialog() = DialogResult.OK Then
                openFileName = openFile.FileName
                ' The chosen image is kept in imagem so it can be scaled below. openFileName is
                ' kept for the larger copy made after the header is saved.
                imagem = Image.FromFile(openFile.FileName)
                'Caso Esteja a tentar ligar com o ficheiro
                Dim ImagemComTamanho As New Bitmap(Image.FromFile(openFile.FileName), sizeImagem)
            Else
                ' Cancelling the dialog ends the save before any file, article or header is
                ' written.
                Exit Sub
            End If

            'Ajusta a imagem a mostrar ao tamanho definido
            Dim bmap1 As New Bitmap(imagem, sizeImagem)
            'grava a imagem configurada em interface
            bmap1.Save(BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDes), Drawing.Imaging.ImageFormat.Jpeg)
            ' Dispose of the object to free up resources used for it.
            bmap1.Dispose()
            imagem.Dispose()

        Catch ex As Exception

            ' Any exception in the image block lands here: loading, scaling or writing to the
            ' getImageLocation path. Answering No aborts before the article exists, while Yes
            ' carries on and creates the article without an image.
            If MsgBox("Erro ao ligar com a drive 'Z:\'" & vbNewLine & "Não será gravada a imagem, deseja continuar?", MsgBoxStyle.YesNo, "Be-Trace") = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If
        End Try

        'Verifica se o Artigo já existe
        etiArt = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(TxCodDes)

        'Se o artigo não existir é preciso criar um artigo
        etiArt = Class_RstGlobais.myEtiApp.Tabelas.Artigos.GetNew
        ' The progress bar belongs to FormRst0Principal. This method moves it through 15, 40, 60
        ' and 100 and sets it back to 0 on failure and at the end.
        FormRst0Principal.ToolStripProgressBar1.Value = 15

        ' The article fields and the drawing header are written only when etiArt is a new article.
        ' Otherwise the code falls straight through to the final cleanup.
        If etiArt.IsNew = True Then

            ' The internal code is obtained by casting the article table to ArtigosBD and reading
            ' DaCodigoInterno, so it is assigned before Codigo.
            etiArt.CodigoInterno = CType(Class_RstGlobais.myEtiApp.Tabelas.Artigos, Eticadata.ERP.ArtigosBD).DaCodigoInterno
            etiArt.Codigo = TxCodDes
            ' The description joins the upper-cased drawing description with the client reference.
            ' For example, "bear print" with reference "A12" becomes "BEAR PRINT REF. CLI.: A12".
            ' This same text is passed later as the drawing header description.
            etiArt.Descricao = UCase(TextBoxRstDescDesenho.Text) + " REF. CLI.: " + TextBoxRstRefCli.Text

            'Os desenhos aqui criados são sempre desenhos de serviços
            etiArt.TipoArtigo = "Desenho"

            Try
                ' This reads back the 250x250 copy written above and attaches it to the article.
                ' If it cannot be loaded (the user chose above to go on without the image), the
                ' article is created without one.
                Dim varImage As Image = Image.FromFile(BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDes))
                etiArt.ImagemNet = varImage
                varImage.Dispose()
            Catch ex As Exception
            End Try


            ' Scans the categories by position, comparing column 1 with "Serviço" and taking the
            ' code from column 0. If several rows match, the last one wins; if none matches,
            ' CodigoCategoria stays empty.
            Dim Categorias As DataView = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias
            Dim Codigo As String = ""
            For i As Integer = 0 To Categorias.Count - 1
                If Categorias.Table.Rows(i)(1).ToString = "Serviço" Then
                    Codigo = Categorias.Table.Rows(i)(0).ToString
                End If
            Next

            etiArt.CodigoCategoria = Codigo
            ' Tax, unit and stock flags are fixed values, the same for every article this form
            ' creates.
            etiArt.CodigoTaxaIvaCompra = "1"
            etiArt.CodigoTaxaIvaVenda = "1"
            etiArt.CodigoTaxaIvaVenda2 = "1"
            etiArt.NaoAfectaIntrastat = True
            etiArt.RetencaoIRS = True
            etiArt.NaoMovStk = True
            etiArt.AbrevMedCmp = "UNI"
            etiArt.AbrevMedVnd = "UNI"
            etiArt.AbrevMedStk = "UNI"
            etiArt.Observacoes = TextBoxRstObs.Text

            FormRst0Principal.ToolStripProgressBar1.Value = 40

            Try

                ' Validate must pass before Update. After Update, success is judged only by
                ' EtiErrorCode being empty, because Update is not expected to throw on a business
                ' error.
                If etiArt.Validate Then

                    Class_RstGlobais.myEtiApp.Tabelas.Artigos.Update(etiArt)

                    ' From here the article exists in the ERP tables. Any failure below must
                    ' remove it again, which the Else branch of Error1 does.
                    If etiArt.EtiErrorCode = "" Then

                        FormRst0Principal.ToolStripProgressBar1.Value = 60

                        Dim NvDesenho As New Obj_RstDesenho
                        Dim Error1 As String = ""

                        ' The rule group is passed as ComboBoxRstGrupoRegras.SelectedIndex, its
                        ' position in the list built by CarregaListaRegras, where 0 is the blank
                        ' entry. CarregaDadosDesenhoPrincipal maps the stored value back to a
                        ' position in the same way. The image name is the drawing code, and the
                        ' percentage is sent as raw text.
                        NvDesenho.NovoDesenhoCab(ComboBoxRstCodCli.Text, TxCodDes, TextBoxRstRefCli.Text, _
                                                 etiArt.Descricao, TextBoxRstObs.Text, BETRACEDLL.Class_RstGlobais.GlobalUtilizador, ComboBoxRstViaRececao.Text, TextBoxRstLocal.Text, _
                                                  ComboBoxRstIdade.Text, TextBoxRstRespCliente.Text, ComboBoxRstGrupoRegras.SelectedIndex, True, FfNameImage, TextBoxRstPercentagem.Text, ComboBoxRstCadernoEncargos.Text, ComboBoxRstMarca.Text, Error1)

                        ' An empty Error1 after the call is taken as a successfully written
                        ' header.
                        If Error1 = "" Then
                            'Grava a imagem Apresentada na respetiva pasta
                            Try

                                ' The 250x250 copy written earlier is deleted so it can be
                                ' replaced by a larger copy that keeps the proportions of the
                                ' original.
                                If IO.File.Exists(BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDes)) Then
                                    'Caso o Ficheiro já exista o ficheiro é apagado
                                    IO.File.Delete(BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDes))
                                End If

                                Dim varImg As Image = Image.FromFile(openFileName)

                                Dim varImageWidth As Integer = varImg.Width
                                Dim varImageHeight As Integer = varImg.Height
                                Dim varTamanhoImagemWidth As Integer = 0
                                Dim varTamanhoImagemHeight As Integer = 0

                                ' Images up to 500x500 keep their size. Otherwise the longer side
                                ' becomes 500 and the other is scaled to match: 1200x800 gives
                                ' 500x333 (500*800/1200 = 333.3 rounded by CInt), and 600x900
                                ' gives 333x500.
                                If varImageWidth <= 500 And varImageHeight <= 500 Then
                                    varTamanhoImagemWidth = varImageWidth
                                    varTamanhoImagemHeight = varImageHeight
                                ElseIf varImageWidth > varImageHeight Then
                                    varTamanhoImagemWidth = 500
                                    varTamanhoImagemHeight = CInt((varTamanhoImagemWidth * varImageHeight) / varImageWidth)
                                Else
                                    varTamanhoImagemHeight = 500
                                    varTamanhoImagemWidth = CInt((varTamanhoImagemHeight * varImageWidth) / varImageHeight)
                                End If

                                Dim varSize As Size = New Size(varTamanhoImagemWidth, varTamanhoImagemHeight)
                                'grava a imagem configurada em interface
                                Dim varBitMap As New Bitmap(Image.FromFile(openFileName), varSize)

                                varBitMap.Save(BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDes), Drawing.Imaging.ImageFormat.Jpeg)
                                ' Dispose of the object to free up resources used for it.
                                varBitMap.Dispose()

                            Catch ex As Exception
                                ' By this point the article and header are already saved, so only
                                ' the image is affected. The earlier 250x250 copy may already have
                                ' been deleted.
                                MsgBox("Erro: Ao inserir imagem no Be-Trace." & vbNewLine & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.OkOnly, "Be-Trace")
                            End Try


                            ' Clears the input fields and thumbnail panels after a complete save.
                            ' The final block below reloads the client's drawings.
                            Limpa()
                            FormRst0Principal.ToolStripProgressBar1.Value = 100
                        Else
                            ' The header was not written, so the client combos are cleared and the
                            ' article created above is looked up again by code so it can be
                            ' removed.
                            MsgBox("Erro ao integrar desenho no Be-Trace!" & vbNewLine & Error1, MsgBoxStyle.Critical, "Be-Trace")
                            ComboBoxRstCodCli.Text = ""
                            ComboBoxRstNomeCli.Text = ""
                            FormRst0Principal.ToolStripProgressBar1.Value = 0

                            'Verifica se o Artigo já existe
                            Dim NvArtigo As Eticadata.ERP.Artigo

                            ' Find returns an article whose IsNew is False when the code exists.
                            ' Only that case is deleted.
                            NvArtigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(TxCodDes)

                            If NvArtigo.IsNew = False Then

                                Class_RstGlobais.myEtiApp.Tabelas.Artigos.Delete(NvArtigo)

                                ' If the delete reports an error, the user is told to remove the
                                ' article by hand and is given its code.
                                If NvArtigo.EtiErrorCode <> "" Then
                                    MsgBox("Erro ao eliminar artigo!" & vbNewLine & "Por favor, elimine diretamente no Eticadata!" & vbNewLine & "Código de Artigo: " & TxCodDes)
                                End If
                            End If
                        End If
                    Else
                        ' Update reported an error, so no header is written and the article was
                        ' not created.
                        MsgBox("Erro " & etiArt.EtiErrorDescription & " ao criar o artigo " & etiArt.Codigo & "!")
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                    End If
                Else
                    ' Validate rejected the article, and its error code and description are shown
                    ' as they are.
                    MsgBox(etiArt.EtiErrorCode & vbNewLine & etiArt.EtiErrorDescription)
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                End If
            Catch ex As System.Runtime.InteropServices.COMException
                MsgBox("ERRO: " & ex.Message)
                FormRst0Principal.ToolStripProgressBar1.Value = 0
            Catch ex As Exception
                MsgBox("ERRO: " & ex.Message)
                FormRst0Principal.ToolStripProgressBar1.Value = 0
            End Try

        End If

        ' Runs after success, after any failure past the article step and when the article was not
        ' new. auxCodCli was captured at the start because the failure branch clears
        ' ComboBoxRstCodCli.
        Limpa()
        CarregaDesenhosCliente(auxCodCli)
        ' Shows the next free code for whatever ComboBoxRstCodCli holds now, which is empty after
        ' a header failure.
        TextBoxRstCodDesenho.Text = GetLastDesenhoCliente()
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub
#End Region

#Region " Funções "

    ''' <summary>
    ''' Builds the next drawing code for the client in ComboBoxRstCodCli: company letter, last two
    ''' year digits, a dot, the client code padded to three digits, a dot, and a five-digit
    ''' sequence. It returns an empty string on any error.
    ''' </summary>
    Private Function GetLastDesenhoCliente() As String
        Dim CodNovoDesenho As String = String.Empty
        Dim auxCodCli As String = ComboBoxRstCodCli.Text
        Dim conn As SqlConnection
        Dim cmd As SqlCommand
        'Completa o código do cliente com zeros à esquerda
        Select Case auxCodCli.Length
            ' Codes of one or two characters are left-padded to three: "7" becomes "007" and "42"
            ' becomes "042". Longer or empty codes are left as they are.
            Case 1
                auxCodCli = "00" & auxCodCli
            Case 2
                auxCodCli = "0" & auxCodCli
        End Select
        conn = New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        cmd = New SqlCommand
        Try
            ' The prefix uses Class_RstGlobais.ScrCharEmp, not the form's CharEmp field, so the
            ' ComboBoxEmp choice does not change generated codes.
            Dim PrefixoDesenho As String = BETRACEDLL.Class_RstGlobais.ScrCharEmp & Microsoft.VisualBasic.Right(CStr(Date.Now.Year), 2) & "." & auxCodCli & "."
            conn.Open()
            cmd.Connection = conn
            ' ORDER BY IntIdDesenho DESC returns the most recently inserted matching row, which is
            ' not necessarily the one with the highest sequence number.
            cmd.CommandText = "SELECT TOP 1 [StrCodDesenho] FROM [T030_DesenhosCab] WHERE [StrCodCliente] = @CodCli AND [StrCodDesenho] Like @Prefixo ORDER BY [IntIdDesenho] DESC"
            ' The client filter uses the unpadded combo text, and the Like pattern checks only the
            ' company letter and year. The padded code is used only to build the new code.
            cmd.Parameters.AddWithValue("@CodCli", ComboBoxRstCodCli.Text)
            cmd.Parameters.AddWithValue("@Prefixo", BETRACEDLL.Class_RstGlobais.ScrCharEmp & Microsoft.VisualBasic.Right(CStr(Date.Now.Year), 2) & "%")
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                rs1.Read()
                Dim UltimoDesenho As String = String.Empty
                Dim NumDesenho As Integer
                Dim NumDesenhoTexto As String
                Try
                    UltimoDesenho = rs1("StrCodDesenho")
                Catch ex As Exception
                End Try
                rs1.Close()
                'Incrementa o número sequencial do último desenho
                NumDesenho = CInt(Microsoft.VisualBasic.Right(UltimoDesenho, 5)) + 1
                NumDesenhoTexto = NumDesenho.ToString("00000")
                CodNovoDesenho = PrefixoDesenho & NumDesenhoTexto
            Else
                ' With no earlier drawing for that client, company and year, numbering starts at
                ' 00001.
                CodNovoDesenho = PrefixoDesenho & "00001"
            End If
        Catch objException As Exception
            ' An empty result makes Button2_Click refuse to save.
            CodNovoDesenho = ""
        Finally
            conn.Close()
        End Try
        Return CodNovoDesenho
    End Function

    ''' <summary>
    ''' Returns the client code as text for an exact name match, or "0" when nothing matches or the
    ''' query fails. ComboBoxRstNomeCli_Validating reads that "0" as not found.
    ''' </summary>
    Private Function ProcuraCodCliente(ByVal NomeCliente As String) As String
        Dim CodCliente As String
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Try
            conn.Open()
            Dim cmd As New SqlCommand("SELECT [intCodigo] FROM [View_ListaClientes] WHERE [strNome] = @Nome", conn)
            cmd.Parameters.AddWithValue("@Nome", If(NomeCliente, String.Empty))
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            ' When no row matches, Read returns False and the indexer below throws, which the
            ' inner Catch turns into "0".
            rs1.Read()
            Try
                CodCliente = rs1("intCodigo")
            Catch ex As Exception
                CodCliente = "0"
            End Try
            rs1.Close()
        Catch objException As Exception
            CodCliente = "0"
        Finally
            conn.Close()
        End Try
        Return CodCliente
    End Function

    ''' <summary>
    ''' Returns the client name for a code, or "0" for no match or any error, including one raised
    ''' by the query itself. ComboBoxRstCodCli_Validating compares the result with "0".
    ''' </summary>
    Private Function ProcuraNomeCliente(ByVal CodCliente As String) As String
        Dim NomeCliente As String
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Try
            conn.Open()
            Dim cmd As New SqlCommand("SELECT [strNome] FROM [View_ListaClientes] WHERE [intCodigo] = @Codigo", conn)
            cmd.Parameters.AddWithValue("@Codigo", If(CodCliente, String.Empty))
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            rs1.Read()
            Try
                NomeCliente = rs1("strNome")
            Catch ex As Exception
                ' A missing row makes rs1("strNome") throw, and "0" is used as the not-found
                ' marker.
                NomeCliente = "0"
            End Try
            rs1.Close()
        Catch objException As Exception
            NomeCliente = "0"
        Finally
            conn.Close()
        End Try
        Return NomeCliente
    End Function

    ''' <summary>
    ''' Resets every input field, sets the page size back to 50 and empties both thumbnail panels.
    ''' The client combos are left alone so the user stays on the same client.
    ''' </summary>
    Private Sub Limpa()
        TextBoxRstCodDesenho.Text = ""
        TextBoxRstDescDesenho.Text = ""
        TextBoxRstObs.Text = ""
        TextBoxRstRefCli.Text = ""
        TextBoxRstRespCliente.Text = ""
        TextBoxRstLocal.Text = ""
        ComboBoxRstIdade.Text = ""
        ' Each combo whose list starts with a blank entry goes back to index 0. The Text
        ' assignments below then clear any typed text. Changing the brand index runs
        ' ComboBoxRstMarca_SelectedIndexChanged, which reloads the caderno list.
        If ComboBoxRstViaRececao.Items.Count > 0 Then
            ComboBoxRstViaRececao.SelectedIndex = 0
        End If
        If ComboBoxRstGrupoRegras.Items.Count > 0 Then
            ComboBoxRstGrupoRegras.SelectedIndex = 0
        End If
        If ComboBoxRstCadernoEncargos.Items.Count > 0 Then
            ComboBoxRstCadernoEncargos.SelectedIndex = 0
        End If
        ComboBoxRstCadernoEncargos.Text = ""
        ComboBoxRstGrupoRegras.Text = ""
        ' The percentage defaults to 100 for each new drawing.
        TextBoxRstPercentagem.Text = "100"
        ComboBoxRstViaRececao.Text = ""
        ComboBoxRstMarca.Text = ""
        If ComboBoxRstMarca.Items.Count > 0 Then
            ComboBoxRstMarca.SelectedIndex = 0
        End If
        ' Reloads the cadernos for the brand now shown, which also preselects the last caderno of
        ' that brand.
        CarregaListaCadernoEncargos()
        Try
            ' When ComboBoxDesenhoPrincipal is empty, setting index 0 throws and the error is
            ' ignored. When it has items, index 0 is the blank entry added by
            ' CarregaListaDesenhosPrincipal.
            ComboBoxDesenhoPrincipal.SelectedIndex = 0
        Catch ex As Exception
        End Try
        ' Paging starts again from the first 50 thumbnails at the next load.
        QtdACarregar = 50
        FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
        FlowLayoutPanelRstDesenhosPercentagens.Controls.Clear()
    End Sub

#Region " Carrega Listas de Combo Boxes "
    ''' <summary>
    ''' Fills the code combo sorted by number, then the name combo sorted by name. The two lists are
    ''' ordered differently, so positions do not line up; the combos are kept in step only through
    ''' ProcuraNomeCliente and ProcuraCodCliente.
    ''' </summary>
    Private Sub CarregaCodCliente()
        ComboBoxRstCodCli.Items.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT [intCodigo] FROM [View_ListaClientes] ORDER BY [intCodigo]"
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim CodCliente As String = ""
                        Try
                            CodCliente = rs1("intCodigo")
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        ComboBoxRstCodCli.Items.Add(CodCliente)
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            End If
        Catch objException As Exception
            MsgBox(objException.Message)
        Finally
            cmd.Dispose()
            conn.Close()
        End Try
        ' Runs after the Finally block, so names load even when loading the codes failed.
        CarregaNomeCliente()
    End Sub

    ''' <summary>
    ''' Fills the name combo in alphabetical order, with no blank entry.
    ''' </summary>
    Private Sub CarregaNomeCliente()
        ComboBoxRstNomeCli.Items.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            cmd.CommandText = "SELECT [strNome] FROM [View_ListaClientes] ORDER BY [strNome]"
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim NomeCliente As String = ""
                        Try
                            NomeCliente = rs1("strNome")
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        ComboBoxRstNomeCli.Items.Add(NomeCliente)
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            End If
        Catch objException As Exception
            MsgBox(objException.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the cadernos of the brand currently in ComboBoxRstMarca and preselects the last one
    ''' read.
    ''' </summary>
    Private Sub CarregaListaCadernoEncargos()
        ComboBoxRstCadernoEncargos.Items.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As New SqlCommand
        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = "SELECT [StrCodCadernoEncargos] as StrCodigo FROM [T18_Marcas_CadernosEncargos] WHERE StrCodMarca=@Marca"
            ' The brand is taken from the combo's text. With an empty brand, only rows whose
            ' StrCodMarca matches that empty text are listed.
            cmd.Parameters.AddWithValue("@Marca", ComboBoxRstMarca.Text)
            Dim Encontrou As Integer = 0
            Dim UltimoCaderno As String = String.Empty
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim strCodigo As String = ""
                        Encontrou = 1
                        Try
                            strCodigo = rs1("strCodigo")
                            UltimoCaderno = strCodigo
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        ComboBoxRstCadernoEncargos.Items.Add(strCodigo)
                    End While
                Loop While rs1.NextResult()
                'Seleciona o último caderno de encargos lido
                If Encontrou = 1 Then
                    ' Setting Text to the last code read preselects it. With no rows the combo
                    ' stays empty.
                    ComboBoxRstCadernoEncargos.Text = UltimoCaderno
                End If
                rs1.Close()
            End If
        Catch objException As Exception
            MsgBox(objException.Message)
        Finally
            cmd.Dispose()
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the rule-group combo with a blank entry followed by the rule names. This runs again on
    ''' every drop-down and on every change of the age target.
    ''' </summary>
    Private Sub CarregaListaRegras()
        ComboBoxRstGrupoRegras.Items.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            ' There is no ORDER BY and intId is not used. A rule's position in the list follows
            ' the order the server returns, and Button2_Click stores that position.
            cmd.CommandText = "SELECT [intId],[strRegra] FROM [T039_TiposRegrasControloQualidade]"
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                ComboBoxRstGrupoRegras.Items.Add("")
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim TpRegra As String = ""
                        Try
                            TpRegra = rs1("StrRegra")
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        ComboBoxRstGrupoRegras.Items.Add(TpRegra)
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            Else
                GoTo Sair
            End If
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            conn.Close()
        End Try
Sair:

    End Sub

    ''' <summary>
    ''' Fills the brand combo with a blank entry followed by the brand codes, in the order the
    ''' server returns them.
    ''' </summary>
    Private Sub CarregaListaMarcas()
        ComboBoxRstMarca.Items.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            cmd.CommandText = "SELECT [StrCodigo] FROM [T17_Marcas]"
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                ComboBoxRstMarca.Items.Add("")
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim strCodigo As String = ""
                        Try
                            strCodigo = rs1("StrCodigo")
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        ComboBoxRstMarca.Items.Add(strCodigo)
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            Else
                GoTo Sair
            End If
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            conn.Close()
        End Try
Sair:

    End Sub

    ''' <summary>
    ''' Lists the sample drawings of the client in ComboBoxRstCodCli that are not marked deleted.
    ''' Choosing one fills the form with its data.
    ''' </summary>
    Private Sub CarregaListaDesenhosPrincipal()
        ComboBoxDesenhoPrincipal.Items.Clear()

        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            ' Filters on BitEliminado = 0, bitamostra = 1 and the client code as typed in the
            ' combo, with no company or year filter, unlike the thumbnail panel.
            cmd.CommandText = "SELECT [StrCodDesenho] " & _
                " FROM [T030_DesenhosCab]  where BitEliminado = 0 AND bitamostra =1 and strcodcliente = @CodCli"
            cmd.Parameters.AddWithValue("@CodCli", ComboBoxRstCodCli.Text)
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                ComboBoxDesenhoPrincipal.Items.Add("")
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim TpRegra As String = ""
                        Try
                            TpRegra = rs1("StrCodDesenho")
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        ComboBoxDesenhoPrincipal.Items.Add(TpRegra)
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            Else
                GoTo Sair
            End If
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            conn.Close()
        End Try
Sair:

    End Sub
#End Region

#Region "Proc Desenhos"
    ''' <summary>
    ''' Shows up to QtdACarregar thumbnails of the client's sample drawings for the selected company
    ''' letter and year, newest code first. It decides whether Button11 can offer more and ends by
    ''' refreshing ComboBoxDesenhoPrincipal.
    ''' </summary>
    Private Sub CarregaDesenhosCliente(ByVal CodCli As String)

        FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
        FlowLayoutPanelRstDesenhosPercentagens.Controls.Clear()

        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim ValorCount As Integer = 0
        FormRst0Principal.ToolStripProgressBar1.Increment(10)
        Dim paraPorValor As Boolean = False
        Dim AnoEscolhido As Integer = 0
        'pega no ano escolhido
        Try
            ' The last two characters of the year text are parsed, so "2024" gives 24. A blank or
            ' non-numeric year shows a message and leaves before any query runs.
            AnoEscolhido = CInt(Microsoft.VisualBasic.Right(ComboBoxAno.Text, 2))
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn

            ' Only sample drawings that are not deleted are selected, ordered by code descending,
            ' so within one prefix the highest sequence comes first.
            cmd.CommandText = "SELECT TOP " & QtdACarregar & " [StrCodDesenho],[BitFechado], [bitAmostra] ,[StrDesenhoPai], FltPercentagem FROM [T030_DesenhosCab] WHERE BitEliminado = 0 AND [StrCodCliente] = @CodCli and [bitAmostra] = 1 AND (StrCodDesenho Like @Prefixo) ORDER BY [StrCodDesenho] Desc"
            cmd.Parameters.AddWithValue("@CodCli", CodCli)
            ' The prefix is the company letter followed by the year number: with CharEmp "E" and
            ' AnoEscolhido 24 the pattern is "E24%".
            cmd.Parameters.AddWithValue("@Prefixo", CharEmp & AnoEscolhido & "%")
            Dim rs2 As SqlDataReader = cmd.ExecuteReader()
            FormRst0Principal.ToolStripProgressBar1.Increment(10)
            If rs2.HasRows Then
                Me.Refresh()
                'Carrega o progress bar
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                ' The array has QtdACarregar + 1 slots and is filled in read order. It is added to
                ' the panel in one call so layout runs only once.
                Dim imgArray(QtdACarregar) As PictureBox
                Do
                    While rs2.Read()
                        'cria e define as variaveis
                        Dim TxCodDesenho As String = String.Empty
                        Dim TxCodDesenhoPai As String = String.Empty
                        Dim auxIsAmostra As Boolean = False
                        Dim fltPercentagem As Double = 0.0

                        'Carrega cada item para as respetivas variaveis
                        Try
                            TxCodDesenho = rs2("StrCodDesenho")
                        Catch ex As Exception
                        End Try

                        Try
                            TxCodDesenhoPai = rs2("StrDesenhoPai")
                        Catch ex As Exception
                        End Try

                        Try
                            auxIsAmostra = rs2("bitAmostra")
                        Catch ex As Exception
                        End Try

                        Try
                            fltPercentagem = rs2("FltPercentagem")
                        Catch ex As Exception
                        End Try

                        'Verifica se não há mais registos
                        If Microsoft.VisualBasic.Right(TxCodDesenho, 5) = "00001" Then
                            ' Reaching sequence 00001 means the client's first drawing for that
                            ' prefix is on screen, so there is nothing older to page to.
                            paraPorValor = True
                        End If
                        ' Each row overwrites QtdCarregada. After the loop it holds the lowest
                        ' sequence shown, for example 13 for "E24.007.00013", which Button11 uses
                        ' as its upper bound.
                        QtdCarregada = Microsoft.VisualBasic.Right(TxCodDesenho, 5)

                        'acrescenta as picture boxes
                        Dim picture As New PictureBox
                        Dim LbLegenda As New Label
                        picture.Tag = TxCodDesenho
                        ' Each thumbnail is 115x75, with the image zoomed to fit and loaded from
                        ' the path getImageLocation gives for the code. The Tag keeps the full
                        ' code for the click handler.
                        picture.Width = 115
                        picture.Height = 75
                        picture.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDesenho)
                        picture.SizeMode = PictureBoxSizeMode.Zoom

                        ' The caption is a 15-pixel strip at y = 60 inside the 75-pixel picture,
                        ' so it overlays the bottom of the image.
                        LbLegenda.Height = 15
                        LbLegenda.Width = 115
                        LbLegenda.Location = New Point(0, 60)
                        LbLegenda.TextAlign = ContentAlignment.BottomCenter

                        ' A sample shows its code and percentage, for example "E24.007.00013
                        ' <100%>". Any other drawing is shown with its parent code first.
                        If auxIsAmostra Then
                            LbLegenda.Text = TxCodDesenho & " <" & CType(fltPercentagem, String) & "%>"
                        Else
                            LbLegenda.Text = TxCodDesenhoPai & " " & TxCodDesenho & " <" & CType(fltPercentagem, String) & "%>"
                        End If

                        LbLegenda.BorderStyle = BorderStyle.FixedSingle
                        LbLegenda.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        LbLegenda.BackColor = Color.White

                        picture.Controls.Add(LbLegenda)

                        imgArray(ValorCount) = picture
                        ValorCount = ValorCount + 1
                        LbLegenda = Nothing
                        picture = Nothing
                        'agrupa as picture boxes ao formulario
                    End While
                Loop While rs2.NextResult()

                Me.Refresh()
                FlowLayoutPanelRstDesenhosCliente.SuspendLayout()
                FlowLayoutPanelRstDesenhosCliente.Controls.AddRange(imgArray)

                For X = 0 To ValorCount - 1
                    ' Only the ValorCount filled slots get a click handler. Clicking a thumbnail
                    ' loads its derived drawings into the second panel.
                    AddHandler imgArray(X).Click, AddressOf RespondeBotoesDesenhos
                Next

                FlowLayoutPanelRstDesenhosCliente.ResumeLayout()
                Me.Refresh()

                ' Fewer rows than requested means the list ended. For example, 50 requested and 37
                ' returned hides Button11.
                If ValorCount < QtdACarregar Then
                    paraPorValor = True
                End If
                ' Verifica se é para mostrar o botão para mostrar mais:
                If paraPorValor = False Then
                    Button11.Visible = True
                Else
                    Button11.Visible = False
                End If
                'Carrega o progress bar
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                rs2.Close()
                FormRst0Principal.ToolStripProgressBar1.Increment(10)
            Else
                'não faz nada visto que não há
                FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
            End If
            ' The bar is set to 100 on success, but the Finally block always sets it back to 0.
            FormRst0Principal.ToolStripProgressBar1.Value = 100
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            Me.Refresh()
            conn.Close()
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End Try
Sair:
        ' Sair is reached after success and after a database error, so the combo of sample
        ' drawings is refreshed for the current client either way. The year check above leaves
        ' before this point.
        CarregaListaDesenhosPrincipal()
    End Sub

    ' Carrega os desenhos derivados
    Private Sub CarregaDesenhosPercentagem(ByVal CodDesenhoPrincipal As String)

        ' Shows the drawings whose parent is the clicked sample, ordered by percentage and then
        ' code. Samples get a blue caption, every other drawing a white one.
        FlowLayoutPanelRstDesenhosPercentagens.Controls.Clear()

        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim ValorCount As Integer = 0
        FormRst0Principal.ToolStripProgressBar1.Increment(10)
        Dim paraPorValor As Boolean = False
        Dim AnoEscolhido As Integer = 0
        'pega no ano escolhido
        Try
            AnoEscolhido = CInt(Microsoft.VisualBasic.Right(ComboBoxAno.Text, 2))
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn

            ' The children are found only by StrDesenhoPai, with no client, company or year
            ' filter. The year is still required before the query runs.
            cmd.CommandText = "SELECT TOP " & QtdACarregar & " [StrCodDesenho],[BitFechado], [bitAmostra] ,[StrDesenhoPai], FltPercentagem FROM [T030_DesenhosCab] WHERE BitEliminado = 0 AND [StrDesenhoPai] = @DesenhoPai  " & _
                 " ORDER BY fltpercentagem, [StrCodDesenho] "
            cmd.Parameters.AddWithValue("@DesenhoPai", CodDesenhoPrincipal)
            Dim rs2 As SqlDataReader = cmd.ExecuteReader()
            FormRst0Principal.ToolStripProgressBar1.Increment(10)
            If rs2.HasRows Then
                Me.Refresh()
                'Carrega o progress bar
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                Dim imgArray(QtdACarregar) As PictureBox
                Do
                    While rs2.Read()
                        'cria e define as variaveis
                        Dim TxCodDesenho As String = String.Empty
                        Dim TxCodDesenhoPai As String = String.Empty
                        Dim auxIsAmostra As Boolean = False
                        Dim fltPercentagem As Double = 0.0

                        'Carrega cada item para as respetivas variaveis
                        Try
                            TxCodDesenho = rs2("StrCodDesenho")
                        Catch ex As Exception
                        End Try

                        Try
                            TxCodDesenhoPai = rs2("StrDesenhoPai")
                        Catch ex As Exception
                        End Try

                        Try
                            auxIsAmostra = rs2("bitAmostra")
                        Catch ex As Exception
                        End Try

                        Try
                            fltPercentagem = rs2("FltPercentagem")
                        Catch ex As Exception
                        End Try

                        'Verifica se não há mais registos
                        If Microsoft.VisualBasic.Right(TxCodDesenho, 5) = "00001" Then
                            paraPorValor = True
                        End If

                        'acrescenta as picture boxes
                        Dim picture As New PictureBox
                        Dim LbLegenda As New Label
                        picture.Tag = TxCodDesenho
                        picture.Width = 115
                        picture.Height = 75
                        picture.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDesenho)
                        picture.SizeMode = PictureBoxSizeMode.Zoom

                        LbLegenda.Height = 15
                        LbLegenda.Width = 115
                        LbLegenda.Location = New Point(0, 60)
                        LbLegenda.TextAlign = ContentAlignment.MiddleCenter

                        'barra de cores em desenhos que são amostra
                        If auxIsAmostra Then
                            LbLegenda.Text = TxCodDesenho & " <" & CType(fltPercentagem, String) & "%>"
                            ' The colour is the only visual difference between sample and
                            ' non-sample children, because both captions hold the same text.
                            LbLegenda.BackColor = Color.LightSteelBlue
                        Else
                            LbLegenda.Text = TxCodDesenho & " <" & CType(fltPercentagem, String) & "%>"
                            LbLegenda.BackColor = Color.White
                        End If

                        LbLegenda.BorderStyle = BorderStyle.FixedSingle
                        LbLegenda.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

                        picture.Controls.Add(LbLegenda)

                        imgArray(ValorCount) = picture
                        ValorCount = ValorCount + 1
                        LbLegenda = Nothing
                        picture = Nothing
                        'agrupa as picture boxes ao formulario
                    End While
                Loop While rs2.NextResult()

                Me.Refresh()
                FlowLayoutPanelRstDesenhosPercentagens.SuspendLayout()
                FlowLayoutPanelRstDesenhosPercentagens.Controls.AddRange(imgArray)

                For X = 0 To ValorCount - 1
                    AddHandler imgArray(X).Click, AddressOf RespondeBotoesDesenhosPercentagem
                Next

                FlowLayoutPanelRstDesenhosPercentagens.ResumeLayout()
                Me.Refresh()

                ' This list also sets Button11's visibility, although Button11 pages only the main
                ' client panel.
                If ValorCount < QtdACarregar Then
                    paraPorValor = True
                End If
                ' Verifica se é para mostrar o botão para mostrar mais:
                If paraPorValor = False Then
                    Button11.Visible = True
                Else
                    Button11.Visible = False
                End If
                'Carrega o progress bar
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                rs2.Close()
                FormRst0Principal.ToolStripProgressBar1.Increment(10)
            Else
                'não faz nada visto que não há
                FlowLayoutPanelRstDesenhosPercentagens.Controls.Clear()
            End If
            FormRst0Principal.ToolStripProgressBar1.Value = 100
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            Me.Refresh()
            conn.Close()
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End Try
Sair:
    End Sub

    Private Sub RespondeBotoesMostraMais(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Carrega +50 a quantidade a carregar
        QtdACarregar += 50
        CarregaDesenhosCliente(ComboBoxRstCodCli.Text)
    End Sub

    ''' <summary>
    ''' Opens the versions form for a derived drawing clicked in the second panel.
    ''' </summary>
    Private Sub RespondeBotoesDesenhosPercentagem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pic As PictureBox = sender
        Dim codDes As String
        ' Takes the client code from the drawing code layout built by GetLastDesenhoCliente. For
        ' "E24.007.00012", Left 7 gives "E24.007", Right 3 gives "007", and CInt gives 7, stored
        ' as "7".
        codDes = CInt(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(pic.Tag, 7), 3))

        ' Uses the form's default instance, so repeated clicks reuse one window. It is shown as an
        ' MDI child of FormRst0Principal and brought to the front before the drawing is loaded.
        FormRst3DesenhoVersoes.MdiParent = FormRst0Principal
        FormRst3DesenhoVersoes.Show()
        FormRst3DesenhoVersoes.BringToFront()
        ' Receives the client code worked out above and the full drawing code from the Tag.
        FormRst3DesenhoVersoes.LoadDesenhoExterno(codDes, pic.Tag)

    End Sub

    Private Sub RespondeBotoesDesenhos(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pic As PictureBox = sender
        Dim codDes As String
        codDes = CInt(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(pic.Tag, 7), 3))

        ' The Tag holds the full sample code, and the panel of derived drawings is rebuilt for it.
        CarregaDesenhosPercentagem(pic.Tag)
    End Sub

#End Region

    ''' <summary>
    ''' Picks the query Button11 extends: True pages sample drawings (set when a client is picked by
    ''' code), False pages active drawings that are not closed (set by Button4).
    ''' </summary>
    Dim BitTotal As Boolean = True

#Region " Eventos "
    ''' <summary>
    ''' Enter or Tab turns the typed text into the selected item. The combo still has focus at that
    ''' moment, so ComboBoxRstCodCli_SelectedIndexChanged does the name lookup before focus moves to
    ''' the reference box.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxRstCodCli.KeyDown
        'Verifica se a tecla "return " ou "Tab" de retorno ao cliente foi premida
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            'Premiu as teclas
            ComboBoxRstCodCli.SelectedItem = ComboBoxRstCodCli.Text
            TextBoxRstRefCli.Focus()
        End If
    End Sub

    Private Sub ComboBoxRstNomeCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxRstNomeCli.KeyDown
        'Verifica se a tecla "return " ou "Tab" de retorno ao cliente foi premida
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            'Premiu as teclas
            ComboBoxRstNomeCli.SelectedItem = ComboBoxRstNomeCli.Text

            TextBoxRstRefCli.Focus()

        End If
    End Sub

    Private Sub TextBoxRstRefCli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxRstRefCli.KeyDown
        'Verifica se a tecla "return " ou "Tab" de retorno ao cliente foi premida
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            'Premiu as teclas
            TextBoxRstDescDesenho.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selecting a client by code fills in its name, shows the next drawing code and loads the
    ''' sample thumbnails, after setting the page size back to 50.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxRstCodCli.SelectedIndexChanged
        'Verifica se esta chamada a este evento foi feita pelo método do Focused
        QtdACarregar = 50
        ' Only changes made while this combo has focus are handled. When the name combo's handlers
        ' set this combo in code, nothing runs here, which stops the two handlers from calling
        ' each other.
        If ComboBoxRstCodCli.Focused Then
            'Verifica se o código do cliente tem um valor selecionado
            If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
                Try
                    ComboBoxRstCodCli.Text = CType(ComboBoxRstCodCli.SelectedItem, String)
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ' The name selection is cleared first and then set to the looked-up name. A
                    ' name not in the list therefore leaves no stale selection behind.
                    ComboBoxRstNomeCli.SelectedItem = ProcuraNomeCliente(CType(ComboBoxRstCodCli.SelectedItem, String))
                    ComboBoxRstNomeCli.Text = CType(ComboBoxRstNomeCli.SelectedItem, String)

                    'Carrega ultimo registo
                    If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
                        ' Shows the next free code for this client, offers Button11 again, loads
                        ' the thumbnails and switches paging to sample mode.
                        TextBoxRstCodDesenho.Text = GetLastDesenhoCliente()
                        Button11.Visible = True
                        CarregaDesenhosCliente(ComboBoxRstCodCli.Text)
                        BitTotal = True
                    End If
                Catch ex As Exception
                    ' Any failure during the lookup clears both client combos and every field, so
                    ' the form never shows a code next to someone else's name.
                    ComboBoxRstCodCli.SelectedItem = Nothing
                    ComboBoxRstCodCli.Text = ""
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ComboBoxRstNomeCli.Text = ""
                    TextBoxRstCodDesenho.Text = ""
                    Limpa()
                End Try
            End If
            TextBoxRstRefCli.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selecting a client by name fills in the code, shows the next drawing code and loads the
    ''' thumbnails. Like the code handler, it runs only while the name combo has focus.
    ''' </summary>
    Private Sub ComboBoxRstNomeCli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxRstNomeCli.SelectedIndexChanged
        'Verifica se o nome do cliente tem um valor selecionado
        If ComboBoxRstNomeCli.Focused Then
            If Not ComboBoxRstNomeCli.Text = "" Then
                Try
                    ComboBoxRstNomeCli.SelectedItem = ComboBoxRstNomeCli.Text
                    ComboBoxRstCodCli.SelectedItem = Nothing

                    ' ProcuraCodCliente returns the code as text, which matches the entries of the
                    ' code combo. "0" matches no entry.
                    ComboBoxRstCodCli.SelectedItem = ProcuraCodCliente(CType(ComboBoxRstNomeCli.SelectedItem, String))
                    ComboBoxRstCodCli.Text = CType(ComboBoxRstCodCli.SelectedItem, String)
                    'Carrega ultimo registo
                    If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
                        TextBoxRstCodDesenho.Text = GetLastDesenhoCliente()
                        CarregaDesenhosCliente(ComboBoxRstCodCli.Text)
                    End If
                Catch ex As Exception
                    ComboBoxRstCodCli.Text = ""
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ComboBoxRstNomeCli.Text = ""
                    TextBoxRstCodDesenho.Text = ""
                    Limpa()
                End Try
            End If
            TextBoxRstRefCli.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the code combo with a code that was typed but not selected, the name is
    ''' looked up and both combos are synced. An unknown code clears the client.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboBoxRstCodCli.Validating
        'Verifica se o item no Combobox que se refere ao código do cliente esta diferente do cliente no Combobox do nome
        If ComboBoxRstNomeCli.SelectedItem <> ProcuraNomeCliente(ComboBoxRstCodCli.Text) Or ComboBoxRstNomeCli.SelectedItem <> ProcuraNomeCliente(CType(ComboBoxRstCodCli.SelectedItem, String)) Then
            'verifica se o item selecionado é "Nothing" 
            If ComboBoxRstCodCli.SelectedItem = Nothing Then
                'Verifica se o código que foi escrito esta correto, e no caso verdadeiro procura o nome correto para colocar nos itens selecionados
                Dim auxProcNome As String = ProcuraNomeCliente(ComboBoxRstCodCli.Text)
                ' "0" is ProcuraNomeCliente's not-found value, so the client combos, the code box
                ' and the thumbnail panel are cleared.
                If auxProcNome = "0" Then
                    'Caso não existe efetua restart das comboboxes
                    ComboBoxRstCodCli.Text = ""
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ComboBoxRstNomeCli.Text = ""
                    TextBoxRstCodDesenho.Text = ""
                    FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
                Else
                    ' Converting through Integer turns "007" into "7", which matches the entries
                    ' of the code combo. Non-numeric text throws and the Catch clears everything.
                    Try
                        'Procura cliente e escreve nos combobox
                        ComboBoxRstCodCli.SelectedItem = CType(CType(ComboBoxRstCodCli.Text, Integer), String)
                        ComboBoxRstNomeCli.SelectedItem = auxProcNome
                        ComboBoxRstNomeCli.Text = auxProcNome

                        'Carrega ultimo registo
                        TextBoxRstCodDesenho.Text = GetLastDesenhoCliente()

                        'Carrega
                        CarregaDesenhosCliente(ComboBoxRstCodCli.Text)
                    Catch ex As Exception
                        'Caso dê erro No parse do código
                        ComboBoxRstCodCli.Text = ""
                        ComboBoxRstNomeCli.SelectedItem = Nothing
                        ComboBoxRstNomeCli.Text = ""
                        TextBoxRstCodDesenho.Text = ""
                        FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name version of the check above. The code from ProcuraCodCliente is converted to
    ''' Integer, so its not-found "0" becomes 0.
    ''' </summary>
    Private Sub ComboBoxRstNomeCli_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboBoxRstNomeCli.Validating
        'Verifica se o item no Combobox que se refere ao nome do cliente esta diferente do cliente no Combobox do codigo
        If ComboBoxRstCodCli.SelectedItem <> ProcuraCodCliente(ComboBoxRstNomeCli.Text) Or _
            ComboBoxRstCodCli.SelectedItem <> ProcuraCodCliente(CType(ComboBoxRstNomeCli.SelectedItem, String)) Then
            'verifica se o item selecionado é "Nothing" 
            If ComboBoxRstNomeCli.SelectedItem = Nothing Then
                'Verifica se o nome que foi escrito esta correto, e no caso verdadeiro procura o código correto para colocar nos itens selecionados
                Dim auxProcCod As Integer = ProcuraCodCliente(ComboBoxRstNomeCli.Text)
                If auxProcCod = 0 Then
                    'Caso não existe efetua restart das comboboxes
                    ComboBoxRstCodCli.Text = ""
                    ComboBoxRstNomeCli.SelectedItem = Nothing
                    ComboBoxRstNomeCli.Text = ""
                    TextBoxRstCodDesenho.Text = ""
                    FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
                Else
                    'Procura cliente e escreve 
                    ComboBoxRstNomeCli.SelectedItem = ComboBoxRstNomeCli.Text
                    ' The code combo gets both SelectedItem and Text, so GetLastDesenhoCliente and
                    ' CarregaDesenhosCliente read the found code.
                    ComboBoxRstCodCli.SelectedItem = CType(auxProcCod, String)
                    ComboBoxRstCodCli.Text = auxProcCod

                    'Carrega ultimo registo
                    TextBoxRstCodDesenho.Text = GetLastDesenhoCliente()

                    CarregaDesenhosCliente(ComboBoxRstCodCli.Text)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The reception types are reloaded every time the list opens.
    ''' </summary>
    Private Sub ComboBoxRstViaRececao_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxRstViaRececao.DropDown
        CarregaTpRececao()
    End Sub

    ''' <summary>
    ''' Switches the main panel to the client's active, not closed drawings and makes Button11 page
    ''' in that mode.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        BitTotal = False
        QtdACarregar = 50
        Button11.Visible = True
        CarregaDesenhosSemProdCliente(ComboBoxRstCodCli.Text)
    End Sub

    'Carrega todos os desenhos ativos
    Private Sub CarregaDesenhosSemProdCliente(ByVal CodCli As String)
        ' Lists up to QtdACarregar active, not closed drawings of the client from
        ' View_ListaDesenhosAtivos for the chosen company and year, most recently inserted first.
        ' These use 75x75 thumbnails showing only the code.
        FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim ValorCount As Integer = 0
        FormRst0Principal.ToolStripProgressBar1.Increment(10)
        Dim paraPorValor As Boolean = False

        'Carrega a variavel da empresa

        CharEmp = BETRACEDLL.Class_RstGlobais.ScrCharEmp
        ' CharEmp is reset from the global letter and then overridden by the ComboBoxEmp item:
        ' "Estamparia" gives "E" and "Sublimação" gives "S".
        If Not ComboBoxEmp.SelectedItem = Nothing Then
            If ComboBoxEmp.SelectedItem.ToString = "Estamparia" Then
                CharEmp = "E"
            ElseIf ComboBoxEmp.SelectedItem.ToString = "Sublimação" Then
                CharEmp = "S"
            End If
        End If


        Dim AnoEscolhido As Integer = 0
        'pega no ano escolhido
        Try
            AnoEscolhido = CInt(Microsoft.VisualBasic.Right(ComboBoxAno.Text, 2))
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            ' Orders by IntIdDesenho rather than by code, so QtdCarregada ends as the sequence of
            ' the earliest inserted row shown.
            cmd.CommandText = "SELECT TOP " & QtdACarregar & " [StrCodDesenho]" & _
                " FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @CodCli AND [BitFechado] = 0 AND [StrCodDesenho] Like @Prefixo" & _
                 " ORDER BY [IntIdDesenho] Desc"
            cmd.Parameters.AddWithValue("@CodCli", CodCli)
            cmd.Parameters.AddWithValue("@Prefixo", CharEmp & AnoEscolhido & "%")
            Dim rs2 As SqlDataReader = cmd.ExecuteReader()
            FormRst0Principal.ToolStripProgressBar1.Increment(10)
            If rs2.HasRows Then
                'Carrega o progress bar
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                Do
                    While rs2.Read()
                        'cria e define as variaveis
                        Dim TxCodDesenho As String = ""
                        'Carrega cada item para as respetivas variaveis
                        Try
                            TxCodDesenho = rs2("StrCodDesenho")
                        Catch ex As Exception
                        End Try
                        'Verifica se não há mais registos
                        If Microsoft.VisualBasic.Right(TxCodDesenho, 5) = "00001" Then
                            paraPorValor = True
                        End If
                        QtdCarregada = Microsoft.VisualBasic.Right(TxCodDesenho, 5)
                        'acrescenta as picture boxes
                        ValorCount += 1
                        Dim picture As New PictureBox
                        Dim LbLegenda As New Label
                        picture.Tag = TxCodDesenho
                        picture.Width = 75
                        picture.Height = 75
                        picture.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDesenho)
                        picture.SizeMode = PictureBoxSizeMode.Zoom
                        LbLegenda.Height = 15
                        LbLegenda.Width = 75
                        LbLegenda.Location = New Point(0, 60)
                        LbLegenda.TextAlign = ContentAlignment.MiddleCenter
                        LbLegenda.Text = TxCodDesenho
                        LbLegenda.BorderStyle = BorderStyle.FixedSingle
                        LbLegenda.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        LbLegenda.BackColor = Color.White
                        picture.Controls.Add(LbLegenda)
                        'agrupa as picture boxes ao formulario
                        FlowLayoutPanelRstDesenhosCliente.Controls.Add(picture)
                        ' Each picture is added and wired one at a time. Clicking it shows its
                        ' derived drawings, just as on a sample thumbnail.
                        AddHandler picture.Click, AddressOf RespondeBotoesDesenhos
                    End While
                Loop While rs2.NextResult()

                ' As in CarregaDesenhosCliente, a short page or reaching 00001 hides Button11.
                If ValorCount < QtdACarregar Then
                    paraPorValor = True
                End If

                ' Verifica se é para mostrar o botão para mostrar mais:
                If paraPorValor = False Then
                    Button11.Visible = True
                Else
                    Button11.Visible = False
                End If

                'Carrega o progress bar
                FormRst0Principal.ToolStripProgressBar1.Increment(30)
                rs2.Close()
                FormRst0Principal.ToolStripProgressBar1.Increment(10)
            Else
                'não faz nada visto que não há
                FlowLayoutPanelRstDesenhosCliente.Controls.Clear()
            End If

            FormRst0Principal.ToolStripProgressBar1.Value = 100
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            Me.Refresh()
            conn.Close()
            FormRst0Principal.ToolStripProgressBar1.Value = 0
        End Try

Sair:
    End Sub

    ''' <summary>
    ''' Appends the next page of thumbnails without clearing the panel. It asks for codes whose last
    ''' five characters, compared as a number, are below QtdCarregada: after a page ending at 00013,
    ''' the next holds sequences 12 and below.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        FormRst0Principal.ToolStripProgressBar1.Increment(10)
        Dim ValorCount As Integer = 0
        Dim paraPorValor As Boolean = False
        Dim AnoEscolhido As Integer = 0
        'pega no ano escolhido
        Try
            AnoEscolhido = CInt(Microsoft.VisualBasic.Right(ComboBoxAno.Text, 2))
        Catch ex As Exception
            MsgBox("Selecione o ano!", MsgBoxStyle.Critical, "Be-Trace")
            Exit Sub
        End Try

        ' BitTotal chooses sample drawings with percentage captions (115 wide) or active, not
        ' closed drawings with code-only captions (75 wide), matching the loader that filled the
        ' panel.
        If BitTotal = True Then
            Try
                conn.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = conn
                cmd.CommandText = "SELECT TOP " & QtdACarregar & " [StrCodDesenho],[BitFechado], bitAmostra, FltPercentagem " & _
                 " FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] = @CodCli AND RIGHT([StrCodDesenho],5) < " & QtdCarregada & _
                 " AND [StrCodDesenho] Like @Prefixo AND bitAmostra=1" & _
                 " ORDER BY [IntIdDesenho] Desc"
                cmd.Parameters.AddWithValue("@CodCli", ComboBoxRstCodCli.Text)
                cmd.Parameters.AddWithValue("@Prefixo", CharEmp & AnoEscolhido & "%")
                Dim rs2 As SqlDataReader = cmd.ExecuteReader()
                FormRst0Principal.ToolStripProgressBar1.Increment(10)
                If rs2.HasRows Then
                    'Carrega o progress bar
                    FormRst0Principal.ToolStripProgressBar1.Increment(30)
                    Do
                        While rs2.Read()
                            'cria e define as variaveis
                            ValorCount += 1
                            Dim TxCodDesenho As String = ""
                            Dim auxIsAmostra As Boolean = False
                            Dim fltPercentagem As Double = 0.0
                            'Carrega cada item para as respetivas variaveis
                            Try
                                TxCodDesenho = rs2("StrCodDesenho")
                            Catch ex As Exception
                            End Try
                            Try
                                auxIsAmostra = rs2("bitAmostra")
                            Catch ex As Exception
                            End Try
                            Try
                                fltPercentagem = rs2("FltPercentagem")
                            Catch ex As Exception
                            End Try

                            'Verifica se não há mais registos
                            If Microsoft.VisualBasic.Right(TxCodDesenho, 5) = "00001" Then
                                paraPorValor = True
                            End If
                            ' Each row lowers QtdCarregada, so the next click continues below the
                            ' last thumbnail added here.
                            QtdCarregada = Microsoft.VisualBasic.Right(TxCodDesenho, 5)
                            'acrescenta as picture boxes
                            Dim picture As New PictureBox
                            Dim LbLegenda As New Label
                            picture.Tag = TxCodDesenho
                            picture.Width = 115
                            picture.Height = 75
                            picture.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDesenho)
                            picture.SizeMode = PictureBoxSizeMode.Zoom
                            LbLegenda.Height = 15
                            LbLegenda.Width = 115

                            LbLegenda.Location = New Point(0, 60)
                            LbLegenda.TextAlign = ContentAlignment.MiddleCenter
                            LbLegenda.Text = TxCodDesenho & " <" & CType(fltPercentagem, String) & "%>"
                            LbLegenda.BorderStyle = BorderStyle.FixedSingle
                            LbLegenda.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            LbLegenda.BackColor = Color.White
                            picture.Controls.Add(LbLegenda)
                            'agrupa as picture boxes ao formulario
                            FlowLayoutPanelRstDesenhosCliente.SuspendLayout()
                            ' Layout is suspended and resumed around each single picture, so the
                            ' panel lays out once per row.
                            FlowLayoutPanelRstDesenhosCliente.Controls.Add(picture)
                            AddHandler picture.Click, AddressOf RespondeBotoesDesenhos
                            FlowLayoutPanelRstDesenhosCliente.ResumeLayout()
                            LbLegenda = Nothing
                            picture = Nothing

                        End While
                    Loop While rs2.NextResult()
                    'Carrega o progress bar
                    FormRst0Principal.ToolStripProgressBar1.Increment(30)
                    rs2.Close()
                    FormRst0Principal.ToolStripProgressBar1.Increment(10)
                Else
                    'Quer dizer que não há valores para mostrar
                    paraPorValor = True
                End If
                FormRst0Principal.ToolStripProgressBar1.Value = 100
                GoTo Sair
            Catch objException As Exception
                MsgBox(objException.Message)
                GoTo Sair
            Finally
                Me.Refresh()
                conn.Close()
                FormRst0Principal.ToolStripProgressBar1.Value = 0
            End Try
        Else
            Try
                conn.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = conn
                cmd.CommandText = "SELECT TOP " & QtdACarregar & " [StrCodDesenho]" & _
                  " FROM [View_ListaDesenhosAtivos] WHERE [StrCodCliente] =@CodCli AND RIGHT([StrCodDesenho],5) < " & QtdCarregada & _
                    " AND [BitFechado] = 0 AND [StrCodDesenho] Like @Prefixo" & _
                    " ORDER BY [IntIdDesenho] Desc"
                cmd.Parameters.AddWithValue("@CodCli", ComboBoxRstCodCli.Text)
                ' The pattern here is the company letter alone, so this branch pages over active
                ' drawings of every year.
                cmd.Parameters.AddWithValue("@Prefixo", CharEmp & "%")
                Dim rs2 As SqlDataReader = cmd.ExecuteReader()
                FormRst0Principal.ToolStripProgressBar1.Increment(10)
                If rs2.HasRows Then
                    'Carrega o progress bar
                    FormRst0Principal.ToolStripProgressBar1.Increment(30)
                    Do
                        While rs2.Read()
                            'cria e define as variaveis
                            ValorCount += 1
                            Dim TxCodDesenho As String = ""
                            'Carrega cada item para as respetivas variaveis
                            Try
                                TxCodDesenho = rs2("StrCodDesenho")
                            Catch ex As Exception
                            End Try
                            'Verifica se não há mais registos
                            If Microsoft.VisualBasic.Right(TxCodDesenho, 5) = "00001" Then
                                paraPorValor = True
                            End If
                            QtdCarregada = Microsoft.VisualBasic.Right(TxCodDesenho, 5)
                            'acrescenta as picture boxes
                            Dim picture As New PictureBox
                            Dim LbLegenda As New Label
                            picture.Tag = TxCodDesenho
                            picture.Width = 75
                            picture.Height = 75
                            picture.ImageLocation = BETRACEDLL.Class_RstGlobais.getImageLocation(TxCodDesenho)
                            picture.SizeMode = PictureBoxSizeMode.Zoom
                            LbLegenda.Height = 15
                            LbLegenda.Width = 75
                            LbLegenda.Location = New Point(0, 60)
                            LbLegenda.TextAlign = ContentAlignment.MiddleCenter
                            LbLegenda.Text = TxCodDesenho
                            LbLegenda.BorderStyle = BorderStyle.FixedSingle
                            LbLegenda.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                            LbLegenda.BackColor = Color.White
                            picture.Controls.Add(LbLegenda)
                            'agrupa as picture boxes ao formulario
                            FlowLayoutPanelRstDesenhosCliente.SuspendLayout()
                            FlowLayoutPanelRstDesenhosCliente.Controls.Add(picture)

                            AddHandler picture.Click, AddressOf RespondeBotoesDesenhos
                            FlowLayoutPanelRstDesenhosCliente.ResumeLayout()
                        End While
                    Loop While rs2.NextResult()
                    'Carrega o progress bar
                    FormRst0Principal.ToolStripProgressBar1.Increment(30)
                    rs2.Close()
                    FormRst0Principal.ToolStripProgressBar1.Increment(10)
                Else
                    'Quer dizer que não há valores para mostrar
                    paraPorValor = True
                End If
                FormRst0Principal.ToolStripProgressBar1.Value = 100
                GoTo Sair
            Catch objException As Exception
                MsgBox(objException.Message)
                GoTo Sair
            Finally
                Me.Refresh()
                conn.Close()
                FormRst0Principal.ToolStripProgressBar1.Value = 0
            End Try
        End If

Sair:
        ' Verifica se é para mostrar o botão para mostrar mais:
        If paraPorValor = False Then
            ' With no stop condition met, the button stays visible only when a full page came
            ' back. For example, a page size of 50 with 50 rows keeps it visible, and 20 rows hide
            ' it.
            If QtdACarregar > ValorCount Then
                Button11.Visible = False
            Else
                Button11.Visible = True
            End If
        Else
            Button11.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' On every key release the code text must parse as an Integer. Text such as "12a" shows a
    ''' message, clears the combo and resets the fields. Empty text is not checked.
    ''' </summary>
    Private Sub ComboBoxRstCodCli_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBoxRstCodCli.KeyUp
        'Validação do Cliente
        If ComboBoxRstCodCli.Text <> "" Then
            Dim AuxCodCli As String = ComboBoxRstCodCli.Text
            Dim value As Integer = 0
            If Not Integer.TryParse(AuxCodCli, value) Then
                MsgBox("Apenas é permitido inserir números!", MsgBoxStyle.Critical, "Be-Trace")
                ComboBoxRstCodCli.Text = ""
                Limpa()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing company sets CharEmp and reloads the sample thumbnails when a client is selected.
    ''' An item with other text keeps the previous letter.
    ''' </summary>
    Private Sub ComboBoxEmp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEmp.SelectedIndexChanged
        If Not ComboBoxEmp.SelectedItem = Nothing Then
            If ComboBoxEmp.SelectedItem.ToString = "Estamparia" Then
                CharEmp = "E"
            ElseIf ComboBoxEmp.SelectedItem.ToString = "Sublimação" Then
                CharEmp = "S"
            End If
            If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
                CarregaDesenhosCliente(ComboBoxRstCodCli.SelectedItem.ToString)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns the distinct years found in stored drawing codes, newest first, or Nothing when the
    ''' table has no rows.
    ''' </summary>
    Private Function CarregaAnosTrabalho() As List(Of String)
        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim Anos As New List(Of String)
        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            ' Each code is trimmed, its first three characters are taken and the last two of those
            ' are prefixed with "20". A code that starts with one letter and two digits therefore
            ' yields "20" followed by those digits.
            cmd.CommandText = "SELECT DISTINCT '20' + RIGHT(LEFT(RTRIM([StrCodDesenho]), 3), 2) AS 'YEARS'" & _
                              "FROM [T030_DesenhosCab] ORDER BY YEARS DESC"
            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Dim AnoDB As String = ""
                        Try
                            AnoDB = rs1("YEARS")
                        Catch ex As Exception
                        End Try
                        'Adiciona á lista
                        Anos.Add(AnoDB)
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            Else
                ' With no rows, the caller gets Nothing instead of an empty list, which the
                ' callers read as an empty list.
                Anos = Nothing
                GoTo Sair
            End If
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            conn.Close()
        End Try
Sair:
        Return Anos 'Return do List(Of String)
    End Function

    ''' <summary>
    ''' The year list is rebuilt on every open from the codes that exist at that moment.
    ''' </summary>
    Private Sub ComboBoxAno_DropDown(sender As Object, e As EventArgs) Handles ComboBoxAno.DropDown
        ComboBoxAno.Items.Clear()
        Dim TempList As List(Of String) = If(CarregaAnosTrabalho(), New List(Of String))
        For i As Integer = 0 To TempList.Count - 1
            ComboBoxAno.Items.Add(TempList(i))
        Next
    End Sub

    ''' <summary>
    ''' Reloads the cadernos of the current brand each time the list opens, and that reload
    ''' preselects the last one.
    ''' </summary>
    Private Sub ComboBoxCadernoEncargos_DropDown(sender As Object, e As EventArgs) Handles ComboBoxRstCadernoEncargos.DropDown
        ComboBoxRstCadernoEncargos.Items.Clear()
        CarregaListaCadernoEncargos()
    End Sub

    ''' <summary>
    ''' A new year reloads the sample thumbnails, but only when a client is selected.
    ''' </summary>
    Private Sub ComboBoxAno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAno.SelectedIndexChanged
        If Not ComboBoxRstCodCli.SelectedItem = Nothing Then
            CarregaDesenhosCliente(ComboBoxRstCodCli.SelectedItem.ToString)
        End If
    End Sub

    Private Sub ComboBoxCadernoEncargos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstCadernoEncargos.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' The apostrophe key is suppressed here, and the same check is repeated for the description,
    ''' observations and responsible-person boxes.
    ''' </summary>
    Private Sub TextBoxRstRefCli_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxRstRefCli.KeyPress
        If e.KeyChar.ToString = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBoxRstRespCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxRstRespCliente.KeyPress
        If e.KeyChar.ToString = "'" Then
            e.Handled = True
        End If
    End Sub
    Private Sub TextBoxRstDescDesenho_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxRstDescDesenho.KeyPress
        If e.KeyChar.ToString = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBoxRstObs_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxRstObs.KeyPress
        If e.KeyChar.ToString = "'" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloading on each open clears the current selection, so a rule must be chosen again after
    ''' opening the list.
    ''' </summary>
    Private Sub ComboBoxRstGrupoRegras_DropDown(sender As Object, e As EventArgs) Handles ComboBoxRstGrupoRegras.DropDown
        CarregaListaRegras()
    End Sub

    ''' <summary>
    ''' The rule list is rebuilt first so that the positions below exist. The first age entry
    ''' selects the blank rule at index 0, and any other age selects index 1, the first rule the
    ''' server returned.
    ''' </summary>
    Private Sub ComboBoxRstIdade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstIdade.SelectedIndexChanged
        'carrega a lista de regras e seleciona a regra conforme a idade
        CarregaListaRegras()
        If ComboBoxRstIdade.SelectedIndex = 0 Then
            ComboBoxRstGrupoRegras.SelectedIndex = 0
        Else
            ComboBoxRstGrupoRegras.SelectedIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' The sample list is refreshed for the current client each time it opens.
    ''' </summary>
    Private Sub ComboBoxDesenhoPrincipal_DropDown(sender As Object, e As EventArgs) Handles ComboBoxDesenhoPrincipal.DropDown
        CarregaListaDesenhosPrincipal()
    End Sub

    ''' <summary>
    ''' Copies the stored header of the chosen sample into the input fields, so a new drawing can
    ''' start from its data. The client and the next drawing code are not changed.
    ''' </summary>
    Private Sub CarregaDadosDesenhoPrincipal(ByVal CodDesenhoPrincipal As String)

        Dim conn As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            conn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = conn
            cmd.CommandText = "SELECT [StrCodDesenhoCliente], [StrDescricaoDesenho],[FltPercentagem], [StrObs], [StrModoRececao] ,[StrLocalizacaoEstampado] ,[StrTargetIdades] ,[StrResponsavelCli] ,[IntIdRegraQualidade], StrCodCaderno, StrCodMarca  " & _
                " FROM [T030_DesenhosCab] where StrCodDesenho=@CodDesenho"
            cmd.Parameters.AddWithValue("@CodDesenho", CodDesenhoPrincipal)

            Dim rs1 As SqlDataReader = cmd.ExecuteReader()
            If rs1.HasRows Then
                Do
                    While rs1.Read()
                        'cria e define as variaveis
                        Try
                            ' Each column has its own Try because a NULL value cannot be converted
                            ' to text and throws. The field then keeps its previous value, except
                            ' for the responsible person, caderno and brand, which are cleared.
                            TextBoxRstRefCli.Text = rs1("StrCodDesenhoCliente")
                        Catch ex As Exception
                        End Try
                        Try
                            TextBoxRstDescDesenho.Text = rs1("StrDescricaoDesenho")
                        Catch ex As Exception
                        End Try
                        Try
                            TextBoxRstObs.Text = rs1("StrObs")
                        Catch ex As Exception
                        End Try
                        Try
                            ComboBoxRstViaRececao.Text = rs1("StrModoRececao")
                        Catch ex As Exception
                        End Try
                        Try
                            TextBoxRstLocal.Text = rs1("StrLocalizacaoEstampado")
                        Catch ex As Exception
                        End Try
                        Try
                            ComboBoxRstIdade.Text = rs1("StrTargetIdades")
                        Catch ex As Exception
                        End Try
                        Try
                            TextBoxRstRespCliente.Text = rs1("StrResponsavelCli")
                        Catch ex As Exception
                            TextBoxRstRespCliente.Text = ""
                        End Try
                        Try
                            ' The stored rule value is used directly as a list position, the
                            ' reverse of how Button2_Click saves it.
                            ComboBoxRstGrupoRegras.SelectedIndex = rs1("IntIdRegraQualidade")
                        Catch ex As Exception
                        End Try
                        Try
                            TextBoxRstPercentagem.Text = rs1("FltPercentagem")
                        Catch ex As Exception
                        End Try
                        Try
                            ComboBoxRstCadernoEncargos.Text = rs1("StrCodCaderno")
                        Catch ex As Exception
                            ComboBoxRstCadernoEncargos.Text = ""
                        End Try
                        Try
                            ' Setting the brand text can select a brand item and so run
                            ' ComboBoxRstMarca_SelectedIndexChanged, which reloads the cadernos
                            ' and selects the last one. The caderno shown may then differ from the
                            ' stored one.
                            ComboBoxRstMarca.Text = rs1("StrCodMarca")
                        Catch ex As Exception
                            ComboBoxRstMarca.Text = ""
                        End Try
                    End While
                Loop While rs1.NextResult()
                rs1.Close()
            Else
                GoTo Sair
            End If
            GoTo Sair
        Catch objException As Exception
            MsgBox(objException.Message)
            GoTo Sair
        Finally
            conn.Close()
        End Try
Sair:

    End Sub

    ''' <summary>
    ''' A selected sample fills the form. The blank first entry is skipped by the Nothing check.
    ''' </summary>
    Private Sub ComboBoxDesenhoPrincipal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDesenhoPrincipal.SelectedIndexChanged
        If Not ComboBoxDesenhoPrincipal.SelectedItem = Nothing Then
            CarregaDadosDesenhoPrincipal(ComboBoxDesenhoPrincipal.SelectedItem.ToString)
        End If
    End Sub

#End Region


    ''' <summary>
    ''' The caderno list depends on the brand, so every brand change reloads it and preselects that
    ''' brand's last caderno.
    ''' </summary>
    Private Sub ComboBoxRstMarca_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRstMarca.SelectedIndexChanged
        CarregaListaCadernoEncargos()
    End Sub

End Class

' Handles the drawing and piece-variant part of this form. It creates a drawing as an ERP article
' through the Eticadata object model, creates or updates piece variants through Obj_Pecas, and
' looks up a colour's code in T09_Cores. It also fills two flow panels with drawing thumbnails.
' Picking an article clears the piece fields and reloads the drawing lists. Picking a background
' colour builds the piece code as article code, a dot and the colour code, then reloads sizes,
' variants and drawings. Each thumbnail keeps its drawing code in Tag, which the shared click
' handler uses to select that drawing in the code combo. Every database method opens its own
' SqlConnection from Class_RstGlobais.Conexao and closes it in Finally.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports BETRACEDLL
Imports Eticadata.ERP
Imports System.Drawing.Printing
Imports Eticadata.Generics

Partial Public Class FormRst3Pecas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both the drawing code and the description must be filled in before the ERP is touched. The
    ''' article is filled in and saved only when GetNew returns an object flagged IsNew.
    ''' </summary>
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs)
        '----------------------------------
        '   CRIAÇÃO DE UM DESENHO
        '----------------------------------
        If ComboBoxCodDesenho.Text = "" Then
            MsgBox("Selecione o código do desenho!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        ElseIf TextBoxDescDesenho.Text = "" Then
            MsgBox("Selecione a descrição do desenho!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If

        Dim theArtigo As Eticadata.ERP.Artigo

        theArtigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.GetNew

        If theArtigo.IsNew Then
            ' The internal code comes from casting the Artigos table to ArtigosBD and asking it
            ' for DaCodigoInterno. The typed code comes from the combo text as entered.
            theArtigo.CodigoInterno = CType(Class_RstGlobais.myEtiApp.Tabelas.Artigos, Eticadata.ERP.ArtigosBD).DaCodigoInterno
            theArtigo.Codigo = ComboBoxCodDesenho.Text
            ' The description is stored upper-cased.
            theArtigo.Descricao = UCase(TextBoxDescDesenho.Text)
            theArtigo.TipoArtigo = "Desenho"
            'CATEGORIA DE SERVIÇO
            Dim dvCategorias As DataView = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias
            Dim CodCategoria As String = ""
            ' Every category row is scanned, and the code in column 0 is kept whenever column 1
            ' reads "Serviço". With several matches the last one wins. With none, the article is
            ' saved with an empty category code. Rows are read from the view's underlying table by
            ' index.
            For i As Integer = 0 To dvCategorias.Count - 1
                If dvCategorias.Table.Rows(i)(1).ToString = "Serviço" Then
                    CodCategoria = dvCategorias.Table.Rows(i)(0).ToString
                End If
            Next
            theArtigo.CodigoCategoria = CodCategoria
            'TAXAS DE IVA
            theArtigo.CodigoTaxaIvaCompra = "1"
            theArtigo.CodigoTaxaIvaVenda = "1"
            theArtigo.CodigoTaxaIvaVenda2 = "1"
            'ADICIONA FLAG DE INTRASTAT
            theArtigo.NaoAfectaIntrastat = True
            'ADICIONA FLAG DE IRS TAXA LIBERATORIA
            theArtigo.RetencaoIRS = True
            'ADICIONA FLAG NAO GERIR STOCK
            theArtigo.NaoMovStk = True
            ' Purchase, sale and stock units all use "UNI", so no unit conversion applies to a
            ' drawing.
            theArtigo.AbrevMedCmp = "UNI"
            theArtigo.AbrevMedVnd = "UNI"
            theArtigo.AbrevMedStk = "UNI"

            Try
                ' Validate gates the Update. A save can still fail after Update, which the code
                ' detects by a non-empty EtiErrorCode. Every failure path shows the error and
                ' resets the main form's progress bar to 0.
                If theArtigo.Validate Then
                    Class_RstGlobais.myEtiApp.Tabelas.Artigos.Update(theArtigo)
                    If String.IsNullOrEmpty(theArtigo.EtiErrorCode) = False Then
                        MsgBox("Erro " & theArtigo.EtiErrorDescription & " ao criar o artigo " & theArtigo.Codigo & "!", MsgBoxStyle.Critical, "Eticadata")
                        FormRst0Principal.ToolStripProgressBar1.Value = 0
                    End If
                Else
                    MsgBox("Erro " & theArtigo.EtiErrorCode & vbNewLine & theArtigo.EtiErrorDescription, MsgBoxStyle.Critical, "Eticadata")
                    FormRst0Principal.ToolStripProgressBar1.Value = 0
                End If
            Catch eComEx As COMException
                MsgBox("ERRO: " & eComEx.Message, MsgBoxStyle.Critical, "Eticadata")
                FormRst0Principal.ToolStripProgressBar1.Value = 0
            Catch eEx As Exception
                MsgBox("ERRO: " & eEx.Message, MsgBoxStyle.Critical, "Eticadata")
                FormRst0Principal.ToolStripProgressBar1.Value = 0
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Cancel clears the drawing and sub-article fields and unlocks the article controls. Focus
    ''' then returns to the colour combo, whose focused selection restarts the piece flow.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        '----------------------------------
        '   CANCELAR CRIAÇÃO DE UM NOVO DESENHO
        '----------------------------------
        LimpaDesenho()
        LimpaSubArtigo()
        DesbloquearAcessoArtigo()
        ComboBoxCorFundo.Focus()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        'NOVA VARIANTE DE ARTIGO PARA SER CRIADA
        Dim CodCor As String
        Dim CodPeça As String
        Dim Descricao As String
        Dim strSQL As String
        Dim Txt_Comando As SqlCommand
        Dim Rdr_Comando As SqlDataReader
        Dim str_Mensagem As String
        Dim obj_Peca As Obj_Pecas
        Dim strmsg As String

        ' The four required fields are checked in this order, and the first empty one stops the
        ' click with its own message.
        If ComboBox_ArtigoCodigo.Text = "" Then
            MsgBox("Por Favor Seleccione o Codigo do Artigo!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If
        If ComboBoxCorFundo.Text = "" Then
            MsgBox("Por Favor Seleccione a Cor!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If
        If ComboBoxTpTamanhos.Text = "" Then
            MsgBox("Por Favor Seleccione o Tipo de Tamanho!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If
        If TextBoxSubArtigoMaterial.Text = "" Then
            MsgBox("Por Favor Seleccione o Tipo de Material!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If

        Dim cn As New SqlConnection(Class_RstGlobais.Conexao)

        ' CodCor holds the selected colour item as shown in the combo, and that is what is passed
        ' to Obj_Pecas below.
        CodCor = ComboBoxCorFundo.SelectedItem

        '   VAI BUSCAR O CODIGO DA PECA PARA GERAR O SUBARTIGO DA PECA

        GetAbrevCor(CodCor)
        ' The piece code is read from the label filled by the colour selection handler, for
        ' example "A100.03".
        CodPeça = LabelCodPeca.Text
        Descricao = TextBox_SubArtigoDescricao.Text
        '------------------
        '   CRIAR UMA PEÇA
        '------------------
        obj_Peca = New Obj_Pecas
        ' strmsg is reset before the call. The code treats it as empty on success and as holding
        ' an error text otherwise.
        strmsg = ""

        ' CheckBox1 chooses between updating an existing piece and creating a new one. Only the
        ' update passes the concluded and active flags.
        If CheckBox1.Checked = True Then
            ' ACTUALIZA PEÇA EXISTENTE
            obj_Peca.Actualiza(ComboBox_ArtigoCodigo.Text, CodPeça, Descricao, TextBox_SubArtigoObs.Text, CodCor, TextBoxSubArtigoMaterial.Text, strmsg, CheckBox_ArtigoConcluido.Checked, CheckBox_ArtigoActivo.Checked, ComboBoxTpTamanhos.Text)
            ' The article controls are locked only when the update reports no message, which keeps
            ' the article and colour fixed for the piece being edited.
            If strmsg = "" Then
                'SE nao houver nenhuma mensagem a dizer que nao é possivel criar bloqueia o ecra
                BloquearAcessoArtigo()
            Else
                MsgBox(strmsg, MsgBoxStyle.Critical, "Be-Trace")
            End If
        Else
            ' CRIA NOVA PEÇA

            CodPeça = LabelCodPeca.Text
            ' On success, CodPeça is written back to the label and the article controls are
            ' locked.
            obj_Peca.Nova(ComboBox_ArtigoCodigo.Text, CodPeça, Descricao, TextBox_SubArtigoObs.Text, CodCor, TextBoxSubArtigoMaterial.Text, strmsg, ComboBoxTpTamanhos.Text)
            If strmsg <> "" Then
                MsgBox(strmsg, MsgBoxStyle.Critical, "Be-Trace")
            Else
                LabelCodPeca.Text = CodPeça
                BloquearAcessoArtigo()
            End If
        End If

        ' The drawing list is reloaded whether the create or update succeeded or failed.
        CarregaListaDesenhos()

    End Sub

    ''' <summary>
    ''' Repaints the whole form after every resize.
    ''' </summary>
    Private Sub FormRst3Pecas_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Refresh()
    End Sub

    ''' <summary>
    ''' Returns the StrCodCor of the colour whose StrNomeCor equals Cor. A Nothing argument is sent
    ''' as an empty string. The result is an empty string when no row matches or the value cannot be
    ''' read; any other error also shows a message box.
    ''' </summary>
    Private Function GetAbrevCor(ByVal Cor As String) As String
        '-----------------------------------------------------------
        'VAI BUSCAR O CODIGO DA COR PARA GERAR O SUBARTIGO DA PECA
        '-----------------------------------------------------------

        Dim cn As New SqlConnection(Class_RstGlobais.Conexao)
        Dim drd As SqlDataReader
        Dim txtSQL As String
        Dim txtCmd As SqlCommand
        Dim CodCor As String
        CodCor = ""

        Try
            '------------------------------------------
            'VAI BUSCAR O CODIGO DA COR PARA GERAR O SUBARTIGO
            '-----------------------------------------
            cn.Open()
            txtSQL = "SELECT [StrCodCor] FROM [T09_Cores] WHERE [StrNomeCor] = @NomeCor"
            txtCmd = New SqlCommand
            With txtCmd
                .Connection = cn
                .CommandText = txtSQL
                .Parameters.AddWithValue("@NomeCor", If(Cor, String.Empty))
            End With
            drd = txtCmd.ExecuteReader
            ' The result of Read is not checked. With no row, reading the column throws, the empty
            ' inner Catch swallows it, and CodCor stays "".
            drd.Read()

            Try
                CodCor = drd.Item("StrCodCor")

            Catch ex As Exception

            End Try

            drd.Close()

        Catch eSql As Exception
            MsgBox("Erro: " & eSql.Message & vbLf & "Fonte:" & eSql.Source & vbLf & "Detalhe:" & eSql.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            ' The connection is closed on every path. The reader is closed only when no exception
            ' escaped.
            cn.Close()
        End Try

        Return CodCor

    End Function

    ''' <summary>
    ''' Reacts only while the combo has focus, so selections set from code do not start this reload
    ''' chain. An article must also be selected.
    ''' </summary>
    Private Sub ComboBoxCorFundo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBoxCorFundo.SelectedIndexChanged

        If ComboBoxCorFundo.Focused = True Then

            If Not ComboBox_ArtigoCodigo.SelectedItem = Nothing Then

                Dim strcor As String = ComboBoxCorFundo.SelectedItem
                Dim abreviCor As String
                abreviCor = ""
                abreviCor = GetAbrevCor(strcor)

                ' Example: article "A100" with colour code "03" gives the piece code "A100.03". An
                ' unknown colour leaves the label and lists untouched.
                If abreviCor <> "" Then
                    LabelCodPeca.Text = ComboBox_ArtigoCodigo.Text & "." & abreviCor

                    Dim obj_ClasseSubArtigo As New Obj_Pecas

                    obj_ClasseSubArtigo.ConsultaClienteArtigo(ComboBox_ArtigoCodigo.Text, LabelCodCliente.Text, TextBox_SubArtigoDescricao.Text, "")

                    ' " FUNDO " and the upper-cased colour name are appended to the description,
                    ' adding a leading space only when the text does not already end in one. For
                    ' example, "T-SHIRT" with "azul" becomes "T-SHIRT FUNDO AZUL".
                    If TextBox_SubArtigoDescricao.Text.EndsWith(" ") Then
                        TextBox_SubArtigoDescricao.Text &= "FUNDO " & UCase(strcor)
                    Else
                        TextBox_SubArtigoDescricao.Text &= " FUNDO " & UCase(strcor)
                    End If

                    ' The piece, sizes, variants and article drawings are reloaded for the new
                    ' code before the view switches to the tab at index 2.
                    CarregaPeca()
                    LimpaDesenho()
                    DesbloqueiaDesenho()
                    CarregaListagemTamanhos()
                    CarregaListaTamanhos()
                    CarregaListagemVariantes()
                    CarregaDesenhosArtigo()
                    TabControl1.SelectTab(2)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' CONVERT style 102 formats dates as yyyy.mm.dd, so VARCHAR(4) keeps only the year. Years come
    ''' back distinct and in ascending order, so the combo text ends on the latest year. With no
    ''' rows, the combo is left empty and its text unchanged.
    ''' </summary>
    Private Sub CarregaComboboxAno()

        Cb_Ano.Items.Clear()
        Dim Ano_existente As String = String.Empty
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)
        Try


            cn.Open()

            Dim cmd As New SqlCommand("SELECT distinct CONVERT(VARCHAR(4),[DtmDataRegisto],102) as Ano FROM [T03_Desenhos] order by Ano  ", cn)

            Dim drd As SqlDataReader = cmd.ExecuteReader()

            Do While drd.Read()

                Try
                    ' If a year cannot be read, Ano_existente keeps its previous value, which is
                    ' then added again.
                    Ano_existente = drd.Item("Ano")
                Catch ex As Exception

                End Try

                Cb_Ano.Items.Add(Ano_existente)
                Cb_Ano.Text = Ano_existente
            Loop

            cn.Close()
            drd.Close()

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            cn.Close()
        End Try

    End Sub

    'TAB -- DESENHOS -- FIM


    Private Sub CarregaDesenhosCliente()
        'CARREGA OS DESENHOS PARA 
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)

        ' The panel is cleared before querying, so after a failed query it stays empty.
        Try

            FlowLayoutPanelDesenhosCliente.Controls.Clear()

            cn.Open()
            Dim codDesenho As String = String.Empty ' VARIAVEL QUE IRA RECEBER O CODIGO DO DESENHO
            Dim LocalDesenho As String = String.Empty
            ' Only active, non-deleted drawings for the client in LabelCodCliente are listed,
            ' newest codes first because of the descending order.
            Dim cmd As New SqlCommand("SELECT DISTINCT  [StrCodDesenho], [StrLocalizacaoEstampado] FROM [View_ListaDesenhosRececao] WHERE [StrCodCliente] = @CodCliente" &
                                      " AND [BitAtivo] = 1  AND [BitEliminado] =0  AND [StrCodDesenho] Like @PrefixoDesenho + '%' ORDER BY [StrCodDesenho] DESC", cn)
            cmd.Parameters.AddWithValue("@CodCliente", LabelCodCliente.Text)
            ' The prefix is the company character followed by the last two digits of the selected
            ' year, and LIKE matches codes that start with it. For example, year "2023" gives
            ' ScrCharEmp & "23".
            cmd.Parameters.AddWithValue("@PrefixoDesenho", BETRACEDLL.Class_RstGlobais.ScrCharEmp & Microsoft.VisualBasic.Right(Cb_Ano.Text, 2))

            Dim drd As SqlDataReader = cmd.ExecuteReader()

            Do While drd.Read()

                Try
                    codDesenho = drd.Item("StrCodDesenho")
                    ' The location is read on its own so that a missing or null location still
                    ' shows the thumbnail, with an empty second caption line.
                    Try ' TENTA VER SE CONSEGUE O LOCAL
                        LocalDesenho = drd.Item("StrLocalizacaoEstampado")
                    Catch ex As Exception
                        LocalDesenho = String.Empty
                    End Try
                    ' Each thumbnail is a 100×100 PictureBox that zooms the image found by
                    ' getImageLocation. The caption Label is its child, placed at y = 70 with a
                    ' height of 30, so it covers the bottom 30 pixels of the image.
                    Dim caixaImagem As New PictureBox
                    Dim Legenda As New Label
                    ' Tag carries the drawing code that RespondeBotoesDesenhos puts into
                    ' ComboBoxCodDesenho.
                    caixaImagem.Tag = codDesenho
                    caixaImagem.Width = 100
                    caixaImagem.Height = 100
                    caixaImagem.ImageLocation = Class_RstGlobais.getImageLocation(codDesenho)
                    caixaImagem.SizeMode = PictureBoxSizeMode.Zoom
                    Legenda.Height = 30
                    Legenda.Width = 100
                    Legenda.Location = New System.Drawing.Point(0, 70)
                    Legenda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Legenda.Text = codDesenho & Chr(13) & Chr(10) & LocalDesenho.ToUpper
                    Legenda.BorderStyle = BorderStyle.FixedSingle
                    Legenda.Font = New System.Drawing.Font("Arial", 6.5, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    Legenda.BackColor = Color.White
                    caixaImagem.Controls.Add(Legenda)
                    AddHandler caixaImagem.Click, AddressOf RespondeBotoesDesenhos
                    FlowLayoutPanelDesenhosCliente.Controls.Add(caixaImagem)

                Catch eEx As Exception ' FALHOU

                End Try
            Loop

            drd.Close()

        Catch eSql As Exception
            MsgBox("Erro: " & eSql.Message & vbLf & "Fonte:" & eSql.Source & vbLf & "Detalhe:" & eSql.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            cn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Lists the distinct drawing and piece-type pairs used by variants of the selected article and
    ''' colour. The colour filter uses the combo text, and the caption's second line shows the piece
    ''' type code.
    ''' </summary>
    Private Sub CarregaDesenhosArtigo()
        'CARREGA OS DESENHOS PARA 
        Dim cn As New SqlConnection(Class_RstGlobais.conexao)

        Try

            FlowLayoutPanelDesenhosArtigo.Controls.Clear()

            cn.Open()

            Dim codDesenho As String = String.Empty ' VARIAVEL QUE IRA RECEBER O CODIGO DO DESENHO
            Dim codTpPeca As String = String.Empty
            Dim cmd As New SqlCommand("SELECT DISTINCT [StrCodDesenho],[StrCodTpPeca] FROM [View_ListagemVariantes] WHERE [StrCodArtigo] = @CodArtigo AND [StrCodCor] = @CodCor", cn)
            cmd.Parameters.AddWithValue("@CodArtigo", ComboBox_ArtigoCodigo.Text)
            cmd.Parameters.AddWithValue("@CodCor", ComboBoxCorFundo.Text)

            Dim drd As SqlDataReader = cmd.ExecuteReader()

            Do While drd.Read()

                Try
                    codDesenho = drd.Item("StrCodDesenho")
                    ' If the piece type cannot be read, the whole thumbnail for that row is
                    ' skipped by the Catch below.
                    codTpPeca = drd.Item("StrCodTpPeca")

                    Dim caixaImagem As New PictureBox
                    Dim Legenda As New Label
                    caixaImagem.Tag = codDesenho
                    caixaImagem.Width = 100
                    caixaImagem.Height = 100
                    caixaImagem.ImageLocation = Class_RstGlobais.getImageLocation(codDesenho)
                    caixaImagem.SizeMode = PictureBoxSizeMode.Zoom
                    Legenda.Height = 30
                    Legenda.Width = 100
                    Legenda.Location = New System.Drawing.Point(0, 70)
                    Legenda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Legenda.Text = codDesenho & Chr(13) & Chr(10) & codTpPeca
                    Legenda.BorderStyle = BorderStyle.FixedSingle
                    Legenda.Font = New System.Drawing.Font("Arial", 6.5, System.Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    Legenda.BackColor = Color.White
                    caixaImagem.Controls.Add(Legenda)
                    FlowLayoutPanelDesenhosArtigo.Controls.Add(caixaImagem)

                    AddHandler caixaImagem.Click, AddressOf RespondeBotoesDesenhos


                Catch eEx As Exception ' FALHOU

                End Try
            Loop

            drd.Close()

        Catch eSql As Exception
            MsgBox("Erro: " & eSql.Message & vbLf & "Fonte:" & eSql.Source & vbLf & "Detalhe:" & eSql.StackTrace, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shared click handler for both panels. The sender must be a PictureBox; its Tag selects the
    ''' drawing code, and the view switches to the tab at index 1.
    ''' </summary>
    Private Sub RespondeBotoesDesenhos(sender As Object, e As EventArgs)

        Dim cs = DirectCast(sender, PictureBox)

        ComboBoxCodDesenho.SelectedItem = cs.Tag
        TabControl1.SelectedIndex = 1

    End Sub


    ''' <summary>
    ''' Changing the article clears the piece code and the sub-article and drawing fields, reloads
    ''' both thumbnail panels, the drawing list and the size grid, and unlocks the article controls.
    ''' </summary>
    Private Sub ComboBox_ArtigoCodigo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_ArtigoCodigo.SelectedIndexChanged

        Dim objArtigos As New Obj_Pecas
        Dim ArtigoDescricao As String = ""
        ' An empty ArtigoDescricao is passed, and its value is not used afterwards in this
        ' handler.
        objArtigos.ConsultaClienteArtigo(ComboBox_ArtigoCodigo.Text, LabelCodCliente.Text, TextBox_SubArtigoDescricao.Text, ArtigoDescricao)
        LabelCodPeca.Text = ""
        LimpaSubArtigo()
        LimpaDesenho()
        CarregaDesenhosCliente()
        CarregaDesenhosArtigo()
        CarregaListaDesenhos()
        CarregaGrelha(ComboBoxTpTamanhos.Text)
        DesbloquearAcessoArtigo()
    End Sub

    ''' <summary>
    ''' Sets the value of every cell in every column and row of the size grid to True. The bounds
    ''' are taken once, before the loops start.
    ''' </summary>
    Private Sub ButtonCheck_Click(sender As Object, e As EventArgs) Handles ButtonCheck.Click

        Dim TotalColumns As Integer = DataGridViewTamanhos.Columns.Count - 1
        Dim totalRows As Integer = DataGridViewTamanhos.Rows.Count - 1

        For ColumnsEdit = 0 To TotalColumns

            For RowsEdit = 0 To totalRows

                DataGridViewTamanhos.Rows(RowsEdit).Cells(ColumnsEdit).Value = True

            Next
        Next
    End Sub

    ''' <summary>
    ''' Mirror of ButtonCheck_Click, setting every cell of the size grid to False.
    ''' </summary>
    Private Sub ButtonUncheck_Click(sender As Object, e As EventArgs) Handles ButtonUncheck.Click

        Dim TotalColumns As Integer = DataGridViewTamanhos.Columns.Count - 1
        Dim totalRows As Integer = DataGridViewTamanhos.Rows.Count - 1

        For ColumnsEdit = 0 To TotalColumns

            For RowsEdit = 0 To totalRows

                DataGridViewTamanhos.Rows(RowsEdit).Cells(ColumnsEdit).Value = False

            Next
        Next
    End Sub

End Class

' Creates size and piece variants of a drawing in the Eticadata ERP and in the local SQL database.
' CarregaGrelha builds a checkbox grid: its columns come from the ERP grid named "PEÇAS" and its
' rows from the size grid chosen in ComboBoxTpTamanhos. Column names and row-header tags hold the
' line codes. The confirm button creates the ERP reference if it is missing. It then walks every
' ticked cell in ordered passes: missing variant articles, configuration rows, standard reference
' configuration and Be-Trace size records. The string msgUi is the shared error marker, and once a
' pass fills it the passes after it are skipped.
Imports System.Data.SqlClient

Partial Public Class FormRst3Pecas
    Inherits System.Windows.Forms.Form

    Private validCount As Integer = 0

    ''' <summary>
    ''' Rebuilds the grid for one size grid code. Columns and rows are cleared first, so switching
    ''' the size type never leaves stale cells. If the size grid has no lines, nothing is added, and
    ''' the confirm loops then run zero times.
    ''' </summary>
    Private Sub CarregaGrelha(ByVal tamanho As String)
        DataGridViewTamanhos.Columns.Clear()
        DataGridViewTamanhos.Rows.Clear()

        Dim cp As Eticadata.ERP.Grelha = Class_RstGlobais.myEtiApp.Tabelas.Grelhas.Find("PEÇAS")
        Dim cod As Eticadata.ERP.Grelha = Class_RstGlobais.myEtiApp.Tabelas.Grelhas.Find(tamanho)

        ' cp supplies the columns, one per line of the PEÇAS grid, and cod supplies the rows, one
        ' per size line. Only the size line count decides whether the grid is built at all.
        Dim curr_lin_grelha_ver As Integer = cp.CountLin()
        Dim curr_lin_cod As Integer = cod.CountLin()

        If curr_lin_cod <> 0 Then
            For i As Integer = 0 To curr_lin_grelha_ver - 1
                Dim newCol As New DataGridViewCheckBoxColumn
                DataGridViewTamanhos.Columns.Add(newCol)
                newCol.HeaderText = cp.DescricaoLinhaGrelha(i)
                ' The column Name holds the piece line code. The confirm handler reads it back to
                ' build variant codes and configuration rows, so it must stay the code and not the
                ' description.
                newCol.Name = cp.CodGrelha(i)
                newCol.Width = 100
            Next

            ' Adds all curr_lin_cod rows at once with unset checkboxes. The confirm handler treats
            ' only cells whose value converts to True as selected.
            DataGridViewTamanhos.Rows.Add(curr_lin_cod)

            For Each row As DataGridViewRow In DataGridViewTamanhos.Rows
                row.HeaderCell.Value = cod.DescricaoLinhaGrelha(row.Index)
                ' For rows 0 to 9, CodGrelha gets a two-character string, such as "03" for row 3.
                ' From row 10 on it gets the integer index itself. The result goes into the header
                ' Tag, which the confirm handler uses as the size code; the header Value keeps the
                ' description shown to the user.
                If row.Index < 10 Then
                    row.HeaderCell.Tag = cod.CodGrelha("0" & row.Index)
                Else
                    row.HeaderCell.Tag = cod.CodGrelha(row.Index)
                End If
                row.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Next

            ' The automatic sizing is overridden straight away by the fixed width on the next
            ' line, so row headers always end up 75 pixels wide.
            DataGridViewTamanhos.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            DataGridViewTamanhos.RowHeadersWidth = 75
            DataGridViewTamanhos.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
    End Sub

    Private Sub FormRst3Pecas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form and its controls as soon as it closes, whether through Button10 or the
        ' window's own close box.
        Me.Dispose()
        GC.Collect()
    End Sub

    Public Sub New()
        InitializeComponent()

        'garantir que o form nao abre maximizado
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal

        'colocar combobox com cores    
        CarregaCores()

        CarregaTpTamanhos()

        CarregaListaArtigos()

        ' CarregaTpTamanhos only adds items without selecting one, so this first build uses
        ' whatever text the combo shows at this point. Choosing a size type later rebuilds the
        ' grid through SelectedIndexChanged.
        CarregaGrelha(ComboBoxTpTamanhos.Text)
        CarregaListagemTamanhos()
        CarregaListaTamanhos()

        CarregaListagemVariantes()
    End Sub

    Private Sub FormRst3Pecas_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Together with the constructor forcing Normal, the form opens in normal state and
        ' maximizes only once it is on screen.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the size-type combo with the codes of ERP grids whose description starts with
    ''' "TAMANHO". The match is case-sensitive.
    ''' </summary>
    Private Sub CarregaTpTamanhos()
        ComboBoxTpTamanhos.Items.Clear()
        Dim DView As DataView = Class_RstGlobais.myEtiApp.Tabelas.Grelhas.GetLista
        Dim i As Integer
        For i = 0 To DView.Count - 1
            ' The Try wraps each entry on its own, so a failing code shows an error box and the
            ' loop moves on to the next one.
            Try
                ' Column 0 of the grid list is taken as the code. Find is called again only to
                ' read that grid's description.
                Dim cod As String = DView.Item(i)(0)
                If Class_RstGlobais.myEtiApp.Tabelas.Grelhas.Find(cod).Descricao.StartsWith("TAMANHO") Then
                    ComboBoxTpTamanhos.Items.Add(cod)
                End If
            Catch ex As Exception
                MsgBox("ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Be-Trace")
            End Try
        Next
    End Sub

    Private Sub ComboBoxTpTamanhos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxTpTamanhos.SelectedIndexChanged
        ' SelectedItem is an Object passed to a String parameter, so the grid is rebuilt for the
        ' chosen grid code each time the selection changes.
        CarregaGrelha(ComboBoxTpTamanhos.SelectedItem)
    End Sub

    'Preencher lista de cores.
    Private Sub CarregaCores()
        'limpa combobox
        ComboBoxCorFundo.Items.Clear()

        ' Finally closes this connection even when opening it or reading from it fails.
        Dim Con As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)

        Try
            Con.Open()

            Dim cmd As New SqlCommand
            cmd.Connection = Con
            cmd.CommandText = "SELECT [StrNomeCor] FROM [T09_Cores]"
            Dim rd As SqlDataReader = cmd.ExecuteReader
            ' The outer loop walks every result set the reader returns. This single SELECT yields
            ' one, so each colour name is read once.
            Do
                While rd.Read
                    Try
                        ' A colour that cannot be added is skipped silently instead of aborting
                        ' the whole list.
                        ComboBoxCorFundo.Items.Add(rd.Item("StrNomeCor"))
                    Catch ex As Exception
                    End Try
                End While
            Loop While rd.NextResult
            rd.Close()
        Catch ex As Exception
            MsgBox("ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Be-Trace")
        Finally
            Con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The two empty-field checks run before anything is written. Later failures leave what earlier
    ''' steps already inserted in place, because no transaction wraps the inserts.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        'Novo botao Confirmar
        'verifica se o código foi selecionado
        If ComboBoxCodDesenho.Text = "" Then
            MsgBox("Selecione o código do desenho!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If

        'verifica se a descricao do desenho foi preenchida
        If TextBoxDescDesenho.Text = "" Then
            MsgBox("Selecione a descrição do desenho!", MsgBoxStyle.Information, "Be-Trace")
            Exit Sub
        End If
        ' msgUi stays empty while everything succeeds. Any error text stored in it skips each
        ' later block guarded by msgUi = "".
        Dim msgUi As String = ""
        Dim cor As String = ComboBoxCorFundo.SelectedItem
        GetAbrevCor(cor)
        Dim Con As New SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        ' Con2 is built from the separate server, database, user and password settings and is
        ' reused by every insert below. Each use opens it and closes it in Finally, because Open
        ' on an SqlConnection that is already open throws.
        Dim Con2 As New SqlConnection("Data Source=" & BETRACEDLL.Class_RstGlobais.Server & "; Initial Catalog=" & BETRACEDLL.Class_RstGlobais.BDados & "; user=" & BETRACEDLL.Class_RstGlobais.usersql & "; password=" & BETRACEDLL.Class_RstGlobais.Pass)

        ' numCol and numLin below are last indices, not counts. For example, 3 columns and 4 rows
        ' give numCol = 2 and numLin = 3, so the loops run 0 To 2 and 0 To 3, and Flag_Validacao
        ' is 3 by 4.
        Dim curr_row As Integer
        Dim curr_col As Integer
        Dim curr_cod_grelha_ver As String
        Dim curr_cod_grelha_hor_lin As String

        'obter descricao desenho
        Dim Des_rst_cod_desenho As String = LabelRstCodDesenho.Text
        ' The reference and variant codes use LabelRstCodDesenho. The price lookup and the alert
        ' use ComboBoxCodDesenho, and the last pass uses LabelCodPeca.
        Dim Des_rst_desc_desenho As String = TextBoxDescDesenho.Text

        'numero de colunas = numero variantes cor
        Dim numCol As Integer = DataGridViewTamanhos.Columns.Count - 1

        'numero de linhas = numero tamanhos
        Dim numLin As Integer = DataGridViewTamanhos.Rows.Count - 1

        'preço da peça a atribuir ao artigo peça
        Dim art As Eticadata.ERP.Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(ComboBoxCodDesenho.Text)
        Dim preco As Double = 0
        ' The price stays 0 when the drawing has no article or when its first price is 0. This
        ' value is copied to every variant created below.
        If Not art.IsNew Then
            preco = art.Preco(0)
        End If

        'verificar se faz sentido continuar em função do preço
        If preco = 0 Then
            ' Any answer other than Yes, including Cancel, stops before anything is written. Yes
            ' continues and also raises the no-price alert.
            If MsgBox("Ainda não foi atribuído preço ao desenho. Deseja continuar?", MsgBoxStyle.YesNoCancel, "Be-Trace") <> vbYes Then
                Exit Sub
            End If

            Dim msgm1 As String = String.Empty

            'Enviar mail
            Obj_EnviaEmails.CarregaDadosEnvioMails()

            ' Mail settings and recipient group 4 are loaded before EnviarMail. If msgm1 comes
            ' back non-empty it is shown, but the confirmation goes on.
            Obj_EnviaEmails.CarregaDestinatariosMail(4)

            Dim corpoMsg As String = ""
            corpoMsg = "ALERTA : Variantes do desenho criadas no Eticadata sem preço." &
                    vbCrLf & "- Desenho: " & ComboBoxCodDesenho.Text &
                    vbCrLf & "- Utilizador: " & BETRACEDLL.Class_RstGlobais.GlobalUtilizador &
                    vbCrLf & "- Data: " & Date.Now()

            'assunto mail
            Dim assunto As String = "OBVATO BeTrace - ALERTAS - DESENHOS: " & ComboBoxCodDesenho.Text
            Dim remetente As String = "BE TRACE - ALERTA"

            Obj_EnviaEmails.EnviarMail(BETRACEDLL.Class_RstGlobais.Mail_To, BETRACEDLL.Class_RstGlobais.Mail_CC, BETRACEDLL.Class_RstGlobais.Mail_BCC, assunto, corpoMsg, remetente, msgm1)

            If msgm1 <> String.Empty Then MsgBox(msgm1)

            ' The same subject and body are also stored as an alert record, tagged with the
            ' current user, the MAC address and the form's Tag.
            Dim AL_O As New Obj_Alertas

            'alerta
            AL_O.InsertAlert(1, assunto, corpoMsg, 1, BETRACEDLL.Class_RstGlobais.GlobalUtilizador, BETRACEDLL.Class_RstGlobais.MacAddress, Me.Tag)

        End If

        'array de validacao da variante a criar
        Dim Flag_Validacao(numCol, numLin) As Boolean

        'Verificar se já existe a peça
        Dim selrefdesing As Eticadata.ERP.Referencia = Class_RstGlobais.myEtiApp.Tabelas.Referencias.Find(Des_rst_cod_desenho)
        ' The reference is created only when it does not exist yet. An existing reference is left
        ' untouched, and its variants are still checked cell by cell below.
        If selrefdesing.IsNew Then
            'a referência não existe no Eticadata ... então há que inserir
            'criar
            Dim aux_ref As Eticadata.ERP.Referencia = Class_RstGlobais.myEtiApp.Tabelas.Referencias.GetNew()
            aux_ref.Codigo = Des_rst_cod_desenho
            aux_ref.Descricao = Des_rst_desc_desenho
            ' The horizontal grid PEÇAS and the chosen size type as vertical grid mirror the
            ' grid's columns and rows. The variant codes and configuration rows below use the same
            ' pairing.
            aux_ref.CodigoGrelhaHor = "PEÇAS"
            aux_ref.CodigoGrelhaVer = ComboBoxTpTamanhos.SelectedItem
            aux_ref.TipoArtigo = "PEÇA"

            aux_ref.Observacoes = TextBoxObsDesenho.Text

            Try
                ' The image is optional: any failure to load the file is ignored, and the
                ' reference is created without it.
                Dim img As Image = Image.FromFile(BETRACEDLL.Class_RstGlobais.getImageLocation(ComboBoxCodDesenho.Text))
                aux_ref.ImagemNet = img
                img.Dispose()
            Catch ex As Exception

            End Try

            Dim dvGrupos As DataView = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias
            Dim CodGrupo As String = ""

            ' The loop reads the underlying table rows and does not stop at the first match, so
            ' the last category described as "Serviço" wins. If there is no match, CodigoCategoria
            ' is set to an empty string.
            For i As Integer = 0 To dvGrupos.Count - 1
                If dvGrupos.Table.Rows(i).Item(1).ToString = "Serviço" Then
                    CodGrupo = dvGrupos.Table.Rows(i).Item(0).ToString
                End If
            Next
            aux_ref.CodigoCategoria = CodGrupo
            aux_ref.NaoAfectaIntrastat = True '(muito importante)
            aux_ref.RetencaoIRS = True '(INICIALIZAR)
            aux_ref.NaoMovStk = True
            aux_ref.CodigoTaxaIvaCompra = "1"
            aux_ref.CodigoTaxaIvaVenda = "1"

            aux_ref.AbrevMedCmp = "UNI"
            aux_ref.AbrevMedVnd = "UNI"
            aux_ref.AbrevMedStk = "UNI"

            aux_ref.Separador1 = "."
            aux_ref.Separador2 = "."
            aux_ref.Separador3 = "-"
            aux_ref.Separador4 = "-"

            Try
                ' Validate is checked first and then Update's EtiErrorCode. Either failure, or any
                ' exception, shows the message and ends the handler, so no variant is created
                ' without its reference.
                If aux_ref.Validate Then
                    Class_RstGlobais.myEtiApp.Tabelas.Referencias.Update(aux_ref)
                    If String.IsNullOrEmpty(aux_ref.EtiErrorCode) Then
                        'ok
                    Else
                        msgUi = "Erro " & aux_ref.EtiErrorDescription & " ao criar a referência " & aux_ref.Codigo & "!"
                        MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                        Exit Sub
                    End If
                Else
                    msgUi = "Erro" & aux_ref.EtiErrorCode & vbCrLf & aux_ref.EtiErrorDescription
                    MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                    Exit Sub
                End If
            Catch comex As System.Runtime.InteropServices.COMException
                msgUi = "Erro: " & comex.Message & vbLf & "Fonte:" & comex.Source & vbLf & "Detalhe:" & comex.StackTrace
                MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                Exit Sub
            Catch ex As Exception
                msgUi = "Erro: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                Exit Sub
            End Try

        End If

        'para todas as colunas
        For curr_col = 0 To numCol
            'para todas as linhas
            For curr_row = 0 To numLin

                'inicializar flag de validação da variante
                Flag_Validacao(curr_col, curr_row) = False

                'Se a checkbox estiver ativa então verifica o que esta na ultima linha e coluna
                If CBool(DataGridViewTamanhos.Rows(curr_row).Cells(curr_col).Value) Then

                    'código peça .02 .1 
                    curr_cod_grelha_hor_lin = DataGridViewTamanhos.Rows(curr_row).HeaderCell.Tag
                    ' The variant code joins the drawing code, the column's piece code and the
                    ' row's size code with dots. For example, drawing D1 with column named 02 and
                    ' row tag 1 gives D1.02.1.
                    curr_cod_grelha_ver = DataGridViewTamanhos.Columns(curr_col).Name

                    Dim art_temp As Eticadata.ERP.Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.Find(Des_rst_cod_desenho & "." & curr_cod_grelha_ver & "." & curr_cod_grelha_hor_lin)
                    ' Only missing articles are created. An existing article sets its flag to
                    ' True, and that flag later makes the configuration pass skip the cell.
                    If art_temp.IsNew Then
                        'artigo não existe no ERP registry ... inserir no eticadata
                        Dim variante As Eticadata.ERP.Artigo = Class_RstGlobais.myEtiApp.Tabelas.Artigos.GetNew()

                        'definir codigo interno
                        variante.CodigoInterno = Class_RstGlobais.myEtiApp.Tabelas.Artigos.DaCodigoInterno()

                        variante.Codigo = Des_rst_cod_desenho & "." & curr_cod_grelha_ver & "." & curr_cod_grelha_hor_lin
                        variante.Descricao = UCase(Des_rst_desc_desenho & " - " & DataGridViewTamanhos.Columns(curr_col).HeaderText & " - " & DataGridViewTamanhos.Rows(curr_row).HeaderCell.Value)
                        variante.TipoArtigo = "PEÇA"

                        ' Repeats the same last-match "Serviço" category search as for the
                        ' reference, once for every new variant.
                        Dim dvGrupos As DataView = Class_RstGlobais.myEtiApp.Tabelas.Categorias.GetLstCategorias
                        Dim CodGrupo As String = ""

                        For i As Integer = 0 To dvGrupos.Count - 1
                            If dvGrupos.Table.Rows(i).Item(1).ToString = "Serviço" Then
                                CodGrupo = dvGrupos.Table.Rows(i).Item(0).ToString
                            End If
                        Next
                        variante.CodigoCategoria = CodGrupo
                        variante.CodigoTaxaIvaCompra = "1"
                        variante.CodigoTaxaIvaVenda = "1"
                        variante.CodigoTaxaIvaVenda2 = "1"
                        variante.NaoAfectaIntrastat = True '(muito importante)
                        variante.RetencaoIRS = True
                        variante.NaoMovStk = True

                        variante.AbrevMedCmp = "UNI"
                        variante.AbrevMedVnd = "UNI"
                        variante.AbrevMedStk = "UNI"

                        'nao disponivel para vendas POS
                        variante.DispAPV = False

                        'adicionar ao artigo o preço
                        variante.PrecosVenda.GetNewPriceLine(1)
                        variante.PrecosVenda.Lines(1).Preco = preco
                        variante.PrecosVenda.Lines(1).Moeda = "EUR"


                        Try

                            If variante.Validate Then
                                Class_RstGlobais.myEtiApp.Tabelas.Artigos.Update(variante)
                                ' The article is linked to the reference and given warehouse rows
                                ' only after it was saved with no ERP error code.
                                If String.IsNullOrEmpty(variante.EtiErrorCode) Then
                                    'ok ... agora falta inserir a configuracao
                                    Dim StrInsert3RefArt As String = "INSERT INTO [Tbl_Gce_ArtigosReferencias] ([strCodArtigo],[strCodReferencia],[strCodGrelhaHor],[strCodGrelhaHorLin],[strCodGrelhaVer],[strCodGrelhaVerLin]) VALUES(@CodArtigo,@CodReferencia,'PEÇAS',@CodGrelhaHorLin,@CodGrelhaVer,@CodGrelhaVerLin) "
                                    Try
                                        Con2.Open()
                                        Dim Cmd3Ref As New SqlCommand
                                        Cmd3Ref.Connection = Con2
                                        Cmd3Ref.CommandText = StrInsert3RefArt
                                        ' The column's piece code goes into strCodGrelhaHorLin and
                                        ' the row's size code into strCodGrelhaVerLin, with the
                                        ' size type as strCodGrelhaVer. This matches the
                                        ' reference's PEÇAS horizontal grid. If() turns a Nothing
                                        ' value into an empty string.
                                        Cmd3Ref.Parameters.AddWithValue("@CodArtigo", variante.Codigo)
                                        Cmd3Ref.Parameters.AddWithValue("@CodReferencia", Des_rst_cod_desenho)
                                        Cmd3Ref.Parameters.AddWithValue("@CodGrelhaHorLin", If(curr_cod_grelha_ver, ""))
                                        Cmd3Ref.Parameters.AddWithValue("@CodGrelhaVer", If(CStr(ComboBoxTpTamanhos.SelectedItem), ""))
                                        Cmd3Ref.Parameters.AddWithValue("@CodGrelhaVerLin", If(curr_cod_grelha_hor_lin, ""))
                                        Cmd3Ref.ExecuteNonQuery()

                                        'inserir tambem nas configuracoes armazens o novo artigo
                                        'inserir artigo em todos os armazens
                                        Dim dtarms As DataTable = Class_RstGlobais.myEtiApp.Tabelas.Armazens.lstArmazens
                                        ' The same command is reused for every warehouse.
                                        ' Parameters.Clear drops the previous parameters first,
                                        ' and each warehouse gets minimum, maximum and reorder
                                        ' stock of 0.
                                        For i As Integer = 0 To dtarms.Rows.Count - 1
                                            Dim StrInsert3arms As String = "INSERT INTO [Tbl_Gce_ArtigosArmParamStk] ([strCodArtigo],[strCodArmazem],[fltStkMinimo],[fltStkMaximo],[fltStkReposicao]) VALUES(@CodArtigo,@CodArmazem,0,0,0) "
                                            Cmd3Ref.CommandText = StrInsert3arms
                                            Cmd3Ref.Parameters.Clear()
                                            Cmd3Ref.Parameters.AddWithValue("@CodArtigo", variante.Codigo)
                                            Cmd3Ref.Parameters.AddWithValue("@CodArmazem", Convert.ToString(dtarms.Rows(i)(0)))
                                            Cmd3Ref.ExecuteNonQuery()
                                        Next
                                    Catch ex As Exception
                                        ' A failure here sets msgUi, so the later passes are
                                        ' skipped. The loop still goes on to the remaining cells.
                                        msgUi = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                                        MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Be-Trace")
                                    Finally
                                        Con2.Close()
                                    End Try
                                Else
                                    ' An ERP error also sets msgUi. The cell's flag stays False,
                                    ' but the configuration pass will not run anyway.
                                    msgUi = "Erro " & variante.EtiErrorDescription & " ao criar o artigo " & variante.Codigo & "!"
                                    MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                                End If

                            Else
                                msgUi = "ERRO: " & variante.EtiErrorCode & vbCrLf & variante.EtiErrorDescription
                                MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                            End If
                        Catch comex As Runtime.InteropServices.COMException
                            msgUi = "ERRO: " & comex.Message & vbLf & "Fonte:" & comex.Source & vbLf & "Detalhe:" & comex.StackTrace
                            MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                        Catch ex As Exception
                            msgUi = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                            MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eticadata")
                        End Try

                    Else
                        'se já existe então tudo ok
                        Flag_Validacao(curr_col, curr_row) = True
                    End If
                End If

            Next curr_row
        Next curr_col

        'verificar se há erro, se não está tudo no eticadata!!!
        If msgUi = "" Then
            'primeiro falta verificar as configuracoes que tem que existir no eticadata e no registry
            For curr_col = 0 To numCol
                'para todas as linhas
                For curr_row = 0 To numLin

                    ' Acts only on ticked cells whose article did not exist before this click.
                    ' Each gets one configuration row with value True, using the same mapping of
                    ' column to HorLin and row to VerLin.
                    If CBool(DataGridViewTamanhos.Rows(curr_row).Cells(curr_col).Value) And Not Flag_Validacao(curr_col, curr_row) Then

                        'inserir no array de configuracoes milestones
                        Dim StrInsertCor As String = "INSERT INTO [Tbl_Gce_ArtigosReferenciasConfiguracao]([strCodReferencia],[strCodGrelhaHor],[strCodGrelhaHorLin],[strCodGrelhaVer],[strCodGrelhaVerLin],[strValor]) VALUES(@CodReferencia,'PEÇAS',@CodGrelhaHorLin,@CodGrelhaVer,@CodGrelhaVerLin,'True')"
                        Try
                            Con2.Open()
                            Dim CmdRefCfg As New SqlCommand
                            CmdRefCfg.Connection = Con2
                            CmdRefCfg.CommandText = StrInsertCor
                            CmdRefCfg.Parameters.AddWithValue("@CodReferencia", Des_rst_cod_desenho)
                            CmdRefCfg.Parameters.AddWithValue("@CodGrelhaHorLin", If(DataGridViewTamanhos.Columns(curr_col).Name, ""))
                            CmdRefCfg.Parameters.AddWithValue("@CodGrelhaVer", If(CStr(ComboBoxTpTamanhos.SelectedItem), ""))
                            CmdRefCfg.Parameters.AddWithValue("@CodGrelhaVerLin", If(CStr(DataGridViewTamanhos.Rows(curr_row).HeaderCell.Tag), ""))
                            CmdRefCfg.ExecuteNonQuery()
                        Catch ex As Exception
                            ' An error sets msgUi, which skips the last two passes, but the
                            ' remaining cells are still tried.
                            msgUi = "ERRO: " & ex.Message & vbLf & "Fonte:" & ex.Source & vbLf & "Detalhe:" & ex.StackTrace
                            MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Be-Trace")
                        Finally
                            Con2.Close()
                        End Try
                    End If


                Next curr_row
            Next curr_col


        End If

        ' Writes one row per code from 0 to 57 for the reference. It runs after every confirmation
        ' that reached here without error, whether or not the reference was created now.
        If msgUi = "" Then

            'configuracoes standart 0 e 1 tendo a milestone selecionada como não isento por defeito
            Try
                ' Any exception ends the loop at the failing code with no message and without
                ' setting msgUi, so the final pass still runs.
                Con2.Open()
                Dim CmdConfig As New SqlCommand
                CmdConfig.Connection = Con2
                ' The code number is concatenated into the SQL text, while the reference is passed
                ' as a parameter that is cleared and re-added on each pass.
                For i As Integer = 0 To 57

                    Dim strinsertConfig As String = ""
                    ' Codes 23 and 24 get the value 0 and every other code gets 1.
                    If i = 23 Or i = 24 Then
                        strinsertConfig = "INSERT INTO [Tbl_Gce_ReferenciasConfiguracao] ([strCodReferencia],[intCodigo],[strValor]) VALUES(@CodReferencia," & i & ",0)"
                    Else
                        strinsertConfig = "INSERT INTO [Tbl_Gce_ReferenciasConfiguracao] ([strCodReferencia],[intCodigo],[strValor]) VALUES(@CodReferencia," & i & ",1)"
                    End If

                    CmdConfig.CommandText = strinsertConfig
                    CmdConfig.Parameters.Clear()
                    CmdConfig.Parameters.AddWithValue("@CodReferencia", Des_rst_cod_desenho)
                    CmdConfig.ExecuteNonQuery()
                Next
            Catch ex As Exception

            Finally
                Con2.Close()
            End Try
        End If


        ' Registers every ticked cell in Be-Trace, not only the cells created in this click, and
        ' then reloads the listings.
        If msgUi = "" Then
            'ok agora ja tem que existir em tudo
            For curr_col = 0 To numCol
                'para todas as linhas
                For curr_row = 0 To numLin

                    'Se a checkbox estiver ativa então verifica o que esta na ultima linha e coluna
                    If CBool(DataGridViewTamanhos.Rows(curr_row).Cells(curr_col).Value) Then

                        Dim aux_pecas_bd As New Obj_Pecas
                        Dim str_codpeca As String = DataGridViewTamanhos.Columns(curr_col).Name
                        Dim str_codtam As String = DataGridViewTamanhos.Rows(curr_row).HeaderCell.Tag
                        ' The prefix here is LabelCodPeca, not the drawing label used for the ERP
                        ' variant. For example, prefix P, column 02 and row 1 give P.02.1.
                        Dim Cod_String As String = LabelCodPeca.Text & "." & str_codpeca & "." & str_codtam
                        Dim tam_ex As Boolean = False
                        ' tam_ex starts as False and is read after VerificaTamanhoExiste runs for
                        ' this code, drawing and client reference. IntereTamanhos is called only
                        ' when it is still False.
                        aux_pecas_bd.VerificaTamanhoExiste(Cod_String, ComboBoxCodDesenho.Text, ComboBoxRefCli.Text, tam_ex)
                        If Not (tam_ex) Then
                            aux_pecas_bd.IntereTamanhos(ComboBox_ArtigoCodigo.Text, Cod_String, DataGridViewTamanhos.Rows(curr_row).HeaderCell.Value, ComboBoxCodDesenho.Text, DataGridViewTamanhos.Columns(curr_col).HeaderText, ComboBoxRefCli.Text, msgUi)
                            ' An error from IntereTamanhos is shown, but the loop goes on with the
                            ' next cell.
                            If msgUi <> "" Then MsgBox(msgUi, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Be-Trace")
                        End If

                    End If

                Next curr_row
            Next curr_col
            ' The listings and drawing lists are reloaded only when no earlier step set msgUi.
            CarregaListagemTamanhos()
            CarregaListaTamanhos()
            CarregaListagemVariantes()
            CarregaDesenhosArtigo()
            CarregaDesenhosCliente()
        End If

    End Sub


End Class

' Loads the reception screen, turns each scanned SSCC into a saved reception line and a grid row,
' and exports a document's pending lines to the Eticadata ERP as one stock movement. On load the
' confection tiles, an empty article table, the document types and the next document id are set
' up. A scan is checked against the Be Trace SSCC prefix, saved through gravar, then added to or
' updated in gcArtigos using the destination labels and lblQtd. GravaEntradaERP reads the lines
' saved under txtIdDocumento that have no ERP number yet, sums them per SSCC and destination, and
' sends them as one movement. Only after the ERP accepts that movement does it stamp those lines
' with the movement's number.
Imports System.Data.SqlClient
Imports BETRACEDLL
Imports Eticadata.ERP
Partial Public Class FormExpedicaoRececao_OLD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iniciarartigos must run before any scan, because adicionarLinha casts gcArtigos.DataSource
    ''' back to a DataTable.
    ''' </summary>
    Private Sub FormExpedicaoRececao_OLD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarConfecao()
        iniciarartigos()
        carregarTiposDocumento()
        carregarIdDocumento()
    End Sub

    Private Sub carregarIdDocumento()
        ' The new id is one above the last stored id, so a last id of 41 gives 42. GravaEntradaERP
        ' later uses this same value to find the lines it exports.
        txtIdDocumento.EditValue = Class_RstDocumentoRececao.getLastId() + 1
    End Sub
    Private Sub carregarTiposDocumento()
        Try
            Dim _table As New DataTable
            _table.Columns.Add("col_tipo", GetType(String))

            Dim _row As DataRow = _table.NewRow
            _row("col_tipo") = "Fatura"
            _table.Rows.Add(_row)

            Dim _row2 As DataRow = _table.NewRow
            _row2("col_tipo") = "Guia Transporte"
            _table.Rows.Add(_row2)

            Dim _row3 As DataRow = _table.NewRow
            _row3("col_tipo") = "Guia de Remessa"
            _table.Rows.Add(_row3)

            ' The type name is both the display text and the value, so the selected value is the
            ' text itself, such as Fatura.
            glueTipoDoc.Properties.DataSource = _table
            glueTipoDoc.Properties.DisplayMember = "col_tipo"
            glueTipoDoc.Properties.ValueMember = "col_tipo"

            ' PopulateViewColumns creates the col_tipo column in gluevTipoDoc, so its caption can
            ' only be set after this call.
            glueTipoDoc.Properties.PopulateViewColumns()
            gluevTipoDoc.Columns("col_tipo").Caption = "Tipo Documento"

        Catch ex As Exception

        End Try

    End Sub
    Private Sub carregarConfecao()
        gcConfecao.DataSource = Class_RstConfecao.getView()
        ' Tile element 0 shows the confection code and tile element 1 shows its name.
        TryCast(gc_tvConfecao.TileTemplate(0), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvConfecao.Columns("col_codigo")
        TryCast(gc_tvConfecao.TileTemplate(1), DevExpress.XtraGrid.Views.Tile.TileViewItemElement).Column = gc_tvConfecao.Columns("col_nome")

        ' Integer.MinValue is the DevExpress invalid row handle, so no confection tile starts
        ' focused.
        gc_tvConfecao.FocusedRowHandle = Integer.MinValue
    End Sub
    Private Sub iniciarartigos()
        Dim _myTable As New DataTable
        _myTable.Columns.Add("col_sscc", GetType(String))
        _myTable.Columns.Add("col_armazem_origem", GetType(String))
        _myTable.Columns.Add("col_localizacao", GetType(String))
        _myTable.Columns.Add("col_cod_arm_destino", GetType(String))
        _myTable.Columns.Add("col_cod_estante", GetType(String))
        _myTable.Columns.Add("col_cod_posicao", GetType(String))
        _myTable.Columns.Add("col_cod_artigo", GetType(String))
        _myTable.Columns.Add("col_desc_artigo", GetType(String))
        _myTable.Columns.Add("col_num_exp", GetType(String))
        ' col_qtd and col_qtd_pendente hold Double values, while col_qtd_rececionada holds text.
        _myTable.Columns.Add("col_qtd", GetType(Double))
        _myTable.Columns.Add("col_qtd_rececionada", GetType(String))
        _myTable.Columns.Add("col_qtd_pendente", GetType(Double))

        ' The captions are set by column name after binding, which relies on the view having
        ' columns named like the table's columns.
        gcArtigos.DataSource = _myTable
        gc_gvArtigos.Columns("col_sscc").Caption = "SSCC"
        gc_gvArtigos.Columns("col_armazem_origem").Caption = "Armazém Origem"
        gc_gvArtigos.Columns("col_localizacao").Caption = "Localização Dest."
        gc_gvArtigos.Columns("col_cod_arm_destino").Caption = "Cód. Armazém Dest."
        gc_gvArtigos.Columns("col_cod_estante").Caption = "Cód. Estante Dest."
        gc_gvArtigos.Columns("col_cod_posicao").Caption = "Cód. Posição Dest."
        gc_gvArtigos.Columns("col_cod_artigo").Caption = "Cód. Artigo"
        gc_gvArtigos.Columns("col_desc_artigo").Caption = "Desc. Artigo"
        gc_gvArtigos.Columns("col_num_exp").Caption = "Núm Expedição"
        gc_gvArtigos.Columns("col_qtd").Caption = "Qtd. Expedida"
        gc_gvArtigos.Columns("col_qtd_rececionada").Caption = "Qtd. Rececionada"
        ' col_qtd_pendente holds the pending quantity from getInfoExpedicao but is not shown.
        gc_gvArtigos.Columns("col_qtd_pendente").Visible = False
        gc_gvArtigos.BestFitColumns()
    End Sub

    Private Sub txtSSCC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSCC.KeyDown
        ' Only Enter on a non-blank value starts the check, and other keys pass through.
        If e.KeyCode = Keys.Enter And Not String.IsNullOrWhiteSpace(txtSSCC.EditValue) Then
            ' Keeping the last 18 characters, the SSCC length, turns a scan of 00 plus 18 digits
            ' into just the 18 digits. Shorter input is kept whole.
            Dim _sscc As String = Strings.Right(txtSSCC.EditValue, 18)
            txtSSCC.EditValue = _sscc
            Dim _cod_barras As String = Strings.Left(txtSSCC.EditValue, 8)
            ' The expected first 8 characters are a 3 followed by the country code and the
            ' registration code held in Class_RstGlobais, so an SSCC from another issuer fails
            ' here.
            Dim _codBarrasExt As String = "3" & Class_RstGlobais.CodPaisEAN & Class_RstGlobais.CodRegCodipor

            If Not _cod_barras = _codBarrasExt Then
                MsgBox("Está a tentar utilizar um SSCC estrangeiro ao Be Trace." & vbCrLf &
                       "Por favor tente introduzir um SSCC válido.", vbOKOnly, "BE TRACE")
                gcArtigos.Focus()
                txtSSCC.Focus()
            Else
                adicionarLinha(_sscc)
                gc_gvArtigos.BestFitColumns()
                gc_tvSSCC.Focus()
            End If
        End If
    End Sub
    Private Sub adicionarLinha(sscc As String)
        Dim _itemExistente As Boolean = False
        Dim _table As DataTable = CType(gcArtigos.DataSource, DataTable)
        Dim row As DataRow = _table.NewRow

        ' The scan is refused when the expedited quantity shown in lblQtd is below the typed
        ' quantity, and nothing is saved or added.
        If Me.lblQtd.Text < Me.txtQtdRececioanda.EditValue Then
            MsgBox("Não pode rececionar uma quantidade maior a que foi expedida para a confeção.",
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "BE TRACE")
            Exit Sub
        End If

        Dim linha As New Class_RstExpedicao.linha
        linha.SSCC = sscc

        linha.CodArmazem = lblArmazem.Text
        linha.Localizacao = lblArmazem.Text & lblEstante.Text & lblPosicaoNivel.Text
        linha.QtdRececionada = txtQtdRececioanda.EditValue
        ' gravar runs before the duplicate search below, so it runs even when the SSCC is already
        ' in the grid.
        Dim documento As String = gravar(linha)
        ' A non-blank result from gravar replaces the scanned SSCC, and the grid is searched and
        ' keyed on that value.
        If Not String.IsNullOrWhiteSpace(documento) Then
            sscc = documento
        End If

        ' On Yes, the existing row's destination and received quantity are overwritten and
        ' committed with AcceptChanges, and no row is added. On No, the loop goes on and a second
        ' row for the same SSCC is appended below.
        For i = 0 To gc_gvArtigos.RowCount - 1
            Dim _sscc_lin As String = gc_gvArtigos.GetRowCellValue(i, "col_sscc")
            If sscc = _sscc_lin Then
                Dim _msg_result = MsgBox("Já foi inserido este sscc." & vbCrLf & "Pretende alterar o armazém de destino?", MsgBoxStyle.YesNo, "BE TRACE")
                If _msg_result = MsgBoxResult.Yes Then
                    row = gc_gvArtigos.GetDataRow(i)
                    row("col_cod_arm_destino") = lblArmazem.Text
                    row("col_cod_estante") = lblEstante.Text
                    row("col_cod_posicao") = lblPosicaoNivel.Text


                    row("col_localizacao") = lblArmazem.Text & lblEstante.Text & lblPosicaoNivel.Text

                    row("col_qtd_rececionada") = Me.txtQtdRececioanda.EditValue
                    row.AcceptChanges()
                    txtSSCC.Focus()
                    Exit Sub
                End If
            End If
        Next

        Dim _numExp As String = ""
        Dim _armazemOrigem As String = ""
        Dim _codArtigo As String = ""
        Dim _descArtigo As String = ""
        Dim _Qtd As Double = 0
        Dim _QtdPendente As Double = 0
        ' The locals start empty or zero and take whatever getInfoExpedicao returns through them
        ' for this SSCC.
        Class_RstExpedicao.getInfoExpedicao(sscc, _armazemOrigem, _codArtigo, _descArtigo, _Qtd, _numExp, _QtdPendente)
        row("col_sscc") = sscc
        ' The origin warehouse comes from lblDescArmOri, which atualizarInfo sets, and not from
        ' _armazemOrigem.
        row("col_armazem_origem") = lblDescArmOri.Text
        row("col_localizacao") = lblArmazem.Text & lblEstante.Text & lblPosicaoNivel.Text

        row("col_cod_arm_destino") = lblArmazem.Text
        row("col_cod_estante") = lblEstante.Text
        row("col_cod_posicao") = lblPosicaoNivel.Text

        row("col_cod_artigo") = _codArtigo
        row("col_desc_artigo") = _descArtigo
        row("col_num_exp") = _numExp
        row("col_qtd") = _Qtd
        row("col_qtd_rececionada") = Me.txtQtdRececioanda.EditValue
        row("col_qtd_pendente") = _QtdPendente

        _table.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Fills the labels that adicionarLinha reads. lblQtd becomes the upper limit for the received
    ''' quantity, and lblDescArmOri becomes the origin warehouse of new rows. qtd is written as
    ''' text.
    ''' </summary>
    Private Sub atualizarInfo(ByVal armazem As String, ByVal codArtigo As String, ByVal descArtigo As String, ByVal Exp As String, ByVal qtd As Double)
        lblDescArmOri.Text = armazem
        lblCodArtigo.Text = codArtigo
        lblDesc.Text = descArtigo
        lblQtd.Text = qtd
    End Sub


    Private Sub btnGuardarDocumento_Click(sender As Object, e As EventArgs) Handles btnGuardarDocumento.Click
        gravarDocumentoRecessao()
    End Sub
    ''' <summary>
    ''' Erro is only ever set to True here, so the caller must start it as False and check it
    ''' afterwards.
    ''' </summary>
    Private Sub GravaEntradaERP(ByRef Erro As Boolean)

        ' R_CON is the ERP movement type, and the header number read just after GetNew is stamped
        ' on every exported line.
        Dim strTipoDocERP As String = "R_CON"

        Dim intNumDocERP As Integer = 0
        Dim strDocumento As String = String.Empty
        Dim linhas As New List(Of Class_RstDocumentoRececao.linha)

        FormRst0Principal.ToolStripProgressBar1.Value = 10

        '//Cabeçalho do objeto
        Dim MovStock As MovStock = Class_RstGlobais.myEtiApp.Movimentos.MovStocks.GetNew(strTipoDocERP, Class_RstGlobais.secçao)

        '//Número do documento
        intNumDocERP = MovStock.Cabecalho.Numero

        FormRst0Principal.ToolStripProgressBar1.Value = 20
        ' The Using block closes the connection even when a failed field read below leaves through
        ' Exit Sub.
        Using conn As New SqlConnection(Class_RstGlobais.conexao)

        conn.Open()

        '//Query para ir buscar os dados para o documento ERP.  
        Dim query As String = "SELECT strSSCC, strNumDocumento, " &
                       "strCodArmazemDestino, strCodArtigo, strDescArtigo, strNumeroExpedicao, " &
                       "SUM(fltQtdRececionada) AS QtdRececionada, strERP_Numero " &
                       "FROM Mov_Recessao_Confecao_Lin " &
                       "GROUP BY strSSCC, strNumDocumento, strCodArtigo, strDescArtigo, strNumeroExpedicao, strERP_Numero, " &
                       "strCodArmazemDestino HAVING (strERP_Numero IS NULL) and strNumDocumento = @strNumDocumento"

        '//Criar o objeto SqlCommand
        Dim cmd As New SqlCommand(query, conn)
        ' The filter takes the form's document id as text, and HAVING strERP_Numero IS NULL keeps
        ' only lines not yet sent. For example, two lines for one SSCC, article and destination
        ' with 5 and 3 received give one row with QtdRececionada 8.
        cmd.Parameters.AddWithValue("@strNumDocumento", Convert.ToString(Me.txtIdDocumento.EditValue))

        '//Criar o objeto SqlDataReader
        Dim reader As SqlDataReader = cmd.ExecuteReader()

        FormRst0Principal.ToolStripProgressBar1.Value = 50


        ' The loop walks every row of every result set the command returns.
        Do
            Do While reader.Read()
                Dim intNumDocInt As Integer = Nothing
                Dim strCodArmazemDestino As String = ""
                Dim dblCodArtigo As String = ""
                Dim strQtdRececionada As String = ""

                ' Each field is read in its own Try. A failed read or conversion sets Erro and
                ' stops before any line with a previous row's value is sent. The article code is
                ' kept as text.
                Try : strDocumento = reader.Item("strSSCC") : Catch ex As Exception : Erro = True : Exit Sub : End Try
                ' strNumDocumento is converted to Integer, so a non-numeric document number ends
                ' the export with Erro set.
                Try : intNumDocInt = reader.Item("strNumDocumento") : Catch ex As Exception : Erro = True : Exit Sub : End Try
                Try : strCodArmazemDestino = reader.Item("strCodArmazemDestino") : Catch ex As Exception : Erro = True : Exit Sub : End Try
                Try : dblCodArtigo = reader.Item("strCodArtigo") : Catch ex As Exception : Erro = True : Exit Sub : End Try
                Try : strQtdRececionada = reader.Item("QtdRececionada") : Catch ex As Exception : Erro = True : Exit Sub : End Try


                ' Each row adds one ERP line. intMilisecondsTimeout holds that line's index
                ' (CountLin after AddLin), not a time, and it addresses each of the following
                ' calls.
                MovStock.AddLin(MovStock.CountLin + 1)
                Dim intMilisecondsTimeout As Integer = MovStock.CountLin
                MovStock.AlteraArmazem(intMilisecondsTimeout, strCodArmazemDestino, False, False)
                MovStock.AlteraArtigo(intMilisecondsTimeout, dblCodArtigo, True, False, False, 0, False, False)
                MovStock.AlteraQuantidade(intMilisecondsTimeout, strQtdRececionada, True, False, False)

                MovStock.SetIntegrAnulPend(intMilisecondsTimeout)
                ' Each line's total is calculated here, and CalculaTotais runs once after all
                ' rows.
                MovStock.CalculaTotal(intMilisecondsTimeout)

                Dim linha As New Class_RstDocumentoRececao.linha(strDocumento)
                linha.ERP_Numero = intNumDocERP
                linhas.Add(linha)

            Loop
        Loop While reader.NextResult()

        MovStock.CalculaTotais()

        reader.Close()
        End Using

        FormRst0Principal.ToolStripProgressBar1.Value = 70
        ' With no pending lines, nothing is sent and Erro is left as it came in.
        If MovStock.CountLin > 0 Then
            Try
                If MovStock.Validate(True) = True Then
                    Class_RstGlobais.myEtiApp.Movimentos.MovStocks.Update(MovStock, False, True)
                    ' When an EtiErrorCode comes back, the lines are not saved and keep a null ERP
                    ' number, so a later export selects them again.
                    If Not String.IsNullOrEmpty(MovStock.EtiErrorCode) Then
                        Erro = True
                    Else
                        ' Only once the ERP took the movement are its lines saved with its number,
                        ' so they are not sent again.
                        For Each l In linhas
                            ' A failing gravar only sets Erro, and the remaining lines are still
                            ' saved.
                            If Not l.gravar() Then Erro = True
                        Next
                    End If
                    '//Alterar Progressbar
                    FormRst0Principal.ToolStripProgressBar1.Value = 40
                Else
                    Erro = True
                End If
            Catch ex As Exception : Erro = True : End Try
        End If

        '//Alterar Progressbar
        FormRst0Principal.ToolStripProgressBar1.Value = 100

        ' A run that reaches this point shows the bar full and then resets it to zero. The earlier
        ' Exit Sub paths leave the bar at its last value.
        FormRst0Principal.ToolStripProgressBar1.Value = 0
    End Sub

End Class
